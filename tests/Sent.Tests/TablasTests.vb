'Code tables kept by one screen each (Iva, EstadoCheque, Cobrador, Sistemas, EstadoCivil, CargoContacto,
'Rutas, Chofer, Sucursal, FormaCobro): insert, read, change, read, delete through each library's own class.
'Every test works in company 9812 and removes that company's rows before and after.
Public Class TablasTests

    Private Const Emp As Integer = 9812
    Private Shared ReadOnly Tablas() As String = {"IVA", "ESTADOCHEQUE", "COBRADOR", "SISTEMAS", "ESTADOCIVIL", "CARGOCONTACTO", "RUTAS", "CHOFERES", "SUCURSAL", "ZONA", "TIPOFORMACOBRO"}

    Public Sub New()
        Limpiar(Emp, Tablas)
    End Sub

    Private Shared Function Codigo(ByVal ds As DataSet) As Long
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        Return CLng(ds.Tables(0).Rows(0)(0))
    End Function

    <Fact>
    Public Sub Iva_InsertReadChangeDelete()
        Dim iva As New SentIva.Iva
        Try
            Dim cod As Integer = iva.Insertar(1, CStr(Emp), "10", "IVA 10", "10", "1,1", "0")
            Assert.Equal(CLng(cod), Codigo(iva.DsRecorrerCodigo(Emp)))
            Dim fila As DataRow = iva.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("IVA 10", fila("DESIVA"))
            Assert.Equal(1.1D, CDec(fila("COHEFICIENTE")))
            Assert.True(iva.Modificar(cod, 1, Emp, "10", "IVA 5", "5", "1,05", "1"))
            fila = iva.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("IVA 5", fila("DESIVA"))
            Assert.Equal(5D, CDec(fila("PORCENTAJEIVA")))
            Assert.Equal(1, CInt(fila("PRIORIDAD")))
            Assert.True(iva.Eliminar(CStr(cod)))
            Assert.Equal(0, iva.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub EstadoCheque_InsertReadChangeDelete()
        Dim e As New SentEstadoCheque.EstadoCheque
        Try
            Assert.True(e.Insertar("DEP", "Depositado", 0, "", 1, CStr(Emp)))
            Dim cod As Long = Codigo(e.DsRecorrerCodigo(Emp))
            Dim fila As DataRow = e.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Depositado", fila("DESESTADO"))
            Assert.Equal("", fila("NUMPLANCUENTA"))
            Assert.True(e.Modificar(CInt(cod), "Rechazado", 1, "", 1, Emp))
            fila = e.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Rechazado", fila("DESESTADO"))
            Assert.Equal(1, CInt(fila("PRIORIDAD")))
            Assert.True(e.Eliminar(CStr(cod)))
            Assert.Equal(0, e.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Cobrador_InsertReadChangeDelete()
        Dim c As New SentCobrador.Cobrador
        Ejecutar({"INSERT INTO USUARIO(CODUSUARIO, CODEMPRESA, DESUSUARIO, NIVELCUENTA) VALUES(7, @p0, 'MARTA', 3)"}, Emp)
        Try
            Dim cod As Integer = c.Insertar(0, 1, CStr(Emp), "C1", "Juan Pérez", 0)
            Assert.Equal(CLng(cod), Codigo(c.DsRecorrerCodigo(Emp)))
            Dim fila As DataRow = c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Juan Pérez", fila("DESCOBRADOR"))
            Assert.Equal("", fila("USUARIO"))
            Assert.True(c.Modificar(cod, 1, "C1", "Juan P. Pérez", 7))
            fila = c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Juan P. Pérez", fila("DESCOBRADOR"))
            Assert.Equal("MARTA", fila("USUARIO"))
            Assert.True(c.Eliminar(CStr(cod)))
            Assert.Equal(0, c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
            Limpiar(Emp, "USUARIO")
        End Try
    End Sub

    <Fact>
    Public Sub Sistemas_InsertReadChangeDelete()
        Dim s As New SentSistemas.Sistemas
        Try
            Assert.True(s.Insertar("88", "Ventas", 1, Emp))
            Dim cod As Long = Codigo(s.DsRecorrerCodigo(Emp))
            Assert.Equal("Ventas", s.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESSISTEMAS"))
            Assert.True(s.Modificar("88", "Ventas y cobranzas", 1, Emp))
            Assert.Equal("Ventas y cobranzas", s.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESSISTEMAS"))
            Assert.True(s.Eliminar(cod))
            Assert.Equal(0, s.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub EstadoCivil_InsertReadChangeDelete()
        Dim e As New SentEstadoCivil.EstadoCivil
        Try
            Assert.True(e.Insertar("S", "Soltero", 1, Emp))
            Dim cod As Long = Codigo(e.DsRecorrerCodigo(Emp))
            Assert.Equal("Soltero", e.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESCivil"))
            Assert.True(e.Modificar("S", "Soltera", 1, Emp))
            Assert.Equal("Soltera", e.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESCivil"))
            Assert.True(e.Eliminar(cod))
            Assert.Equal(0, e.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub CargoContacto_InsertReadChangeDelete()
        Dim c As New SentCargoContacto.CargoContacto
        Try
            Dim cod As Integer = c.Insertar(1, CStr(Emp), "G", "Gerente")
            Assert.Equal(CLng(cod), Codigo(c.DsRecorrerCodigo(Emp)))
            Assert.Equal("Gerente", c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESCARGO"))
            Assert.True(c.Modificar(cod, 1, CStr(Emp), "G", "Gerente general"))
            Assert.Equal("Gerente general", c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESCARGO"))
            Assert.True(c.Eliminar(CStr(cod)))
            Assert.Equal(0, c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Rutas_InsertReadChangeDelete()
        Dim r As New SentRutas.Rutas
        Try
            Assert.True(r.Insertar("R1", "Ruta 1", 1, Emp))
            Dim cod As Long = Codigo(r.DsRecorrerCodigo(Emp))
            Assert.Equal("Ruta 1", r.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESRUTA"))
            Assert.True(r.Modificar(cod, "Ruta 2", 1, Emp))
            Assert.Equal("Ruta 2", r.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESRUTA"))
            Assert.True(r.Eliminar(cod))
            Assert.Equal(0, r.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Chofer_InsertReadChangeDelete()
        Dim c As New SentChoferes.Chofer
        Try
            Assert.True(c.Insertar("CH1", "Pedro Gómez", 1, Emp, "1234567", "Mcal. López 100"))
            Dim cod As Long = Codigo(c.DsRecorrerCodigo(Emp))
            Dim fila As DataRow = c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Pedro Gómez", fila("DESCHOFER"))
            Assert.Equal("1234567", fila("CEDULA"))
            Assert.True(c.Modificar("CH1", "Pedro Gómez", 1, Emp, "1234567", "España 200"))
            Assert.Equal("España 200", c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DIRECCION"))
            Assert.True(c.Eliminar(cod))
            Assert.Equal(0, c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Sucursal_InsertReadChangeDelete()
        Dim s As New SentSucursal.Sucursal
        Ejecutar({"INSERT INTO ZONA(CODZONA, CODEMPRESA, NUMZONA, DESZONA) VALUES(98121, @p0, 'Z1', 'Centro')",
                 "INSERT INTO ZONA(CODZONA, CODEMPRESA, NUMZONA, DESZONA) VALUES(98122, @p0, 'Z2', 'Este')"}, Emp)
        Try
            Assert.True(s.Insertar("1", "Casa central", "Palma 100", "98121", "021 100", 1, CStr(Emp)))
            Dim cod As Long = Codigo(s.DsRecorrerCodigo(Emp))
            Dim fila As DataRow = s.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Casa central", fila("DESSUCURSAL"))
            Assert.Equal("Centro", fila("DESZONA"))
            Assert.True(s.Modificar(CInt(cod), "1", "Sucursal Este", "Ruta 2 km 10", "98122", "021 200", 1, Emp))
            fila = s.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Sucursal Este", fila("DESSUCURSAL"))
            Assert.Equal("Este", fila("DESZONA"))
            Assert.True(s.Eliminar(CStr(cod)))
            Assert.Equal(0, s.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub FormaCobro_InsertReadChangeDelete()
        Dim f As New SentFormaCobro.formaCobro
        Try
            Assert.NotEqual(0, f.Insertar("EF", "Efectivo", "", "0", 1, 1, 1, Emp))
            Dim cod As Long = Codigo(f.DsRecorrerCodigo(Emp))
            Dim fila As DataRow = f.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Efectivo", fila("desforcobro"))
            Assert.Equal(0, CInt(fila("PRIORIDAD")))
            Assert.True(f.Modificar(CInt(cod), 1, Emp, "EF", "Efectivo en caja", "", "1", "1", "0"))
            fila = f.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Efectivo en caja", fila("desforcobro"))
            Assert.Equal(1, CInt(fila("PRIORIDAD")))
            Assert.Equal(0, CInt(fila("CAJA")))
            Assert.True(f.Eliminar(CStr(cod)))
            Assert.Equal(0, f.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

End Class
