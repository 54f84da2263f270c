' Example of the touch controls: a PanelTactil paging 20 tiles, six a page (four pages), and an
' ObjetoPanel used as a ticket box. What the controls raise is printed on the console.
' Use: EjemploPanel.exe
Imports PanelTactilTicket

Module EjemploPanel
    Sub Main()
        Dim formulario As New Form With {.Text = "PanelTactil", .ClientSize = New Size(900, 600)}
        Dim panel As New PanelTactil With {.Location = New Point(10, 10), .Size = New Size(640, 400)}
        ' Two rows by three columns gives six tiles a page, so the 20 tiles fill four pages, the
        ' last with two.
        panel.NumFilasPanelInterno = 2
        panel.NumColumnasPanelInterno = 3
        ' Each of these handlers prints the property's new value whenever the panel raises its
        ' change event.
        AddHandler panel.MovimientoActivadoChanged, Sub() Console.WriteLine("MovimientoActivado: " & panel.MovimientoActivado)
        AddHandler panel.ColorActivadoChanged, Sub() Console.WriteLine("ColorActivado: " & panel.ColorActivado)
        formulario.Controls.Add(panel)

        Dim teselas As New List(Of Object)
        For i As Integer = 1 To 20
            Dim tesela As New ObjetoPanel With {.Valor = i, .TextoLabel = "Tesela " & i, .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom}
            ' The red channel wraps; for example, tile 7 gives 280 Mod 256 = 24 and blue 185. The
            ' outer FromArgb makes the colour opaque.
            tesela.ColorBoton = Color.FromArgb(255, Color.FromArgb(i * 40 Mod 256, 120, 255 - i * 10))
            tesela.FuenteTextoBoton = New Font("Arial", 12, FontStyle.Bold)
            ' Every third tile (3, 6, … 18), six in all, gets a drawn yellow circle.
            If i Mod 3 = 0 Then
                Dim imagen As New Bitmap(40, 40)
                Graphics.FromImage(imagen).FillEllipse(Brushes.Yellow, 0, 0, 39, 39)
                tesela.ImagenPictureBox = imagen
                tesela.ModoTamañoImagenPictureBox = PictureBoxSizeMode.Zoom
            End If
            ' contenedor is the clicked tile, so the printed Valor is its number, from 1 to 20.
            AddHandler tesela.ClickBoton, Sub(sender As Object, contenedor As ObjetoPanel) Console.WriteLine("ClickBoton: Valor " & contenedor.Valor)
            teselas.Add(tesela)
        Next
        panel.MostrarLista(teselas)

        ' The ticket box's text is two lines joined by vbCrLf.
        Dim ticket As New ObjetoPanel With {.Location = New Point(660, 10), .Size = New Size(230, 400), .TextoLabel = "Ticket", .TextoCaja = "1 Café    1,20" & vbCrLf & "1 Tostada 2,00"}
        ticket.VisibleLabel = True
        AddHandler ticket.ClickLabel, Sub() Console.WriteLine("ClickLabel")
        AddHandler ticket.ClickCaja, Sub() Console.WriteLine("ClickCaja: " & ticket.TextoCaja.Length & " caracteres")
        formulario.Controls.Add(ticket)
        Application.Run(formulario)
    End Sub
End Module
