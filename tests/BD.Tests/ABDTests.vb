Public Class ABDTests
    Private ReadOnly archivo As String = Path.Combine(Path.GetDirectoryName(GetType(BD.ABD).Assembly.Location), "Total.xml")

    Private Sub Escribir(ParamArray claves() As String)
        Dim xml As String = "<configuration><Usuario>"
        For i As Integer = 0 To claves.Length - 1 Step 2
            xml &= "<add key=""" & claves(i) & """ value=""" & claves(i + 1) & """ />"
        Next
        File.WriteAllText(archivo, xml & "</Usuario></configuration>")
    End Sub

    Private Function Conect(a As BD.ABD) As String
        Return CStr(GetType(BD.ABD).GetField("Conect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(a))
    End Function

    Private Function Valor(clave As String) As String
        Dim doc As New XmlDocument
        doc.Load(archivo)
        Return doc.SelectSingleNode("configuration/Usuario/add[@key='" & clave & "']").Attributes("value").Value
    End Function

    <Fact>
    Public Sub Leer_TakesLastConect_AndKeepsEarlierWhenNone()
        Dim original As String = File.ReadAllText(archivo)
        Try
            Dim a As New BD.ABD
            Escribir("Conect", "Server=uno", "Conect", "Server=dos", "Total", "0")
            a.Leer()
            Assert.Equal("Server=dos", Conect(a))
            Escribir("Total", "0")
            a.Leer()
            Assert.Equal("Server=dos", Conect(a))
        Finally
            File.WriteAllText(archivo, original)
        End Try
    End Sub

    <Fact>
    Public Sub Grabar_WritesThisInstancesOpenCount()
        Dim original As String = File.ReadAllText(archivo)
        Try
            Escribir("Conect", "Server=uno", "Total", "41")
            Dim a As New BD.ABD
            a.Grabar()
            a.Grabar()
            Assert.Equal("2", Valor("Total"))
            Dim b As New BD.ABD
            b.Grabar()
            Assert.Equal("1", Valor("Total"))
            Assert.Equal("Server=uno", Valor("Conect"))
        Finally
            File.WriteAllText(archivo, original)
        End Try
    End Sub
End Class
