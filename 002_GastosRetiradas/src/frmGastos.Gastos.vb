Imports UtilidadesNet

#Disable Warning BC42105 ' Una función no puede convertir implícitamente en un "Boolean" una expresión de tipo "Object".
#Disable Warning BC42016 ' Conversión de "Object" en "Integer".
Partial Public Class frmGastos
    Inherits System.Windows.Forms.Form

    Private objColor As ColorearNet
    Dim objconect As ConexionNet
    ''' <summary>
    ''' The text box that last took focus, and the one EscribirTeclado writes on-screen key presses
    ''' into; it stays Nothing until one of txtPW, txt_conceptogasto or txt_importegasto takes
    ''' focus.
    ''' </summary>
    Dim control_actual As Windows.Forms.TextBox
    Dim objComprobacionesNet As ComprobacionesNet
    Dim txtFoco_salirsi As Integer

    ''' <summary>
    ''' Incremented only on a wrong password, so the first three mismatches each show a message and
    ''' the fourth closes the dialog with Cancel.
    ''' </summary>
    Dim veces_error As Integer
    ''' <summary>
    ''' True once a grid row has been loaded for editing, which makes alta_gastos update codigogasto
    ''' instead of inserting; alta_gastos sets it back to False only after a save passes validation.
    ''' </summary>
    Dim ISMODIFICARGASTO As Boolean
    ''' <summary>
    ''' Code of the expense being edited, parsed with CInt from the grid's code cell and used in the
    ''' update's condition.
    ''' </summary>
    Dim codigogasto As Integer
    Dim cod_empleado As String

    ''' <summary>
    ''' The checks run in order: an employee must be chosen (the panel click sets the Tag), and the
    ''' typed password must equal the one kept in txtPW.Tag. Only then is the expense saved, and the
    ''' dialog returns OK with nomEmpleado and codEmpleadoSel filled in for the caller.
    ''' </summary>
    Private Sub cmd_Aceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Aceptar.Click
        If (lblNomEmpleado.Tag Is Nothing) OrElse (lblNomEmpleado.Tag = "") Then
            MsgBox(CadenasMultiIdioma.Msg_2524, MsgBoxStyle.Information, CadenasMultiIdioma.Msg_2520)
        Else
            ' For an employee with no password, the Tag is empty and txtPW is cleared and hidden,
            ' so the empty Text matches.
            If (txtPW.Tag = txtPW.Text) Then
                nomEmpleado = lblNomEmpleado.Text
                ' This must come before alta_gastos, because the insert and update strings and the
                ' grid reload all embed codEmpleadoSel; a non-numeric Tag makes Long.Parse throw.
                codEmpleadoSel = Long.Parse(lblNomEmpleado.Tag)
                ' If validation fails, alta_gastos returns False and the dialog stays open with
                ' the typed text.
                If alta_gastos() Then
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                If veces_error < 3 Then
                    MsgBox(CadenasMultiIdioma.Msg_2531, MsgBoxStyle.Information, CadenasMultiIdioma.Msg_2528)
                    veces_error = veces_error + 1
                Else
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Cargarempleadopanel wires this to every employee tile, and each tile's Valor holds the
    ''' empleado built for it there.
    ''' </summary>
    Private Sub cuando_seleccionamos_terminal_sobre_el_panel(datos As Object, sender As Object)
        Dim ObjetoPanelSeleccionado As PanelTactil2017.ObjetoPanel = CType(sender, PanelTactil2017.ObjetoPanel)
        Dim empleado_sel As GastosRetiradas.frmGastos.empleado = ObjetoPanelSeleccionado.Valor

        lblNomEmpleado.Text = CadenasMultiIdioma.Msg_2557 & empleado_sel.nombre & CadenasMultiIdioma.Msg_2514 & empleado_sel.apellido1
        ' The Tag carries the employee code that cmd_Aceptar_Click parses and alta_gastos writes
        ' into the new row.
        lblNomEmpleado.Tag = empleado_sel.codigo

        ' clave is a String property, so IsDBNull does not match it and the Tag takes clave
        ' unchanged.
        txtPW.Tag = IIf(IsDBNull(empleado_sel.clave), "", empleado_sel.clave)
        txtPW.Text = ""

        ' With no password, the field is hidden and focus goes to the concept box; otherwise focus
        ' goes to txtPW, whose GotFocus handler makes it the on-screen keyboard's target.
        If txtPW.Tag = "" Then
            Label1.Visible = False
            txtPW.Visible = False
            txt_conceptogasto.Focus()
        Else
            Label1.Visible = True
            txtPW.Visible = True
            txtPW.Focus()
        End If
    End Sub

    Private Sub txtPW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPW.GotFocus
        control_actual = CType(sender, TextBox)
        txtPW.BackColor = colorear.ObtenerColor_Foco
    End Sub

    Private Sub txtPW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPW.LostFocus
        txtPW.BackColor = colorear.ObtenercolorTextBox
    End Sub

    Private Sub txtPW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPW.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            'ENTER CON TECLADO FISICO
            cmd_Aceptar_Click(cmd_Aceptar, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid with the chosen employee's expenses. It runs at load, after each delete and
    ''' after every alta_gastos attempt. The code is converted to text so that the click handler can
    ''' read it back by column name.
    ''' </summary>
    Sub cargargastos()
        Dim sql As String

        sql = "SELECT conceptogasto as '" & CadenasMultiIdioma.Msg_2506 & "',  importegasto as '" & CadenasMultiIdioma.Msg_2694 & "', CONVERT(NVARCHAR(50),codigogasto)  as 'codigo'  FROM gastos WHERE codempleado = '" & codEmpleadoSel & "'"
        Dim dt As DataTable
        dt = ObjConexion.ConsultaBD_DataTable(sql)
        grid_gastos.DataSource = dt
        ' Heights are set per row after binding, so each reload gives every row 40 px again.
        For Each rw As DataGridViewRow In grid_gastos.Rows
            rw.Height = 40
        Next
    End Sub
    Private Sub cuando_seleccionamos_una_fila_grid_gatos(sender As Object, e As DataGridViewCellEventArgs) Handles grid_gastos.CellClick
        ' Header clicks (RowIndex -1) are ignored. A click in the delete column asks before
        ' deleting, and a click in any other column loads that expense into the text boxes for
        ' editing.
        If e.RowIndex > -1 Then
            Dim fila As Long
            fila = e.RowIndex
            If e.ColumnIndex = grid_gastos.Columns(CadenasMultiIdioma.Msg_2586).Index Then
                Dim decision As MsgBoxResult = MsgBox(CadenasMultiIdioma.Msg_2585, MsgBoxStyle.YesNo, CadenasMultiIdioma.Msg_2583)
                If decision = vbYes Then

                    ObjConexion.Delete_BD_Local(CadenasMultiIdioma.Msg_2501, "", False, CadenasMultiIdioma.Msg_2514 & grid_gastos.Rows(fila).Cells(CadenasMultiIdioma.Msg_2526).Value.ToString)
                    ' Reloading removes the deleted row, so grid indices match the table again.
                    cargargastos()

                End If
            Else
                Dim codigo As String
                ' RowIndex is already at least 0 here, so this catches only an index past the last
                ' row, which then falls back to the first row.
                If fila < 0 Or fila >= grid_gastos.Rows.Count Then
                    fila = 0
                End If
                ISMODIFICARGASTO = True
                codigo = grid_gastos.Rows(fila).Cells(CadenasMultiIdioma.Msg_2526).Value.ToString
                ' CInt throws if the code cell does not hold an integer.
                codigogasto = CInt(codigo)
                Dim consulta As String
                Dim datos As DataTableReader
                consulta = CadenasMultiIdioma.Msg_2504 & codigogasto & CadenasMultiIdioma.Msg_2507 & codEmpleadoSel & CadenasMultiIdioma.Msg_2508
                datos = ObjConexion.ConsultaBD_DataTableReader(consulta)
                If datos.Read Then
                    txt_conceptogasto.Text = IIf(IsDBNull(datos.Item(CadenasMultiIdioma.Msg_2513)), "", datos.Item(CadenasMultiIdioma.Msg_2513))
                    ' A null amount is replaced by a fixed text instead of being left empty.
                    txt_importegasto.Text = IIf(IsDBNull(datos.Item(CadenasMultiIdioma.Msg_2509)), CadenasMultiIdioma.Msg_2102, datos.Item(CadenasMultiIdioma.Msg_2509))
                End If
                datos.Close()
                ' Focus moves to the concept box so the on-screen keyboard edits the loaded
                ' expense.
                txt_conceptogasto.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both branches need a non-empty concept and amount. A failed check only shows a message, and
    ''' the function returns False without touching the database.
    ''' </summary>
    Private Function alta_gastos() As Boolean
        Dim resultado As Boolean = False
        Dim consulta As String = ""
        If Not ISMODIFICARGASTO Then


            If txt_conceptogasto.Text = "" Then
                MsgBox(CadenasMultiIdioma.Msg_2510)
            ElseIf txt_importegasto.Text = "" Then
                MsgBox(CadenasMultiIdioma.Msg_2517)
            Else

                ' Date and time are formatted with the current culture's short patterns, so the
                ' stored text depends on the machine's regional settings.
                Dim today As String = DateTime.Now.ToShortDateString()
                Dim itime As String = DateAndTime.Now.ToShortTimeString()

                ' The new row's code comes from obtenerCodigo, one more than the value its query
                ' reads.
                consulta = CadenasMultiIdioma.Msg_2514 & (obtenerCodigo) & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2528 & lblNomEmpleado.Tag & CadenasMultiIdioma.Msg_2516
                ' Typed quotes are doubled so they stay inside the SQL literal; for example,
                ' O'Neil becomes O''Neil.
                consulta = consulta & CadenasMultiIdioma.Msg_2523 & txt_importegasto.Text.Replace("'", "''") & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2535 & txt_conceptogasto.Text.Replace("'", "''") & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2602 & today & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2603 & itime & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2604 & codEmpleadoSel & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2605
                ObjConexion.Insert_BD_Local(CadenasMultiIdioma.Msg_2502, consulta, "", False, "")
                resultado = True
            End If
        Else
            If txt_conceptogasto.Text = "" Then
                MsgBox(CadenasMultiIdioma.Msg_2510)
            ElseIf txt_importegasto.Text = "" Then
                MsgBox(CadenasMultiIdioma.Msg_2517)

            Else
                consulta = consulta & CadenasMultiIdioma.Msg_2523 & txt_importegasto.Text.Replace("'", "''") & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2535 & txt_conceptogasto.Text.Replace("'", "''") & CadenasMultiIdioma.Msg_2516
                consulta = consulta & CadenasMultiIdioma.Msg_2604 & codEmpleadoSel & CadenasMultiIdioma.Msg_2516
                ObjConexion.Update_BD_Local(CadenasMultiIdioma.Msg_2501, consulta, "", False, CadenasMultiIdioma.Msg_2533 & codigogasto & CadenasMultiIdioma.Msg_2514, False, "", "", "", -1L)
                resultado = True
            End If

        End If
        ' The grid reloads even when validation failed, but the early return below keeps the typed
        ' text for correction.
        cargargastos()
        If Not resultado Then Return resultado
        txt_conceptogasto.Text = ""
        txt_importegasto.Text = ""
        txt_conceptogasto.Focus()
        ' Clearing the flag means the next save inserts a new expense unless another row is picked
        ' first.
        ISMODIFICARGASTO = False
        Return resultado
    End Function
    ''' <summary>
    ''' Returns one more than the value read, or 1 when there is no row or the value is null; for
    ''' example, a stored 41 gives 42. codigo is an Integer, so the result stays within Integer
    ''' range.
    ''' </summary>
    Public Function obtenerCodigo() As Long
        Dim codigo As Integer
        Dim consulta As String
        Dim datos As DataTableReader
        codigo = 1
        consulta = CadenasMultiIdioma.Msg_2514
        datos = ObjConexion.ConsultaBD_DataTableReader(consulta)
        If datos.Read Then
            If Not IsDBNull(datos.Item(CadenasMultiIdioma.Msg_2595)) Then
                codigo = datos.Item(CadenasMultiIdioma.Msg_2595) + 1
            End If
        End If
        datos.Close()
        Return codigo
    End Function

    ''' <summary>
    ''' Every on-screen keyboard button shares this handler, and the pressed button's Tag decides
    ''' which key it is.
    ''' </summary>
    Private Sub Teclado_Click(sender As Object, e As EventArgs) Handles _
        Button23.Click, bt_8.Click, _
        Button24.Click, bt_9.Click, _
        Button25.Click, bt_6.Click, _
        Button26.Click, bt_5.Click, _
        Button27.Click, bt_4.Click, _
        Button28.Click, bt_1.Click, _
        Button29.Click, bt_2.Click, _
        Button30.Click, bt_3.Click, _
        Button31.Click, bt_7.Click, _
        Button32.Click, bt_0.Click, _
        Button33.Click, bt_ce.Click, _
        Button12.Click, Button11.Click, Button13.Click, Button10.Click, _
        Button14.Click, Button9.Click, Button15.Click, Button8.Click, _
        Button16.Click, Button7.Click, Button17.Click, Button6.Click, _
        Button18.Click, Button5.Click, Button19.Click, Button2.Click, _
        Button20.Click, Button21.Click, Button22.Click, _
        Button34.Click, Button35.Click, Button36.Click
        EscribirTeclado(sender)
    End Sub

    Public Sub EscribirTeclado(ByVal tecla As Object)

        Dim Tecla_Leida As Integer
        ' Key presses do nothing until some text box has taken focus.
        If control_actual Is Nothing Then Exit Sub

        'se pone al final de la cedena de texto
        If control_actual.SelectionLength = control_actual.Text.Length Then
            ' When the whole text is selected, the first key replaces it instead of appending to
            ' it.
            control_actual.Text = ""
        End If
        control_actual.SelectionStart = control_actual.Text.Length

        Dim boton As Button = DirectCast(tecla, Button)
        If boton.Tag.Length > 1 Then
            If boton.Tag = "B" Then
                Tecla_Leida = 8
            ElseIf boton.Tag = "E" Then
                Tecla_Leida = 32
            End If
        Else
            Dim tecla_car As Char
            tecla_car = boton.Tag
            Select Case control_actual.Name

                Case "txtPW"

                    ' Only for the password box does the character pass through textoNumerico,
                    ' which may replace it before it is written.
                    tecla_car = ObjComprobaciones.textoNumerico(boton.Tag, control_actual, txtFoco_salirsi)

            End Select

            Tecla_Leida = Asc(tecla_car)

        End If
        ' From here, errors while editing the text are skipped rather than raised.
        On Error Resume Next
        ' Read-only boxes ignore on-screen keys entirely.
        If control_actual.ReadOnly = False Then
            ' Code 8 removes the last character; for example, "123" becomes "12".
            If Tecla_Leida = 8 And Len(control_actual.Text) > 0 Then
                control_actual.Text = control_actual.Text.Substring(0, Len(control_actual.Text) - 1)
            ElseIf Tecla_Leida <> 8 And Tecla_Leida <> 13 Then
                control_actual.Text = control_actual.Text & Chr(Tecla_Leida)
            End If
        End If
        On Error GoTo 0 'devuelve el control de errores al error por defecto
    End Sub

    Private Sub txt_conceptogasto_GotFocus(sender As Object, e As EventArgs) Handles txt_conceptogasto.GotFocus
        control_actual = DirectCast(sender, TextBox)
        txt_conceptogasto.BackColor = colorear.ObtenerColor_Foco
    End Sub

    Private Sub txt_conceptogasto_LostFocus(sender As Object, e As EventArgs) Handles txt_conceptogasto.LostFocus
        txt_conceptogasto.BackColor = colorear.ObtenercolorTextBox
    End Sub

    Private Sub txt_importegasto_GotFocus(sender As Object, e As EventArgs) Handles txt_importegasto.GotFocus
        control_actual = DirectCast(sender, TextBox)
        txt_importegasto.BackColor = colorear.ObtenerColor_Foco
    End Sub

    Private Sub txt_importegasto_LostFocus(sender As Object, e As EventArgs) Handles txt_importegasto.LostFocus
        txt_importegasto.BackColor = colorear.ObtenercolorTextBox
    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click

    End Sub

    Private Sub txt_importegasto_TextChanged(sender As Object, e As EventArgs) Handles txt_importegasto.TextChanged

    End Sub
    ''' <summary>
    ''' Physical key presses in the amount box pass through textoNumerico, which may replace the
    ''' character before the box receives it.
    ''' </summary>
    Private Sub txt_importegasto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_importegasto.KeyPress
        Dim objComprobacionesNet As New ComprobacionesNet
        e.KeyChar = objComprobacionesNet.textoNumerico(e.KeyChar, sender, txtFoco_salirsi)
    End Sub

    ''' <summary>
    ''' Each activation of the form puts focus back on the concept box.
    ''' </summary>
    Private Sub frmGastos_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txt_conceptogasto.Focus()
    End Sub
    Private Sub txt_conceptogasto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_conceptogasto.KeyPress
        ' Enter in the concept box moves on to the amount instead of saving.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            txt_importegasto.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Read-only holder of one employee tile's data. It is built in Cargarempleadopanel and read
    ''' back from ObjetoPanel.Valor when the tile is clicked.
    ''' </summary>
    Private Class empleado
        Private _codigo As String
        Private _nombre As String
        Private _apellido1 As String
        Private _apellido2 As String
        Private _puesto As String
        Private _clave As String

        Public Sub New(codigo As String, nombre As String, apellido1 As String, apellido2 As String, puesto As String, clave As String)
            _codigo = codigo
            _nombre = nombre
            _apellido1 = apellido1
            _apellido2 = apellido2
            _puesto = puesto
            _clave = clave
        End Sub

        Public ReadOnly Property codigo As String
            Get
                Return _codigo
            End Get
        End Property

        Public ReadOnly Property nombre As String
            Get
                Return _nombre
            End Get
        End Property

        Public ReadOnly Property apellido1 As String
            Get
                Return _apellido1
            End Get
        End Property

        Public ReadOnly Property apellido2 As String
            Get
                Return _apellido2
            End Get
        End Property

        Public ReadOnly Property puesto As String
            Get
                Return _puesto
            End Get
        End Property

        Public ReadOnly Property clave As String
            Get
                Return _clave
            End Get
        End Property
    End Class
End Class
#Enable Warning BC42105 ' Una función no puede convertir implícitamente en un "Boolean" una expresión de tipo "Object".
#Enable Warning BC42016 ' Conversión de "Object" en "Integer".
