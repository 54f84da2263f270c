' Replacement for ColorearNet of UtilidadesNet, the maker's utility library, which is not in the
' repository: the colours a terminal gives one form, from the table Colores_Formulario. Where the
' table has no row, or a colour is NULL, the form keeps what its designer gave it.
Imports System.Data.OleDb

Namespace Global.UtilidadesNet

    Public Class ColorearNet
        Private ReadOnly _colores As DataRow

        ''' <summary>
        ''' Reads the row of the terminal disco &amp; procesador and the form nombreFormulario.
        ''' </summary>
        Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal procesador As String, ByVal nombreFormulario As String)
            Dim tabla As New DataTable()
            Using lector As IDataReader = conexion.Comando("SELECT * FROM Colores_Formulario WHERE terminal = ? AND formulario = ?", disco & procesador, nombreFormulario).ExecuteReader()
                tabla.Load(lector)
            End Using
            If tabla.Rows.Count > 0 Then _colores = tabla.Rows(0)
        End Sub

        Private Function Obtener(ByVal campo As String) As Color
            If _colores Is Nothing OrElse IsDBNull(_colores(campo)) Then Return Color.Empty
            Return Color.FromArgb(255, Color.FromArgb(CInt(_colores(campo))))
        End Function

        ''' <summary>
        ''' The form takes the background colour, its labels the letter colour and its boxes the box
        ''' colour; controls tagged "dejar" are left as they are.
        ''' </summary>
        Public Sub ColorearFormulario(ByVal formulario As Form)
            If Not Obtener("fondo").IsEmpty Then formulario.BackColor = Obtener("fondo")
            Colorear(formulario.Controls)
        End Sub

        Private Sub Colorear(ByVal controles As Control.ControlCollection)
            For Each c As Control In controles
                If Equals(c.Tag, "dejar") Then Continue For
                If TypeOf c Is Label AndAlso Not Obtenercolorletra.IsEmpty Then c.ForeColor = Obtenercolorletra()
                If TypeOf c Is TextBox AndAlso Not ObtenercolorTextBox.IsEmpty Then c.BackColor = ObtenercolorTextBox()
                Colorear(c.Controls)
            Next
        End Sub

        Public Function Obtenercolorletra() As Color
            Return Obtener("letra")
        End Function

        ''' <summary>
        ''' The colour of the box that has the focus.
        ''' </summary>
        Public Function ObtenerColor_Foco() As Color
            Return Obtener("foco")
        End Function

        ''' <summary>
        ''' The colour of a box without the focus.
        ''' </summary>
        Public Function ObtenercolorTextBox() As Color
            Return Obtener("caja")
        End Function

        ''' <summary>
        ''' The four default colours of the tiles.
        ''' </summary>
        Public Function ObtenercolorZoom1() As Color
            Return Obtener("zoom1")
        End Function

        Public Function ObtenercolorZoom2() As Color
            Return Obtener("zoom2")
        End Function

        Public Function ObtenercolorZoom3() As Color
            Return Obtener("zoom3")
        End Function

        Public Function ObtenercolorZoom4() As Color
            Return Obtener("zoom4")
        End Function
    End Class

End Namespace
