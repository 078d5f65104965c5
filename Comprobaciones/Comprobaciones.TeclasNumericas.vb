' Members of Comprobaciones that frmClientes (Clientes/src/frmClientes*.vb) calls, written from its callers.
Partial Public Class Comprobaciones

    Public Function textoNumericoDosDecimales(ByVal caracter As Char, ByVal sender As Object) As Char
        Return textoNumerico(caracter, sender, 2)
    End Function

    ' Digits and control keys only; any other key comes back as Chr(0).
    Public Function textoSoloNumeros(ByVal caracter As Char) As Char
        If Char.IsControl(caracter) OrElse Char.IsDigit(caracter) Then Return caracter
        Return Chr(0)
    End Function

End Class
