'Bank movements: SentDebitos (a cheque or debit drawn on a bank account, with its audit trail), insert, read, change,
'read, delete through its own class, in company 9819 with its bank, account, currency, debit and cheque types and branch.
Public Class BancosTests

    Private Const Emp As Integer = 9819
    Private Shared ReadOnly Tablas() As String = {"DEBITOS", "CUENTABANCARIA", "MONEDA", "SUCURSAL", "CAJAINGRESOS"}

    Public Sub New()
        Terminar()
        Ejecutar({"INSERT INTO BANCO(CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES(98191, @p0, 'B1', 'Banco Uno')",
                 "INSERT INTO CUENTABANCARIA(CODBANCO, CODEMPRESA, CODMONEDA, NUMCUENTA, DESCRIPCION) VALUES(98191, @p0, 98191, '9819-01', 'Cuenta corriente')",
                 "INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES(98191, @p0, 'GS', 'Guaraníes', 0, 1)",
                 "INSERT INTO SUCURSAL(CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES(98191, @p0, '1', 'Casa central')",
                 "INSERT INTO TIPODEBITO(CODTIPODEBITO, CODEMPRESA, NUMTIPODEBITO, DESTIPODEBITO, IMPRIMECHEQUE) VALUES(98191, @p0, 'CH', 'Cheque', 1)",
                 "INSERT INTO TIPOCHEQUE(CODTIPOCHEQUE, CODEMPRESA, NUMTIPOCHEQUE, DESTIPOCHEQUE) VALUES(98191, @p0, 'D', 'Diferido')"}, Emp)
    End Sub

    Private Shared Sub Terminar()
        Limpiar(Emp, Tablas)
        Ejecutar({"DELETE FROM BANCO WHERE CODBANCO = 98191", "DELETE FROM TIPODEBITO WHERE CODTIPODEBITO = 98191",
                 "DELETE FROM TIPOCHEQUE WHERE CODTIPOCHEQUE = 98191", "DELETE FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = @p0"}, Emp)
    End Sub

    <Fact>
    Public Sub Debitos_InsertReadChangeDelete()
        Dim d As New SentDebitos.SentDebitos
        Dim ordenes As New DataTable
        For Each c As String In {"IMPORTE", "IMPORTEPAGO", "nrorden"}
            ordenes.Columns.Add(c)
        Next
        Try
            Assert.True(d.Insertar(98191, "9819-01", 1001, 98191, "15/03/2024", "500000", "1234567", "Luis", "Ortiz", "", "", "Pinturas SA",
                                   "1", "1", 1, Emp, 98191, "30/03/2024", 0, ordenes, "98191", 98191, 0, "0", "0", "", "", "0", 0D, 0D))
            Dim cod As String = CStr(d.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CODDEBITO"))
            Dim fila As DataRow = d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Pinturas SA", fila("NOMBREBENE"))
            Assert.Equal(500000D, CDec(fila("IMPORTE")))
            Assert.Equal("30/03/2024", fila("FECHAVENCIMIENTO"))
            Assert.Equal("Diferido", fila("DESTIPOCHEQUE"))
            Assert.True(d.Modificar("", 98191, CLng(cod), "9819-01", "1002", 98191, "15/03/2024", "500000", "1234567", "Luis", "Ortiz", "", "",
                                    "Pinturas del Sur SA", "1", "1", 1, Emp, "98191", "05/04/2024", 1, 98191, 98191, ordenes, "0", "0", "", "", "0", "0", "0"))
            fila = d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Pinturas del Sur SA", fila("NOMBREBENE"))
            Assert.Equal("05/04/2024", fila("FECHAVENCIMIENTO"))
            Assert.Equal("1002", fila("NUMBOLETA"))
            Assert.True(d.Eliminar(CLng(cod), "98191", "1", "1", "500000", 98191, "1002", 98191, "Pinturas del Sur SA", 98191, "15/03/2024", "05/04/2024",
                                   ordenes, "9819-01", 98191, 1, Emp))
            Assert.Equal(0, d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
            Assert.Equal(3, CInt(Valor("SELECT COUNT(*) FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = @p0 AND MOVIMIENTO = 'Carga de Cheques'", Emp)))
            'The audit rows name the branch, debit type, cheque type and bank of the company.
            Assert.Equal(3, CInt(Valor("SELECT COUNT(*) FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = @p0 AND SUCURSAL = 'Casa central' " &
                                       "AND COMPROBANTE LIKE 'Tipo Débito = Cheque %Tipo de Cheque = Diferido' AND NUMERO LIKE '%Banco = Banco Uno%'", Emp)))
        Finally
            Terminar()
        End Try
    End Sub

    <Fact>
    Public Sub Debitos_Modificar_EachCashBoxEntryTakesItsOwnAmount()
        Dim d As New SentDebitos.SentDebitos
        Dim ordenes As New DataTable
        For Each c As String In {"IMPORTE", "IMPORTEPAGO", "nrorden"}
            ordenes.Columns.Add(c)
        Next
        Try
            Assert.True(d.Insertar(98191, "9819-01", 1001, 98191, "15/03/2024", "500000", "1234567", "Luis", "Ortiz", "", "", "Pinturas SA",
                                   "1", "1", 1, Emp, 98191, "30/03/2024", 0, ordenes, "98191", 98191, 0, "0", "0", "", "", "0", 0D, 0D))
            Dim cod As Long = CLng(d.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CODDEBITO"))
            'Only the first cash box: its entry takes importe1, not the whole cheque.
            Assert.True(d.Modificar("", 98191, cod, "9819-01", "1001", 98191, "15/03/2024", "500000", "1234567", "Luis", "Ortiz", "", "", "Pinturas SA",
                                    "1", "1", 1, Emp, "98191", "30/03/2024", 0, 98191, 98191, ordenes, "0", "1", "15/03/2024", "", "0", "0", "200000"))
            Assert.Equal(200000D, CDec(Valor("SELECT IMPORTE FROM CAJAINGRESOS WHERE CODEMPRESA = @p0 AND NUMCAJA = '1'", Emp)))
            'Only the second cash box: its entry is made with importe2.
            Assert.True(d.Modificar("", 98191, cod, "9819-01", "1001", 98191, "15/03/2024", "500000", "1234567", "Luis", "Ortiz", "", "", "Pinturas SA",
                                    "1", "1", 1, Emp, "98191", "30/03/2024", 0, 98191, 98191, ordenes, "0", "0", "", "15/03/2024", "2", "300000", "0"))
            Assert.Equal(300000D, CDec(Valor("SELECT IMPORTE FROM CAJAINGRESOS WHERE CODEMPRESA = @p0 AND NUMCAJA = '2'", Emp)))
        Finally
            Terminar()
        End Try
    End Sub

End Class
