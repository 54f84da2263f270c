' Sets up the expenses form and its data sources. The constructor reads a drive and processor
' value from the local RFGAST.ACCDB, opens the main connection through ConexionNet, and passes
' both to the resizing and coloring helpers. It then prepares the reports connection, works out
' the database name and the display language, and calls lanzarPrincipal to build, color, resize
' and translate the controls. The order matters: disco and procesador must be filled before the
' helpers are created, and Idioma must be set before lanzarPrincipal. The shared Instance property
' hands out one form per m_Instance.
Partial Public Class frmGastos
    Inherits System.Windows.Forms.Form


#Region "Declaraciones"

    Dim laConexion As System.Data.OleDb.OleDbConnection
    Dim laConexionInf As System.Data.OleDb.OleDbConnection

    Dim cr As UtilidadesNet.RedimensionarNet
    Dim colorear As UtilidadesNet.ColorearNet
    Dim disco As String
    Dim procesador As String
    Dim ancho As Double
    Dim alto As Double
    Dim nombreFormulario As String
    Dim idiomasN As UtilidadesNet.IdiomasNet
    Dim colorLetra As System.Drawing.Color
    Dim AnchoEscritura As String = ""
    Dim ModoSinAntivirus As Boolean = False
    ''' <summary>
    ''' Holds the form returned by Instance; once it is set, Instance creates no other form.
    ''' </summary>
    Private Shared m_Instance As frmGastos
    Dim ObjConexion As UtilidadesNet.ConexionNet
    Dim ObjComprobaciones As New UtilidadesNet.ComprobacionesNet
    Dim _formularioPerteneciente As Integer = 2
    Dim gastoPulsado As Integer = 0
    Dim filtroActivo As Boolean = False
    Dim filtroVFecha As String = ""
#End Region
#Region "Metodos Publicos"
    ''' <summary>
    ''' The first call builds the form from the arguments. Later calls ignore the arguments and only
    ''' activate the existing form.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As System.Data.OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String) As frmGastos
        Get
            If (m_Instance Is Nothing) Then
                m_Instance = New frmGastos(conexion, disco, proc, idiomaTrad)
            Else
                m_Instance.Activate()
            End If
            Return m_Instance
        End Get
    End Property


    Public Sub New()

        ' disco and procesador are filled ByRef here, before RedimensionarNet and ColorearNet
        ' receive them; together they also form nombreFormulario.
        ObtenerDisco_Procesador(disco, procesador)
        ObjConexion = UtilidadesNet.ConexionNet.AbrirConexion()
        laConexion = ObjConexion._conexion
        cr = New UtilidadesNet.RedimensionarNet(laConexion, disco, procesador)
        ' The last argument names the form as assembly name, a colon, then the full type name, for
        ' example "Gastos:Namespace.frmGastos".
        colorear = New UtilidadesNet.ColorearNet(laConexion, disco, procesador, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ":" & Me.GetType.ToString)
        nombreFormulario = disco & procesador
        AbroConexionInformes()
        nombreBD = obtenerNombreBD()
        Idioma = "es"
        ' Asks the SQL Server instance for its default full-text language setting.
        Dim ds As System.Data.DataTableReader = ObjConexion.ConsultaBD_DataTableReader("select value from sys.configurations where name = 'default full-text language'")
        If ds.Read Then
            ' A null value falls back to "es"; a language id gives its two-letter code, so 3082
            ' gives "es". If there is no row, Idioma keeps "es". It must be set before
            ' lanzarPrincipal, because TraduceIdioma reads it.
            Idioma = If(IsDBNull(ds("value")), "es", New Globalization.CultureInfo(CInt(ds("value"))).TwoLetterISOLanguageName)
        End If
        lanzarPrincipal()
        ' A connection string containing ".mdf" or ".ldf", in any case, switches on
        ' ModoSinAntivirus and AnchoEscritura "PUNTO". This runs after lanzarPrincipal, so these
        ' flags are still at their defaults while the controls are built.
        If (LCase(laConexion.ConnectionString).Contains(".mdf") = True Or LCase(laConexion.ConnectionString).Contains(".ldf") = True) Then
            ModoSinAntivirus = True
            AnchoEscritura = "PUNTO"
        End If
    End Sub
    Public Sub lanzarPrincipal()
        InitializeComponent()
        colorear.ColorearFormulario(Me)

        ' ancho and alto are filled by ObtenerDimensiones and passed with the current size to
        ' CambiarTamaño. They are then overwritten with the form's resulting size.
        cr.ObtenerDimensiones(ancho, alto)
        cr.CambiarTamaño(Me, Me.Width, Me.Height, ancho, alto, True)
        Me.ancho = Me.Width
        Me.alto = Me.Height

        TraduceIdioma()
        ' Read after ColorearFormulario has run.
        colorLetra = colorear.Obtenercolorletra

    End Sub
    Private Sub TraduceIdioma()
        ' Spanish needs no translation, so IdiomasNet is created only for other languages.
        If Idioma <> "es" Then
            idiomasN = New UtilidadesNet.IdiomasNet
            idiomasN.TraducirFormulario(laConexion, Me)
        End If
    End Sub
    Public Sub AbroConexionInformes()
        Dim conStr As String
        ' The relative data source resolves against the working directory. The connection is
        ' created here but not opened.
        conStr = "provider=microsoft.ace.oledb.12.0;data source=Informes\GastosRetiradas.accdb"

        laConexionInf = New System.Data.OleDb.OleDbConnection(conStr)

    End Sub
    Private Sub AbrirConexion()
        Dim Dialogo As New System.Windows.Forms.OpenFileDialog()

        Dialogo.Title = "Select Hospital BBDD"
        Dialogo.InitialDirectory = "..\"
        Dialogo.Filter = "Archivos .mdf|*.mdf"
        Dialogo.FilterIndex = 2
        Dialogo.RestoreDirectory = True

        ' If the user cancels the dialog, nothing changes.
        If Dialogo.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Try
                Dim nombre As String
                nombre = Dialogo.FileName
                If nombre.Length > 0 Then
                    Dim acceso As String
                    acceso = "provider=microsoft.ace.oledb.12.0;data source=" & nombre
                    ' A file that does not open goes to the message below and keeps laConexion.
                    Dim conexionElegida As New System.Data.OleDb.OleDbConnection(acceso)
                    conexionElegida.Open()
                    laConexion = conexionElegida

                End If
            Catch ex As Exception
                MessageBox.Show("Error de acceso a la Base de Datos." + ex.Message)
            End Try

        Else

        End If

    End Sub
    Public Function obtenerNombreBD() As String
        Dim variable As String = ""

        ' Takes the file name up to its first dot, so "C:\Datos\Hospital.accdb" gives "Hospital".
        ' For .mdf or .ldf connections, the Database property is used instead, and the result is
        ' upper-cased to "HOSPITAL".
        variable = Split(System.IO.Path.GetFileName(laConexion.DataSource), ".")(0)
        If (LCase(laConexion.ConnectionString).Contains(".mdf") = True Or LCase(laConexion.ConnectionString).Contains(".ldf") = True) Then
            variable = laConexion.Database
        End If
        Return UCase(variable)
    End Function
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        ' The file is looked up next to the executable, whatever the working directory.
        Dim laBBDD As String = "provider=microsoft.ace.oledb.12.0;data source=" & Application.StartupPath() & "\RFGAST.ACCDB;"


        Dim conv As New System.Data.OleDb.OleDbConnection(laBBDD)
        conv.Open()
        Dim consulta As New UtilidadesNet.ConexionNet(conv)
        Dim reader As System.Data.DataTableReader
        reader = consulta.ConsultaBD_DataTableReader("SELECT Disco,Procesador FROM Equipos")
        ' Only the first row of Equipos is used. With no rows, both values stay as empty strings.
        If reader.Read Then
            disco = CStr(reader("Disco"))
            procesador = CStr(reader("Procesador"))
        End If
        conv.Close()
    End Sub
#End Region
#Region "Controles Form"
    Private Sub frmGastos_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
    End Sub
    Private Sub frmGastos_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub
    Private Sub frmGastos_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Releases the designer's components first, then lets the base form finish disposing
            ' even if that step throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

End Class
