' Shows the employees as touch-panel buttons. On load it opens the database connection, reads an
' employee count and the selected employee's name, then builds one button per employee row and
' hands the list to panelEmpleados. Each button carries an empleado object as its value and sends
' its clicks to cuando_seleccionamos_terminal_sobre_el_panel. A button's colour comes from the
' row's colour field or, when that is empty, cycles through four preset colours by row position.
Partial Public Class frmGastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the count from the first row of the count query, 0 when that value is DBNull, and
    ''' keeps its earlier value when the query returns no row.
    ''' </summary>
    Dim tottrabajadores As Integer
    Dim nomtrabajador As String

#Region "Formularios"
    ''' <summary>
    ''' The connection must exist before any of the loaders below, since they all query ObjConexion.
    ''' </summary>
    Private Sub frmGastos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ObjConexion = New UtilidadesNet.ConexionNet(laConexion)
        Cargarempleados()
        Cargarempleadopanel()
        cargargastos()
        ' Sets Top so the keyboard panel ends 20 pixels above the bottom of the primary screen's
        ' working area; a working height of 1040 and a panel height of 300 give 720.
        PanelTeclado.Top = Screen.PrimaryScreen.WorkingArea.Height - PanelTeclado.Size.Height - 20
        lblNomEmpleado.ForeColor = Color.Maroon


    End Sub

    Sub Cargarempleados()
        Dim datostabla As DataTableReader
        datostabla = ObjConexion.ConsultaBD_DataTableReader(My.Resources.CondicionComplementariaEmpleados)
        If datostabla.Read Then
            ' The DBNull check picks 0 so that a null count is never assigned to the Integer.
            tottrabajadores = IIf(IsDBNull(datostabla("cantidad")), 0, datostabla("cantidad"))
        End If

        ' If no row matches codEmpleadoSel, nomtrabajador keeps its earlier value.
        datostabla = ObjConexion.ConsultaBD_DataTableReader(My.Resources.CargarPanelesEmpleados & " AND e." & My.Resources.CampoEmpleado & "= " & codEmpleadoSel & My.Resources.FinCondicionEmpleado)
        If datostabla.Read Then
            nomtrabajador = datostabla("nomempleado")
        End If


    End Sub
    ''' <summary>
    ''' Sets lblTitulo to the description of the matching title row and leaves it unchanged when
    ''' none matches; it returns the CampoDescripcionTitulo resource value whatever the query finds.
    ''' </summary>
    Private Function cargartituloycantidad(codigotitulo As Integer) As String
        Dim vlldesc As String
        vlldesc = My.Resources.CampoDescripcionTitulo
        Dim dtTitulo As DataTableReader = ObjConexion.ConsultaBD_DataTableReader(My.Resources.ObtenerTituloEmpleados & codigotitulo)
        If dtTitulo.Read Then
            lblTitulo.Text = dtTitulo(My.Resources.CampoDescripcion)
        End If
        Return vlldesc

    End Function

    Private Sub Cargarempleadopanel()
        Dim indice As Integer = 0
        Dim listadoempleados As New List(Of Object)
        Dim datostabla As DataTableReader
        datostabla = ObjConexion.ConsultaBD_DataTableReader(My.Resources.CargarPanelesEmpleados)
        Do While datostabla.Read

            objPanel_Empleado = New PanelTactil2017.ObjetoPanel
            ' A photo is shown only when the field is non-null and non-empty and the file exists
            ' in the photos folder under the startup path; otherwise the panel keeps its default
            ' image setting.
            If Not IsDBNull(datostabla(My.Resources.CampoFoto)) Then
                If datostabla(My.Resources.CampoFoto).ToString.Length > 0 Then
                    If System.IO.File.Exists(IO.Path.Combine(Application.StartupPath, My.Resources.CarpetaFotos, datostabla(My.Resources.CampoFoto))) = True Then
                        objPanel_Empleado.ImagenPictureBox = Image.FromFile(IO.Path.Combine(Application.StartupPath, My.Resources.CarpetaFotos, datostabla(My.Resources.CampoFoto)))
                        objPanel_Empleado.MostrarImagen = True
                    End If
                End If
            End If

            ' DBNull.ToString gives an empty string, so a null colour also takes the fallback
            ' branch; a stored colour is read as an integer ARGB value with alpha forced to 255.
            If datostabla(My.Resources.CampoColor).ToString.Length > 0 Then
                objPanel_Empleado.ColorBoton = Color.FromArgb(255, Color.FromArgb(CInt(datostabla(My.Resources.CampoColor))))
            Else
                ' Rows cycle through four colours: indice 4 gives 0 and so ObtenercolorZoom4
                ' again.
                Dim indicecolor As Integer = indice Mod 4
                objPanel_Empleado.ColorBoton = ObtenerColor(indicecolor)

            End If

            objPanel_Empleado.AlineacionTextoLabel = ContentAlignment.MiddleCenter
            objPanel_Empleado.ColorLetraLabel = lblTitulo.ForeColor
            objPanel_Empleado.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            objPanel_Empleado.FuenteTextoBoton = New Font(My.Resources.FuenteEstandar, 12, FontStyle.Bold)
            objPanel_Empleado.TextoLabel = datostabla(My.Resources.CampoDescripcion) & Environment.NewLine & datostabla(My.Resources.CampoNombre)
            objPanel_Empleado.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom

            ' ToString turns DBNull fields into empty strings before they reach the empleado
            ' constructor.
            Dim objemp As New empleado(datostabla(My.Resources.CampoCodigo).ToString, datostabla(My.Resources.CampoDescripcion).ToString, datostabla(My.Resources.CampoNombre).ToString, datostabla(My.Resources.CampoFoto).ToString, datostabla(My.Resources.CampoColorEmpleado).ToString, datostabla(My.Resources.CampoPais).ToString)


            objPanel_Empleado.Valor = objemp

            AddHandler objPanel_Empleado.ClickBoton, AddressOf cuando_seleccionamos_terminal_sobre_el_panel
            listadoempleados.Add(objPanel_Empleado)
            indice += 1
        Loop
        panelEmpleados.MostrarLista(listadoempleados)

    End Sub

    Private Function ObtenerColor(cbColor As Object) As System.Drawing.Color
        Dim objColor As Color
        ' Values outside 0 to 3 match no case, so the default Color value is returned.
        Select Case cbColor

            Case 0
                objColor = colorear.ObtenercolorZoom4
            Case 1
                objColor = colorear.ObtenercolorZoom3
            Case 2
                objColor = colorear.ObtenercolorZoom2
            Case 3
                objColor = colorear.ObtenercolorZoom1

        End Select
        Return objColor
    End Function

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        ' The Cancel result tells a caller that opened the form with ShowDialog that the user
        ' exited.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region


End Class
