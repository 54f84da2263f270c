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
        ''' altoNuevo / altoViejo down.
        ''' </summary>
        Public Sub CambiarTamaño(ByVal formulario As Form, ByVal anchoViejo As Double, ByVal altoViejo As Double, ByVal anchoNuevo As Double, ByVal altoNuevo As Double, Optional ByVal ajustarFuentes As Boolean = False)
            If anchoViejo <= 0 OrElse altoViejo <= 0 Then Return
            formulario.Scale(New SizeF(CSng(anchoNuevo / anchoViejo), CSng(altoNuevo / altoViejo)))
        End Sub
    End Class

End Namespace
