'Received cheques: IngresoCheque (entry, change, delete), CambioEstadoChequeRecibido and CambioEstadoChequeRecibido2018
'(change of state), each through its own class, on a cheque of company 9815 with its bank, client, currency, states,
'form of payment, collector and branch. Every test removes the company's rows before and after.
Public Class ChequesTests

    Private Const Emp As Integer = 9815
    Private Shared ReadOnly Tablas() As String = {"CHEQUERECIBIDO", "COBRANZAS", "CLIENTES", "MONEDA", "ESTADOCHEQUE", "TIPOFORMACOBRO",
                                                  "COBRADOR", "SUCURSAL", "CAJACHEQUESRECIBIDOS", "CAMBIOCHEQUE"}

    Public Sub New()
        Terminar()
        Ejecutar({"INSERT INTO BANCO(CODBANCO, NUMBANCO, DESBANCO) VALUES(98151, 'B1', 'Banco Uno')",
                 "INSERT INTO CLIENTES(CODCLIENTE, CODEMPRESA, NUMCLIENTE, NOMBRE, APELLIDO) VALUES(98151, @p0, 'C1', 'Ana', 'Vera')",
                 "INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES(98151, @p0, 'GS', 'Guaraníes', 0, 1)",
                 "INSERT INTO ESTADOCHEQUE(CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO, PRIORIDAD) VALUES(98151, @p0, 'CAR', 'En cartera', 1)",
                 "INSERT INTO ESTADOCHEQUE(CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO, PRIORIDAD) VALUES(98152, @p0, 'DEP', 'Depositado', 0)",
                 "INSERT INTO TIPOFORMACOBRO(CODFORCOBRO, CODEMPRESA, NUMFORCOBRO, DESFORCOBRO, PRIORIDAD) VALUES(98151, @p0, 'CH', 'Cheque', '0')",
                 "INSERT INTO COBRADOR(CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES(98151, @p0, 'K1', 'Juan Cobrador')",
                 "INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES(98151, @p0, '1', 'Casa central')"}, Emp)
    End Sub

    Private Shared Sub Terminar()
        Ejecutar({"DELETE FROM CAMBIOCHEQUEDET WHERE CODCAMBIO IN (SELECT CODCAMBIO FROM CAMBIOCHEQUE WHERE CODEMPRESA = @p0)"}, Emp)
        Limpiar(Emp, Tablas)
        Ejecutar({"DELETE FROM BANCO WHERE CODBANCO = 98151"})
    End Sub

    'A cheque of 1.500.000 Gs. entered through IngresoCheque, as the cheque entry screen saves it.
    Private Shared Sub IngresarCheque()
        Assert.True(New sentIngresoCheques.IngresoCheque().Insertar(98151, "0012345", 98151, 98151, 98151, "15/03/2024", "15/03/2024", "30/04/2024",
                                                                     98151, 98151, "Ana Vera", "1500000", 98151, "1", "1", 1, CStr(Emp)))
    End Sub

    <Fact>
    Public Sub IngresoCheque_InsertReadChangeDelete()
        Dim i As New sentIngresoCheques.IngresoCheque
        Try
            IngresarCheque()
            Dim clave As DataRow = i.DsRecorrerCodigo(Emp).Tables(0).Rows(0)
            Assert.Equal("0012345", CStr(clave("NUMCHEQUE")).Trim)
            Dim fila As DataRow = i.DsRecorrerDescripcion("0012345", 98151, Emp).Tables(0).Rows(0)
            Assert.Equal("Vera, Ana", fila("CLIENTE"))
            Assert.Equal(1500000D, CDec(fila("IMPORTE")))
            Assert.Equal("30/04/2024", fila("FECHAVENCIMIENTO"))
            Assert.Equal("En cartera", fila("DESESTADO"))
            Dim cobranza As Long = CLng(fila("CODCOBRANZA"))
            Assert.True(i.Modificar(cobranza, 98151, "0012345", 98151, 98151, 98151, "15/03/2024", "16/03/2024", "31/05/2024",
                                    98152, 98151, "Ana Vera", 1750000D, 98151, 1D, 1D, 1, CStr(Emp)))
            fila = i.DsRecorrerDescripcion("0012345", 98151, Emp).Tables(0).Rows(0)
            Assert.Equal(1750000D, CDec(fila("IMPORTE")))
            Assert.Equal("31/05/2024", fila("FECHAVENCIMIENTO"))
            Assert.Equal("16/03/2024", fila("FECHAPROCESO"))
            Assert.Equal("Depositado", fila("DESESTADO"))
            Assert.True(i.Eliminar(98151, "0012345", cobranza, 98151, 98151))
            Assert.Equal(0, i.DsRecorrerDescripcion("0012345", 98151, Emp).Tables(0).Rows.Count)
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM COBRANZAS WHERE CODEMPRESA = @p0", Emp)))
        Finally
            Terminar()
        End Try
    End Sub

    'Closes the message box a failed save opens, so the test sees its result instead of waiting on it.
    Private Shared Function CerrarMensajes() As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim abiertas As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
                               For n As Integer = abiertas.Count - 1 To 0 Step -1
                                   If abiertas(n).GetType().Name.Contains("MessageBox") Then abiertas(n).Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    'Under es-PY an amount and a rate with a fraction are saved as they are (the decimal comma must not reach the SQL text).
    <Fact>
    Public Sub IngresoCheque_ModificarKeepsFractionalAmountAndRate()
        Dim i As New sentIngresoCheques.IngresoCheque
        Dim mensajes As System.Windows.Forms.Timer = CerrarMensajes()
        Try
            IngresarCheque()
            Dim cobranza As Long = CLng(i.DsRecorrerDescripcion("0012345", 98151, Emp).Tables(0).Rows(0)("CODCOBRANZA"))
            Assert.True(i.Modificar(cobranza, 98151, "0012345", 98151, 98151, 98151, "15/03/2024", "16/03/2024", "31/05/2024",
                                    98151, 98151, "Ana Vera", 1750000.5D, 98151, 7350.25D, 7350.25D, 1, CStr(Emp)))
            Assert.Equal(1750000.5D, CDec(Valor("SELECT IMPORTE FROM CHEQUERECIBIDO WHERE CODEMPRESA = @p0", Emp)))
            Assert.Equal(7350.25D, CDec(Valor("SELECT COTIZACION1 FROM CHEQUERECIBIDO WHERE CODEMPRESA = @p0", Emp)))
            Assert.Equal(1750000.5D, CDec(Valor("SELECT IMPORTECOBRO FROM COBRANZAS WHERE CODEMPRESA = @p0", Emp)))
        Finally
            mensajes.Dispose()
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub CambioEstadoChequeRecibido_ChangesStateAndDueDate()
        Dim c As New SentCambioEstadoChequeRecibido.CambioEstadoChequeRecibido
        Try
            IngresarCheque()
            Assert.Equal(1, c.DsRecorrerCodigo(Emp).Tables(0).Rows.Count)
            Assert.True(c.Modificar("0012345", 98151, 98152, "10/05/2024", 1, Emp))
            Dim fila As DataRow = c.DsRecorrerDescripcion("0012345", 98151, Emp).Tables(0).Rows(0)
            Assert.Equal("Depositado", fila("DESESTADO"))
            Assert.Equal("10/05/2024", fila("FECHAVENCIMIENTO"))
            Assert.Equal("Ana Vera", fila("CLIENTE"))
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub CambioEstadoChequeRecibido2018_ChangesStateNumberAndDrawer()
        Dim c As New SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018
        Try
            IngresarCheque()
            Assert.True(c.Modificar2018("0012345", 98151, 98152, 1, 0, Emp, 0, "15/03/2024", "0012346", "20/05/2024", "Ana M. Vera", "0"))
            Assert.Equal(0, c.DsRecorrerDescripcion("0012345", 98151, Emp, 0).Tables(0).Rows.Count)
            Dim fila As DataRow = c.DsRecorrerDescripcion("0012346", 98151, Emp, 0).Tables(0).Rows(0)
            Assert.Equal("Depositado", fila("DESESTADO"))
            Assert.Equal("20/05/2024", fila("FECHAVENCIMIENTO"))
            Assert.Equal("Ana M. Vera", fila("LIBRADOR"))
            Assert.Equal("Juan Cobrador", fila("DESCOBRADOR"))
        Finally
            Terminar()
        End Try
    End Sub

    'A cash-desk cheque whose income has no invoice is still described.
    <Fact>
    Public Sub CambioEstadoChequeRecibido2018_DescribesACashChequeWithoutInvoice()
        Try
            Ejecutar({"INSERT INTO CAJACHEQUESRECIBIDOS(CODBANCO, NUMCHEQUE, CODMONEDA, CODESTADO, CODEMPRESA, IMPORTE, LIBRADOR) VALUES(98151, '0012347', 98151, 98151, @p0, 1000, 'Ana Vera')"}, Emp)
            Dim ds As DataSet = New SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018().DsRecorrerDescripcion("0012347", 98151, Emp, 1)
            Assert.Equal("En cartera", ds.Tables(0).Rows(0)("DESESTADO"))
        Finally
            Terminar()
        End Try
    End Sub

    'The cheque is exchanged for an interest line (form 20, "1.500,00") and a new cheque without interest: under es-PY the
    'line is stored as -1500, and the new cheque keeps the commission flag passed in.
    <Fact>
    Public Sub CambioEstadoChequeRecibido2018_InsertarCambioChequeStoresInterestLineAndCommission()
        Dim c As New SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018
        Dim dt As New DataTable
        For Each columna As String In {"CodForCobro", "CodBanco", "NumBanco", "DesBanco", "NumCheque", "CodMoneda", "NumMoneda", "FechaIngreso",
                                      "FechaVcto", "CodEstado", "NumEstado", "Importe", "CodLibrador", "NumLibrador", "DesLibrador", "Cotizacion1", "Cotizacion2", "Interes"}
            dt.Columns.Add(columna)
        Next
        dt.Rows.Add("20", "", "", "", "", "", "", "", "30/04/2024", "", "", "1.500,00", "", "", "", "0", "0", "SI")
        dt.Rows.Add("2", "98151", "B1", "Banco Uno", "0012399", "98151", "GS", "15/03/2024", "30/05/2024", "98151", "CAR", "1.501.500", "0", "", "Ana Vera", "1", "1", "NO")
        Try
            IngresarCheque()
            Assert.True(c.InsertarCambioCheque("0012345", 98151, 98151, 1, "CAR", 98151, Emp, 0, "15/03/2024", "30/04/2024", "Ana Vera", "0", dt,
                                               "20/03/2024", "1.501.500", "1.500", 0, "0", "1", "", "0", New DataTable))
            Assert.Equal(-1500D, CDec(Valor("SELECT D.IMPORTE FROM CAMBIOCHEQUEDET D, CAMBIOCHEQUE C WHERE D.CODCAMBIO = C.CODCAMBIO AND C.CODEMPRESA = @p0 AND D.CODFORCOBRO = 20", Emp)))
            Assert.Equal(0D, CDec(Valor("SELECT COMISIONABLE FROM CHEQUERECIBIDO WHERE NUMCHEQUE = '0012399' AND CODEMPRESA = @p0", Emp)))
        Finally
            Terminar()
        End Try
    End Sub

End Class
