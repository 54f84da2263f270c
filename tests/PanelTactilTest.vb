Imports PanelTactilTicket

''' <summary>
''' xUnit makes a new instance for each test and disposes it after, so every test starts from a
''' fresh, shown form and an empty panel.
''' </summary>
Public Class PanelTactilTest
    Implements IDisposable

    Private ReadOnly _formulario As New Form With {.ClientSize = New Size(700, 400)}
    ''' <summary>
    ''' Sliding is off at the start, and only ConMovimientoLaPaginaSeDesliza turns it on.
    ''' </summary>
    Private ReadOnly _panel As New PanelTactil With {.Size = New Size(640, 300), .MovimientoActivado = False}
    Private ReadOnly _pulsadas As New List(Of Integer)

    Public Sub New()
        ' Two rows by two columns puts four tiles on a page: ten tiles make the pages 0-3, 4-7 and
        ' 8-9.
        _panel.NumFilasPanelInterno = 2
        _panel.NumColumnasPanelInterno = 2
        _formulario.Controls.Add(_panel)
        ' The form is shown so that the controls are created, and Visible reports whether a
        ' control really shows.
        _formulario.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _formulario.Dispose()
    End Sub

    ''' <summary>
    ''' Each tile's Valor is its index, and a click on it adds that Valor to _pulsadas.
    ''' </summary>
    Private Sub Mostrar(ByVal cuantas As Integer)
        Dim teselas As New List(Of Object)
        For i As Integer = 0 To cuantas - 1
            Dim tesela As New ObjetoPanel With {.Valor = i, .TextoLabel = "T" & i}
            tesela.ColorBoton = Color.Red
            AddHandler tesela.ClickBoton, Sub(sender As Object, contenedor As ObjetoPanel) _pulsadas.Add(CInt(contenedor.Valor))
            teselas.Add(tesela)
        Next
        _panel.MostrarLista(teselas)
    End Sub

    ''' <summary>
    ''' The Valor of each tile on the page in view.
    ''' </summary>
    Private Function Pagina() As String
        ' The page in view is the one Panel_n that is visible and sits at Left 0. Single throws
        ' when none or more than one qualifies, so a page left half-slid fails the test.
        Dim visible As Control = {"Panel_1", "Panel_2", "Panel_3"}.Select(Function(n) Buscar(Of Control)(_panel, n)).Single(Function(p) p.Visible AndAlso p.Left = 0)
        Return String.Join(",", visible.Controls.Cast(Of ObjetoPanel).Select(Function(t) CStr(t.Valor)))
    End Function

    ''' <summary>
    ''' The page at the start, then the page after each click of the arrow, joined by " | ".
    ''' </summary>
    Private Function Paginas(ByVal flecha As String, ByVal veces As Integer) As String
        Dim vistas As New List(Of String) From {Pagina()}
        For i As Integer = 1 To veces
            Buscar(Of Button)(_panel, flecha).PerformClick()
            EsperarDeslizamiento()
            vistas.Add(Pagina())
        Next
        Return String.Join(" | ", vistas)
    End Function

    ''' <summary>
    ''' Lets the slide's timers run until they stop.
    ''' </summary>
    Private Sub EsperarDeslizamiento()
        ' A 20-second limit keeps a timer that never stops from hanging the run; DoEvents lets the
        ' timers' Tick run on this thread.
        Dim fin As Date = Now.AddSeconds(20)
        While Now < fin AndAlso {"_tmrMovDerecha", "_tmrMovIzquierda"}.Any(Function(n) CType(GetType(PanelTactil).GetField(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(_panel), Timer).Enabled)
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    <Fact>
    Public Sub LasFlechasPasanPaginasDandoLaVuelta()
        Mostrar(10)
        ' Turning wraps both ways: right from the last page gives the first, and left from the
        ' first gives the last.
        Assert.Equal("0,1,2,3 | 4,5,6,7 | 8,9 | 0,1,2,3", Paginas("cmd_Der", 3))
        Assert.Equal("0,1,2,3 | 8,9 | 4,5,6,7 | 0,1,2,3", Paginas("cmd_Izq", 3))
        Paginas("cmd_Der", 1)
        ' After a turn, a new list starts again at its first page.
        Mostrar(10)
        Assert.Equal("0,1,2,3 | 4,5,6,7", Paginas("cmd_Der", 1))
    End Sub

    <Fact>
    Public Sub ConMovimientoLaPaginaSeDesliza()
        _panel.MovimientoActivado = True
        Mostrar(10)
        Assert.Equal("0,1,2,3 | 4,5,6,7 | 8,9", Paginas("cmd_Der", 2))
        Assert.Equal("8,9 | 4,5,6,7", Paginas("cmd_Izq", 1))
        ' The other arrow, tapped while the page is half-way in, is ignored.
        Buscar(Of Button)(_panel, "cmd_Der").PerformClick()
        ' Pumps messages for 100 ms, so the slide started by cmd_Der is under way when cmd_Izq is
        ' tapped.
        Dim mitad As Date = Now.AddMilliseconds(100)
        While Now < mitad
            Application.DoEvents()
        End While
        Buscar(Of Button)(_panel, "cmd_Izq").PerformClick()
        EsperarDeslizamiento()
        ' The right slide finished as if uninterrupted, so the view was 8,9 and one left turn
        ' gives 4,5,6,7.
        Assert.Equal("8,9 | 4,5,6,7", Paginas("cmd_Izq", 1))
    End Sub

    <Fact>
    Public Sub MasDeTresPaginasSeRecarganAlPasar()
        ' Fourteen tiles make four pages on only three Panel_n, so pages are reloaded as they
        ' turn, and wrapping still holds in both directions.
        Mostrar(14)
        Assert.Equal("0,1,2,3 | 4,5,6,7 | 8,9,10,11 | 12,13 | 0,1,2,3 | 4,5,6,7", Paginas("cmd_Der", 5))
        Assert.Equal("4,5,6,7 | 0,1,2,3 | 12,13 | 8,9,10,11", Paginas("cmd_Izq", 3))
    End Sub

    <Fact>
    Public Sub DosPaginasAlternan()
        Mostrar(8)
        Assert.Equal("0,1,2,3 | 4,5,6,7 | 0,1,2,3", Paginas("cmd_Der", 2))
        Assert.Equal("0,1,2,3 | 4,5,6,7", Paginas("cmd_Izq", 1))
    End Sub

    <Fact>
    Public Sub UnaPaginaOcultaLasFlechas()
        Mostrar(10)
        ' A second list replaces the first; with three tiles there is one page, so neither arrow
        ' shows.
        Mostrar(3)
        Assert.False(Buscar(Of Button)(_panel, "cmd_Der").Visible)
        Assert.False(Buscar(Of Button)(_panel, "cmd_Izq").Visible)
        Assert.Equal("0,1,2", Pagina())
    End Sub

    <Fact>
    Public Sub LasEtiquetasCambianYAvisan()
        Dim avisos As New List(Of String)
        AddHandler _panel.MovimientoActivadoChanged, Sub() avisos.Add("Mov " & _panel.MovimientoActivado)
        AddHandler _panel.ColorActivadoChanged, Sub() avisos.Add("Col " & _panel.ColorActivado)
        Dim movimiento As Label = Buscar(Of Label)(_panel, "lbl_SelMovimiento")
        Dim color As Label = Buscar(Of Label)(_panel, "lbl_SelColor")
        Pulsar(movimiento)
        Assert.Equal("Mov OFF", movimiento.Text)
        Pulsar(movimiento)
        Pulsar(color)
        ' Each tap flips the setting and raises its Changed event with the new value. The label
        ' names the state the next tap gives: movement True shows "Mov OFF", and colour False
        ' shows "Col ON".
        Assert.Equal({"Mov True", "Mov False", "Col False"}, avisos)
        Assert.Equal("Mov ON", movimiento.Text)
        Assert.Equal("Col ON", color.Text)
    End Sub

    <Fact>
    Public Sub PulsarUnaTeselaAvisaConSuValor()
        Mostrar(10)
        Paginas("cmd_Der", 1)
        ' After one right turn Panel_3 holds the page 4-7, and its second tile has Valor 5.
        Dim tesela As ObjetoPanel = CType(Buscar(Of Control)(_panel, "Panel_3").Controls(1), ObjetoPanel)
        Buscar(Of Button)(tesela, "cmdBoton").PerformClick()
        Pulsar(Buscar(Of PictureBox)(tesela, "picImagen"))
        ' The button and the picture each raise ClickBoton with the tile.
        Assert.Equal({5, 5}, _pulsadas)
    End Sub

    <Fact>
    Public Sub UnaTeselaMuestraTextoImagenColorYFuente()
        Dim tesela As New ObjetoPanel With {.TextoLabel = "Ana", .ImagenPictureBox = New Bitmap(4, 4), .MostrarImagen = True}
        tesela.ColorBoton = Color.Blue
        tesela.FuenteTextoBoton = New Font("Arial", 14, FontStyle.Bold)
        _formulario.Controls.Add(tesela)
        Dim boton As Button = Buscar(Of Button)(tesela, "cmdBoton")
        Assert.Equal("Ana", Buscar(Of Label)(tesela, "lblTexto").Text)
        Assert.True(boton.Visible AndAlso Buscar(Of PictureBox)(tesela, "picImagen").Visible)
        Assert.Equal(Color.Blue, boton.BackColor)
        Assert.Equal(14, boton.Font.Size)
    End Sub

    <Fact>
    Public Sub ComoCajaDeTicketLaEtiquetaRecolocaLaCaja()
        Dim avisos As New List(Of String)
        Dim ticket As New ObjetoPanel With {.Size = New Size(250, 200), .TextoLabel = "Ticket", .TextoCaja = "1 Café"}
        AddHandler ticket.ClickLabel, Sub() avisos.Add("etiqueta")
        AddHandler ticket.ClickCaja, Sub(sender As Object, contenedor As ObjetoPanel) avisos.Add(contenedor.TextoCaja)
        _formulario.Controls.Add(ticket)
        Dim caja As TextBox = Buscar(Of TextBox)(ticket, "txtTicket")
        Dim alto As Integer = Buscar(Of Label)(ticket, "lblTexto").Height
        ticket.VisibleLabel = True
        ' With the label shown, the box starts below it and is 3 pixels shorter than the rest of
        ' the 200-pixel tile; with the label hidden, the box fills the tile.
        Assert.Equal({alto, 200 - alto - 3}, {caja.Top, caja.Height})
        ticket.VisibleLabel = False
        Assert.Equal({0, 200}, {caja.Top, caja.Height})
        Assert.False(Buscar(Of Button)(ticket, "cmdBoton").Visible)
        Pulsar(Buscar(Of Label)(ticket, "lblTexto"))
        Pulsar(caja)
        ' ClickCaja passes the tile, so its TextoCaja can be read.
        Assert.Equal({"etiqueta", "1 Café"}, avisos)
    End Sub
End Class
