' Replacement for ComprobacionesNet of UtilidadesNet, the maker's utility library, which is not in
' the repository: the check that keeps a box a number as keys are typed into it.
Namespace Global.UtilidadesNet

    Public Class ComprobacionesNet
        ''' <summary>
        ''' Gives back the key when the box stays a number with it: a digit, while the box has fewer
        ''' than decimales digits after its decimal separator (any number when decimales is 0 or
        ''' less); one decimal separator, "," or "."; or a control key such as backspace. Any other
        ''' key gives no character.
        ''' </summary>
        Public Function textoNumerico(ByVal tecla As Char, ByVal caja As TextBox, ByVal decimales As Integer) As Char
            Dim separador As Integer = caja.Text.IndexOfAny({","c, "."c})
            If Char.IsControl(tecla) Then Return tecla
            If Char.IsDigit(tecla) AndAlso (separador < 0 OrElse decimales <= 0 OrElse caja.Text.Length - separador - 1 < decimales) Then Return tecla
            If (tecla = ","c OrElse tecla = "."c) AndAlso separador < 0 Then Return tecla
            Return Nothing
        End Function
    End Class

End Namespace
