Imports BaseRestaurarCopiaSeguridad
Imports Ionic.Zip

''' <summary>
''' frm_Principal over Informes.accdb and the program's own "&lt;product&gt;.accdb", made from the
''' schema 001 ships, in the folder of the tests.
''' </summary>
Public Class RestaurarTest
    Inherits PruebaFormulario

    ''' <summary>
    ''' The database's bare file name. CrearBD and Ejecutar take it as it is, CrearZip matches zip
    ''' entries against it, and the tests join it to Carpeta when they read the file's bytes.
    ''' </summary>
    Private ReadOnly _bd As String = Application.ProductName & ".accdb"
    ''' <summary>
    ''' Where a restore is expected to keep the database it replaces. The failure tests assert that
    ''' it is absent afterwards.
    ''' </summary>
    Private ReadOnly _anterior As String = Path.Combine(Carpeta, Application.ProductName & "_anterior.accdb")
    Private ReadOnly _zip As String = Path.Combine(Carpeta, "copia.zip")

    Public Sub New()
        ' Clears what an earlier test may have left in Carpeta, so that every File.Exists
        ' assertion starts from none of these files.
        For Each resto As String In {_anterior, _zip, Path.Combine(Carpeta, "bloqueo"), Path.Combine(Carpeta, "sub", "nota.txt")}
            If File.Exists(resto) Then File.Delete(resto)
        Next
        CrearBD("Informes.accdb", "Informes.sql")
        Ejecutar("Informes.accdb", "INSERT INTO listadostemporal VALUES (?, ?)", "CPU1", "D1")
        CrearBD(_bd, "Programa.sql")
        Ejecutar(_bd, "INSERT INTO Relaciones_Fijas VALUES ('Director', ?)", "1234")
        ' Eva is the only row with borrar 1, and the opening test expects tiles for Ana, Luis and
        ' Juan only. Ana is the only one given a colour.
        For Each e As Object() In {New Object() {"Ana", "Pérez", &HFF8000, "11", 0}, New Object() {"Luis", "Gómez", DBNull.Value, "22", 0},
                                   New Object() {"Eva", "Ruiz", DBNull.Value, "33", 1}, New Object() {"Juan", "Sanz", DBNull.Value, "44", 0}}
            Ejecutar(_bd, "INSERT INTO empleados (nombre, apellidos, color, clave, borrar) VALUES (?, ?, ?, ?, ?)", e)
        Next
        ' The row is keyed by the terminal "D1CPU1" and the form's name. Fondo &H102030 is
        ' asserted as the back colour (16, 32, 48), and letra &HFF0000 as lblInfo's red (255, 0,
        ' 0).
        Ejecutar(_bd, "INSERT INTO Colores_Formulario (terminal, formulario, fondo, letra, zoom2, zoom3) VALUES (?, ?, ?, ?, ?, ?)",
                 "D1CPU1", "BaseRestaurarCopiaSeguridad-frm_Principal", &H102030, &HFF0000, &HFF00, &HFF)
        ' An 800 by 600 terminal. The opening test expects a width of exactly 800 and a height
        ' between 599 and 601.
        Ejecutar(_bd, "INSERT INTO Dimensiones_Terminal VALUES (?, ?, ?)", "D1CPU1", 800, 600)
    End Sub

    Private Function Abrir() As Form
        Return Mostrar(New frm_Principal())
    End Function

    ''' <summary>
    ''' Writes the backup that the restore tests pick through Dialogos.Archivo.
    ''' </summary>
    Private Sub CrearZip(ByVal ParamArray entradas() As String)
        Using zip As New ZipFile()
            For Each entrada As String In entradas
                ' An entry named like the database gets the bytes of the real Informes.accdb, so
                ' after a restore the database must equal that file. Any other entry holds just
                ' three bytes.
                zip.AddEntry(entrada, If(entrada = _bd, File.ReadAllBytes(Path.Combine(Carpeta, "Informes.accdb")), New Byte() {1, 2, 3}))
            Next
            zip.Save(_zip)
        End Using
    End Sub

    ''' <summary>
    ''' From the info panel, through the password panel, to the restore with the given password.
    ''' </summary>
    Private Sub Restaurar(ByVal clave As String, ByVal archivo As String)
        ' The first cmdAceptar swaps the info panel for the password panel. The answer to the file
        ' dialog must be set before the second press, which starts the restore.
        Abrir()
        Pulsar("cmdAceptar")
        Buscar(Of TextBox)(Formulario, "txtClave").Text = clave
        Dialogos.Archivo = archivo
        Pulsar("cmdAceptar")
    End Sub

    <Fact>
    Public Sub AlAbrirMuestraLaInformacionConLosAjustesDelTerminal()
        Abrir()
        Assert.True(Buscar(Of Panel)(Formulario, "frInfo").Visible)
        Assert.False(Buscar(Of Panel)(Formulario, "frPidePassword").Visible)
        Assert.Equal(800, Formulario.Width)
        Assert.InRange(Formulario.Height, 599, 601)
        Assert.Equal(Color.FromArgb(255, &H10, &H20, &H30), Formulario.BackColor)
        Assert.Equal(Color.FromArgb(255, 255, 0, 0), Buscar(Of Label)(Formulario, "lblInfo").ForeColor)
        Assert.Equal("Restaurar Copia de Seguridad", Buscar(Of Label)(Formulario, "lblTitulo").Text)
        ' Eva is missing because her borrar is 1, so tile 1 is Luis and tile 2 is Juan.
        Assert.Equal({"Ana Pérez", "Luis Gómez", "Juan Sanz"}, Teselas().Select(Function(t) t.TextoLabel))
        ' Ana's &HFF8000 reads as (255, 128, 0). Luis and Juan have no colour and get blue and
        ' green, the colours &HFF and &HFF00 make when read as RGB.
        Assert.Equal({Color.FromArgb(255, 255, 128, 0), Color.FromArgb(255, 0, 0, 255), Color.FromArgb(255, 0, 255, 0)}, Teselas().Select(Function(t) t.ColorBoton))
    End Sub

    <Fact>
    Public Sub LaTeselaDeUnEmpleadoConFotoLaMuestra()
        GuardarFoto("fotos", "ana.png")
        ' Only Ana's row names a photo, so tile 1 (Luis) must show none.
        Ejecutar(_bd, "UPDATE empleados SET imagen = ? WHERE nombre = ?", "ana.png", "Ana")
        Abrir()
        Pulsar("cmdAceptar")
        Assert.True(Teselas()(0).MostrarImagen)
        Assert.Equal(New Size(4, 4), Teselas()(0).ImagenPictureBox.Size)
        Assert.False(Teselas()(1).MostrarImagen)
    End Sub

    <Fact>
    Public Sub SinInformesNoArranca()
        File.Delete(Path.Combine(Carpeta, "Informes.accdb"))
        Assert.ThrowsAny(Of Exception)(Function() New frm_Principal())
        ' The failed start must not create a replacement Informes.accdb.
        Assert.False(File.Exists(Path.Combine(Carpeta, "Informes.accdb")))
    End Sub

    <Fact>
    Public Sub OtroIdiomaTraduceElFormulario()
        Ejecutar(_bd, "INSERT INTO Traducciones VALUES ('frm_Principal', 'lblTitulo', ?)", "Restore backup")
        Ejecutar(_bd, "INSERT INTO opciones VALUES (?)", "Castellano")
        ' Castellano keeps the form's own text, even though a translation row exists.
        Assert.Equal("Restaurar Copia de Seguridad", Buscar(Of Label)(Abrir(), "lblTitulo").Text)
        ' Mostrar replaces Formulario without disposing the form it held, so the first form is
        ' disposed here.
        Formulario.Dispose()
        Ejecutar(_bd, "UPDATE opciones SET idioma = ?", "English")
        Assert.Equal("Restore backup", Buscar(Of Label)(Abrir(), "lblTitulo").Text)
    End Sub

    <Fact>
    Public Sub ElPrimerAceptarPideLaClaveYUnaTeselaEligeEmpleado()
        Abrir()
        Pulsar("cmdAceptar")
        Assert.True(Buscar(Of Panel)(Formulario, "frPidePassword").Visible)
        Assert.False(Buscar(Of Panel)(Formulario, "frInfo").Visible)
        Elegir(1)
        Assert.Equal("Luis Gómez", Buscar(Of Label)(Formulario, "lblNomUsuario").Text)
        ' 1234 is the Director key stored in Relaciones_Fijas. Accepting it raises no message.
        Buscar(Of TextBox)(Formulario, "txtClave").Text = "1234"
        Pulsar("cmdAceptar")
        Assert.Empty(Dialogos.Mensajes)
        Dialogos.Archivo = Nothing
        ' Luis's own key, 22, with no file chosen, ends in exactly one message.
        Buscar(Of TextBox)(Formulario, "txtClave").Text = "22"
        Pulsar("cmdAceptar")
        Assert.Single(Dialogos.Mensajes)
    End Sub

    <Fact>
    Public Sub RestauraLaCopiaYGuardaLaAnterior()
        Dim antes As Byte() = File.ReadAllBytes(Path.Combine(Carpeta, _bd))
        ' "../fuera.txt" points outside Carpeta, and the test checks that it is never written
        ' there. "sub/nota.txt" must be extracted into a subfolder.
        CrearZip(_bd, "sub/nota.txt", "../fuera.txt")
        Restaurar("1234", _zip)
        Assert.Equal(antes, File.ReadAllBytes(_anterior))
        Assert.Equal(File.ReadAllBytes(Path.Combine(Carpeta, "Informes.accdb")), File.ReadAllBytes(Path.Combine(Carpeta, _bd)))
        Assert.True(File.Exists(Path.Combine(Carpeta, "sub", "nota.txt")))
        Assert.False(File.Exists(Path.Combine(Carpeta, "..", "fuera.txt")))
        Assert.Equal({"La copia de seguridad ha sido restaurada con éxito. Necesita reiniciar el programa."}, Dialogos.Mensajes)
        ' A successful restore closes the form.
        Assert.True(Formulario.IsDisposed)
    End Sub

    <Fact>
    Public Sub SinArchivoElegidoOSinZipNoRestaura()
        ' With no file chosen, nothing is restored and the form stays open. It is disposed before
        ' the second attempt replaces it.
        Restaurar("1234", Nothing)
        Assert.False(Formulario.IsDisposed)
        Formulario.Dispose()
        File.WriteAllText(_zip, "no es un zip")
        Restaurar("1234", _zip)
        Assert.False(File.Exists(_anterior))
        Assert.True(File.Exists(Path.Combine(Carpeta, _bd)))
        ' Both the missing file and the file that is not a zip show the same failure message, once
        ' each.
        Assert.Equal(Enumerable.Repeat("La copia de seguridad no ha podido ser restaurada compruebe que el archivo seleccionado es correcto.", 2), Dialogos.Mensajes)
    End Sub

    <Fact>
    Public Sub SiNoSeHaceLaCopiaAnteriorNoSeBorraLaBase()
        Dim antes As Byte() = File.ReadAllBytes(Path.Combine(Carpeta, _bd))
        ' A folder in the way of the copy, holding a file of the database's name, as Mono copies
        ' into a folder.
        Directory.CreateDirectory(_anterior)
        File.WriteAllText(Path.Combine(_anterior, _bd), "")
        Try
            CrearZip("otro.txt")
            Restaurar("1234", _zip)
        Finally
            ' Removed even when an assertion fails, because the constructor's File.Delete cannot
            ' clear a folder at this path.
            Directory.Delete(_anterior, True)
        End Try
        Assert.StartsWith("2 Error al crear el archivo anterior: ", Dialogos.Mensajes(0))
        Assert.Equal(antes, File.ReadAllBytes(Path.Combine(Carpeta, _bd)))
    End Sub

    <Fact>
    Public Sub UnaEntradaQueNoSeExtraeDaSuErrorYElFalloYVuelveLaAnterior()
        Dim antes As Byte() = File.ReadAllBytes(Path.Combine(Carpeta, _bd))
        ' A file named bloqueo stops the folder that the entry bloqueo/x.txt needs from being
        ' created.
        File.WriteAllText(Path.Combine(Carpeta, "bloqueo"), "")
        CrearZip("bloqueo/x.txt")
        Restaurar("1234", _zip)
        Assert.Equal(2, Dialogos.Mensajes.Count)
        ' The extraction error comes first, then the general failure message, and the old database
        ' bytes are back.
        Assert.StartsWith("4 Error al restaurar copia: ", Dialogos.Mensajes(0))
        Assert.StartsWith("La copia de seguridad no ha podido", Dialogos.Mensajes(1))
        Assert.Equal(antes, File.ReadAllBytes(Path.Combine(Carpeta, _bd)))
    End Sub

    <Fact>
    Public Sub SinBaseEnLaCopiaVuelveLaAnterior()
        Dim antes As Byte() = File.ReadAllBytes(Path.Combine(Carpeta, _bd))
        ' A zip with no database entry: the database returns to its earlier bytes and no previous
        ' copy is left behind.
        CrearZip("otro.txt")
        Restaurar("1234", _zip)
        Assert.Equal(antes, File.ReadAllBytes(Path.Combine(Carpeta, _bd)))
        Assert.False(File.Exists(_anterior))
    End Sub

    <Fact>
    Public Sub CancelarCierraYMaximizarReescala()
        Abrir()
        Dim hijo As Panel = Buscar(Of Panel)(Formulario, "frHijo")
        Dim ancho As Integer = hijo.Width
        Formulario.WindowState = FormWindowState.Maximized
        ' The panel scales with the form's width over the 800 it was designed for. For example, a
        ' panel 400 wide on a form maximized to 1600 should become 800.
        Assert.Equal(ancho * Formulario.Width \ 800, hijo.Width, 2)
        Pulsar("cmdCancelar")
        Assert.True(Formulario.IsDisposed)
    End Sub
End Class
