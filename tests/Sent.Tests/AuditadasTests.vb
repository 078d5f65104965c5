'Code tables whose changes leave an audit row (TipoCliente, EjecutivoCta, TipoVendedor, Vendedor, TipoListaPrecio,
'Supervisor, TipoNotificaciones, ComisiAdminis) and the older Vendedor class: insert, read, change, read, delete
'through each library's own class. Every test works in company 9813 and removes its rows before and after.
Public Class AuditadasTests

    Private Const Emp As Integer = 9813
    Private Shared ReadOnly Tablas() As String = {"TIPOCLIENTE", "EJECUTIVOCTA", "TIPOVENDEDOR", "VENDEDOR", "TIPOLISTA", "SUPERVISORVENTA",
                                                  "TIPONOTIFICACION", "COMISIONADMINISTRATIVA", "SUCURSAL", "ZONA", "USUARIO", "MONEDA"}

    Public Sub New()
        Limpiar(Emp, Tablas)
        Ejecutar({"DELETE FROM AUDITORIATABLAS WHERE EMPRESA = @p0",
                 "INSERT INTO USUARIO(CODUSUARIO, CODEMPRESA, DESUSUARIO, NIVELCUENTA) VALUES(98131, @p0, 'ANA', 1)"}, Emp)
    End Sub

    Private Shared Sub Terminar()
        Limpiar(Emp, Tablas)
        Ejecutar({"DELETE FROM AUDITORIATABLAS WHERE EMPRESA = @p0"}, Emp)
    End Sub

    Private Shared Function Codigo(ByVal dt As DataTable) As Long
        Assert.Equal(1, dt.Rows.Count)
        Return CLng(dt.Rows(0)(0))
    End Function

    'Insert, change and delete each left one audit row, by the user's name.
    Private Shared Sub AuditoriaCompleta(ByVal tabla As String)
        Assert.Equal(3, CInt(Valor("SELECT COUNT(*) FROM AUDITORIATABLAS WHERE EMPRESA = @p0 AND TABLA = @p1 AND USUARIO = 'ANA'", Emp, tabla)))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AUDITORIATABLAS WHERE EMPRESA = @p0 AND ELIMINAR = 1", Emp)))
    End Sub

    <Fact>
    Public Sub TipoCliente_InsertReadChangeDelete()
        Dim t As New SentTipoCliente.TipoCliente
        Try
            Assert.True(t.Insertar("MAY", "Mayorista", 98131, Emp))
            Dim cod As Long = Codigo(t.DsRecorrerCodigo(Emp))
            Assert.Equal("Mayorista", t.DsRecorrerDescripcion(cod).Rows(0)("DESTIPOCLIENTE"))
            Assert.True(t.Modificar(cod, "MAY", "Mayorista zona norte", 98131, Emp))
            Assert.Equal("Mayorista zona norte", t.DsRecorrerDescripcion(cod).Rows(0)("DESTIPOCLIENTE"))
            Assert.True(t.Eliminar(cod, "MAY", "Mayorista zona norte", 98131, Emp))
            Assert.Equal(0, t.DsRecorrerDescripcion(cod).Rows.Count)
            AuditoriaCompleta("Tipo de Cliente")
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub EjecutivoCta_InsertReadChangeDelete()
        Dim e As New SentEjecutivoCta.EjecutivoCta
        Try
            Assert.True(e.Insertar("E1", "Laura Benítez", 98131, Emp))
            Dim cod As Long = Codigo(e.DsRecorrerCodigo(Emp))
            Assert.Equal("Laura Benítez", e.DsRecorrerDescripcion(cod).Rows(0)("DESEJECUTIVO"))
            Assert.True(e.Modificar(cod, "E1", "Laura B. Benítez", 98131, Emp))
            Assert.Equal("Laura B. Benítez", e.DsRecorrerDescripcion(cod).Rows(0)("DESEJECUTIVO"))
            Assert.True(e.Eliminar(cod, "E1", "Laura B. Benítez", 98131, Emp))
            Assert.Equal(0, e.DsRecorrerDescripcion(cod).Rows.Count)
            AuditoriaCompleta("Ejecutivo de Cuenta")
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub TipoVendedor_InsertReadChangeDelete()
        Dim t As New sentTipoVendedor.SentTipoVendedor
        Try
            Assert.True(t.Insertar("INT", "Interno", 98131, Emp))
            Dim cod As Long = Codigo(t.DsRecorrerCodigo(Emp))
            Assert.Equal("Interno", t.DsRecorrerDescripcion(cod).Rows(0)("DESTIPOVENDEDOR"))
            Assert.True(t.Modificar(cod, "INT", "Interno de salón", 98131, Emp))
            Assert.Equal("Interno de salón", t.DsRecorrerDescripcion(cod).Rows(0)("DESTIPOVENDEDOR"))
            Assert.True(t.Eliminar(cod, "INT", "Interno de salón", 98131, Emp))
            Assert.Equal(0, t.DsRecorrerDescripcion(cod).Rows.Count)
            AuditoriaCompleta("Tipo de Vendedor")
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub SentVendedor_InsertReadChangeDelete()
        Dim v As New SentVendedor.SentVendedor
        Try
            Assert.True(New sentTipoVendedor.SentTipoVendedor().Insertar("EXT", "Externo", 98131, Emp))
            Dim tipo As Long = CLng(Valor("SELECT CODTIPOVENDEDOR FROM TIPOVENDEDOR WHERE CODEMPRESA = @p0", Emp))
            Assert.True(v.Insertar("V1", "Carlos Ruiz", "Palma 1", "021 000", "0981 000", tipo, 0, 0, "0", 0, 98131, Emp))
            Dim cod As Long = Codigo(v.DsRecorrerCodigo(Emp))
            Dim fila As DataRow = v.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("Carlos Ruiz", fila("DESVENDEDOR"))
            Assert.Equal("Externo", fila("DESTIPOVENDEDOR"))
            Assert.Equal("", fila("DESUSUARIO"))
            Assert.True(v.Modificar(cod, "V1", "Carlos Ruiz", "Palma 2", "021 000", "0981 000", tipo, 0, 0, "98131", 0, 98131, Emp))
            fila = v.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("Palma 2", fila("DIRECCION"))
            Assert.Equal("ANA", fila("DESUSUARIO"))
            Assert.True(v.Eliminar(cod, "V1", "Carlos Ruiz", 98131, Emp))
            Assert.Equal(0, v.DsRecorrerDescripcion(cod).Rows.Count)
            AuditoriaCompleta("Vendedor")
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub Vendedor_InsertReadChangeDelete()
        Dim v As New SentVendedor.Vendedor
        Try
            Dim cod As Integer = v.Insertar(0, 98131, CStr(Emp), "V2", "Rosa Díaz", 98131)
            Assert.Equal(CLng(cod), CLng(v.DsRecorrerCodigo(Emp).Tables(0).Rows(0)(0)))
            Dim fila As DataRow = v.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Rosa Díaz", fila("DESVENDEDOR"))
            Assert.Equal("ANA", fila("USUARIO"))
            Assert.True(v.Modificar(cod, 98131, "V2", "Rosa M. Díaz", 0))
            fila = v.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Rosa M. Díaz", fila("DESVENDEDOR"))
            Assert.Equal("", fila("USUARIO"))
            Assert.True(v.Eliminar(CStr(cod)))
            Assert.Equal(0, v.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub TipoListaPrecio_InsertReadChangeDelete()
        Dim t As New sentTipoListaPrecio.TipoListaPrecio
        Ejecutar({"INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES(98131, @p0, 'GS', 'Guaraníes', 0, 1)"}, Emp)
        Try
            Assert.True(t.Insertar("L1", "Contado", "Lista de Precios", 98131, 0, "0", "0", 98131, Emp))
            Dim baseLista As Long = Codigo(t.DsRecorrerCodigo(Emp))
            Assert.True(t.Insertar("L2", "Crédito", "Lista de Precios", 98131, baseLista, "1", "10", 98131, Emp))
            Dim cod As Long = CLng(Valor("SELECT CODLISTA FROM TIPOLISTA WHERE NUMLISTA = 'L2' AND CODEMPRESA = @p0", Emp))
            Dim fila As DataRow = t.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("Crédito", fila("DESLISTA"))
            Assert.Equal("Guaraníes", fila("DESMONEDA"))
            Assert.Equal(baseLista, CLng(fila("CODLISTABASE")))
            Assert.Equal("Contado", fila("DESLISTA1"))
            Assert.True(t.Modificar(cod, "L2", "Crédito 30 días", "Lista de Precios", 98131, baseLista, "1", "15", 98131, Emp))
            fila = t.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("Crédito 30 días", fila("DESLISTA"))
            Assert.Equal(15D, CDec(fila("PORCENTAJE")))
            Assert.True(t.Eliminar(cod, "L2", "Crédito 30 días", "Lista de Precios", 98131, Emp))
            Assert.Equal(0, t.DsRecorrerDescripcion(cod).Rows.Count)
            Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AUDITORIATABLAS WHERE EMPRESA = @p0 AND ELIMINAR = 1 AND TABLA = 'Lista de Precios'", Emp)))
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub Supervisor_InsertReadChangeDelete()
        Dim s As New sentSupervisor.sentSupervisor
        Ejecutar({"INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES(98131, @p0, '1', 'Casa central')",
                 "INSERT INTO ZONA(CODZONA, CODEMPRESA, NUMZONA, DESZONA) VALUES(98131, @p0, 'Z1', 'Norte')"}, Emp)
        Try
            Assert.True(s.Insertar("S1", "Mario Paz", 98131, "021 111", "0982 111", 98131, 98131, Emp))
            Dim cod As Long = Codigo(s.DsRecorrerCodigo(Emp))
            Dim fila As DataRow = s.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("Mario Paz", fila("DESSUPERVISOR"))
            Assert.Equal("Norte", fila("DESZONA"))
            Assert.Equal("Casa central", fila("DESSUCURSAL"))
            Assert.True(s.Modificar(cod, "S1", "Mario Paz", 0, "021 222", "0982 111", 98131, 98131, Emp))
            fila = s.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("021 222", fila("TELEFONO"))
            Assert.Equal("", fila("DESZONA"))
            Assert.True(s.Eliminar(cod, "S1", "Mario Paz", 98131, Emp))
            Assert.Equal(0, s.DsRecorrerDescripcion(cod).Rows.Count)
            AuditoriaCompleta("Supervisor")
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub TipoNotificaciones_InsertReadChangeDelete()
        Dim t As New SentTipoNotificaciones.TipoNotificaciones
        Try
            Assert.True(t.Insertar("N1", "Aviso de vencimiento", 98131, Emp))
            Dim cod As Long = Codigo(t.DsRecorrerCodigo(Emp))
            Assert.Equal("Aviso de vencimiento", t.DsRecorrerDescripcion(cod).Rows(0)("DESTIPONOTIFICACION"))
            Assert.True(t.Modificar(cod, "N1", "Aviso de mora", 98131, Emp))
            Assert.Equal("Aviso de mora", t.DsRecorrerDescripcion(cod).Rows(0)("DESTIPONOTIFICACION"))
            Assert.True(t.Eliminar(cod, "N1", "Aviso de mora", 98131, Emp))
            Assert.Equal(0, t.DsRecorrerDescripcion(cod).Rows.Count)
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub ComisiAdminis_InsertReadChangeDelete()
        Dim c As New SentControlador.SentComisiAdminis
        Try
            Assert.True(c.Insertar("C1", "Depósito central", "98131", "", "", "", 0, 2, 98131, Emp))
            Dim cod As Long = Codigo(c.DsRecorrerCodigo(Emp))
            Dim fila As DataRow = c.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("Depósito central", fila("DESCOMISIONADMINISTRATIVA"))
            Assert.Equal("ANA", fila("DESUSUARIO"))
            Assert.Equal(2, CInt(fila("ZONA")))
            Assert.True(c.Modificar(cod, "C1", "Depósito sur", "0", "", "", "", 1, 3, 98131, Emp))
            fila = c.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("Depósito sur", fila("DESCOMISIONADMINISTRATIVA"))
            Assert.Equal("", fila("DESUSUARIO"))
            Assert.Equal(1, CInt(fila("ESTADOCOMISIONADMINISTRATIVA")))
            Assert.True(c.Eliminar(cod, "C1", "Depósito sur", 98131, Emp))
            Assert.Equal(0, c.DsRecorrerDescripcion(cod).Rows.Count)
            AuditoriaCompleta("COMISIONADMINISTRATIVA")
        Finally
            Terminar()
        End Try
    End Sub

End Class
