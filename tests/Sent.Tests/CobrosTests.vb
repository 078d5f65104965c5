'Client debts and their collection: DebitosCliente (a debit with its instalments), CobroRetencion (a collection
'that pays instalments) and Pagare (a promissory note that takes over an invoice's instalments), insert, read,
'change, read, delete through each library's own class, and SentDocumentosEntregados (documents handed to a collector
'for collection, with the promissory note it makes), and SaldoCliente's open balances, in company 9816
'with its client, currency, branch, voucher type, collector, form of payment and seller.
Public Class CobrosTests

    Private Const Emp As Integer = 9816
    Private Shared ReadOnly Tablas() As String = {"DOCUMENTOSENTREGADOS", "DETPC", "PAGAREFACTURA", "PAGAREDEUDORES", "PAGARE", "FACTURAAFECTADA", "FACTURACOBRAR", "COBRANZAS", "VENTAS", "CLIENTES", "MONEDA", "SUCURSAL",
                                                  "COBRADOR", "TIPOFORMACOBRO", "VENDEDOR"}

    Public Sub New()
        Terminar()
        Ejecutar({"INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, NOMBRE, APELLIDO) VALUES(98161, @p0, 'C1', 'Ana', 'Vera')",
                 "INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES(98161, @p0, 'GS', 'Guaraníes', 0, 1)",
                 "INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES(98161, @p0, '1', 'Casa central')",
                 "INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES(98161, @p0, 'ND', 'Nota de débito')",
                 "INSERT INTO COBRADOR(CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES(98161, @p0, 'K1', 'Juan Cobrador')",
                 "INSERT INTO TIPOFORMACOBRO(CODFORCOBRO, CODEMPRESA, NUMFORCOBRO, DESFORCOBRO, PRIORIDAD) VALUES(98161, @p0, 'EF', 'Efectivo', '1')",
                 "INSERT INTO VENDEDOR(CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES(98161, @p0, 'V1', 'Carlos Ruiz')"}, Emp)
    End Sub

    Private Shared Sub Terminar()
        Ejecutar({"DELETE FROM PAGARECUOTAS WHERE CODPAGARE IN (SELECT CODPAGARE FROM PAGARE WHERE CODEMPRESA = @p0)",
                 "DELETE FROM TIPOCOMPROBANTE WHERE CODCOMPROBANTE IN (98161, 98162)", "DELETE FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = @p0"}, Emp)
        Limpiar(Emp, Tablas)
    End Sub

    Private Shared Function Cuotas(ByVal ParamArray filas()() As Object) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("cuota")
        dt.Columns.Add("vencimiento")
        dt.Columns.Add("importe")
        For Each f() As Object In filas
            dt.Rows.Add(f)
        Next
        Return dt
    End Function

    Private Shared Function Saldo(ByVal venta As Long, ByVal cuota As Integer) As Decimal
        Return CDec(Valor("SELECT SALDOCUOTA FROM FACTURACOBRAR WHERE CODVENTA = @p0 AND CODNUMEROCUOTA = @p1", venta, cuota))
    End Function

    <Fact>
    Public Sub DebitosCliente_InsertReadChangeDelete()
        Dim d As New SentDebitosCliente.DebitosCliente
        Try
            Dim cod As Long = d.Insertar(0, 98161, 1, Emp, 98161, 98161, 98161, "001-001-0000123", "15/03/2024", "1", "1", "0", "300000", "30000", "0",
                                         98161, 0, Cuotas({1, "15/04/2024", "150.000"}, {2, "15/05/2024", "150.000"}))
            Assert.NotEqual(0L, cod)
            Assert.Equal(cod, CLng(d.DsRecorrerCodigo(Emp).Tables(0).Rows(0)(0)))
            Dim fila As DataRow = d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Vera, Ana", fila("nombrecliente"))
            Assert.Equal("15/03/2024", fila("FECHAVENTA"))
            Assert.Equal(300000D, CDec(fila("totalgravada")))
            Assert.Equal(150000D, Saldo(cod, 2))
            Assert.True(d.Modificar(cod, 98161, 1, Emp, 98161, 98161, 98161, 98161, "001-001-0000123", New Date(2024, 3, 20), "1", "1", "0", "330000", "33000", "0", "0",
                                    Cuotas({1, "20/04/2024", "330.000"})))
            fila = d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("20/03/2024", fila("FECHAVENTA"))
            Assert.Equal(330000D, CDec(fila("totalgravada")))
            Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM FACTURACOBRAR WHERE CODVENTA = @p0", cod)))
            Assert.Equal(330000D, Saldo(cod, 1))
            Assert.True(d.Eliminar(cod, 98161, Cuotas({1, "20/04/2024", "330.000"})))
            Assert.Equal(0, d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM FACTURACOBRAR WHERE CODVENTA = @p0", cod)))
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub CobroRetencion_InsertReadChangeDelete()
        Dim c As New SentCobroRetencion.CobroRetencion
        Ejecutar({"INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODEMPRESA, IMPORTECUOTA, SALDOCUOTA) VALUES(98161, 1, @p0, 100000, 100000)"}, Emp)
        Dim pagos As New DataTable
        pagos.Columns.Add("cuota", GetType(Integer))
        pagos.Columns.Add("nro_debito", GetType(Long))
        pagos.Columns.Add("apagar", GetType(Decimal))
        pagos.Rows.Add(1, 98161L, 30000D)
        Try
            Dim cod As Integer = c.Insertar("0001", 1, Emp, 98161, 98161, 98161, 98161, 98161, 98161, "2", 30000, 0, 0, 1, 1, "15/03/2024", pagos)
            Assert.NotEqual(0, cod)
            Assert.Equal(CLng(cod), CLng(c.DsRecorrerCodigo(Emp).Tables(0).Rows(0)(0)))
            Dim fila As DataRow = c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal(30000D, CDec(fila("IMPORTECOBRO")))
            Assert.Equal("Vera Ana", fila("NOMBRES"))
            Assert.Equal(New Date(2024, 3, 15), CDate(fila("FECHACOBRO")))
            Assert.Equal(70000D, Saldo(98161, 1))
            pagos.Rows(0)("apagar") = 20000D
            Assert.True(c.Modificar(cod, "0001", 1, Emp, 98161, 98161, 98161, 98161, 98161, 98161, "2", 30000, 0, 5000, 1, 1, "15/03/2024", pagos))
            Assert.Equal(5000D, CDec(c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("TOTALDESCUENTO")))
            Assert.Equal(50000D, Saldo(98161, 1))
            Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM FACTURAAFECTADA WHERE CODCOBRANZA = @p0", cod)))
            Assert.True(c.Eliminar(CStr(cod)))
            Assert.Equal(0, c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub Pagare_InsertReadDelete_MovesTheInvoiceBalanceAndBack()
        Dim p As New SentPagare.Pagare
        Ejecutar({"INSERT INTO VENTAS(CODVENTA, CODEMPRESA, CODCLIENTE, CODMONEDA, CODCOMPROBANTE, NUMVENTA, COTIZACION1, COTIZACION2) VALUES(98161, @p0, 98161, 98161, 98161, '77', 1, 1)",
                 "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODEMPRESA, IMPORTECUOTA, SALDOCUOTA) VALUES(98161, 1, @p0, 300000, 300000)"}, Emp)
        Dim factura As New DataTable
        For Each c As String In {"Codventa", "CantidadDecimales", "CotizacionDia"}
            factura.Columns.Add(c)
        Next
        factura.Rows.Add(98161, 0, 1)
        Dim afectada As DataTable = p.Ventas_Debitos_Cuotas("FC.CODVENTA = 98161", Emp).Tables(0)
        Dim codeudores As New DataTable
        codeudores.Columns.Add("Cedula")
        Try
            Dim pagare As Long = p.Insertar(98161, 98161, "15/03/2024", 98161, "1", "1", "300000", "15/05/2024", "Refinanciación",
                                            factura, Cuotas({1, "15/04/2024", "150.000"}, {2, "15/05/2024", "150.000"}), codeudores, afectada,
                                            1, Emp, 98161, 1D, 0, "127.0.0.1", 0, 0, False, 500)
            Assert.NotEqual(0L, pagare)
            Dim operacion As Long = CLng(p.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CODOPERACION"))
            Dim fila As DataRow = p.DsRecorrerDescripcion(operacion, Emp).Tables(0).Rows(0)
            Assert.Equal("Vera, Ana", fila("NOMBRECLIENTE"))
            Assert.Equal(300000D, CDec(fila("SALDOPAGARE")))
            Assert.Equal("500/1", CStr(fila("NUMPAGARE")).Trim)
            Assert.Equal(0D, Saldo(98161, 1))
            Dim cuotasLeidas As Integer = 0
            Dim dr As SqlDataReader = p.DsRecorrerCuotas(operacion)
            While dr.Read()
                cuotasLeidas += 1
            End While
            dr.Close()
            Assert.Equal(2, cuotasLeidas)
            ' Closing the reader closes its connection.
            Assert.Equal(ConnectionState.Closed, CType(GetType(SentPagare.Pagare).GetField("cnn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p), SqlConnection).State)
            Assert.True(p.Eliminar(operacion, Emp))
            Assert.Equal(0, p.DsRecorrerDescripcion(operacion, Emp).Tables(0).Rows.Count)
            Assert.Equal(300000D, Saldo(98161, 1))
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub DocumentosEntregados_InsertReadChangeDelete()
        Dim d As New SentDocumentosEntregados.SentDocumentosEntregados
        Ejecutar({"INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES(98162, @p0, 'PAG', 'Pagaré')",
                 "INSERT INTO DETPC(CODEMPRESA, CODSUCURSAL, IP, CODCOMPROBANTE, ULTIMO) VALUES(@p0, 98161, '127.0.0.1', 98161, 6)"}, Emp)
        Dim detalle As New DataTable
        For Each c As String In {"CodVenta", "NUMEROCUOTA", "Importe", "OBSERVACION"}
            detalle.Columns.Add(c)
        Next
        detalle.Rows.Add(98161, 1, "150.000", "")
        Try
            Assert.True(d.Insertar(CStr(Emp), "1", "98161", "98161", "15/03/2024", "7", "98161", "98161", "127.0.0.1", 2, "Ruta centro", detalle, "1",
                                   98161, "P-7", "15/04/2024", "150.000", "98161"))
            Dim clave As DataRow = d.DsRecorrerCodigo(Emp).Rows(0)
            Assert.Equal("7", CStr(clave("NUMERO")).Trim)
            Dim fila As DataRow = d.DsRecorrerDescripcion(98161, 7, Emp).Tables(0).Rows(0)
            Assert.Equal("Juan Cobrador", fila("DESREPARTIDOR"))
            Assert.Equal("15/03/2024", fila("FECHAPLANILLA"))
            Assert.Equal(7D, CDec(Valor("SELECT ULTIMO FROM DETPC WHERE CODEMPRESA = @p0", Emp)))
            Dim pagare As Long = CLng(Valor("SELECT CODPAGARE FROM DOCUMENTOSENTREGADOS WHERE CODEMPRESA = @p0", Emp))
            Assert.Equal("P-7", CStr(Valor("SELECT NUMPAGARE FROM PAGARE WHERE CODPAGARE = @p0", pagare)).Trim)
            detalle.Rows.Add(98161, 2, "50.000", "")
            Assert.True(d.Modificar(CStr(Emp), "1", "98161", "98161", "7", "98161", 2, "Ruta centro", "", "", detalle, "1", "16/03/2024",
                                    98161, "P-7", "30/04/2024", "200.000", "98161", "98161", pagare))
            Assert.Equal(2, d.DsRecorrerDescripcion(98161, 7, Emp).Tables(0).Rows.Count)
            Assert.Equal("16/03/2024", d.DsRecorrerDescripcion(98161, 7, Emp).Tables(0).Rows(0)("FECHAPLANILLA"))
            Assert.Equal(200000D, CDec(Valor("SELECT SALDOPAGARE FROM PAGARE WHERE CODPAGARE = @p0", pagare)))
            Assert.True(d.Eliminar("98161", "7", Emp, 98161, 1, 98161, "16/03/2024", detalle))
            Assert.Equal(0, d.DsRecorrerDescripcion(98161, 7, Emp).Tables(0).Rows.Count)
            Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = @p0 AND SUCURSAL = 'Casa central' " &
                                       "AND COMPROBANTE = 'Nota de débito Cobrador = Juan Cobrador'", Emp)))
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub SaldoCliente_SaldoFactura_ListsOnlyTheClientsOpenInstalments()
        Ejecutar({"INSERT INTO VENTAS(CODVENTA, CODEMPRESA, CODCLIENTE, CODMONEDA, CODCOMPROBANTE, NUMVENTA, COTIZACION1, COTIZACION2) VALUES(98161, @p0, 98161, 98161, 98161, '77', 1, 1)",
                 "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODEMPRESA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES(98161, 1, @p0, 100000, 0, '2024-04-15')",
                 "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODEMPRESA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES(98161, 2, @p0, 100000, 60000, '2024-05-15')"}, Emp)
        Dim dr As SqlDataReader = New SentSaldoCliente.SaldoCliente().SaldoFactura(98161, Emp)
        Try
            Assert.True(dr.Read())
            Assert.Equal(2, CInt(dr("CUOTA")))
            Assert.Equal(60000D, CDec(dr("SALDO")))
            Assert.Equal("Guaraníes", dr("DESMONEDA"))
            Assert.False(dr.Read())
        Finally
            dr.Close()
            Terminar()
        End Try
    End Sub

End Class
