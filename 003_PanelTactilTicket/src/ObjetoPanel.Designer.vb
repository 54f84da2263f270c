<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ObjetoPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTexto = New System.Windows.Forms.Label()
        Me.txtTicket = New System.Windows.Forms.TextBox()
        Me.lblVerde = New System.Windows.Forms.Label()
        Me.picImagen = New System.Windows.Forms.PictureBox()
        Me.cmdBoton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTexto
        '
        Me.lblTexto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTexto.Location = New System.Drawing.Point(0, 0)
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(250, 26)
        Me.lblTexto.TabIndex = 2
        Me.lblTexto.Tag = "dejar"
        '
        'txtTicket
        '
        Me.txtTicket.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTicket.Location = New System.Drawing.Point(0, 32)
        Me.txtTicket.Multiline = True
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTicket.Size = New System.Drawing.Size(247, 168)
        Me.txtTicket.TabIndex = 3
        '
        'lblVerde
        '
        Me.lblVerde.BackColor = System.Drawing.Color.LightGreen
        Me.lblVerde.Location = New System.Drawing.Point(5, 5)
        Me.lblVerde.Name = "lblVerde"
        Me.lblVerde.Size = New System.Drawing.Size(16, 16)
        Me.lblVerde.TabIndex = 4
        Me.lblVerde.Visible = False
        '
        'picImagen
        '
        Me.picImagen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picImagen.Location = New System.Drawing.Point(10, 36)
        Me.picImagen.Name = "picImagen"
        Me.picImagen.Size = New System.Drawing.Size(230, 154)
        Me.picImagen.Visible = False
        '
        'cmdBoton
        '
        Me.cmdBoton.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBoton.Location = New System.Drawing.Point(0, 26)
        Me.cmdBoton.Name = "cmdBoton"
        Me.cmdBoton.Size = New System.Drawing.Size(250, 174)
        Me.cmdBoton.UseVisualStyleBackColor = False
        Me.cmdBoton.Visible = False
        '
        'ObjetoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblVerde)
        Me.Controls.Add(Me.picImagen)
        Me.Controls.Add(Me.cmdBoton)
        Me.Controls.Add(Me.txtTicket)
        Me.Controls.Add(Me.lblTexto)
        Me.DoubleBuffered = True
        Me.Name = "ObjetoPanel"
        Me.Size = New System.Drawing.Size(250, 200)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTexto As Label
    Friend WithEvents txtTicket As TextBox
    Friend WithEvents lblVerde As Label
    Friend WithEvents picImagen As PictureBox
    Friend WithEvents cmdBoton As Button
End Class
