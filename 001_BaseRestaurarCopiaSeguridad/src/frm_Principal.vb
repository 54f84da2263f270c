' Lets an employee or director confirm a password and then restore the program's Access database
' from a chosen ZIP archive. The constructor reads two identifiers from Informes.accdb, opens the
' main database, builds and colours the form, and translates it when needed. Load fills the
' director password and the employee panels, records the database path and then closes the
' connection, so later steps work on files rather than on the open database. The restore copies
' the current database to a "_anterior" fallback and deletes it. It then extracts the archive into
' the program folder and copies the fallback back when the extraction goes wrong.
Imports System.IO
Imports Ionic
Imports Ionic.Zip
Imports PanelTactilTicket


Public Class frm_Principal
    Dim bd As UtilidadesNet.ConexionNet
    ''' <summary>
    ''' Two-step state of the accept button: "" until the first click, then "CONFIRMAR_USUARIO" for
    ''' every later click.
    ''' </summary>
    Dim accion As String = ""
    ''' <summary>
    ''' Full path of the live database, taken from the connection in Load before it is closed; the
    ''' restore copies and deletes this file.
    ''' </summary>
    Dim pathConexionBD As String
    Private WithEvents objPanel_Empleado As ObjetoPanel

    Dim con As OleDb.OleDbConnection
    Dim conexionInformes As OleDb.OleDbConnection
    Dim tam As UtilidadesNet.RedimensionarNet
    Dim col As UtilidadesNet.ColorearNet
    Dim var As New UtilidadesNet.VariablesInicialesNet
    Dim disco_num, procesador As String
    ''' <summary>
    ''' Reference size that the resize handlers scale from; each handler resets it to the form's
    ''' size after scaling.
    ''' </summary>
    Dim anchoOrigen, altoOrigen As Double
    Dim idioma As String
    Dim Idterminal As String
    ''' <summary>
    ''' The product name doubles as the base file name of the restored database and its fallback,
    ''' e.g. "&lt;product&gt;.accdb" and "&lt;product&gt;_anterior.accdb".
    ''' </summary>
    Dim tipo_programa As String = Application.ProductName
    Dim traductor As UtilidadesNet.IdiomasNet

    Private Sub cmd_Salir_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Sub New()

        ' Runs first because disco_num and procesador are passed to the resize and colouring
        ' helpers built inside lanzarPrincipal.
        ObtenerDisco_Procesador(disco_num, procesador)
        Idterminal = disco_num & procesador
        ' con must be set before lanzarPrincipal and cargarIdiomaSeleccionado, since both pass it
        ' to helpers that read settings from the database.
        bd = UtilidadesNet.ConexionNet.AbrirConexionXTipoPrograma(tipo_programa)
        con = bd._conexion
        Me.lanzarPrincipal()
        cargarIdiomaSeleccionado()
    End Sub


    Private Sub frm_Principal_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Both loaders query through bd, so they must run before the connection is closed below.
        cargarPwdDirector()
        CargarEmpleados()
        ' DataSource is read before Close and Dispose so that the restore still knows which file
        ' to replace.
        pathConexionBD = con.DataSource
        con.Close()
        con.Dispose()
        bd._conexion.Close()
        bd._conexion.Dispose()
    End Sub

    Sub cargarPwdDirector()
        Dim consulta As String = "SELECT DatoA FROM Relaciones_Fijas where indice = 'Director'"
        Dim rs As OleDb.OleDbDataReader
        rs = bd.ConsultaBD(consulta)
        If rs.Read = True Then
            ' The director's password starts as the expected answer; clicking an employee panel
            ' later replaces it with that employee's password.
            txtClave.Tag = IIf(IsDBNull(rs.Item("DatoA")) = True, "", rs.Item("DatoA"))
        Else
            txtClave.Tag = ""

        End If
        rs.Close()
        txtClave.Focus()

    End Sub


    Private Sub cmd_Ayuda_Click(sender As System.Object, e As System.EventArgs)

        ' The help page name is the title lowercased with spaces removed, e.g. "Restaurar Copia"
        ' gives ayudas\restaurarcopia.html.
        If File.Exists(Application.StartupPath & "\ayudas\" & LCase(Replace(lblTitulo.Text, " ", "")) & ".html") Then
            Process.Start(Application.StartupPath & "\ayudas\" & LCase(Replace(lblTitulo.Text, " ", "")) & ".html")
        End If

    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click


        ' First click only swaps the information frame for the password frame at the same
        ' position; nothing is checked yet.
        If accion = "" Then
            frPidePassword.Location = frInfo.Location
            frInfo.Visible = False
            frPidePassword.Visible = True
            accion = "CONFIRMAR_USUARIO"


        ElseIf accion = "CONFIRMAR_USUARIO" Then
            ' Compares against whichever password was last stored in the Tag. On a mismatch
            ' nothing happens and the state stays, so the user can retry.
            If txtClave.Tag = txtClave.Text Then

                con.Close()
                con.Dispose()
                bd._conexion.Close()
                bd._conexion.Dispose()
                If RestaurarCopiaSeguridad() = True Then
                    MsgBox("La copia de seguridad ha sido restaurada con éxito. Necesita reiniciar el programa.", vbInformation, "Restaurar copia de seguridad")
                    Me.Close()

                Else

                    MsgBox("La copia de seguridad no ha podido ser restaurada compruebe que el archivo seleccionado es correcto.", vbInformation, "Restaurar Copia de Seguridad")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True once extraction finishes, even when the fallback had to be put back at the end;
    ''' returns False on a cancelled or invalid choice, a failed fallback copy or a failed
    ''' extraction.
    ''' </summary>
    Private Function RestaurarCopiaSeguridad() As Boolean

        con.Close()
        con.Dispose()
        bd._conexion.Close()
        bd._conexion.Dispose()

        Dim rutaZip As String = obtenerZip()
        Dim path As String = pathConexionBD
        Dim ubicacionaldesZIP As String = Application.StartupPath

        ' A cancelled dialog returns "", and a file that is not a ZIP archive cannot be read, so
        ' nothing is copied or deleted and the result is False.
        If rutaZip.Length > 0 AndAlso File.Exists(rutaZip) AndAlso ZipFile.IsZipFile(rutaZip) Then

            Try
                ' Removing an old fallback first is needed because File.Copy below does not
                ' overwrite and would fail if the file were still there.
                If File.Exists(ubicacionaldesZIP & "\" & tipo_programa & "_anterior.accdb") Then
                    Kill(ubicacionaldesZIP & "\" & tipo_programa & "_anterior.accdb")
                End If
            Catch ex3 As Exception
                MsgBox("1 Error al eliminar el archivo anterior: " & ex3.ToString)
            End Try
            ' Without a fallback copy the restore stops before the database is deleted.
            Try
                '#copiar ultima copia
                File.Copy(pathConexionBD, ubicacionaldesZIP & "\" & tipo_programa & "_anterior.accdb")

            Catch e2 As Exception
                MsgBox("2 Error al crear el archivo anterior: " & e2.ToString)
                Return False
            End Try

            con.Close()
            con.Dispose()
            bd._conexion.Close()
            bd._conexion.Dispose()

            Try
                '#eliminar bd
                File.Delete(path)
            Catch eq As Exception
                ' A failed delete only shows a message; extraction still goes ahead and overwrites
                ' files silently.
                MsgBox("3 Error al eliminar la base de datos anterior: " & eq.ToString)
            End Try

            Using comprimido As ZipFile = ZipFile.Read(rutaZip)

                For Each archivoscomprimidos As ZipEntry In comprimido
                    ' Entries whose path would land outside the program folder are skipped rather
                    ' than extracted.
                    If Not EntradaDentroDeCarpeta(ubicacionaldesZIP, archivoscomprimidos.FileName) Then
                        Continue For
                    End If
                    Try
                        ' The first entry that fails to extract aborts with False, after the
                        ' "_anterior" copy is put back as the database.
                        archivoscomprimidos.Extract(ubicacionaldesZIP, ExtractExistingFileAction.OverwriteSilently)
                    Catch ex As Exception
                        MsgBox("4 Error al restaurar copia: " & ex.ToString)
                        ' Overwrite is True here because a partial extraction may already have
                        ' written a database at that path.
                        File.Copy(ubicacionaldesZIP & "\" & tipo_programa & "_anterior.accdb", pathConexionBD, True)
                        Return False
                    End Try

                Next
            End Using

            ' The fallback is copied back when the archive produced no "<product>.accdb" in the
            ' program folder.
            If Not File.Exists(ubicacionaldesZIP & "\" & tipo_programa & ".accdb") And File.Exists(ubicacionaldesZIP & "\" & tipo_programa & "_anterior.accdb") Then
                ' In that case the function still returns True after the fallback is copied back
                ' and removed.
                File.Copy(ubicacionaldesZIP & "\" & tipo_programa & "_anterior.accdb", pathConexionBD)
                File.Delete(ubicacionaldesZIP & "\" & tipo_programa & "_anterior.accdb")
            End If

            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Resolves the entry name against the folder and accepts it only when the result stays under
    ''' it. Example with folder C:\Prog: "datos/a.accdb" becomes C:\Prog\datos\a.accdb and passes,
    ''' while "../a.accdb" becomes C:\a.accdb and fails. Any exception, such as invalid path
    ''' characters, also gives False.
    ''' </summary>
    Private Function EntradaDentroDeCarpeta(ByVal carpeta As String, ByVal nombreEntrada As String) As Boolean
        Try
            Dim baseCompleta As String = System.IO.Path.GetFullPath(carpeta)
            ' The trailing separator stops a sibling such as C:\ProgOld\x from passing the prefix
            ' test for C:\Prog.
            If Not baseCompleta.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
                baseCompleta &= System.IO.Path.DirectorySeparatorChar
            End If
            ' ZIP entry names use forward slashes, so they are turned into the platform separator
            ' before the path is combined and normalised.
            Dim destino As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(baseCompleta, nombreEntrada.Replace("/"c, System.IO.Path.DirectorySeparatorChar)))
            Return destino.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a path of the form StartupPath\solver\servidornet\&lt;folder&gt;\&lt;product&gt;.mdb.
    ''' The folder is "&lt;product&gt;Net" except for two product names that map to fixed folder
    ''' names, e.g. product "TPV" gives ...\TPVNet\TPV.mdb.
    ''' </summary>
    Private Function ObtenerRutaBDAnterior() As String
        ObtenerRutaBDAnterior = ""
        Dim programWhitOutExtencion As String = Application.ProductName & "Net"
        Select Case Application.ProductName
            Case "SUPERMERCADO"
                programWhitOutExtencion = "SuperMercado"
            Case "TALLACOLOR"
                programWhitOutExtencion = "TallaColoresNet"
            Case Else
                programWhitOutExtencion = Application.ProductName & "Net"

        End Select
        ObtenerRutaBDAnterior = Application.StartupPath & "\solver\servidornet\" & programWhitOutExtencion & "\" & Application.ProductName & ".mdb"
    End Function

    ''' <summary>
    ''' Returns the chosen file's path, or "" when the dialog is not confirmed; the caller treats ""
    ''' as a cancel.
    ''' </summary>
    Public Function obtenerZip() As String
        Dim strRutaBD As String
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.Title = "Selecciona el archivo de restauracion"
        openFileDialog1.InitialDirectory = Application.StartupPath
        openFileDialog1.Filter = "Zip file (*.zip)|*.zip"
        openFileDialog1.FilterIndex = 2
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        openFileDialog1.RestoreDirectory = True

        Dim resultadoDlg As DialogResult = openFileDialog1.ShowDialog()
        If resultadoDlg = System.Windows.Forms.DialogResult.OK Then
            Try
                strRutaBD = openFileDialog1.FileName
                If strRutaBD.Length > 0 Then
                    Return strRutaBD
                End If

            Catch Ex As Exception
                MessageBox.Show("No se ha podido establecer conexion. Original error: " & Ex.Message)
            End Try
        Else
        End If

        Return ""
    End Function

    Private Sub CargarEmpleados()

        Dim i As Integer = 0
        ' Only employees not flagged as deleted get a panel, in the order the query returns them.
        Dim consultaempleados = "Select codigo,nombre,apellidos,imagen,color,clave from empleados where borrar = false"
        Dim listaPanelesEmpleado As New System.Collections.Generic.List(Of Object)
        Dim empleados = bd.ConsultaBD(consultaempleados)

        While empleados.Read = True
            objPanel_Empleado = New ObjetoPanel()

            If Not IsDBNull(empleados.Item("imagen")) Then
                If empleados.Item("imagen").ToString.Length > 0 Then
                    ' The photo is loaded only when the named file exists under StartupPath\fotos;
                    ' otherwise the panel keeps no image.
                    If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "fotos", empleados.Item("imagen"))) Then
                        objPanel_Empleado.ImagenPictureBox() = Image.FromFile(IO.Path.Combine(Application.StartupPath, "fotos", empleados.Item("imagen")))
                    End If
                End If
            End If

            If empleados.Item("Color").ToString.Length > 0 Then
                ' The stored colour is read as an ARGB integer and its alpha is forced to 255, so
                ' the button is always drawn opaque.
                objPanel_Empleado.ColorBoton() = Color.FromArgb(255, Color.FromArgb(empleados.Item("Color")))
            Else
                ' Employees without a colour cycle through four defaults by row index. Rows 0, 1,
                ' 2 and 3 get zoom colours 4, 3, 2 and 1, and row 4 starts again at zoom colour 4.
                Dim resto = i Mod 4
                objPanel_Empleado.ColorBoton() = cargarColorDefecto(resto)
            End If

            objPanel_Empleado.AlineacionTextoLabel() = ContentAlignment.MiddleCenter
            objPanel_Empleado.ColorLetraLabel() = lblTitulo.ForeColor
            objPanel_Empleado.ModoTamañoImagenPictureBox() = PictureBoxSizeMode.StretchImage
            objPanel_Empleado.FuenteTextoBoton = New Font("Verdana", 12, FontStyle.Bold)

            objPanel_Empleado.TextoLabel() = empleados.Item("nombre") & " " & empleados.Item("apellidos")

            objPanel_Empleado.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
            Dim empleado = New Empleado(empleados.Item("codigo").ToString, empleados.Item("nombre").ToString, empleados.Item("apellidos").ToString, empleados.Item("imagen").ToString, empleados.Item("color").ToString, empleados.Item("clave").ToString)
            ' The Empleado object rides on the panel so the click handler can read the code, name
            ' and password back from it.
            objPanel_Empleado.Valor() = empleado
            AddHandler objPanel_Empleado.ClickBoton, AddressOf objPanel_Empleado_ClickBoton

            listaPanelesEmpleado.Add(objPanel_Empleado)

            i = i + 1
        End While
        empleados.Close()
        ' Panels are handed over in one list only after the reader has been fully consumed and
        ' closed.
        panelEmpleados.MostrarLista(listaPanelesEmpleado)

    End Sub

    ''' <summary>
    ''' Selecting an employee shows their name, keeps their code in the label's Tag and makes their
    ''' password the one cmdAceptar expects.
    ''' </summary>
    Private Sub objPanel_Empleado_ClickBoton(ByVal sender As Object, ByVal contenedor As ObjetoPanel) Handles objPanel_Empleado.ClickBoton
        Dim objPanel = contenedor
        Dim empleado = CType(objPanel.Valor, Empleado)
        lblNomUsuario.Text = empleado.nombre & " " & empleado.apellidos
        lblNomUsuario.Tag = empleado.codigo
        txtClave.Tag = IIf(IsDBNull(empleado.contraseña), "", empleado.contraseña)

    End Sub

    Private Class Empleado
        Private _codigo As String
        Private _nombre As String
        Private _apellidos As String
        Private _imagen As String
        Private _color As String
        Private _codigocliente As String
        Private _contraseña As String

        Public Sub New(ByVal cod As String, ByVal nombre As String, ByVal apellidos As String, ByVal imagen As String, ByVal color As String, ByVal contraseña As String)
            _codigo = cod
            _nombre = nombre
            _apellidos = apellidos
            _imagen = imagen
            _color = color
            _codigocliente = codigoCliente
            _contraseña = contraseña
        End Sub

        ReadOnly Property codigo() As String
            Get
                Return _codigo
            End Get
        End Property


        ReadOnly Property nombre() As String
            Get
                Return _nombre
            End Get
        End Property

        ReadOnly Property apellidos() As String
            Get
                Return _apellidos
            End Get
        End Property


        ReadOnly Property imagen() As String
            Get
                Return _imagen
            End Get
        End Property

        ReadOnly Property color() As String
            Get
                Return _color
            End Get
        End Property

        ReadOnly Property codigoCliente() As String
            Get
                Return _codigocliente
            End Get
        End Property

        ReadOnly Property contraseña() As String
            Get
                Return _contraseña
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Maps 0–3 to the four zoom colours in reverse order; any other value falls through and
    ''' returns the default Color.
    ''' </summary>
    Private Function cargarColorDefecto(ByVal indice As Object) As Color

        Select Case indice
            Case 0
                Return col.ObtenercolorZoom4
            Case 1
                Return col.ObtenercolorZoom3
            Case 2
                Return col.ObtenercolorZoom2
            Case 3
                Return col.ObtenercolorZoom1
            Case Else
        End Select
    End Function


    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Public Sub lanzarPrincipal()
        ' InitializeComponent must come first because the colouring, translation and resize
        ' helpers work on the form's controls.
        Me.InitializeComponent()
        tam = New UtilidadesNet.RedimensionarNet(con, disco_num, procesador)
        col = New UtilidadesNet.ColorearNet(con, disco_num, procesador, Reflection.Assembly.GetExecutingAssembly.GetName.Name & "-" & Me.Name)
        col.ColorearFormulario(Me)
        tam.ObtenerDimensiones(anchoOrigen, altoOrigen)
        tam.CambiarTamaño(Me, Me.Width, Me.Height, anchoOrigen, altoOrigen)
        ' The size after the initial scaling becomes the reference for the first user resize.
        anchoOrigen = Me.Width
        altoOrigen = Me.Height

    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombre As String
        nombre = ""

        ' Uses the text before the first dot of the file name, uppercased, e.g.
        ' C:\Datos\Tienda.accdb gives "TIENDA".
        nombre = Split(Path.GetFileName(con.DataSource), ".")(0)
        Return UCase(nombre)
    End Function

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        disco = ""
        procesador = ""
        Dim cadenaConexion As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Informes.accdb"
        Dim conexionInformes As OleDb.OleDbConnection
        Dim bdInformes As UtilidadesNet.ConexionNet

        conexionInformes = New OleDb.OleDbConnection(cadenaConexion)
        conexionInformes.Open()

        bdInformes = New UtilidadesNet.ConexionNet(conexionInformes)
        Dim rs As OleDb.OleDbDataReader
        ' Only the first row is used: list2 becomes the disk value and list1 the processor value.
        ' Both stay "" when the table is empty.
        rs = bdInformes.ConsultaBD("select * from listadostemporal")

        If rs.Read Then
            disco = rs.Item("list2")
            procesador = rs.Item("list1")
        End If

        conexionInformes.Close()


    End Sub

    Private Sub frm_Principal_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin
        anchoOrigen = Me.Width
        altoOrigen = Me.Height
    End Sub

    ''' <summary>
    ''' The form is set back to its reference size before scaling, so CambiarTamaño gets the old
    ''' size and the new size. For example, a drag from 800x600 to 1000x750 calls it with 800, 600,
    ''' 1000 and 750.
    ''' </summary>
    Private Sub frm_Principal_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Dim anc As Double
        Dim alt As Double

        anc = Me.Width
        alt = Me.Height
        Me.Width = anchoOrigen
        Me.Height = altoOrigen
        tam.CambiarTamaño(Me, anchoOrigen, altoOrigen, anc, alt)
        anchoOrigen = Me.Width
        altoOrigen = Me.Height
    End Sub

    Private Sub frm_Principal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim anc, alt As Double
        ' Only maximising is scaled here; ordinary drag resizes are handled by ResizeBegin and
        ' ResizeEnd.
        If Me.WindowState = FormWindowState.Maximized Then
            anc = Me.Width
            alt = Me.Height
            Me.Width = anchoOrigen
            Me.Height = altoOrigen

            tam.CambiarTamaño(Me, anchoOrigen, altoOrigen, anc, alt)
            anchoOrigen = Me.Width
            altoOrigen = Me.Height
        End If
    End Sub

    Private Sub CargarIdiomaSeleccionado()
        ' A local helper on the still-open con shadows the field bd; this runs from the
        ' constructor, before Load closes the connection.
        Dim bd As UtilidadesNet.ConexionNet = New UtilidadesNet.ConexionNet(con)
        idioma = "Castellano"
        Dim rs As OleDb.OleDbDataReader
        rs = bd.ConsultaBD("Select idioma from opciones")
        If rs.Read Then
            idioma = IIf(IsDBNull(rs.Item("idioma")) = True, "Castellano", rs.Item("idioma"))
        End If
        rs.Close()
        ' The form is translated only for languages other than the default "Castellano", which is
        ' also used when the setting is missing or null.
        If idioma <> "Castellano" Then
            traductor = New UtilidadesNet.IdiomasNet
            traductor.TraducirFormulario(con, Me)
        End If

    End Sub

End Class
