' Stand-in for the Access OLE DB providers (Microsoft.ACE.OLEDB.12.0 and Microsoft.Jet.OLEDB.4.0),
' which run only on Windows, and for Mono's System.Data.OleDb, which is not implemented. The file
' that the connection string names as Data Source is a SQLite database, opened through
' Mono.Data.Sqlite. It is compiled from source into each project that uses it, so that these types
' shadow the ones in System.Data.dll.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly _texto As String
        Private ReadOnly _cadena As New DbConnectionStringBuilder()
        Friend Sqlite As SqliteConnection

        ''' <summary>
        ''' Only keeps the connection string; nothing is opened until Open.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            _texto = connectionString
            _cadena.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property ConnectionString As String
            Get
                Return _texto
            End Get
        End Property

        ''' <summary>
        ''' The Data Source as the connection string gives it.
        ''' </summary>
        Public ReadOnly Property DataSource As String
            Get
                Return Valor("Data Source")
            End Get
        End Property

        ''' <summary>
        ''' The catalog a server connection names; a database file has none.
        ''' </summary>
        Public ReadOnly Property Database As String
            Get
                Return Valor("Initial Catalog")
            End Get
        End Property

        Private Function Valor(ByVal clave As String) As String
            Dim v As Object = Nothing
            If _cadena.TryGetValue(clave, v) Then Return CStr(v)
            Return ""
        End Function

        ''' <summary>
        ''' Fails when the file is absent, as the providers do. A database password is not SQLite's
        ''' concern. The empty catalog view sys.configurations stands in for a server's settings.
        ''' </summary>
        Public Sub Open()
            Dim ruta As String = DataSource.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Sqlite = New SqliteConnection("Data Source=" & ruta & ";FailIfMissing=True")
            Sqlite.Open()
            Comando("ATTACH DATABASE ':memory:' AS sys").ExecuteNonQuery()
            Comando("CREATE TABLE sys.configurations (name TEXT, value TEXT)").ExecuteNonQuery()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>
        ''' A command on the open database, its SQL Server CONVERT(NVARCHAR(n), x) turned into
        ''' SQLite's CAST, and each value bound to the next ? of the statement.
        ''' </summary>
        Friend Function Comando(ByVal sql As String, ByVal ParamArray valores() As Object) As SqliteCommand
            sql = Regex.Replace(sql, "CONVERT\(\s*N?VARCHAR\(\d+\)\s*,\s*([^)]+)\)", "CAST($1 AS TEXT)", RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, Sqlite)
            For Each v As Object In valores
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly _lector As IDataReader

        Friend Sub New(ByVal lector As IDataReader)
            _lector = lector
        End Sub

        Public Function Read() As Boolean
            Return _lector.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal nombre As String) As Object
            Get
                Return _lector(nombre)
            End Get
        End Property

        Public Sub Close()
            _lector.Close()
        End Sub
    End Class

End Namespace
