Public Class PanelTactil

#Region "Variables privadas"

    Private _movimientoActivado As Boolean = True
    Private _colorActivado As Boolean = True
    ''' <summary>
    ''' Which of Panel_1, Panel_2 or Panel_3 is on screen, 1 to 3. The right arrow cycles 1 to 2 to
    ''' 3 to 1 and the left arrow goes the other way.
    ''' </summary>
    Private _ColActual As Integer
    Private _TotalElemsPanelInterno As Integer = 4
    ''' <summary>
    ''' Number of pages as a fraction, not a grid row count; it is compared against 1, 2 and 3 to
    ''' choose single-page, two-page, three-page or reloading behaviour.
    ''' </summary>
    Private _NumFilas As Double
    Private _listaOriginalMostrada As List(Of Object)
    ''' <summary>
    ''' First and last list index of the page on screen; paging steps these and refills the
    ''' neighbouring panel from them.
    ''' </summary>
    Private _ContadorPos As Long
    Private _maxIndice As Long

#End Region

#Region "Constructor"
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Inicializaciones
        AlinearPanelesInternos()

    End Sub

#End Region

#Region "Propiedades Públicas"

    ''' <summary>
    ''' The getter reads only lbl_SelColor; the setter keeps both labels the same colour.
    ''' </summary>
    Public Property ColorLabelAccionPanel As Color
        Get
            Return lbl_SelColor.BackColor
        End Get
        Set(value As Color)
            lbl_SelColor.BackColor = value
            lbl_SelMovimiento.BackColor = value
        End Set
    End Property

    Public Property ColorFondoPanel As Color
        Get
            Return Me.BackColor
        End Get
        Set(value As Color)
            'Establece el color de fondo de los tres paneles
            Me.BackColor = value
            ' The sliding panels are included so their own designer colours do not show.
            panelMovimiento.BackColor = value
            Panel_1.BackColor = value
            Panel_2.BackColor = value
            Panel_3.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this from code updates the label but raises no event; only the label click raises
    ''' MovimientoActivadoChanged.
    ''' </summary>
    Public Property MovimientoActivado As Boolean
        Get
            Return _movimientoActivado
        End Get
        Set(value As Boolean)
            'Según se active/desactive el movimiento, mostramos el texto correspondiente en el label inferior
            _movimientoActivado = value
            ' The label offers the opposite action, so it reads "Mov OFF" while movement is on.
            If value Then
                lbl_SelMovimiento.Text = "Mov OFF" 'Si está activado mostramos el lbl para desactivarlo
            Else
                lbl_SelMovimiento.Text = "Mov ON" 'Si está desactivado mostramos el lbl para activarlo
            End If
        End Set
    End Property

    Public Property ColorActivado As Boolean
        Get
            Return _colorActivado
        End Get
        Set(value As Boolean)
            _colorActivado = value
            'Según se active/desactive el color, mostramos el texto correspondiente en el label inferior
            If value Then
                lbl_SelColor.Text = "Col OFF"
            Else
                lbl_SelColor.Text = "Col ON"
            End If
        End Set
    End Property

    Public Property MovimientoVisible As Boolean
        Get
            Return lbl_SelMovimiento.Visible
        End Get
        Set(value As Boolean)
            lbl_SelMovimiento.Visible = value
        End Set
    End Property
    Public Property ColorVisible As Boolean
        Get
            Return lbl_SelColor.Visible
        End Get
        Set(value As Boolean)
            lbl_SelColor.Visible = value
        End Set
    End Property
    Public Property FlechaIzqVisible As Boolean
        Get
            Return cmd_Izq.Visible
        End Get
        Set(value As Boolean)
            cmd_Izq.Visible = value
        End Set
    End Property
    Public Property FlechaDerVisible As Boolean
        Get
            Return cmd_Der.Visible
        End Get
        Set(value As Boolean)
            cmd_Der.Visible = value
        End Set
    End Property

    Public Property NumFilasPanelInterno As Integer
        Get
            Return Panel_1.RowCount
        End Get
        Set(value As Integer)

            ' RowCount must be set before the styles are rebuilt, because
            ' AlinearFilasTableLayoutPanel reads the count back through this property. 3 rows give
            ' 33.3 percent each.
            Panel_1.RowCount = value
            Panel_2.RowCount = value
            Panel_3.RowCount = value

            Dim Porcentaje As Single = 100 / value

            AlinearFilasTableLayoutPanel(Panel_1, Porcentaje)
            AlinearFilasTableLayoutPanel(Panel_2, Porcentaje)
            AlinearFilasTableLayoutPanel(Panel_3, Porcentaje)

            ' Items per page, for example 3 rows by 4 columns give 12. Loaded pages are not
            ' refilled, so set the layout before MostrarLista.
            _TotalElemsPanelInterno = value * NumColumnasPanelInterno

        End Set
    End Property

    Public Property NumColumnasPanelInterno As Integer
        Get
            Return Panel_1.ColumnCount
        End Get
        Set(value As Integer)

            ' As with rows, ColumnCount is set before the column styles are rebuilt.
            Panel_1.ColumnCount = value
            Panel_2.ColumnCount = value
            Panel_3.ColumnCount = value

            Dim Porcentaje As Single = 100 / value

            AlinearColumnasTableLayoutPanel(Panel_1, Porcentaje)
            AlinearColumnasTableLayoutPanel(Panel_2, Porcentaje)
            AlinearColumnasTableLayoutPanel(Panel_3, Porcentaje)

            _TotalElemsPanelInterno = value * NumFilasPanelInterno

        End Set
    End Property

#End Region

#Region "Funciones suelo del sistema"

    Private Sub AlinearFilasTableLayoutPanel(Panel As TableLayoutPanel, Porcentaje As Single)

        ' Old styles are dropped so each row gets exactly one equal percent style.
        While Panel.RowStyles.Count > 0
            Panel.RowStyles.RemoveAt(0)
        End While

        For i As Integer = 0 To NumFilasPanelInterno - 1
            Panel.RowStyles.Add(New RowStyle(SizeType.Percent, Porcentaje))
        Next

    End Sub

    Private Sub AlinearColumnasTableLayoutPanel(Panel As TableLayoutPanel, Porcentaje As Single)


        While Panel.ColumnStyles.Count > 0
            Panel.ColumnStyles.RemoveAt(0)
        End While

        For i As Integer = 0 To NumColumnasPanelInterno - 1
            Panel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, Porcentaje))
        Next

    End Sub

#End Region

#Region "Funciones Públicas"

    ''' <summary>
    ''' The toggle follows the label text, not the field, so the text must stay in step with
    ''' MovimientoActivado.
    ''' </summary>
    Private Sub lbl_SelMovimiento_Click(sender As Object, e As EventArgs) Handles lbl_SelMovimiento.Click

        'Si el movimiento está on, lo desactivamos y viceversa
        If lbl_SelMovimiento.Text = "Mov OFF" Then
            lbl_SelMovimiento.Text = "Mov ON"
            MovimientoActivado = False
        Else
            lbl_SelMovimiento.Text = "Mov OFF"
            MovimientoActivado = True
        End If

        'Lanzamos el evento
        RaiseEvent MovimientoActivadoChanged(sender, e)

    End Sub

    Private Sub lbl_SelColor_Click(sender As Object, e As EventArgs) Handles lbl_SelColor.Click

        'Si el color está on, lo desactivamos y viceversa
        If lbl_SelColor.Text = "Col OFF" Then
            lbl_SelColor.Text = "Col ON"
            ColorActivado = False
        Else
            lbl_SelColor.Text = "Col OFF"
            ColorActivado = True
        End If

        'Lanzamos el evento
        RaiseEvent ColorActivadoChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Each list item must be a Control, or the conversion on Controls.Add fails.
    ''' </summary>
    Private Sub AnadirControl(Panel As TableLayoutPanel, control As Object)
        Panel.Controls.Add(control)
    End Sub

    Private Sub CargarFilaPanel(Panel As TableLayoutPanel, IndiceInicio As Integer)

        'Asignamos el primer valor que debemos añadir y, mientras haya valores en la lista original todavía, los vamos añadiendo 
        'al principio de los paneles del return

        Dim cont As Integer = 0
        Dim cont2 As Integer = IndiceInicio

        'Borramos el contenido del panel antes de rellenarlo
        While Panel.Controls.Count > 0
            ' Emptied first so the panel holds exactly one page.
            Panel.Controls.RemoveAt(0)
        End While

        'Rellenamos el panel hasta que no haya espacio en la primera línea (hasta que el control de recorrido 'cont'
        'no llegue al máximo) o no se haya llegado al final de la lista (cont2 < _listaOriginalMostrada.Count)
        While cont < _TotalElemsPanelInterno And cont2 < _listaOriginalMostrada.Count
            ' A control has only one parent, so adding an item here takes it out of any panel that
            ' held it before.
            AnadirControl(Panel, _listaOriginalMostrada(cont2))
            cont2 += 1
            cont += 1
        End While

    End Sub

    ''' <summary>
    ''' The control is hidden while panels are emptied and refilled, so partial layouts are not
    ''' painted. A null list fails at lista.Count; an empty one leaves a single empty page with no
    ''' arrows.
    ''' </summary>
    Public Sub MostrarLista(lista As List(Of Object))
        'Esta función contiene las filas que se mostrarán inicialmente

        Me.Visible = False
        ' Paging may have left another panel on screen; Panel_2 takes its place again.
        AlinearPanelesInternos()

        Dim NumElems As Long = lista.Count
        Dim i As Long = 0

        ' Floating-point division, so a partial last page counts: 10 items at 4 per page give 2.5,
        ' which the checks below treat as three pages, while 8 items give exactly 2.0 and stay in
        ' two-page mode.
        _NumFilas = NumElems / _TotalElemsPanelInterno

        ' Only the reference is kept, so later changes to the caller's list show up as the user
        ' pages.
        _listaOriginalMostrada = lista

        'Cargamos los elementos del Panel 2 (que siempre se mostrará, porque al principio de la lista)
        CargarFilaPanel(Panel_2, i)

        ' The arrows are forced visible whenever there is more than one page, overriding
        ' FlechaIzqVisible and FlechaDerVisible.
        If (_NumFilas > 1) Then
            'SI hay más de una fila

            i = _TotalElemsPanelInterno
            CargarFilaPanel(Panel_3, i)

            'Si hay más de 2 filas
            If (_NumFilas > 2) Then
                ' Panel_1 sits off-screen on the left with the last page, so the left arrow can
                ' wrap. With 10 items at 4 per page the remainder is 2 and the last page starts at
                ' 8; with 12 items the remainder is 0 and the start is also 8.
                Dim resto As Long = NumElems Mod _TotalElemsPanelInterno

                If resto > 0 Then
                    i = NumElems - resto
                Else
                    i = NumElems - _TotalElemsPanelInterno
                End If

                CargarFilaPanel(Panel_1, i)

            End If
            'Mostramos las flechas del panel tactil
            cmd_Izq.Visible = True
            cmd_Der.Visible = True
        Else

            'Sólo hay una fila --> no se muestran ni Panel_1 ni Panel_3
            'Ocultamos las flechas del panel tactil
            cmd_Izq.Visible = False
            cmd_Der.Visible = False

            Panel_1.Visible = False
            Panel_3.Visible = False
            Panel_2.Visible = True

            'Colocamos el panel_2 al principio (horizontalmente)
            Panel_2.Left = 0

        End If

        Me.Visible = True

        ' Indices restart at the first page, which Panel_2 holds; an empty list leaves _maxIndice
        ' at -1.
        _maxIndice = Panel_2.Controls.Count - 1
        'Contador a 0
        _ContadorPos = 0

    End Sub

#End Region


#Region "Funciones Eventos"

    Private Sub cmd_Der_Click(sender As Object, e As EventArgs) Handles cmd_Der.Click

        'Movemos los controles
        DesplazarPanelesDer()

    End Sub

    Private Sub MoverIzq()

        'No movemos si sólo hay 1 fila
        If _NumFilas <= 1 Then
            Return
        Else

            ' Runs only after _ColActual already names the panel that slid in, so
            ' CalcularNumElemsColumnas counts the page now shown. With 10 items at 4 per page: 0-3
            ' becomes 4-7, then 8-9, then wraps back to 0-3.
            _ContadorPos = _maxIndice + 1

            _maxIndice += CalcularNumElemsColumnas()

            'Reajustar cuando no haya nada más que mover
            'Si el contador de pos sale de la lista
            If _ContadorPos > _listaOriginalMostrada.Count - 1 Then
                _ContadorPos = 0
                _maxIndice = CalcularNumElemsColumnas() - 1
            End If
        End If

        'Movemos Panel_1 a Panel_2 y antiguo Panel_2 a panel_3 (si hay más de 2 filas)
        If _NumFilas > 3 Then
            ' With three pages or fewer, the three panels already hold every page from
            ' MostrarLista, so only longer lists reload the next panel.
            ColocarControlesIzq()
        End If

    End Sub

    ''' <summary>
    ''' Item count of the panel on screen; 0 if _ColActual is outside 1 to 3.
    ''' </summary>
    Private Function CalcularNumElemsColumnas() As Integer

        Select Case _ColActual
            Case 1
                Return Panel_1.Controls.Count

            Case 2
                Return Panel_2.Controls.Count

            Case 3
                Return Panel_3.Controls.Count
        End Select

        Return 0

    End Function

    ''' <summary>
    ''' Refills the panel after the current one in the 1-2-3 cycle, which the right arrow slides in
    ''' next, starting just past the visible page.
    ''' </summary>
    Private Sub ColocarControlesIzq()

        Dim IndiceCargar As Integer = _maxIndice + 1

        'Si nos salimos de la lista, volvemos al principio
        If IndiceCargar > _listaOriginalMostrada.Count - 1 Then
            IndiceCargar = 0
        End If
        
        'Cargamos el panel después
        Select Case _ColActual
            Case 1
                CargarFilaPanel(Panel_2, IndiceCargar)
            Case 2
                CargarFilaPanel(Panel_3, IndiceCargar)
            Case 3
                CargarFilaPanel(Panel_1, IndiceCargar)

        End Select
    End Sub

    ''' <summary>
    ''' Refills the panel before the current one in the cycle, which the left arrow slides in next,
    ''' with the page ending just before _ContadorPos.
    ''' </summary>
    Private Sub ColocarControlesDer()

        'Cargaremos las columnas anteriores
        Dim IndiceCargar As Integer = _ContadorPos - _TotalElemsPanelInterno

        'Si nos salimos de la lista, volvemos al final
        If IndiceCargar < 0 Then

            'Calculamos el resto para hacer la posición del final de la lista
            Dim ResResto As Integer
            ' Going back from the first page wraps to the start of the last page, by the same rule
            ' as in MostrarLista: 10 items at 4 per page give 8.
            Dim MayorParte As Long = _listaOriginalMostrada.Count
            ResResto = MayorParte Mod _TotalElemsPanelInterno

            If ResResto > 0 Then

                IndiceCargar = MayorParte - ResResto

            Else
                IndiceCargar = MayorParte - _TotalElemsPanelInterno
            End If
        End If

        Select Case _ColActual
            Case 1
                CargarFilaPanel(Panel_3, IndiceCargar)
            Case 2
                CargarFilaPanel(Panel_1, IndiceCargar)
            Case 3
                CargarFilaPanel(Panel_2, IndiceCargar)

        End Select
    End Sub

    Private Sub AlinearPanelesInternos()

        'Alinear arriba
        Panel_1.Top = 0
        Panel_2.Top = 0
        Panel_3.Top = 0

        Panel_1.Left = -Panel_1.Width 'Fuera por la izquierda
        Panel_2.Left = 0 'Alinear izquierda
        Panel_3.Left = panelMovimiento.Width 'Fuera por la derecha

        Panel_1.Height = panelMovimiento.Height
        Panel_2.Height = panelMovimiento.Height
        Panel_3.Height = panelMovimiento.Height

        Panel_1.Width = panelMovimiento.Width
        Panel_2.Width = panelMovimiento.Width
        Panel_3.Width = panelMovimiento.Width


        Panel_1.Visible = False
        Panel_2.Visible = True
        Panel_3.Visible = False

        _ColActual = 2


    End Sub

    Private Sub cmd_Izq_Click(sender As Object, e As EventArgs) Handles cmd_Izq.Click

        'Movemos los controles
        DesplazarPanelesIzq()

    End Sub

    Private Sub MoverDer()

        If _NumFilas <= 1 Then
            Return
        Else

            ' At the first page, going back wraps to the last one. With 10 items at 4 per page the
            ' panel now shown holds 2 items, so _maxIndice becomes 9 and _ContadorPos 8.
            If _ContadorPos = 0 Then

                'Nos hemos ido al principio de la lista, hay que colocarnos al final y
                'colocar los elementos de la última fila en la primera columna

                _maxIndice = _listaOriginalMostrada.Count - 1

                _ContadorPos = _maxIndice - CalcularNumElemsColumnas() + 1

            Else
                'Actualizar el contFilaUlt
                _maxIndice = _ContadorPos - 1

                'Restar al maxIndice el número de elementos de una fila completa
                _ContadorPos = _maxIndice - CalcularNumElemsColumnas() + 1

            End If

        End If

        'Reajutar cuando no haya nada más que mover - es dinámico, lo cargamos abajo

        'Movemos Panel_1 a panel_2 y antiguo Panel_2 a panel_3 (si hay más de 2 filas)
        If _NumFilas > 3 Then
            ColocarControlesDer()
        End If

    End Sub

    ''' <summary>
    ''' With animation _ColActual changes only when the timer finishes, and the index update runs
    ''' there. Without it, the switch is immediate and MoverIzq runs at the end.
    ''' </summary>
    Private Sub DesplazarPanelesDer()

        ' A tap while a slide still runs is ignored, as the slide has not yet moved the indices.
        If tmrMovDerecha.Enabled Or tmrMovIzquierda.Enabled Then Return

        If _NumFilas > 2 Then
            'Más de 2 filas

            Select Case _ColActual

                ' The panel two steps away is hidden so it cannot show during the slide; the
                ' incoming one starts just past the right edge.
                Case 1
                    If MovimientoActivado Then
                        Panel_3.Visible = False
                        Panel_2.Left = panelMovimiento.Width
                        Panel_2.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_1.Visible = False
                        _ColActual = 2
                    End If

                Case 2
                    If MovimientoActivado Then
                        Panel_1.Visible = False
                        Panel_3.Left = panelMovimiento.Width
                        Panel_3.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        _ColActual = 3
                    End If

                Case 3
                    If MovimientoActivado Then
                        Panel_2.Visible = False
                        Panel_1.Left = panelMovimiento.Width
                        Panel_1.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_1.Left = 0
                        Panel_1.Visible = True
                        Panel_3.Visible = False
                        _ColActual = 1
                    End If

            End Select

        ElseIf _NumFilas > 1 Then
            'Sólo 2 filas

            Panel_1.Visible = False

            ' With two pages only Panel_2 and Panel_3 take turns.
            Select Case _ColActual

                Case 2
                    If MovimientoActivado Then
                        Panel_3.Left = panelMovimiento.Width
                        Panel_3.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        _ColActual = 3
                    End If

                Case 3
                    If MovimientoActivado Then
                        Panel_2.Left = panelMovimiento.Width
                        Panel_2.Visible = True
                        tmrMovDerecha.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        _ColActual = 2
                    End If

            End Select

        End If

        'Sin movimiento ajustamos los indices ahora; con movimiento lo hace el timer
        If Not MovimientoActivado Then
            MoverIzq()
        End If

    End Sub

    Private Sub DesplazarPanelesIzq()

        If tmrMovDerecha.Enabled Or tmrMovIzquierda.Enabled Then Return

        ' Mirror of DesplazarPanelesDer: the incoming panel starts just past the left edge and the
        ' left timer slides it in.
        If _NumFilas > 2 Then
            'Más de 2 filas

            Select Case _ColActual

                Case 1
                    If MovimientoActivado Then
                        Panel_2.Visible = False
                        Panel_3.Left = -Panel_3.Width
                        Panel_3.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_1.Visible = False
                        _ColActual = 3
                    End If

                Case 2
                    If MovimientoActivado Then
                        Panel_3.Visible = False
                        Panel_1.Left = -Panel_1.Width
                        Panel_1.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_1.Left = 0
                        Panel_1.Visible = True
                        Panel_2.Visible = False
                        _ColActual = 1
                    End If

                Case 3
                    If MovimientoActivado Then
                        Panel_1.Visible = False
                        Panel_2.Left = -Panel_2.Width
                        Panel_2.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        _ColActual = 2
                    End If

            End Select

        ElseIf _NumFilas > 1 Then
            'Sólo 2 filas

            Panel_1.Visible = False

            Select Case _ColActual

                Case 2
                    If MovimientoActivado Then
                        ' Uses Panel_1's width, which works because AlinearPanelesInternos and the
                        ' Resize handler give all three panels the same width.
                        Panel_3.Left = -Panel_1.Width
                        Panel_3.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_3.Left = 0
                        Panel_3.Visible = True
                        Panel_2.Visible = False
                        _ColActual = 3
                    End If

                Case 3
                    If MovimientoActivado Then
                        Panel_2.Left = -Panel_2.Width
                        Panel_2.Visible = True
                        tmrMovIzquierda.Enabled = True
                    Else
                        Panel_2.Left = 0
                        Panel_2.Visible = True
                        Panel_3.Visible = False
                        _ColActual = 2
                    End If

            End Select

        End If

        'Sin movimiento ajustamos los indices ahora; con movimiento lo hace el timer
        If Not MovimientoActivado Then
            MoverDer()
        End If

    End Sub

#End Region

#Region "Timers relacionados con los movimientos"

    ''' <summary>
    ''' Each tick moves the outgoing and incoming panels 10 pixels left, so at the designer width of
    ''' 550 a slide takes 55 ticks. The last step snaps to 0 because the width need not be a
    ''' multiple of 10.
    ''' </summary>
    Private Sub tmrMovDerecha_Tick(sender As Object, e As EventArgs) Handles tmrMovDerecha.Tick

        Dim VolverAjustarIndices As Boolean = False

        If _NumFilas > 2 Then
            'Más de 2 filas

            Select Case _ColActual

                Case 1

                    Panel_1.Left = Panel_1.Left - 10
                    Panel_2.Left = Panel_2.Left - 10

                    'Paramos cuando llegamos a la poisción
                    If Panel_2.Left <= 0 Then
                        Panel_2.Left = 0
                        tmrMovDerecha.Enabled = False
                        _ColActual = 2

                        VolverAjustarIndices = True
                    End If

                Case 2

                    Panel_2.Left = Panel_2.Left - 10
                    Panel_3.Left = Panel_3.Left - 10

                    'Paramos cuando llegamos a la poisción
                    If Panel_3.Left <= 0 Then
                        Panel_3.Left = 0
                        tmrMovDerecha.Enabled = False
                        _ColActual = 3

                        VolverAjustarIndices = True
                    End If

                Case 3

                    Panel_3.Left = Panel_3.Left - 10
                    Panel_1.Left = Panel_1.Left - 10

                    'Paramos cuando llegamos a la poisción
                    If Panel_1.Left <= 0 Then
                        Panel_1.Left = 0
                        tmrMovDerecha.Enabled = False
                        _ColActual = 1

                        VolverAjustarIndices = True
                    End If

            End Select
        ElseIf _NumFilas > 1 Then
            'Sólo 2 filas

            Panel_2.Left = Panel_2.Left - 10
            Panel_3.Left = Panel_3.Left - 10

            Select Case _ColActual

                Case 2
                    'Paramos cuando llegamos a la poisción
                    If Panel_3.Left <= 0 Then
                        Panel_3.Left = 0
                        tmrMovDerecha.Enabled = False
                        _ColActual = 3

                        VolverAjustarIndices = True
                    End If

                Case 3

                    'Paramos cuando llegamos a la poisción
                    If Panel_2.Left <= 0 Then
                        Panel_2.Left = 0
                        tmrMovDerecha.Enabled = False
                        _ColActual = 2

                        VolverAjustarIndices = True
                    End If

            End Select

        Else
            Return
        End If

        'Al terminar el movimiento, volvemos a ajustar los indices
        If VolverAjustarIndices Then
            ' MoverIzq must run after _ColActual is updated, since it counts the items of the new
            ' current panel.
            MoverIzq()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the right timer: panels move 10 pixels right until the incoming one reaches 0,
    ''' then MoverDer steps the indices back.
    ''' </summary>
    Private Sub tmrMovIzquierda_Tick(sender As Object, e As EventArgs) Handles tmrMovIzquierda.Tick

        Dim VolverAjustarIndices As Boolean = False

        If _NumFilas > 2 Then

            Select Case _ColActual

                Case 1

                    Panel_1.Left = Panel_1.Left + 10
                    Panel_3.Left = Panel_3.Left + 10
                    'Paramos cuando llegamos a la poisción
                    If Panel_3.Left >= 0 Then
                        Panel_3.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _ColActual = 3

                        VolverAjustarIndices = True
                    End If
                Case 2

                    Panel_2.Left = Panel_2.Left + 10
                    Panel_1.Left = Panel_1.Left + 10

                    'Paramos cuando llegamos a la poisción
                    If Panel_1.Left >= 0 Then
                        Panel_1.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _ColActual = 1

                        VolverAjustarIndices = True
                    End If

                Case 3

                    Panel_3.Left = Panel_3.Left + 10
                    Panel_2.Left = Panel_2.Left + 10

                    'Paramos cuando llegamos a la poisción
                    If Panel_2.Left >= 0 Then
                        Panel_2.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _ColActual = 2

                        VolverAjustarIndices = True
                    End If

            End Select

        ElseIf _NumFilas > 1 Then

            Panel_3.Left = Panel_3.Left + 10
            Panel_2.Left = Panel_2.Left + 10

            Select Case _ColActual

                Case 2

                    'Paramos cuando llegamos a la poisción
                    If Panel_3.Left >= 0 Then
                        Panel_3.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _ColActual = 3

                        VolverAjustarIndices = True
                    End If

                Case 3

                    'Paramos cuando llegamos a la poisción
                    If Panel_2.Left >= 0 Then
                        Panel_2.Left = 0
                        tmrMovIzquierda.Enabled = False
                        _ColActual = 2

                        VolverAjustarIndices = True
                    End If

            End Select
        End If

        'Al terminar el movimiento, volvemos a ajustar los indices
        If VolverAjustarIndices Then
            MoverDer()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the three pages the size of the viewport; their Left positions are not reset here.
    ''' </summary>
    Private Sub PanelTactil_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        Panel_1.Height = panelMovimiento.Height
        Panel_2.Height = panelMovimiento.Height
        Panel_3.Height = panelMovimiento.Height

        Panel_1.Width = panelMovimiento.Width
        Panel_2.Width = panelMovimiento.Width
        Panel_3.Width = panelMovimiento.Width

    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Raised only from the label clicks, after the property has changed, with the label as sender.
    ''' </summary>
    Public Event ColorActivadoChanged(sender As Object, e As EventArgs)
    Public Event MovimientoActivadoChanged(sender As Object, e As EventArgs)

#End Region

End Class
