'Purchases: FacturaAPagar (a supplier invoice with its instalments, payment order and IVA lines), insert, read,
'change, read, delete through its own class, in company 9818 with its supplier, currency, branch, voucher type and
'person in charge.
Public Class ComprasTests

    Private Const Emp As Integer = 9818
    Private Shared ReadOnly Tablas() As String = {"FACTURAPAGAR", "ORDENPAGO", "COMPRAS", "PROVEEDOR", "MONEDA", "SUCURSAL", "RESPONSABLE"}

    Public Sub New()
        Terminar()
        Ejecutar({"INSERT INTO PROVEEDOR(CODPROVEEDOR, CODEMPRESA, NUMPROVEEDOR, NOMBRE, APELLIDO) VALUES(98181, @p0, 'P1', 'Insumos', 'Pinturas SA')",
                 "INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES(98181, @p0, 'GS', 'Guaraníes', 0, 1)",
                 "INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES(98181, @p0, '1', 'Casa central')",
                 "INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES(98181, 'FP', 'Factura proveedor')",
                 "INSERT INTO RESPONSABLE(CODEMPRESA, NUMRESPONSABLE, DESRESPONSABLE) VALUES(@p0, 'R1', 'Compras')"}, Emp)
    End Sub

    Private Shared Sub Terminar()
        Ejecutar({"DELETE FROM MAGICIVA WHERE CODIVA = 98181", "DELETE FROM TIPOCOMPROBANTE WHERE CODCOMPROBANTE = 98181"})
        Limpiar(Emp, Tablas)
    End Sub

    Private Shared Function Cuotas(ByVal importe As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("cuota")
        dt.Columns.Add("vencimiento")
        dt.Columns.Add("importe")
        dt.Rows.Add(1, "15/04/2024", importe)
        Return dt
    End Function

    Private Shared Function LineasIva(ByVal importe As String, ByVal impuesto As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Codigo")
        dt.Columns.Add("Importe")
        dt.Columns.Add("Impuesto")
        dt.Rows.Add(98181, importe, impuesto)
        Return dt
    End Function

    <Fact>
    Public Sub FacturaAPagar_InsertReadChangeDelete()
        Dim f As New SentFacturaAPagar.FacturaAPagar
        Try
            Dim cod As Long = f.insertar(0, 0, 98181, 1, Emp, 98181, 98181, 98181, "001-001-0000777", New Date(2024, 3, 15), "1", "1", "0", "200000", "20000",
                                         "220000", "0", "R1", "5", Cuotas("220.000"), 0, "1", LineasIva("200.000", "20.000"), "Compra de insumos")
            Assert.NotEqual(0L, cod)
            Assert.Equal(cod, CLng(f.DsRecorrerCodigo(Emp).Tables(0).Rows(0)(0)))
            Dim fila As DataRow = f.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Pinturas SA, Insumos", fila("nombreproveedor"))
            Assert.Equal("15/03/2024", fila("FECHACOMPRA"))
            Assert.Equal("Compras", fila("DESRESPONSABLE"))
            Assert.Equal(220000D, CDec(Valor("SELECT SALDOCUOTA FROM FACTURAPAGAR WHERE CODCOMPRA = @p0", cod)))
            Assert.Equal("Compra de insumos", Valor("SELECT CONCEPTO FROM ORDENPAGO WHERE CODCOMPRA = @p0", cod))
            Assert.Equal(20000D, CDec(Valor("SELECT IMPUESTO FROM MAGICIVA WHERE CODCOMPRA = @p0", cod)))
            Assert.True(f.Modificar(0, cod, 98181, 1, Emp, 98181, 98181, 98181, "001-001-0000777", New Date(2024, 3, 18), "1", "1", "0", "300000", "30000",
                                    "330000", "0", "R1", Cuotas("330.000"), 0, "1", LineasIva("300.000", "30.000"), "Compra de insumos y envases"))
            fila = f.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("18/03/2024", fila("FECHACOMPRA"))
            Assert.Equal(330000D, CDec(fila("totalcompra")))
            Assert.Equal(330000D, CDec(Valor("SELECT IMPORTE FROM ORDENPAGO WHERE CODCOMPRA = @p0", cod)))
            Assert.Equal(330000D, CDec(Valor("SELECT SALDOCUOTA FROM FACTURAPAGAR WHERE CODCOMPRA = @p0", cod)))
            Assert.Equal(30000D, CDec(Valor("SELECT IMPUESTO FROM MAGICIVA WHERE CODCOMPRA = @p0", cod)))
            Assert.True(f.eliminar(cod, 98181, Cuotas("330.000")))
            Assert.Equal(0, f.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM ORDENPAGO WHERE CODCOMPRA = @p0", cod)))
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM MAGICIVA WHERE CODCOMPRA = @p0", cod)))
        Finally
            Terminar()
        End Try
    End Sub

End Class
