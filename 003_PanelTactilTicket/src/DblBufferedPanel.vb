''' <summary>
''' A Panel that paints double-buffered, so the pages do not flicker while they slide.
''' </summary>
Public Class DblBufferedPanel
    Inherits Panel
    Public Sub New()
        DoubleBuffered = True
    End Sub
End Class

''' <summary>
''' A TableLayoutPanel that paints double-buffered.
''' </summary>
Public Class DblBufferedTableLayoutPanel
    Inherits TableLayoutPanel
    Public Sub New()
        DoubleBuffered = True
    End Sub
End Class
