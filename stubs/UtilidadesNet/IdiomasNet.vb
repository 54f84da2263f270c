' Replacement for IdiomasNet of UtilidadesNet, the maker's utility library, which is not in the
' repository: each control of a form takes its translated text from the table Traducciones.
Imports System.Data.OleDb

Namespace Global.UtilidadesNet

    Public Class IdiomasNet
        ''' <summary>
        ''' The rows of Traducciones for the form's Name give the text of the control named in
        ''' "control"; the form's own Name gives its title.
        ''' </summary>
        Public Sub TraducirFormulario(ByVal conexion As OleDbConnection, ByVal formulario As Form)
            Using lector As IDataReader = conexion.Comando("SELECT control, texto FROM Traducciones WHERE formulario = ?", formulario.Name).ExecuteReader()
                While lector.Read()
                    Dim encontrados() As Control = formulario.Controls.Find(CStr(lector("control")), True)
                    If CStr(lector("control")) = formulario.Name Then formulario.Text = CStr(lector("texto"))
                    For Each c As Control In encontrados
                        c.Text = CStr(lector("texto"))
                    Next
                End While
            End Using
        End Sub
    End Class

End Namespace
