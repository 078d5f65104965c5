' The amount and date boxes read and write text in the program's culture, es-PY
' ("." for thousands, "," for decimals, day first).
Public Class ControlesTests
    Implements IDisposable

    Private ReadOnly culturaOriginal As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = culturaOriginal
    End Sub

    Private Function Moneda(decimales As Integer) As TxtMoneda.TxtMoneda
        Dim t As New TxtMoneda.TxtMoneda()
        t.TxtMonedaDecimales = decimales
        Return t
    End Function

    <Fact>
    Public Sub TextoSQL_ConDecimales_LeeElPuntoOLaComaComoDecimalYFormatea()
        Dim t As TxtMoneda.TxtMoneda = Moneda(2)
        t.TextoSQL("1234567.5")
        Assert.Equal("1.234.567,50", t.Text)
        Assert.Equal("1234567,50", t.TxtMonedaBase)
        t.TextoSQL("7300,4567")
        Assert.Equal("7.300,46", t.Text)
        t.TextoSQL("")
        Assert.Equal("", t.Text)
        Assert.Equal("", t.TxtMonedaBase)
    End Sub

    <Fact>
    Public Sub TextoSQL_SinDecimales_RedondeaYRespetaLosMilesYaEscritos()
        Dim t As TxtMoneda.TxtMoneda = Moneda(0)
        t.TextoSQL("48333.5")
        Assert.Equal("48.334", t.Text)
        Assert.Equal("48334", t.TxtMonedaBase)
        t.TextoSQL(t.Text)
        Assert.Equal("48.334", t.Text)
    End Sub

    <Fact>
    Public Sub TextoText_LeeElTextoComoLoEscribeElUsuario()
        Dim t As TxtMoneda.TxtMoneda = Moneda(2)
        t.TextoText("1.234,5")
        Assert.Equal("1.234,50", t.Text)
        t = Moneda(0)
        t.TextoText("1.500")
        Assert.Equal("1.500", t.Text)
        Assert.Equal("1500", t.TxtMonedaBase)
    End Sub

    <Fact>
    Public Sub FechaDate_LeeElDiaPrimero_YUnaFechaInvalidaDejaLaDelDiseno()
        Dim f As New Fecha.Fecha()
        f.FechaDate = New Date(1900, 1, 1)
        f.Text = "5/3/2024"
        Assert.Equal(New Date(2024, 3, 5), f.FechaDate)
        Assert.Equal("05/03/2024", f.FechaCadena)
        Assert.Equal("0", f.Mensaje)

        f.Text = "31/02/2024"
        Assert.Equal(New Date(1900, 1, 1), f.FechaDate)
        Assert.Equal("", f.FechaCadena)
        Assert.NotEqual("0", f.Mensaje)
    End Sub

    <Fact>
    Public Sub TxtConta_Cuenta_RellenaCadaNivelConCeros_YSinDigitosEsCero()
        Dim c As New TextConta.TxtConta()
        Assert.Equal("0", c.Cuenta)
        c.SetText("01")
        Assert.Equal("001", c.Cuenta)
    End Sub

End Class
