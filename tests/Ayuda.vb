Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Answers the message boxes and file dialogs that the code under test opens, as a user would:
''' a message box gets its first button (OK or Yes), or its second with Respuesta = 1; a file
''' dialog gets Archivo, or Cancel when Archivo is Nothing. The texts shown are kept in Mensajes.
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    Public Archivo As String
    Public Respuesta As Integer = 0
    Private WithEvents _reloj As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub Responder() Handles _reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            Dim botones As List(Of Button) = Todos(f).OfType(Of Button).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                botones(Math.Min(Respuesta, botones.Count - 1)).PerformClick()
            ElseIf f.GetType().Name = "DialogForm" Then
                Todos(f).Where(Function(c) c.GetType() Is GetType(ComboBox)).ElementAt(1).Text = Archivo
                botones.First(Function(b) b.Text = If(Archivo Is Nothing, "Cancel", "Open")).PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _reloj.Dispose()
    End Sub
End Class

Public Module Ayuda
    ''' <summary>
    ''' The folder of the tests and of the runner: Application.StartupPath for the forms.
    ''' </summary>
    Public ReadOnly Carpeta As String = Application.StartupPath

    Public Function Todos(ByVal c As Control) As List(Of Control)
        Dim lista As New List(Of Control)
        For Each hijo As Control In c.Controls
            lista.Add(hijo)
            lista.AddRange(Todos(hijo))
        Next
        Return lista
    End Function

    Public Function Buscar(Of T As Control)(ByVal c As Control, ByVal nombre As String) As T
        Return CType(c.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>
    ''' A click as the user gives it, for controls that have no PerformClick.
    ''' </summary>
    Public Sub Pulsar(ByVal c As Control)
        Lanzar(c, "Click", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Raises the control's event as Windows Forms does, through its On method.
    ''' </summary>
    Public Sub Lanzar(ByVal c As Control, ByVal evento As String, ByVal e As EventArgs)
        GetType(Control).GetMethod("On" & evento, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Makes the SQLite database file ruta (under Carpeta) from one of the schemas the parts ship.
    ''' </summary>
    Public Sub CrearBD(ByVal ruta As String, ByVal esquema As String)
        ruta = Path.Combine(Carpeta, ruta)
        Directory.CreateDirectory(Path.GetDirectoryName(ruta))
        If File.Exists(ruta) Then File.Delete(ruta)
        Ejecutar(ruta, File.ReadAllText(Path.Combine(Carpeta, "esquema", esquema)))
    End Sub

    ''' <summary>
    ''' A photo of 4x4 pixels, as the PNG file nombre in the folder subcarpeta under Carpeta.
    ''' </summary>
    Public Sub GuardarFoto(ByVal subcarpeta As String, ByVal nombre As String)
        Directory.CreateDirectory(Path.Combine(Carpeta, subcarpeta))
        Using foto As New Bitmap(4, 4)
            foto.Save(Path.Combine(Carpeta, subcarpeta, nombre), Imaging.ImageFormat.Png)
        End Using
    End Sub

    Public Sub Ejecutar(ByVal ruta As String, ByVal sql As String, ByVal ParamArray valores() As Object)
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Carpeta, ruta)), cmd As New SqliteCommand(sql, c)
            c.Open()
            For Each v As Object In valores
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Consultar(ByVal ruta As String, ByVal sql As String) As Object
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Carpeta, ruta)), cmd As New SqliteCommand(sql, c)
            c.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' An open OleDbConnection of the assembly that holds tipo, as a till program makes one; each
    ''' part carries its own stand-in of that class.
    ''' </summary>
    Public Function Conexion(ByVal tipo As Type, ByVal ruta As String) As Object
        Dim c As Object = Activator.CreateInstance(tipo.Assembly.GetType("System.Data.OleDb.OleDbConnection"), "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Carpeta, ruta))
        c.Open()
        Return c
    End Function
End Module
