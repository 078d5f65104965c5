Public Class InicioTests
    Private ReadOnly archivo As String = Path.Combine(Path.GetDirectoryName(GetType(Clientes.Principal).Assembly.Location), "OndaNet.xml")

    <Fact>
    Public Sub Iniciar_SetsTheCodesFromOndaNetBesideTheProgram()
        Dim original As String = File.ReadAllText(archivo)
        Try
            File.WriteAllText(archivo, "<configuration><Usuario>" &
                "<add key=""IpMaquina"" value=""007"" /><add key=""UsuCodigo"" value=""3"" />" &
                "<add key=""EmpCodigo"" value=""2"" /><add key=""SucCodigo"" value=""5"" />" &
                "<add key=""NumSistemas"" value=""4"" /></Usuario></configuration>")
            Clientes.Principal.Iniciar()
            Assert.Equal("007", Clientes.Principal.IpMaquina)
            Assert.Equal(3L, Clientes.Principal.UsuCodigo)
            Assert.Equal(2L, Clientes.Principal.EmpCodigo)
            Assert.Equal(5L, Clientes.Principal.SucCodigo)
            Assert.Equal(4L, Clientes.Principal.NumSistemas)
        Finally
            File.WriteAllText(archivo, original)
        End Try
    End Sub
End Class
