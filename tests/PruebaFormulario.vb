''' <summary>
''' A test that shows one form of the parts and acts on it as a user would, answering its dialogs.
''' </summary>
Public MustInherit Class PruebaFormulario
    Implements IDisposable

    Protected ReadOnly Dialogos As New Dialogos()
    Protected Formulario As Form

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If Formulario IsNot Nothing Then Formulario.Dispose()
        Dialogos.Dispose()
    End Sub

    Protected Function Mostrar(ByVal f As Form) As Form
        Formulario = f
        f.Show()
        Return f
    End Function

    Protected Sub Pulsar(ByVal boton As String)
        Buscar(Of Button)(Formulario, boton).PerformClick()
    End Sub

    Protected Function Teselas() As List(Of PanelTactilTicket.ObjetoPanel)
        Return Todos(Formulario).OfType(Of PanelTactilTicket.ObjetoPanel).ToList()
    End Function

    Protected Sub Elegir(ByVal tesela As Integer)
        Buscar(Of Button)(Teselas()(tesela), "cmdBoton").PerformClick()
    End Sub
End Class
