' Declares the fields and constructor of a Windows Forms form with a record grid (code, reason,
' date, amount, employee name and delete-image columns), an employee touch panel, and concept and
' amount text boxes. The constructor stores the caller's OLE DB connection, drive, folder and
' language code, and builds helpers around that connection. It then calls AbroConexionInformes,
' obtenerNombreBD and lanzarPrincipal in that order. Only after those calls does it inspect the
' connection string to decide whether access goes through SQL Server.
Imports UtilidadesNet
Imports System.Data.OleDb
Imports PanelTactilTicket

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGastos
    Inherits System.Windows.Forms.Form

#Region "Variables y constantes"

    Dim conecBaseDatos As OleDbConnection
    Dim conecInformes As OleDbConnection
    Dim formRedimNet As UtilidadesNet.RedimensionarNet
    Dim formColorNet As UtilidadesNet.ColorearNet

    Dim discoApp As String  'ej: D:\
    Dim carpetaApp As String  'ej: \livetime\
    Dim dineroTotal As Double
    Dim Importe_Gasto As Double
    Dim idioma As String
    Dim cad_terminal_proc As String
    Dim nombreBD As String

    Dim idiomasNet As UtilidadesNet.IdiomasNet

    Dim colorFuente As Color
    Dim colorFondoCabecera As Color
    Dim cadenaBD As String = ""
    ''' <summary>
    ''' Stays False unless the constructor finds a sqloledb or sqlncli11 provider in the connection
    ''' string. Any other provider, such as Jet or ACE, leaves it False.
    ''' </summary>
    Dim esAccesoSql As Boolean = False
    Shared instancia As frmGastos

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents panelEmpleados As PanelTactil2017.PanelTactil
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents grid_gastos As System.Windows.Forms.DataGridView
    Friend WithEvents txt_importegasto As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_conceptogasto As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents codigo As DataGridViewTextBoxColumn
    Friend WithEvents motivo As DataGridViewTextBoxColumn
    Friend WithEvents Fecha As DataGridViewTextBoxColumn
    Friend WithEvents Importe As DataGridViewTextBoxColumn
    Friend WithEvents NombreEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents borrar As DataGridViewImageColumn

#Region "Variables y constantes"

    Dim conexionUtil As ConexionNet
    Dim Txt_BuscarConcepto As TextBox
    Dim Comprobaciones As New ComprobacionesNet()
    Dim _numDecimales As Integer = 2

#End Region

#Region "Propiedades"
    ''' <summary>
    ''' The constructor never sets these, so they keep -1 and an empty name until code outside the
    ''' constructor assigns them.
    ''' </summary>
    Public codEmpleadoSel As Long = -1
    Public nomEmpleado As String = ""
#End Region

    Friend WithEvents botonAux As ObjetoPanel
    Friend WithEvents objPanel_Empleado As ObjetoPanel

#Region "Variables y constantes"
    Dim anchoPantalla As Integer = 0
    Dim interrupcionStartUp As Boolean = False
    Dim tipoCobro_efectivo As Integer
    Dim textoAuxiliar As String = ""
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The drive and folder arrive as separate strings and are passed unchanged to ColorearNet and
    ''' RedimensionarNet.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String)

        ' The connection must be stored before ConexionNet, ColorearNet and RedimensionarNet are
        ' built, because each one is given laConexion. They all share the caller's connection
        ' object.
        laConexion = conexion
        ObjConexion = New ConexionNet(laConexion)

        discoApp = disco
        carpetaApp = proc

        ' The key is the assembly name, a dot, then the full type name returned by
        ' GetType.ToString, which includes any namespace, for example
        ' "MyApp.MyNamespace.frmGastos".
        colorear = New ColorearNet(laConexion, discoApp, carpetaApp, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + "." + Me.GetType.ToString())
        cr = New UtilidadesNet.RedimensionarNet(laConexion, discoApp, carpetaApp)
        idioma = idiomaTrad

        ' Plain concatenation with no separator added or removed, so "D:\" and "livetime\" give
        ' "D:\livetime\".
        cad_terminal_proc = discoApp & carpetaApp

        AbroConexionInformes()
        nombreBD = obtenerNombreBD()

        ' This runs before the provider check below, so anything it reaches still sees esAccesoSql
        ' as False and cadenaBD as empty.
        lanzarPrincipal()

        ' LCase makes the match case-insensitive, so "Provider=SQLOLEDB;..." also matches.
        If LCase(laConexion.ConnectionString).Contains("provider=sqloledb") Or LCase(laConexion.ConnectionString).Contains("provider=sqlncli11") Then
            esAccesoSql = True
            cadenaBD = ""
        End If

    End Sub

#End Region

End Class
