'Sales: Ventas (an invoice with its lines, stock and instalments) and SentTintometrico (a tint preparation for a
'client), insert, read, change, read, delete through each library's own class, in company 9817 with its client,
'currency, branch, voucher type and its counter (DETPC), seller and product.
Public Class VentasTests

    Private Const Emp As Integer = 9817
    Private Shared ReadOnly Tablas() As String = {"FACTURACOBRAR", "VENTAS", "CLIENTES", "MONEDA", "SUCURSAL", "DETPC", "VENDEDOR", "PRODUCTOS", "TINTOMETRICO"}

    Public Sub New()
        Terminar()
        Ejecutar({"INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, NOMBRE, APELLIDO) VALUES(98171, @p0, 'C1', 'Ana', 'Vera')",
                 "INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES(98171, @p0, 'GS', 'Guaraníes', 0, 1)",
                 "INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES(98171, @p0, '1', 'Casa central')",
                 "INSERT INTO TIPOCOMPROBANTE(CODCOMPROBANTE, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES(98171, 'FC', 'Factura crédito')",
                 "INSERT INTO DETPC(CODEMPRESA, CODSUCURSAL, IP, CODCOMPROBANTE, ULTIMO) VALUES(@p0, 98171, '127.0.0.1', 98171, 41)",
                 "INSERT INTO VENDEDOR(CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES(98171, @p0, 'V1', 'Carlos Ruiz')",
                 "INSERT INTO PRODUCTOS(CODPRODUCTO, CODEMPRESA, CODIGOBARRA, DESPRODUCTO, CODMONEDA, CODIVA) VALUES(98171, @p0, '7840001', 'Pintura blanca 4 l', 98171, 1)"}, Emp)
    End Sub

    Private Shared Sub Terminar()
        Ejecutar({"DELETE FROM VENTASDETALLE WHERE CODPRODUCTO = 98171", "DELETE FROM PRODUCTOSUCURSAL WHERE CODPRODUCTO = 98171",
                 "DELETE FROM TIPOCOMPROBANTE WHERE CODCOMPROBANTE = 98171"})
        Limpiar(Emp, Tablas)
    End Sub

    Private Shared Function Lineas(ByVal cantidad As String) As DataTable
        Dim dt As New DataTable
        For Each c As String In {"Codproducto", "codmoneda", "cantidad", "precioventabruto", "precioventaneto", "precioventalista", "costopromedio",
                                 "ultimocosto", "poriva", "pordesc", "porcencomi"}
            dt.Columns.Add(c)
        Next
        dt.Rows.Add(98171, 98171, cantidad, "110.000", "100.000", "110.000", "80.000", "80.000", "10", "0", "0")
        Return dt
    End Function

    Private Shared Function Cuotas(ByVal importe As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("cuota")
        dt.Columns.Add("vencimiento")
        dt.Columns.Add("importe")
        dt.Rows.Add(1, "15/04/2024", importe)
        Return dt
    End Function

    Private Shared Function Stock() As Decimal
        Return CDec(Valor("SELECT CANTIDAD FROM PRODUCTOSUCURSAL WHERE CODPRODUCTO = 98171 AND CODSUCURSAL = 98171"))
    End Function

    <Fact>
    Public Sub Ventas_InsertReadChangeDelete()
        Dim v As New SentVentas.Ventas
        Try
            Dim cod As Long = v.insertar(0, 98171, 1, Emp, 98171, 98171, 98171, "", New Date(2024, 3, 15), "1", "1", "0", "200000", "20000", "0", "0",
                                         98171, 0, "2", Lineas("2"), Cuotas("220.000"), "2", "127.0.0.1")
            Assert.NotEqual(0L, cod)
            Assert.Equal(cod, CLng(v.DsRecorrerCodigo(Emp).Tables(0).Rows(0)(0)))
            Dim fila As DataRow = v.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("42", CStr(fila("numventa")).Trim)
            Assert.Equal("Vera, Ana", fila("nombrecliente"))
            Assert.Equal(New Date(2024, 3, 15), CDate(fila("fechaventa")))
            Assert.Equal(42D, CDec(Valor("SELECT ULTIMO FROM DETPC WHERE CODEMPRESA = @p0", Emp)))
            Assert.Equal(-2D, Stock())
            Dim dr As SqlDataReader = v.drDetalle(cod)
            Try
                Assert.True(dr.Read())
                Assert.Equal("Pintura blanca 4 l", dr("desproducto"))
                Assert.Equal(2D, CDec(dr("cantidadventa")))
            Finally
                dr.Close()
            End Try
            Assert.True(v.Modificar(cod, 98171, 1, Emp, 98171, 98171, 98171, "42", New Date(2024, 3, 16), "1", "1", "0", "300000", "30000", "0", "0",
                                    98171, "0", 2, Lineas("3"), Cuotas("330.000"), "2"))
            fila = v.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal(New Date(2024, 3, 16), CDate(fila("fechaventa")))
            Assert.Equal(300000D, CDec(fila("totalgravada")))
            Assert.Equal(-3D, Stock())
            Assert.Equal(330000D, CDec(Valor("SELECT SALDOCUOTA FROM FACTURACOBRAR WHERE CODVENTA = @p0", cod)))
            Assert.True(v.eliminar(cod, 98171, Lineas("3"), Cuotas("330.000")))
            Assert.Equal(0, v.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
            Assert.Equal(0D, Stock())
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM VENTASDETALLE WHERE CODVENTA = @p0", cod)))
        Finally
            Terminar()
        End Try
    End Sub

    'A change to 1.500 units (thousands dot, as the screen shows it) stores 1500 on the line and deducts 1500 from stock.
    <Fact>
    Public Sub Ventas_ModificarReadsThousandsDotInQuantities()
        Dim v As New SentVentas.Ventas
        Try
            Dim cod As Long = v.insertar(0, 98171, 1, Emp, 98171, 98171, 98171, "", New Date(2024, 3, 15), "1", "1", "0", "100000000", "10000000", "0", "0",
                                         98171, 0, "2", Lineas("1.000"), Cuotas("110.000.000"), "2", "127.0.0.1")
            Assert.Equal(-1000D, Stock())
            Assert.True(v.Modificar(cod, 98171, 1, Emp, 98171, 98171, 98171, "42", New Date(2024, 3, 15), "1", "1", "0", "150000000", "15000000", "0", "0",
                                    98171, "0", 2, Lineas("1.500"), Cuotas("165.000.000"), "2"))
            Assert.Equal(1500D, CDec(Valor("SELECT CANTIDADVENTA FROM VENTASDETALLE WHERE CODVENTA = @p0", cod)))
            Assert.Equal(100000D, CDec(Valor("SELECT PRECIOVENTANETO FROM VENTASDETALLE WHERE CODVENTA = @p0", cod)))
            Assert.Equal(-1500D, Stock())
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub Tintometrico_InsertReadChangeDelete()
        Dim t As New SentTintometrico.SentTintometrico
        Try
            'Base, brand and size as the screen's option buttons give them: base 3, brand option 1, size option 0.
            Dim cod As Long = t.Insertar(1, Emp, "RAL 9010", "Fachada", 150000, "98171", "5", "3", "1", "0")
            Assert.NotEqual(0L, cod)
            Assert.Equal(cod, CLng(t.DsRecorrerCodigo(Emp).Rows(0)(0)))
            Dim fila As DataRow = t.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("RAL 9010", fila("CODIGOCOLOR"))
            Assert.Equal("Vera Ana", fila("APELLIDO"))
            Assert.Equal(3, CInt(fila("BASE")))
            Assert.Equal(11, CInt(fila("MARCA")))
            Assert.Equal(2, CInt(fila("MEDIDA")))
            Assert.Equal(cod, t.Modificar(1, Emp, CStr(cod), "RAL 9016", "Interior", 175000, "98171", "5", "4", "2", "1"))
            fila = t.DsRecorrerDescripcion(cod).Rows(0)
            Assert.Equal("RAL 9016", fila("CODIGOCOLOR"))
            Assert.Equal(175000D, CDec(fila("MONTO")))
            Assert.Equal(8, CInt(fila("MARCA")))
            Assert.Equal(3, CInt(fila("MEDIDA")))
            Assert.True(t.EliminarTodo(cod, Emp))
            Assert.Equal(0, t.DsRecorrerDescripcion(cod).Rows.Count)
        Finally
            Terminar()
        End Try
    End Sub

End Class
