' A user control that joins a caption label, a text box, a picture box, a button and a second
' label into one panel. Most properties pass straight through to one child control. A few
' properties also change layout or visibility. The child controls' click and mouse-move events are
' raised again with the panel itself as the second argument. Option Strict Off allows the untyped
' Valor property and field below.
Option Strict Off

Public Class ObjetoPanel
    ''' <summary>
    ''' The constructor pins the caption to the top-left corner, which the VisibleLabel layout
    ''' relies on. It gives the caption and the text box the Tag "dejar", which nothing in this
    ''' class reads.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
        lblTexto.Top = 0
        lblTexto.Left = 0
        txtTicket.Tag = "dejar"
        lblTexto.Tag = "dejar"
    End Sub
    ''' <summary>
    ''' This field has no declared type, so it holds any caller value as Object. The panel never
    ''' reads it.
    ''' </summary>
    Dim _Valor = Nothing

    Public Property Valor
        Get
            Return _Valor
        End Get
        Set(value)
            _Valor = value
        End Set
    End Property
    Public Property FuenteCaja As Font
        Get
            Return txtTicket.Font
        End Get
        Set(value As Font)
            txtTicket.Font = value
        End Set
    End Property
    Public Property TextoCaja As String
        Get
            Return txtTicket.Text
        End Get
        Set(value As String)
            txtTicket.Text = value
        End Set
    End Property
    Public Property ColorLetraCaja As Color
        Get
            Return txtTicket.ForeColor
        End Get
        Set(value As Color)
            txtTicket.ForeColor = value
        End Set
    End Property
    Public Property ColorFondoCaja As Color
        Get
            Return txtTicket.BackColor
        End Get
        Set(value As Color)
            txtTicket.BackColor = value
        End Set
    End Property
    Public Property FuenteLabel As Font
        Get
            Return lblTexto.Font
        End Get
        Set(value As Font)
            lblTexto.Font = value
        End Set
    End Property
    Public Property TextoLabel As String
        Get
            Return lblTexto.Text
        End Get
        Set(value As String)
            lblTexto.Text = value
        End Set
    End Property
    Public Property ColorLetraLabel As Color
        Get
            Return lblTexto.ForeColor
        End Get
        Set(value As Color)
            lblTexto.ForeColor = value
        End Set
    End Property
    Public Property ColorFondoLabel As Color
        Get
            Return lblTexto.BackColor
        End Get
        Set(value As Color)
            lblTexto.BackColor = value
        End Set
    End Property
    Public Property AlineacionTextoLabel As ContentAlignment
        Get
            Return lblTexto.TextAlign
        End Get
        Set(value As ContentAlignment)
            lblTexto.TextAlign = value
        End Set
    End Property
    Public Property VisibleLabel As Boolean
        Get
            Return lblTexto.Visible
        End Get
        Set(value As Boolean)
            lblTexto.Visible = value
            ' The text box layout is recomputed on every set, even when the value is unchanged. It
            ' uses the caption's current height, so set AltoLabel first; changing it later does
            ' not move the box. For example, with a panel 100 high and a caption 20 high, showing
            ' the caption gives Top 20 and Height 100-20-3=77. Hiding it gives Top 0 and Height
            ' 100.
            If value = False Then
                txtTicket.Top = 0
                txtTicket.Height = Me.Height
            Else
                txtTicket.Top = lblTexto.Top + lblTexto.Height
                txtTicket.Height = Me.Height - lblTexto.Height - 3
            End If
        End Set
    End Property
    Public Property RellenoCaja As Padding
        Get
            Return txtTicket.Margin
        End Get
        Set(value As Padding)
            ' This sets the text box's Margin, not its Padding.
            txtTicket.Margin = value
        End Set
    End Property
    Public Property AltoCaja As Integer
        Get
            Return txtTicket.Height
        End Get
        Set(value As Integer)
            ' A later VisibleLabel set overwrites this height.
            txtTicket.Height = value
        End Set
    End Property
    Public Property AltoLabel As Integer
        Get
            Return lblTexto.Height
        End Get
        Set(value As Integer)
            lblTexto.Height = value
        End Set
    End Property
    Public Property ImagenPictureBox As Image
        Get
            Return picImagen.Image
        End Get
        Set(value As Image)
            ' Any assignment, Nothing included, makes the picture visible. Set MostrarImagen
            ' afterwards if it should stay hidden.
            picImagen.Image = value
            picImagen.Visible = True
        End Set
    End Property
    Public Property MostrarImagen As Boolean
        Get
            Return picImagen.Visible
        End Get
        Set(value As Boolean)
            picImagen.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' A colour makes the control a tile: the button shows under the caption, over the ticket box.
    ''' </summary>
    Public Property ColorBoton As Color
        Get
            Return cmdBoton.BackColor
        End Get
        Set(value As Color)
            cmdBoton.BackColor = value
            ' Assigning a colour is what shows the button. No property here hides it again.
            cmdBoton.Visible = True
        End Set
    End Property
    Public Property ModoTamañoImagenPictureBox As PictureBoxSizeMode
        Get
            Return picImagen.SizeMode
        End Get
        Set(value As PictureBoxSizeMode)
            picImagen.SizeMode = value
        End Set
    End Property
    Public Property FuenteTextoBoton As Font
        Get
            Return cmdBoton.Font
        End Get
        Set(value As Font)
            cmdBoton.Font = value
        End Set
    End Property
    Public Property LabelVerdeVisible As Boolean
        Get
            Return lblVerde.Visible
        End Get
        Set(value As Boolean)
            lblVerde.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Raised by both the button and the picture box. The sender is the child control that was
    ''' clicked, and contenedor tells a shared handler which panel it came from.
    ''' </summary>
    Public Event ClickBoton(ByVal sender As Object, ByVal contenedor As ObjetoPanel)
    Private Sub ClickBoton1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBoton.Click
        RaiseEvent ClickBoton(sender, Me)
    End Sub
    Private Sub ClickBoton2(ByVal sender As Object, ByVal e As System.EventArgs) Handles picImagen.Click
        RaiseEvent ClickBoton(sender, Me)
    End Sub
    Public Event MouseMouveBoton(ByVal sender As Object, ByVal contenedor As ObjetoPanel)
    ''' <summary>
    ''' This runs on every mouse move over the button, so handlers fire often while the pointer
    ''' moves.
    ''' </summary>
    Private Sub MouseMouveBoton1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdBoton.MouseMove
        RaiseEvent MouseMouveBoton(sender, Me)
    End Sub
    Public Event ClickLabel(ByVal sender As Object, ByVal contenedor As ObjetoPanel)
    Private Sub ClickLabel1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTexto.Click
        RaiseEvent ClickLabel(sender, Me)
    End Sub
    Public Event ClickCaja(ByVal sender As Object, ByVal contenedor As ObjetoPanel)
    Private Sub ClickCaja1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTicket.Click
        RaiseEvent ClickCaja(sender, Me)
    End Sub

End Class
