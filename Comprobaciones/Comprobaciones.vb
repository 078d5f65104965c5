' Comprobaciones: the maker's key-press checks. Written from its callers.
Public Class Comprobaciones

    ' Lets through digits, control keys and one decimal separator with at most "decimales"
    ' digits after it; any other key comes back as Chr(0), which types nothing.
    Public Function textoNumerico(ByVal caracter As Char, ByVal sender As Object, ByVal decimales As Integer) As Char
        If Char.IsControl(caracter) Then Return caracter
        Dim caja As TextBoxBase = TryCast(sender, TextBoxBase)
        Dim texto As String = ""
        Dim inicio As Integer = 0
        If caja IsNot Nothing Then
            ' The selected text is replaced by the key, so it does not count.
            texto = caja.Text.Remove(caja.SelectionStart, caja.SelectionLength)
            inicio = caja.SelectionStart
        End If
        Dim separador As Integer = texto.IndexOfAny(New Char() {","c, "."c})
        If caracter = "."c OrElse caracter = ","c Then
            If decimales > 0 AndAlso separador < 0 AndAlso texto.Length - inicio <= decimales Then
                Return CChar(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            End If
            Return Chr(0)
        End If
        If Char.IsDigit(caracter) Then
            If separador >= 0 AndAlso inicio > separador AndAlso texto.Length - separador - 1 >= decimales Then Return Chr(0)
            Return caracter
        End If
        Return Chr(0)
    End Function

End Class
