' Replacement for ConexionNet of UtilidadesNet, the maker's utility library, which is not in the
' repository: it opens the program's database and runs the caller's SQL on an OleDbConnection.
Imports System.Data.OleDb

Namespace Global.UtilidadesNet

    Public Class ConexionNet
        Public _conexion As OleDbConnection

        Public Sub New(ByVal conexion As OleDbConnection)
            _conexion = conexion
        End Sub

        ''' <summary>
        ''' Opens "tipo.accdb" in the program's folder, the database that frm_Principal restores.
        ''' </summary>
        Public Shared Function AbrirConexionXTipoPrograma(ByVal tipo As String) As ConexionNet
            Dim conexion As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\" & tipo & ".accdb")
            conexion.Open()
            Return New ConexionNet(conexion)
        End Function

        Public Shared Function AbrirConexion() As ConexionNet
            Return AbrirConexionXTipoPrograma(Application.ProductName)
        End Function

        Public Function ConsultaBD(ByVal sql As String) As OleDbDataReader
            Return New OleDbDataReader(_conexion.Comando(sql).ExecuteReader())
        End Function

        Public Function ConsultaBD_DataTable(ByVal sql As String) As DataTable
            Dim tabla As New DataTable()
            Using lector As IDataReader = _conexion.Comando(sql).ExecuteReader()
                tabla.Load(lector)
            End Using
            Return tabla
        End Function

        Public Function ConsultaBD_DataTableReader(ByVal sql As String) As DataTableReader
            Return ConsultaBD_DataTable(sql).CreateDataReader()
        End Function

        ''' <summary>
        ''' INSERT INTO tabla [(campos)] VALUES valores, valores with its parentheses.
        ''' </summary>
        Public Sub Insert_BD_Local(ByVal tabla As String, ByVal valores As String, Optional ByVal campos As String = "", Optional ByVal remoto As Boolean = False, Optional ByVal extra As String = "")
            If campos <> "" Then tabla &= " (" & campos & ")"
            _conexion.Comando("INSERT INTO " & tabla & " VALUES " & valores).ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' UPDATE tabla SET asignaciones WHERE condicion.
        ''' </summary>
        Public Sub Update_BD_Local(ByVal tabla As String, ByVal asignaciones As String, ByVal campos As String, ByVal remoto As Boolean, ByVal condicion As String, ParamArray ByVal extra() As Object)
            _conexion.Comando("UPDATE " & tabla & " SET " & asignaciones & " WHERE " & condicion).ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' DELETE FROM tabla WHERE condicion.
        ''' </summary>
        Public Sub Delete_BD_Local(ByVal tabla As String, ByVal campos As String, ByVal remoto As Boolean, ByVal condicion As String)
            _conexion.Comando("DELETE FROM " & tabla & " WHERE " & condicion).ExecuteNonQuery()
        End Sub
    End Class

End Namespace
