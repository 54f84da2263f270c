Imports GastosRetiradas

''' <summary>
''' Runs frmRetiradas over the Caja database and the open connection that PruebaCaja sets up, with
''' one tile for each Usuario row.
''' </summary>
Public Class RetiradasTest
    Inherits PruebaCaja

    Private Function Abrir(ByVal idioma As String) As frmRetiradas
        ' "D1" and "CPU1" together make the Terminal "D1CPU1" that the seeded settings are keyed
        ' by.
        Return CType(Mostrar(New frmRetiradas(ConexionCaja, "D1", "CPU1", idioma)), frmRetiradas)
    End Function

    Protected Overrides Sub AbrirEnEspañol()
        Abrir("ESP")
    End Sub

    <Fact>
    Public Sub InstanceAbreConLosAjustesYUnaTeselaPorUsuario()
        Dim retiradas As frmRetiradas = frmRetiradas.Instance(ConexionCaja, "D1", "CPU1", "ESP")
        Mostrar(retiradas)
        ' While the first form is alive, Instance hands back that same form and ignores its
        ' arguments, even Nothing.
        Assert.Same(retiradas, frmRetiradas.Instance(Nothing, "", "", ""))
        ComprobarAjustes("Gastos_Retiradas")
        Assert.Equal({"Ana Pérez", "Luis Gómez"}, Teselas().Select(Function(t) t.TextoLabel))
        ' Ana's &HFF8000 gives (255, 128, 0). Luis has no colour and gets blue.
        Assert.Equal({Color.FromArgb(255, 255, 128, 0), Color.FromArgb(255, 0, 0, 255)}, Teselas().Select(Function(t) t.ColorBoton))
    End Sub

    <Fact>
    Public Sub OtroIdiomaTraduce()
        Abrir("ENG")
        ' "ENG" picks up the "Translated" row for lblTitulo, where "ESP" keeps "Gastos_Retiradas".
        ComprobarAjustes("Translated")
    End Sub

    <Fact>
    Public Sub NewUsaSuPropiaBaseYSuIdioma()
        ' The parameterless constructor finds the terminal in Datos/Datos.mdb and the language in
        ' parametro_config 281 of the program's own database. CrearCaja fills that database just
        ' as it fills Caja.accdb.
        CrearBD("Datos/Datos.mdb", "Datos.sql")
        Ejecutar("Datos/Datos.mdb", "INSERT INTO T_Conf_Remoto VALUES (0, ?, ?)", "D1", "CPU1")
        CrearCaja(Application.ProductName & ".accdb")
        Ejecutar(Application.ProductName & ".accdb", "INSERT INTO parametro_config VALUES (281, ?, NULL)", "ENG")
        Mostrar(New frmRetiradas())
        ComprobarAjustes("Translated")
        Assert.Equal(2, Teselas().Count)
    End Sub

    <Fact>
    Public Sub UnaTeselaMuestraElNombreYLaClaveSoloSiHay()
        Abrir("ESP")
        Elegir(0)
        Assert.Equal("Ana Pérez", Buscar(Of Label)(Formulario, "lblNomEmpleado").Text)
        ' Ana's password is "Abc", so the key box shows. Luis's password is empty, so the box
        ' hides.
        Assert.True(Buscar(Of TextBox)(Formulario, "txtPW").Visible)
        Elegir(1)
        Assert.Equal("Luis Gómez", Buscar(Of Label)(Formulario, "lblNomEmpleado").Text)
        Assert.False(Buscar(Of TextBox)(Formulario, "txtPW").Visible)
    End Sub

    <Fact>
    Public Sub SinEmpleadoOConClaveMalaNoSigueYALaCuartaCancela()
        Abrir("ESP")
        Pulsar("cmd_Aceptar")
        Elegir(0)
        Buscar(Of TextBox)(Formulario, "txtPW").Text = "abd"
        For i As Integer = 1 To 4
            Pulsar("cmd_Aceptar")
        Next
        ' Only three wrong-key messages appear: the fourth press cancels and disposes the form
        ' without a message.
        Assert.Equal({"Seleccione un empleado", "Contraseña incorrecta", "Contraseña incorrecta", "Contraseña incorrecta"}, Dialogos.Mensajes)
        Assert.Equal(DialogResult.Cancel, Formulario.DialogResult)
        Assert.True(Formulario.IsDisposed)
    End Sub

    <Fact>
    Public Sub LaRetiradaSeGuardaYDevuelveElEmpleado()
        Dim retiradas As frmRetiradas = Abrir("ESP")
        Elegir(0)
        ' "ABC" is accepted against the stored "Abc".
        Buscar(Of TextBox)(Formulario, "txtPW").Text = "ABC"
        Buscar(Of TextBox)(Formulario, "txt_importeretirada").Text = "100"
        Pulsar("cmd_Aceptar")
        Assert.Equal({"Retirada de Ana Pérez por importe de 100"}, Dialogos.Mensajes)
        Assert.Equal(DialogResult.OK, retiradas.DialogResult)
        ' The code returned is Ana's IDUsuario, 1.
        Assert.Equal(1L, retiradas.codEmpleadoSel)
        Assert.Equal("Ana Pérez", retiradas.nomEmpleado)
        Assert.Equal("1|100.0|" & Now.ToShortDateString & "|Caja 1", Consultar("Caja.accdb", "SELECT IDUsuario || '|' || Importe || '|' || Fecha || '|' || Terminal FROM Gastos_Retiradas WHERE IDUsuario = '1'"))
    End Sub

    <Fact>
    Public Sub ImporteVacioOMayorQueElDeHoyNoSeGuarda()
        Abrir("ESP")
        Elegir(1)
        Pulsar("cmd_Aceptar")
        Buscar(Of TextBox)(Formulario, "txt_importeretirada").Text = ","
        Pulsar("cmd_Aceptar")
        Buscar(Of TextBox)(Formulario, "txt_importeretirada").Text = "100,5"
        Pulsar("cmd_Aceptar")
        ' With the answer set to 1, the confirmation is the last message and no row is added. The
        ' count stays at the three seeded rows.
        Dialogos.Respuesta = 1
        Pulsar("cmd_Aceptar")
        ' Today's seeded withdrawals total 60 + 40 = 100, because the 900 row is dated 2000. So
        ' 100,5 is over today's total and draws cerstring97, while an empty amount and "," draw
        ' cerstring96.
        Assert.Equal({"Retirada de Luis Gómez por importe de ", "cerstring96", "Retirada de Luis Gómez por importe de ,", "cerstring96", "Retirada de Luis Gómez por importe de 100,5", "cerstring97", "Retirada de Luis Gómez por importe de 100,5"}, Dialogos.Mensajes)
        Assert.Equal(3L, Consultar("Caja.accdb", "SELECT COUNT(*) FROM Gastos_Retiradas"))
        Assert.False(Formulario.IsDisposed)
    End Sub

    <Fact>
    Public Sub UnImporteConComaSeGuardaComoNumeroYCuentaEnteroEnElTotalDeHoy()
        For Each importe As String In {"30,5", "130,5"}
            Abrir("ESP")
            Elegir(1)
            Buscar(Of TextBox)(Formulario, "txt_importeretirada").Text = importe
            Pulsar("cmd_Aceptar")
            ' After 30,5 is saved, today's total is 60 + 40 + 30.5 = 130.5. So 130,5 is not more
            ' than it, and the second withdrawal goes through as well.
            Assert.True(Formulario.IsDisposed)
        Next
        ' Row 4 is the first new row, after the three seeded ones.
        Assert.Equal(30.5, Consultar("Caja.accdb", "SELECT Importe FROM Gastos_Retiradas WHERE rowid = 4"))
    End Sub

    <Fact>
    Public Sub ElTecladoEscribeYElImporteSoloTomaCifrasYUnaComa()
        Abrir("ESP")
        Elegir(0)
        Assert.Equal("MQ", Teclear("txtPW", "Button12", "Button11", "Button16", "Button9"))
        ' Teclear first asserts that the focused box turned yellow.
        Assert.Equal("5,3", Teclear("txt_importeretirada", "Button23", "bt_ce", "Button33"))
        Buscar(Of TextBox)(Formulario, "txt_importeretirada").Text = ""
        ' The letter and the period are refused, leaving only digits and the comma.
        Assert.Equal("12,5", Escribir("txt_importeretirada", "1a2,.5"))
    End Sub

    <Fact>
    Public Sub VolverCancela()
        Abrir("ESP")
        Pulsar("cmd_Salir")
        Assert.Equal(DialogResult.Cancel, Formulario.DialogResult)
    End Sub
End Class
