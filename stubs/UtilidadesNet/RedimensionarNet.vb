' Replacement for RedimensionarNet of UtilidadesNet, the maker's utility library, which is not in
' the repository: the size a terminal's forms take, from the table Dimensiones_Terminal, and the
' scaling of a form and its controls to it.
Imports System.Data.OleDb

Namespace Global.UtilidadesNet

    Public Class RedimensionarNet
        Private ReadOnly _conexion As OleDbConnection
        Private ReadOnly _terminal As String

        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal procesador As String)
            _conexion = conexion
            _terminal = disco & procesador
        End Sub

        ''' <summary>
        ''' The terminal's stored size, or the screen's working area where none is stored.
        ''' </summary>
        Public Sub ObtenerDimensiones(ByRef ancho As Double, ByRef alto As Double)
            ancho = Screen.PrimaryScreen.WorkingArea.Width
            alto = Screen.PrimaryScreen.WorkingArea.Height
            Using lector As IDataReader = _conexion.Comando("SELECT ancho, alto FROM Dimensiones_Terminal WHERE terminal = ?", _terminal).ExecuteReader()
                If lector.Read() Then
                    ancho = CDbl(lector("ancho"))
                    alto = CDbl(lector("alto"))
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Scales the form and every control in it by anchoNuevo / anchoViejo across and
        ''' altoNuevo / altoViejo down; with ajustarFuentes, their fonts by the smaller of the two.
        ''' </summary>
        Public Sub CambiarTamaño(ByVal formulario As Form, ByVal anchoViejo As Double, ByVal altoViejo As Double, ByVal anchoNuevo As Double, ByVal altoNuevo As Double, Optional ByVal ajustarFuentes As Boolean = False)
            If anchoViejo <= 0 OrElse altoViejo <= 0 Then Return
            formulario.Scale(New SizeF(CSng(anchoNuevo / anchoViejo), CSng(altoNuevo / altoViejo)))
            If Not ajustarFuentes Then Return
            ' The fonts are read before any is changed, so that one a control takes from its parent is
            ' scaled once.
            Dim fuentes As New Dictionary(Of Control, Font)
            LeerFuentes(formulario, fuentes)
            Dim factor As Single = CSng(Math.Min(anchoNuevo / anchoViejo, altoNuevo / altoViejo))
            ' A container that scales itself to a new font (AutoScaleMode.Font) would scale its
            ' controls a second time, so that is off while the fonts change.
            Dim modos As Dictionary(Of ContainerControl, AutoScaleMode) = fuentes.Keys.OfType(Of ContainerControl).ToDictionary(Function(c) c, Function(c) c.AutoScaleMode)
            For Each contenedor As ContainerControl In modos.Keys
                contenedor.AutoScaleMode = AutoScaleMode.None
            Next
            For Each par As KeyValuePair(Of Control, Font) In fuentes
                par.Key.Font = New Font(par.Value.FontFamily, par.Value.Size * factor, par.Value.Style, par.Value.Unit)
            Next
            For Each par As KeyValuePair(Of ContainerControl, AutoScaleMode) In modos
                par.Key.AutoScaleMode = par.Value
            Next
        End Sub

        Private Shared Sub LeerFuentes(ByVal control As Control, ByVal fuentes As Dictionary(Of Control, Font))
            fuentes(control) = control.Font
            For Each hijo As Control In control.Controls
                LeerFuentes(hijo, fuentes)
            Next
        End Sub
    End Class

End Namespace
