Imports System.IO
Imports System.Data.OleDb
Imports UtilidadesNet
Imports PanelTactilTicket

''' <summary>
''' A touch-screen form that records a cash withdrawal against the day's expenses for an employee
''' chosen from a button panel, optionally after a per-employee password. A constructor either takes
''' an open connection or builds one from local configuration, then calls lanzarPrincipal, which
''' creates the controls, styles and sizes them, and translates them. Load reads panel settings and
''' the terminal name, totals today's Gastos_Retiradas amounts, and fills the employee panel.
''' Clicking an employee loads their id and password into control tags; Accept checks them and the
''' amount, then inserts one row. The on-screen keypad writes into whichever text box last got focus
''' (txtActivo).
''' </summary>
Public Class frmRetiradas
    ''' <summary>
    ''' Holds the form returned by Instance, so repeated requests reuse and re-activate one window
    ''' instead of opening another.
    ''' </summary>
    Shared myInstance As frmRetiradas
    Private _conexGastRetir As OleDbConnection
    Private conexionInformes As OleDbConnection
    Private _redimen As RedimensionarNet
    Private _colorear As ColorearNet
    Private _disco As String
    Private _procesador As String
    Private _Ancho As Double
    Private _Alto As Double
    Private idiomaTraducir As String
    Private _ruta As String
    Private nombreBD As String
    Private _translate As IdiomasNet
    Private colorTransparente As Color
    Private colorFuente As Color
    ''' <summary>
    ''' Name of the translation table; the constructors switch it to another table when the
    ''' connection string marks a demo database.
    ''' </summary>
    Private ConsultaMultiIdiomaVarDefect As String = "Traducciones"
    Private esBaseDem As Boolean = False  'Para manejar el caso de bases demo
    Private conOptimizada As ConexionNet
    ''' <summary>
    ''' The caller supplies the connection and language. _colorear and _redimen must exist before
    ''' lanzarPrincipal runs, because it uses both straight after InitializeComponent.
    ''' </summary>
    Sub New(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String)
        MyBase.New()
        _conexGastRetir = conexion
        conOptimizada = New ConexionNet(_conexGastRetir)
        _disco = disco
        _procesador = proc
        _colorear = New ColorearNet(_conexGastRetir, _disco, _procesador, System.Reflection.Assembly.GetExecutingAssembly.GetName().Name + "." + Me.GetType().ToString)
        _redimen = New RedimensionarNet(_conexGastRetir, _disco, _procesador)
        idiomaTraducir = idiomaTrad
        _ruta = _disco + _procesador
        AbroConexionInformes()
        nombreBD = obtenerNombreBD()
        lanzarPrincipal()
        ' The check is case-insensitive because of LCase, so a connection string containing
        ' "XPress" also counts as a demo database.
        If LCase(conOptimizada._conexion.ConnectionString).Contains("xpress") _
                      Or LCase(conOptimizada._conexion.ConnectionString).Contains("xpmig") Then
            esBaseDem = True
            ConsultaMultiIdiomaVarDefect = "Traducciones5552"
        End If
    End Sub
    ''' <summary>
    ''' The parameterless constructor finds its own settings. It reads disk and processor from the
    ''' local Datos.mdb, opens the standard connection, and takes the language from parametro_config
    ''' row 281.
    ''' </summary>
    Sub New()
        MyBase.New()
        ObtenerDisco_Procesador(_disco, _procesador)

        conOptimizada = ConexionNet.AbrirConexion()   'Abro conexión con el formato estandar
        _conexGastRetir = conOptimizada._conexion
        _redimen = New RedimensionarNet(_conexGastRetir, _disco, _procesador)
        _colorear = New ColorearNet(_conexGastRetir, _disco, _procesador, System.Reflection.Assembly.GetExecutingAssembly.GetName().Name + "." + Me.GetType().ToString)
        _ruta = _disco + _procesador
        AbroConexionInformes()
        nombreBD = obtenerNombreBD()
        Dim drd As DataTableReader
        idiomaTraducir = "ESP"
        ' If row 281 is missing, idiomaTraducir stays "ESP"; if its Defecto is null it is set back
        ' to "ESP".
        drd = conOptimizada.ConsultaBD_DataTableReader("Select Defecto,Varchar_Param From parametro_config wHERE idparamconf=281")
        If drd.Read Then idiomaTraducir = IIf(IsDBNull(drd.Item("Defecto")), "ESP", drd.Item("Defecto"))

        lanzarPrincipal()
        If LCase(conOptimizada._conexion.ConnectionString).Contains("xpress") _
                                      Or LCase(conOptimizada._conexion.ConnectionString).Contains("xpmig") Then
            esBaseDem = True
            ConsultaMultiIdiomaVarDefect = "Traducciones5552"
        End If
    End Sub
    ''' <summary>
    ''' Lazily creates the single shared form on first use. Later calls ignore their arguments and
    ''' only bring the existing window to the front.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String) As frmRetiradas
        Get
            If myInstance Is Nothing Then myInstance = New frmRetiradas(conexion, disco, proc, idiomaTrad) Else myInstance.Activate()
            Return myInstance
        End Get
    End Property
    ''' <summary>
    ''' Controls exist only after InitializeComponent, so every other setup step here must come
    ''' after it.
    ''' </summary>
    Public Sub lanzarPrincipal()
        InitializeComponent()
        _colorear.ColorearFormulario(Me)
        ' Gets the stored dimensions into _Ancho and _Alto and passes them to CambiarTamaño
        ' together with the designer size.
        _redimen.ObtenerDimensiones(_Ancho, _Alto)
        _redimen.CambiarTamaño(Me, Me.Width, Me.Height, _Ancho, _Alto, True)
        ' The resulting real size becomes the baseline that ResizeBegin and ResizeEnd compare
        ' against.
        _Ancho = Me.Width
        _Alto = Me.Height
        traducirForm()
        colorFuente = _colorear.Obtenercolorletra
    End Sub
    ''' <summary>
    ''' Spanish is the designer language, so translation runs only for other codes; with "ESP" no
    ''' IdiomasNet is ever created and _translate stays Nothing.
    ''' </summary>
    Private Sub traducirForm()
        If idiomaTraducir <> "ESP" Then
            _translate = New IdiomasNet
            _translate.TraducirFormulario(_conexGastRetir, Me)
        End If
    End Sub
    ''' <summary>
    ''' Builds an OleDb connection whose data source is left empty and does not open it; a file must
    ''' be assigned before use.
    ''' </summary>
    Public Sub AbroConexionInformes()
        'abro conexion a informes
        Dim ConInfcad = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        conexionInformes = New OleDbConnection(ConInfcad)
    End Sub

    ''' <summary>
    ''' Replaces _conexGastRetir with a connection to an .mdb file picked by the user. Cancelling
    ''' the dialog leaves the current connection untouched.
    ''' </summary>
    Private Sub AbrirBD()
        Dim conexStr As String
        Dim Openfile As New OpenFileDialog

        Openfile.Title = "Elija la BD"
        Openfile.InitialDirectory = ("C:\")
        Openfile.Filter = ("Access |*.mdb")
        Openfile.FilterIndex = 2
        Openfile.RestoreDirectory = True
        If Openfile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim nombreFichero = Openfile.FileName
                If nombreFichero.Length > 0 Then

                    conexStr = "Provider=Microsoft.Jet.OLEDB.4.0;data source=" + nombreFichero
                    _conexGastRetir = New OleDbConnection(conexStr)
                    Try
                        ' A failure to open is caught with nothing done, so the new connection may
                        ' stay closed.
                        _conexGastRetir.Open()
                    Catch exc As Exception

                    End Try

                End If

            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message)
            End Try
        Else

        End If
    End Sub
    ''' <summary>
    ''' Returns the upper-cased database name. For example, a data source of C:\Datos\Tienda.mdb
    ''' gives "TIENDA", since only the text before the first dot of the file name is kept.
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nomBD As String = ""

        nomBD = Split(IO.Path.GetFileName(_conexGastRetir.DataSource), ".")(0)
        ' For connection strings marking a demo database, the file-based name is replaced by the
        ' connection's Database property.
        If LCase(_conexGastRetir.ConnectionString).Contains("xpress") _
                       Or LCase(_conexGastRetir.ConnectionString).Contains("xpmig") Then
            nomBD = _conexGastRetir.Database
        End If
        Return UCase(nomBD)
    End Function

    ''' <summary>
    ''' Reads the data disk and processor from row IDRemoto=0 of T_Conf_Remoto in the Datos.mdb
    ''' beside the executable. Both come back as empty strings when that row is missing, and _ruta
    ''' is then empty too.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""

        'abro fichero .mdb del pstock (siempre será aunque sea un cliente remoto)
        Dim ConPstock = "Provider=Microsoft.Jet.OLEDB.4.0;data source=" + Application.StartupPath + "\Datos\Datos.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim conexPStock As OleDbConnection
        conexPStock = New OleDbConnection(ConPstock)
        conexPStock.Open()
        Dim conecBDPstock As New ConexionNet(conexPStock)

        Dim drd As DataTableReader
        drd = conecBDPstock.ConsultaBD_DataTableReader("Select * from T_Conf_Remoto Where IDRemoto=0")
        If drd.Read Then
            disco = drd.Item("discoDatos")
            procesador = drd.Item("ProcesadorDatos")
        End If
        conexPStock.Close()
    End Sub
    ''' <summary>
    ''' Records the size before the user drags, so ResizeEnd knows where the resize started.
    ''' </summary>
    Private Sub frmRetiradas_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin
        _Ancho = Me.Width
        _Alto = Me.Height
    End Sub

    ''' <summary>
    ''' Example: the form starts at 800x600 and the user drags it to 1000x750. It is put back to
    ''' 800x600 for a moment, then CambiarTamaño receives 800, 600, 1000, 750, and the size that
    ''' results becomes the new baseline.
    ''' </summary>
    Private Sub frmRetiradas_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Dim AnchoAct As Double = Me.Width
        Dim AltoAct As Double = Me.Height
        Me.Width = _Ancho
        Me.Height = _Alto
        _redimen.CambiarTamaño(Me, _Ancho, _Alto, AnchoAct, AltoAct, True)
        _Ancho = Me.Width
        _Alto = Me.Height
    End Sub

    Private Sub frmRetiradas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
    ''' <summary>
    ''' Runs after construction, when the controls exist, so the database reads that fill them
    ''' happen here and not in the constructors.
    ''' </summary>
    Private Sub frmRetiradas_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Rebuilds the query helper on the current _conexGastRetir, which AbrirBD may have
        ' replaced.
        conOptimizada = New ConexionNet(_conexGastRetir)
        CogerObjetoPanel_paraBotonAux_SiBotonAux()
        CogerObjetoPanel_paraEmpleado_SiEmpleadosPantalla()
        ' Keeps the keypad panel 20 pixels above the bottom of the primary screen's working area,
        ' whatever the screen height.
        PanelTeclado.Top = Screen.PrimaryScreen.WorkingArea.Height - PanelTeclado.Size.Height - 20
        lblNomEmpleado.ForeColor = Color.Maroon
    End Sub

    ''' <summary>
    ''' Passed to textoNumerico whenever the keypad writes into the amount box. It keeps its default
    ''' of 2 unless T_Conf_Panel_Piezas_H has a row; a null value in that row sets it to 0.
    ''' </summary>
    Private longNumero As Integer = 2
    Private Sub CogerObjetoPanel_paraBotonAux_SiBotonAux()
        Dim drd As DataTableReader
        drd = conOptimizada.ConsultaBD_DataTableReader("Select * from T_Conf_Panel_Piezas_H")
        If drd.Read Then longNumero = IIf(IsDBNull(drd.Item("Long_Num_Teclado")), 0, drd.Item("Long_Num_Teclado"))
        ' The terminal name is looked up by _ruta, the disk and processor joined together. If no
        ' row matches, nomTerminal stays empty and retirements are saved with an empty terminal.
        drd = conOptimizada.ConsultaBD_DataTableReader("Select * from T_Conf_Objetos_Panel Where IdPanel_Nombre_Objeto=2 AND Nombre_Form_Caller='" & _ruta & "'")
        If drd.Read Then nomTerminal = drd.Item("Directorio_Op_Menu")
        ' The total has to be ready before any Accept, because GuardarRetirada compares against
        ' it.
        ObtenerTotalGastos()
    End Sub

    ''' <summary>
    ''' Sums today's Importe across every row of Gastos_Retiradas, rounded to 2 decimals, matching
    ''' Fecha to today's short date text. No rows gives a null sum, which is stored as 0, so any
    ''' positive withdrawal is then refused.
    ''' </summary>
    Private Sub ObtenerTotalGastos()
        Dim drd As DataTableReader = conOptimizada.ConsultaBD_DataTableReader("Select Round( SUM(Importe),2) as TotalGastos from Gastos_Retiradas Where Fecha='" & Now.ToShortDateString & "'")
        If drd.Read Then totalGastosDeEmpleado = IIf(IsDBNull(drd.Item("TotalGastos")), 0, drd.Item("TotalGastos"))
        drd.Close()
    End Sub

    ''' <summary>
    ''' Builds one panel button per Usuario row, sorted by first name, and hands the whole list to
    ''' panelEmpleados in a single call.
    ''' </summary>
    Private Sub CogerObjetoPanel_paraEmpleado_SiEmpleadosPantalla()
        Dim drd As DataTableReader
        Dim contador As Integer = 0
        Dim factorOp As Integer
        Dim listaObjetoPanel As New List(Of Object)
        drd = conOptimizada.ConsultaBD_DataTableReader("Select IDUsuario,Nom_Usuario,Apel_Usuario,Ruta_imagen,Boton,Color_asignado ,contrasena" & _
                                                       " from Usuario order by Nom_Usuario")

        While drd.Read
            objPanel_Empleado = New ObjetoPanel
            If Not IsDBNull(drd.Item("Ruta_imagen")) Then
                If drd.Item("Ruta_imagen").ToString.Length > 0 Then
                    ' An image is used only when the file exists under Imagenes beside the
                    ' executable; otherwise the button shows no picture.
                    If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "Imagenes", drd.Item("Ruta_imagen"))) Then
                        objPanel_Empleado.ImagenPictureBox = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Imagenes", drd.Item("Ruta_imagen")))
                        objPanel_Empleado.MostrarImagen = True
                    End If
                End If
            End If

            If drd.Item("Color_asignado").ToString.Length > 0 Then
                ' The stored integer colour is forced to full opacity by the outer FromArgb(255,
                ' …).
                objPanel_Empleado.ColorBoton = Color.FromArgb(255, Color.FromArgb(CInt(drd.Item("Color_asignado"))))
            Else
                ' Rows without an assigned colour rotate through four theme colours by row
                ' position. The counter counts every row, so the 6th row (contador 5) gives 1 and
                ' ObtenercolorZoom3 even if earlier rows had their own colours.
                factorOp = contador Mod 4
                objPanel_Empleado.ColorBoton = ObtenerColorEmpleado(factorOp)
            End If

            objPanel_Empleado.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objPanel_Empleado.ColorLetraLabel = lblTitulo.ForeColor

            objPanel_Empleado.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            objPanel_Empleado.FuenteTextoBoton = New Font("Arial", 12, FontStyle.Bold)
            objPanel_Empleado.TextoLabel = drd.Item("Nom_Usuario") & " " & drd.Item("Apel_Usuario")
            objPanel_Empleado.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
            ' Every field is stored as text, so a null image path or password becomes an empty
            ' string here.
            objPanel_Empleado.Valor = New infEmpleado(drd.Item("IDUsuario").ToString, drd.Item("Nom_Usuario").ToString, drd.Item("Apel_Usuario").ToString, _
                                                      drd.Item("Ruta_imagen").ToString, drd.Item("Boton").ToString, drd.Item("contrasena").ToString)
            ' All employee buttons share one handler; which employee was pressed comes from the
            ' button's Valor.
            AddHandler objPanel_Empleado.ClickBoton, AddressOf CalcClickBoton_Panel_Empleado

            listaObjetoPanel.Add(objPanel_Empleado)

            contador = contador + 1
        End While
        panelEmpleados.MostrarLista(listaObjetoPanel)
    End Sub

    ''' <summary>
    ''' Maps 0 to 3 onto the zoom colours in reverse order. Any other value leaves the function at
    ''' its default Color.
    ''' </summary>
    Private Function ObtenerColorEmpleado(ByVal idZoom As Object) As Color
        Select Case idZoom
            Case 0
                ObtenerColorEmpleado = _colorear.ObtenercolorZoom4
            Case 1
                ObtenerColorEmpleado = _colorear.ObtenercolorZoom3
            Case 2
                ObtenerColorEmpleado = _colorear.ObtenercolorZoom2
            Case 3
                ObtenerColorEmpleado = _colorear.ObtenercolorZoom1
            Case Else
        End Select
    End Function

    Private Sub cmd_Salir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepting needs a selected employee, then a matching password, then a Yes to the
    ''' confirmation, then a successful save; only then does the form close with OK.
    ''' </summary>
    Private Sub cmd_Aceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Aceptar.Click
        If lblNomEmpleado.Tag Is Nothing OrElse lblNomEmpleado.Tag.ToString = "" Then
            MsgBox("Seleccione un empleado", MsgBoxStyle.Information, "Aviso")
        Else
            ' The comparison ignores case. An employee with no password has an empty tag and a
            ' hidden box whose text is empty, so the check passes straight away.
            If UCase(txtPW.Tag) = UCase(txtPW.Text) Then
                nomEmpleado = lblNomEmpleado.Text
                ' codEmpleadoSel and nomEmpleado are public, so they hold the chosen employee
                ' after the form closes with OK.
                codEmpleadoSel = Long.Parse(lblNomEmpleado.Tag)
                Dim msg As String = "Retirada de " & nomEmpleado & " por importe de " & txt_importeretirada.Text
                Dim result = MsgBox(msg, MsgBoxStyle.YesNo, "Retirada")
                If result = MsgBoxResult.Yes Then
                    If GuardarRetirada() = True Then

                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If
                End If
            Else
                ' Wrong attempts with the counter at 0, 1 and 2 show the message and count up. The
                ' fourth wrong attempt, with the counter at 3, closes the form with Cancel.
                If contadorMsgPW < 3 Then
                    MsgBox("Contraseña incorrecta", MsgBoxStyle.Information, "Error")
                    contadorMsgPW = contadorMsgPW + 1
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Close()
                End If
            End If
        End If

    End Sub
    Private contadorMsgPW As Integer = 0
    ''' <summary>
    ''' Returns True only after inserting the row. A non-numeric amount, or one above today's total,
    ''' shows a message, puts focus back on the amount box and returns False.
    ''' </summary>
    Private Function GuardarRetirada() As Boolean
        GuardarRetirada = False
        If Not IsNumeric(txt_importeretirada.Text) Then
            MsgBox("cerstring96")
            txt_importeretirada.Focus()
            Exit Function
        Else
            ' Example: if today's total is 50.25, an entry of 50 is saved and 60 is refused.
            If CDbl(txt_importeretirada.Text) <= totalGastosDeEmpleado Then
                ' The values are sent in order: employee id, amount as typed, date, time, terminal
                ' name, each quoted as text.
                Dim varInsert As String = "('" & lblNomEmpleado.Tag & "'"
                varInsert = varInsert & ",'" & txt_importeretirada.Text & "'"
                varInsert = varInsert & ",'" & Now.ToShortDateString & "'"
                varInsert = varInsert & ",'" & Now.ToShortTimeString & "'"
                varInsert = varInsert & ",'" & nomTerminal & "'"
                varInsert = varInsert & ")"
                conOptimizada.Insert_BD_Local("Gastos_Retiradas", varInsert, "", False, "")

                GuardarRetirada = True

            Else
                MsgBox("cerstring97")
                txt_importeretirada.Focus()
                Exit Function
            End If
        End If
    End Function
    Public codEmpleadoSel As Long = -1
    Public nomEmpleado As String = ""
    Private Function PonerTitulo_Pantalla(ByVal idOpMenu As Integer) As String
        Dim titulo As String = ""
        Dim consulta As String = "Select Titulo from Op_Menu Where IDOp_Menu=" & CStr(idOpMenu)
        Dim drd As DataTableReader = conOptimizada.ConsultaBD_DataTableReader(consulta)
        If drd.Read Then
            lblTitulo.Text = drd.Item("Nom_Usuario")
        End If
        Return titulo
    End Function
    Dim lonNumeroEmpleado As Integer
    Dim mostrarImagenLista As Boolean = False
    Dim nomTerminal As String = ""
    Friend WithEvents botonAux As ObjetoPanel
    Friend WithEvents objPanel_Empleado As ObjetoPanel

    ''' <summary>
    ''' Copies the pressed employee's name into the label. The label's Tag carries the IDUsuario and
    ''' txtPW.Tag the stored password, both of which Accept reads later.
    ''' </summary>
    Private Sub CalcClickBoton_Panel_Empleado(ByVal sender As Object, ByVal value As Object)

        Dim objpanel As ObjetoPanel = value
        Dim elEmpleado As infEmpleado
        elEmpleado = objpanel.Valor
        lblNomEmpleado.Text = elEmpleado.Nom_Usuario & " " & elEmpleado.Apel_Usuario
        lblNomEmpleado.Tag = elEmpleado.IDUsuario
        txtPW.Tag = IIf(IsDBNull(elEmpleado.contrasena), "", elEmpleado.contrasena)
        txtPW.Text = ""
        ' The password box and its label are shown only for employees who have a password.
        If txtPW.Tag = "" Then
            Label1.Visible = False
            txtPW.Visible = False
        Else
            Label1.Visible = True
            txtPW.Visible = True
        End If
    End Sub
    ' #############################################################################################################
    ' TECLADO
    ' #############################################################################################################
    Private Class infEmpleado
        Private _IDUsuario As String
        Private _Nom_Usuario As String
        Private _Apel_Usuario As String
        Private _Ruta_imagen As String
        Private _Boton As String
        Private _contrasena As String
        Sub New(ByVal idUser As String, ByVal nom_User As String, ByVal apel_User As String, ByVal Ruta_imagen As String, ByVal boton As String, ByVal contrasena As String)
            _IDUsuario = idUser
            _Nom_Usuario = nom_User
            _Apel_Usuario = apel_User
            _Ruta_imagen = Ruta_imagen
            _Boton = boton
            _contrasena = contrasena
        End Sub
        Public ReadOnly Property IDUsuario() As String
            Get
                IDUsuario = _IDUsuario
            End Get
        End Property
        Public ReadOnly Property Nom_Usuario() As String
            Get
                Nom_Usuario = _Nom_Usuario
            End Get
        End Property
        Public ReadOnly Property Apel_Usuario() As String
            Get
                Apel_Usuario = _Apel_Usuario
            End Get
        End Property
        Public ReadOnly Property Ruta_imagen() As String
            Get
                Ruta_imagen = _Ruta_imagen
            End Get
        End Property
        Public ReadOnly Property Boton() As String
            Get
                Boton = _Boton
            End Get
        End Property
        Public ReadOnly Property contrasena() As String
            Get
                contrasena = _contrasena
            End Get
        End Property
    End Class


    ''' <summary>
    ''' The text box the on-screen keypad writes into. Each box's GotFocus handler sets it.
    ''' </summary>
    Private txtActivo As TextBox
    Dim _CaracteresNumer As New ComprobacionesNet

    Private Sub txtPW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPW.GotFocus
        Me.txtActivo = sender
        txtPW.BackColor = _colorear.ObtenerColor_Foco
    End Sub
    Private Sub txtPW_Lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPW.LostFocus
        txtPW.BackColor = _colorear.ObtenercolorTextBox
    End Sub
    ''' <summary>
    ''' Enter in the password box runs the same checks as pressing Accept.
    ''' </summary>
    Private Sub txtPW_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPW.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            cmd_Aceptar_Click(cmd_Aceptar, Nothing)
            Exit Sub
        End If
    End Sub
    Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_0.Click,
        bt_ce.Click,
        bt_1.Click, bt_2.Click, bt_3.Click, bt_4.Click,
        bt_5.Click, bt_6.Click, bt_7.Click, bt_8.Click,
        bt_9.Click, Button10.Click, Button11.Click, Button12.Click,
        Button13.Click, Button14.Click, Button15.Click, Button16.Click,
        Button17.Click, Button18.Click, Button19.Click,
        Button2.Click, Button20.Click, Button21.Click, Button22.Click,
        Button23.Click, Button24.Click, Button25.Click, Button26.Click,
        Button27.Click, Button28.Click, Button29.Click,
        Button30.Click, Button31.Click, Button32.Click, Button33.Click,
        Button34.Click, Button35.Click, Button36.Click,
        Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click
        EscribirTeclado(sender)
    End Sub

    ''' <summary>
    ''' Adds the pressed key's character to txtActivo, working out the character from the button's
    ''' Tag. Nothing happens until a text box has had focus.
    ''' </summary>
    Sub EscribirTeclado(ByVal tecla As Object)
        If txtActivo Is Nothing Then Exit Sub

        ' When the whole text is selected, as it is right after a box gets focus, the first key
        ' press replaces it instead of adding to it.
        If txtActivo.SelectionLength = txtActivo.Text.Length Then txtActivo.Text = ""
        txtActivo.SelectionStart = txtActivo.Text.Length
        Dim boton As Button = tecla
        Dim codAsc As Integer
        ' A Tag longer than one character that does not start with a digit is a command: "spce"
        ' gives code 8, which removes the last character, and "ce" gives code 32, which adds a
        ' space.
        If boton.Tag.Length > 1 And Not Char.IsDigit(boton.Tag, 0) Then
            If boton.Tag = "spce" Then
                codAsc = 8
            ElseIf boton.Tag = "ce" Then
                codAsc = 32
            End If
        Else
            ' For the amount box, the key goes through textoNumerico with longNumero first, and
            ' whatever character it returns is the one written.
            Dim tecla2 As Char = boton.Tag
            Select Case txtActivo.Name
                Case "txt_importeretirada"
                    tecla2 = _CaracteresNumer.textoNumerico(boton.Tag, txtActivo, longNumero)
            End Select
            codAsc = Asc(tecla2)
        End If

        ' Errors while editing the text are ignored. Read-only boxes are never changed.
        On Error Resume Next
        If txtActivo.ReadOnly = False Then
            If codAsc = 8 And Len(txtActivo.Text) > 0 Then
                txtActivo.Text = txtActivo.Text.Substring(0, Len(txtActivo.Text) - 1)
            ElseIf codAsc <> 8 And codAsc <> 13 Then
                txtActivo.Text = txtActivo.Text & Chr(codAsc)
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub txt_importeretirada_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_importeretirada.GotFocus
        txtActivo = sender
        txt_importeretirada.BackColor = _colorear.ObtenerColor_Foco
    End Sub
    Private Sub txt_importeretirada_Lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_importeretirada.LostFocus
        txt_importeretirada.BackColor = _colorear.ObtenercolorTextBox
    End Sub
    ''' <summary>
    ''' Filters physical-keyboard input in the amount box: digits and control keys pass, and a
    ''' second decimal separator is blocked.
    ''' </summary>
    Private Sub txt_importeretirada_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_importeretirada.KeyPress

        ' A dot is turned into a comma first, so both keys type the same decimal separator.
        If e.KeyChar = "." Then e.KeyChar = ","c

        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        ElseIf e.KeyChar = "," _
            And Not txt_importeretirada.Text.IndexOf(",") Then
            ' Not here works bitwise on the IndexOf result. For "12", IndexOf is -1, Not gives 0
            ' (False), so the comma gets through. For "12,5", IndexOf is 2, Not gives -3 (True),
            ' so a second comma is blocked.
            e.Handled = True
        ElseIf e.KeyChar = "." _
            And Not txt_importeretirada.Text.IndexOf(",") Then
            e.Handled = True
        ElseIf e.KeyChar = "," Or e.KeyChar = "." Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    Dim totalGastosDeEmpleado As Double = 0
    ''' <summary>
    ''' Each time the form is activated, focus goes to the amount box, and its GotFocus handler
    ''' makes it the keypad target.
    ''' </summary>
    Private Sub frmRetiradas_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txt_importeretirada.Focus()
    End Sub

End Class
