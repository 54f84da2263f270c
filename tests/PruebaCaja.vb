''' <summary>
''' The till's database Caja.accdb, made from the schema 002 ships, with two employees and two
''' users (the first with a password, the second without), today's withdrawals worth 100 and this
''' terminal's settings; and an open connection to it, as the till program hands it over.
''' </summary>
Public MustInherit Class PruebaCaja
    Inherits PruebaFormulario

    Protected Const Terminal As String = "D1CPU1"
    Protected ReadOnly ConexionCaja As Object

    Protected Sub New()
        CrearCaja("Caja.accdb")
        ConexionCaja = Conexion(GetType(GastosRetiradas.frmGastos), "Caja.accdb")
    End Sub

    Protected Shared Sub CrearCaja(ByVal ruta As String)
        CrearBD(ruta, "Caja.sql")
        Ejecutar(ruta, "INSERT INTO empleados (codigo, nombre, apellidos, color, clave) VALUES (7, ?, ?, ?, ?), (8, ?, ?, NULL, NULL)", "Ana", "Pérez", &HFF8000, "11", "Luis", "Gómez")
        Ejecutar(ruta, "INSERT INTO gastos (codempleado, conceptogasto, importegasto) VALUES ('7', ?, 5), ('8', ?, 9)", "Pan", "Sal")
        Ejecutar(ruta, "INSERT INTO Usuario (IDUsuario, Nom_Usuario, Apel_Usuario, Color_asignado, contrasena) VALUES (1, ?, ?, ?, ?), (2, ?, ?, NULL, '')", "Ana", "Pérez", &HFF8000, "Abc", "Luis", "Gómez")
        Ejecutar(ruta, "INSERT INTO Gastos_Retiradas VALUES ('2', 60, ?, '09:00', 'Caja 1'), ('2', 40, ?, '10:00', 'Caja 1'), ('2', 900, '01/01/2000', '10:00', 'Caja 1')", Now.ToShortDateString, Now.ToShortDateString)
        Ejecutar(ruta, "INSERT INTO T_Conf_Panel_Piezas_H VALUES (2)")
        Ejecutar(ruta, "INSERT INTO T_Conf_Objetos_Panel VALUES (2, ?, ?)", Terminal, "Caja 1")
        Ejecutar(ruta, "INSERT INTO Dimensiones_Terminal VALUES (?, 900, 700)", Terminal)
        For Each formulario As String In {"GastosRetiradas.GastosRetiradas.frmRetiradas", "GastosRetiradas.GastosRetiradas.frmGastos", "GastosRetiradas:GastosRetiradas.frmGastos"}
            Ejecutar(ruta, "INSERT INTO Colores_Formulario (terminal, formulario, fondo, foco, caja, zoom3) VALUES (?, ?, ?, ?, ?, ?)", Terminal, formulario, &H102030, &HFFFF00, &HFFFFFF, &HFF)
        Next
        For Each formulario As String In {"frmRetiradas", "frmGastos"}
            Ejecutar(ruta, "INSERT INTO Traducciones VALUES (?, 'lblTitulo', ?)", formulario, "Translated")
        Next
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        ConexionCaja.Close()
    End Sub

    ''' <summary>
    ''' Sized, coloured and titled from the terminal's settings.
    ''' </summary>
    Protected Sub ComprobarAjustes(ByVal titulo As String)
        Assert.InRange(Formulario.Width, 895, 905)
        Assert.InRange(Formulario.Height, 695, 705)
        Assert.Equal(Color.FromArgb(255, &H10, &H20, &H30), Formulario.BackColor)
        Assert.Equal(titulo, Buscar(Of Label)(Formulario, "lblTitulo").Text)
    End Sub

    Protected MustOverride Sub AbrirEnEspañol()

    ''' <summary>
    ''' Ana's photo: frmGastos looks for the employee's in fotos, frmRetiradas for the user's in
    ''' Imagenes.
    ''' </summary>
    <Fact>
    Public Sub LaTeselaDeUnaPersonaConFotoLaMuestra()
        GuardarFoto("fotos", "empleado.png")
        GuardarFoto("Imagenes", "usuario.png")
        Ejecutar("Caja.accdb", "UPDATE empleados SET imagen = ? WHERE codigo = 7", "empleado.png")
        Ejecutar("Caja.accdb", "UPDATE Usuario SET Ruta_imagen = ? WHERE IDUsuario = 1", "usuario.png")
        AbrirEnEspañol()
        Assert.True(Teselas()(0).MostrarImagen)
        Assert.Equal(New Size(4, 4), Teselas()(0).ImagenPictureBox.Size)
    End Sub

    ''' <summary>
    ''' On a terminal smaller than the form, every label shown is still as high as its font, as
    ''' Mono draws no line of a label that does not fit.
    ''' </summary>
    <Fact>
    Public Sub EnUnTerminalPequeñoSeVenTodosLosTextos()
        Ejecutar("Caja.accdb", "UPDATE Dimensiones_Terminal SET ancho = 800, alto = 600")
        AbrirEnEspañol()
        For Each etiqueta As Label In Todos(Formulario).OfType(Of Label).Where(Function(l) l.Visible)
            Assert.True(etiqueta.Font.Height <= etiqueta.ClientSize.Height, etiqueta.Name & ": " & etiqueta.Text)
        Next
    End Sub

    ''' <summary>
    ''' Types the keys of the on-screen keyboard, by their names, into the box that has the focus.
    ''' </summary>
    Protected Function Teclear(ByVal caja As String, ByVal ParamArray teclas() As String) As String
        Dim destino As TextBox = Buscar(Of TextBox)(Formulario, caja)
        Lanzar(destino, "GotFocus", EventArgs.Empty)
        Assert.Equal(Color.FromArgb(255, 255, 255, 0), destino.BackColor)
        For Each tecla As String In teclas
            Pulsar(tecla)
        Next
        Return destino.Text
    End Function

    ''' <summary>
    ''' The keys a box lets through when they are typed on it one after another.
    ''' </summary>
    Protected Function Escribir(ByVal caja As String, ByVal texto As String) As String
        Dim destino As TextBox = Buscar(Of TextBox)(Formulario, caja)
        For Each c As Char In texto
            Dim e As New KeyPressEventArgs(c)
            Lanzar(destino, "KeyPress", e)
            If Not e.Handled AndAlso e.KeyChar <> ChrW(0) Then destino.AppendText(e.KeyChar)
        Next
        Return destino.Text
    End Function
End Class
