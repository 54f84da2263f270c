Imports GastosRetiradas

''' <summary>
''' frmGastos up to where its hidden strings (CadenasMultiIdioma) are needed: the messages show
''' without their texts, and the statements that record an expense are not reached.
''' </summary>
Public Class GastosTest
    Inherits PruebaCaja

    ''' <summary>
    ''' Builds the form on the fixture's till connection for terminal "D1" with "CPU1", the same
    ''' pair the tests store as a terminal, and gives back the shown form typed as frmGastos.
    ''' </summary>
    Private Function Abrir(ByVal idioma As String) As frmGastos
        Return CType(Mostrar(New frmGastos(ConexionCaja, "D1", "CPU1", idioma)), frmGastos)
    End Function

    Protected Overrides Sub AbrirEnEspañol()
        Abrir("es")
    End Sub

    ''' <summary>
    ''' The codigo cell of each row of grid_gastos, as text in grid order, so a test can check which
    ''' expenses are listed.
    ''' </summary>
    Private Function GastosEnLaRejilla() As IEnumerable(Of String)
        Return Buscar(Of DataGridView)(Formulario, "grid_gastos").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("codigo").Value))
    End Function

    <Fact>
    Public Sub InstanceAbreConLosAjustesLasTeselasYLosGastosDelEmpleado()
        ' Instance is called before showing, and its second call, with empty arguments, must give
        ' back this same object: it keeps one form rather than building another.
        Dim gastos As frmGastos = frmGastos.Instance(ConexionCaja, "D1", "CPU1", "es")
        ' Set before Mostrar, so the employee's expenses that the grid lists on showing are those
        ' of employee 7.
        gastos.codEmpleadoSel = 7
        Mostrar(gastos)
        Assert.Same(gastos, frmGastos.Instance(Nothing, "", "", ""))
        ComprobarAjustes("Seleccion de Conceptos de Gasto")
        ' A tile shows name and surname on two lines, joined by Environment.NewLine; once chosen,
        ' the name label shows them without the break.
        Assert.Equal({"Ana" & Environment.NewLine & "Pérez", "Luis" & Environment.NewLine & "Gómez"}, Teselas().Select(Function(t) t.TextoLabel))
        Assert.Equal({Color.FromArgb(255, 255, 128, 0), Color.FromArgb(255, 0, 0, 255)}, Teselas().Select(Function(t) t.ColorBoton))
        Assert.Equal({"1"}, GastosEnLaRejilla())
    End Sub

    <Fact>
    Public Sub OtroIdiomaTraduce()
        ' With "en" the title comes from the translation rows instead of the designer's Spanish
        ' text.
        Abrir("en")
        ComprobarAjustes("Translated")
    End Sub

    <Fact>
    Public Sub NewUsaElEquipoDeRFGASTYSuPropiaBase()
        ' The parameterless constructor finds its terminal in the Equipos table of RFGAST.ACCDB
        ' and opens the database named Application.ProductName & ".accdb", the file
        ' ConexionNet.AbrirConexion opens.
        CrearBD("RFGAST.ACCDB", "RFGAST.sql")
        Ejecutar("RFGAST.ACCDB", "INSERT INTO Equipos VALUES (?, ?)", "D1", "CPU1")
        CrearCaja(Application.ProductName & ".accdb")
        Mostrar(New frmGastos())
        ComprobarAjustes("Seleccion de Conceptos de Gasto")
        Assert.Equal(2, Teselas().Count)
    End Sub

    <Fact>
    Public Sub UnaTeselaMuestraElNombreYLaClaveSoloSiHay()
        Abrir("es")
        Elegir(0)
        Assert.Equal("AnaPérez", Buscar(Of Label)(Formulario, "lblNomEmpleado").Text)
        Assert.True(Buscar(Of TextBox)(Formulario, "txtPW").Visible)
        Elegir(1)
        Assert.Equal("LuisGómez", Buscar(Of Label)(Formulario, "lblNomEmpleado").Text)
        Assert.False(Buscar(Of TextBox)(Formulario, "txtPW").Visible)
    End Sub

    <Fact>
    Public Sub SinEmpleadoOConClaveMalaNoSigueYALaCuartaCancela()
        Abrir("es")
        ' Accept with no tile chosen, then four more with the wrong key "12": five presses show
        ' four messages, and by then the form has closed with Cancel.
        Pulsar("cmd_Aceptar")
        Elegir(0)
        Buscar(Of TextBox)(Formulario, "txtPW").Text = "12"
        For i As Integer = 1 To 4
            Pulsar("cmd_Aceptar")
        Next
        Assert.Equal(4, Dialogos.Mensajes.Count)
        Assert.Equal(DialogResult.Cancel, Formulario.DialogResult)
        Assert.True(Formulario.IsDisposed)
    End Sub

    <Fact>
    Public Sub ConLaClaveBuenaPideConceptoEImporte()
        Dim gastos As frmGastos = Abrir("es")
        Elegir(0)
        ' "11" is the first employee's key. The second accept has a concept but no amount; both
        ' presses end in a message, and the form stays open with no expense added.
        Buscar(Of TextBox)(Formulario, "txtPW").Text = "11"
        Pulsar("cmd_Aceptar")
        Buscar(Of TextBox)(Formulario, "txt_conceptogasto").Text = "Pan"
        Pulsar("cmd_Aceptar")
        Assert.Equal(2, Dialogos.Mensajes.Count)
        Assert.Equal("Pan", Buscar(Of TextBox)(Formulario, "txt_conceptogasto").Text)
        Assert.Equal(7L, gastos.codEmpleadoSel)
        Assert.Equal({"1"}, GastosEnLaRejilla())
        Assert.Equal(DialogResult.None, gastos.DialogResult)
    End Sub

    <Fact>
    Public Sub ElTecladoEscribeYElImporteSoloTomaUnNumero()
        Abrir("es")
        Assert.Equal("RWB", Teclear("txt_conceptogasto", "Button23", "Button33", "Button11"))
        Assert.Equal(".", Teclear("txtPW", "Button34"))
        ' Letters are dropped, and so is the second comma once a separator exists: "1a2,5b,3"
        ' leaves "12,53".
        Assert.Equal("12,53", Escribir("txt_importegasto", "1a2,5b,3"))
    End Sub

    <Fact>
    Public Sub SalirCancela()
        Abrir("es")
        Pulsar("cmd_Salir")
        Assert.Equal(DialogResult.Cancel, Formulario.DialogResult)
    End Sub
End Class
