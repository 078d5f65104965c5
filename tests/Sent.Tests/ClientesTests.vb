'Clientes, their contacts (ContactoC) and co-debtors (SentCodeudores): insert, read, change, read, delete through
'each library's own class; the visit days of a route (sentCircuitoVisitas). Every test works in company 9814 and removes its rows before and after.
Public Class ClientesTests

    Private Const Emp As Integer = 9814
    Private Shared ReadOnly Tablas() As String = {"NOMBRECONTACTO2", "CARGOCONTACTO", "CLIENTES", "ZONA", "CODEUDORES", "ESTADOCIVIL", "CIRCUITOVISITAS", "CIRCUITO"}

    Public Sub New()
        Limpiar(Emp, Tablas)
    End Sub

    Private Shared Function NuevoCliente() As Integer
        Return New SentClientes.Clientes().Insertar("C100", "María", "González", 1, Emp, "0", 98141, 0, 0, 0, "1234567", "1234567-8",
                                                   "Palma 1", "021 111", "0981 111", "", "maria@example.com", "", "5000000", "15/03/2024", "", "", 30, "CREDITO")
    End Function

    <Fact>
    Public Sub Clientes_InsertReadChangeDelete()
        Dim c As New SentClientes.Clientes
        Ejecutar({"INSERT INTO ZONA(CODZONA, CODEMPRESA, NUMZONA, DESZONA) VALUES(98141, @p0, 'Z1', 'Centro')"}, Emp)
        Try
            Dim cod As Integer = NuevoCliente()
            Assert.NotEqual(0, cod)
            Assert.Equal(CLng(cod), CLng(c.DsRecorrerCodigo(Emp).Tables(0).Rows(0)(0)))
            Dim fila As DataRow = c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("González", fila("APELLIDO"))
            Assert.Equal("Centro", fila("DESZONA"))
            Assert.Equal("15/03/2024", fila("FECHAINGRESO"))
            Assert.Equal(5000000D, CDec(fila("LIMCREDITO")))
            Assert.True(c.Modificar(cod, "C100", "María José", "González", 1, Emp, "0", 0, 0, 0, 0, "1234567", "1234567-8",
                                    "Palma 2", "021 111", "0981 111", "", "maria@example.com", "", "7000000", "15/03/2024", "2", "", 60, "CREDITO"))
            fila = c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("María José", fila("NOMBRE"))
            Assert.Equal("", fila("DESZONA"))
            Assert.Equal(60, CInt(fila("DIASVENCIMIENTO")))
            Assert.True(c.Eliminar(CStr(cod)))
            Assert.Equal(0, c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub ContactoC_InsertReadChangeDelete()
        Dim n As New SentContactoC.ContactoC
        Try
            Dim cliente As Integer = NuevoCliente()
            Dim cargo As Integer = New SentCargoContacto.CargoContacto().Insertar(1, CStr(Emp), "G", "Gerente")
            Dim otroCargo As Integer = New SentCargoContacto.CargoContacto().Insertar(1, CStr(Emp), "C", "Contador")
            Assert.Equal(cliente, n.Insertar("1", "Pedro Benítez", 1, Emp, cargo, cliente))
            Dim cod As Long = CLng(n.DsRecorrerCodigo(Emp).Tables(0).Rows(0)(0))
            Dim fila As DataRow = n.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Pedro Benítez", fila("DESNOMBRECONTACTO2"))
            Assert.Equal("Gerente", fila("DESCARGO"))
            Assert.Equal("González,María", fila("NOMBRE"))
            Assert.True(n.Modificar(CInt(cod), "1", "Pedro Benítez", 1, Emp, otroCargo, cliente))
            Assert.Equal("Contador", n.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESCARGO"))
            Assert.True(n.Eliminar(CStr(cod)))
            Assert.Equal(0, n.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Codeudores_InsertReadChangeDelete()
        Dim c As New SentCodeudores.SentCodeudores
        Ejecutar({"INSERT INTO ESTADOCIVIL(CODCIVIL, CODEMPRESA, NUMCIVIL, DESCIVIL) VALUES(98141, @p0, 'S', 'Soltero')",
                 "INSERT INTO ESTADOCIVIL(CODCIVIL, CODEMPRESA, NUMCIVIL, DESCIVIL) VALUES(98142, @p0, 'C', 'Casado')"}, Emp)
        Try
            Assert.True(c.Insertar("3456789", "Luis", "Ortiz", "Brasil 300", New Date(1980, 3, 25), 98141, 1, Emp))
            Assert.Equal("3456789", c.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CEDULA"))
            Dim fila As DataRow = c.DsRecorrerDescripcion("3456789", Emp).Tables(0).Rows(0)
            Assert.Equal("Ortiz", fila("APELLIDO"))
            Assert.Equal(New Date(1980, 3, 25), CDate(fila("FECHANACIMIENTO")))
            Assert.Equal("Soltero", fila("DESCIVIL"))
            Assert.True(c.Modificar("3456789", "Luis", "Ortiz", "Brasil 300", New Date(1980, 3, 25), 98142, 1, Emp))
            Assert.Equal("Casado", c.DsRecorrerDescripcion("3456789", Emp).Tables(0).Rows(0)("DESCIVIL"))
            'A month-first client culture still stores the birth date given.
            Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Try
                Assert.True(c.Modificar("3456789", "Luis", "Ortiz", "Brasil 300", New Date(1980, 3, 26), 98142, 1, Emp))
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = cultura
            End Try
            Assert.Equal(New Date(1980, 3, 26), CDate(c.DsRecorrerDescripcion("3456789", Emp).Tables(0).Rows(0)("FECHANACIMIENTO")))
            Assert.True(c.Eliminar("3456789", Emp))
            Assert.Equal(0, c.DsRecorrerDescripcion("3456789", Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub CircuitoVisitas_ReadsTheRouteAndItsVisitDays()
        Dim c As New sentCircuitoVisitas.sentCircuitoVisitas
        Ejecutar({"INSERT INTO CIRCUITO(CODCIRCUITO, CODEMPRESA, NUMCIRCUITO, DESCIRCUITO) VALUES(98141, @p0, 'R1', 'Ruta norte')",
                 "INSERT INTO CIRCUITODIAS(CODDIAS, NUMDIAS, DESDIAS) VALUES(98141, 'LU', 'Lunes')"}, Emp)
        Try
            Assert.Equal(98141L, CLng(c.DsRecorrerCodigo(Emp).Rows(0)("CODCIRCUITO")))
            Assert.Equal("Ruta norte", c.DsRecorrerDescripcion(98141, Emp).Rows(0)("DESCIRCUITO"))
            Assert.False(c.ExisteVisitas(98141, Emp))
            Ejecutar({"INSERT INTO CIRCUITOVISITAS(CODCIRCUITO, CODDIAS, CODEMPRESA) VALUES(98141, 98141, @p0)"}, Emp)
            Assert.True(c.ExisteVisitas(98141, Emp))
            Assert.True(c.ExisteDetalleVisitas(98141, 98141, Emp))
            Assert.Equal("Lunes", c.CargarVisitas(98141, Emp).Rows(0)("DESDIAS"))
        Finally
            Limpiar(Emp, Tablas)
            Ejecutar({"DELETE FROM CIRCUITODIAS WHERE CODDIAS = 98141"})
        End Try
    End Sub

End Class
