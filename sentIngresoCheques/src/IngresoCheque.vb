' Records, edits, returns and removes received cheques in a SQL Server database, pairing each
' CHEQUERECIBIDO row with a COBRANZAS collection row and, when a cheque comes back, with optional
' debit, sale and receivable rows. The write methods open a connection through ser.Abrir, start
' one transaction and run their statements on a single command that carries the named parameters.
' They then commit and return True, or roll back and return False. Insertar, Modificar and
' ModificarDebitos show the error in a message box, while Eliminar only returns False. The read
' methods fill and return a new DataSet from a text query and close the connection in Finally. The
' connection, command, adapter, dataset and SQL text live in fields that each method overwrites.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb

Public Class IngresoCheque
    ''' <summary>
    ''' Holds the SQL text being built; Sql and sql in the methods below are this same field, since
    ''' Visual Basic names ignore case.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Supplies the connection: each method calls BeginTransaction or Fill on what Abrir returns
    ''' without opening it first, and BeginTransaction only works on an open connection.
    ''' </summary>
    Dim ser As New BD.ABD
    ''' <summary>
    ''' A second Funcion.Funcion instance, used only by ModificarDebitos to read the VENTAS maximum.
    ''' </summary>
    Dim max As New Funcion.Funcion
    ''' <summary>
    ''' cmd, da, ds and cnn are shared by all methods and replaced at the start of each call, so two
    ''' calls running at once on one instance would overwrite each other's objects.
    ''' </summary>
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim sentFuncion As New Funcion.Funcion
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection

    ''' <summary>
    ''' Creates a collection and its cheque in one transaction and returns True on commit. Number,
    ''' dates, drawer, amount, quotes and company go as parameters and reach the server as strings,
    ''' so SQL Server converts them to the column types. Numeric codes are written into the
    ''' statement text. On failure the transaction is rolled back, any rollback error and then the
    ''' original error are shown, and False is returned.
    ''' </summary>
    Function Insertar(ByVal codBanco As Long, ByVal numCheque As String, _
                      ByVal codSucursal As Long, ByVal codCliente As Long, _
                      ByVal codCobrador As Long, ByVal fechaIngreso As String, _
                      ByVal fechaProceso As String, ByVal fechaVencimiento As String, _
                      ByVal codEstado As Long, ByVal codForCobro As Long, ByVal librador As String, _
                      ByVal importe As String, ByVal codMoneda As Long, _
                      ByVal cotizacion1 As String, ByVal cotizacion2 As String, ByVal codUsuario As Integer, ByVal codEmpresa As String) As Boolean
        cmd = New SqlCommand
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        ' The next collection code is read on the open connection before the transaction starts,
        ' so this read is outside it. Both inserts below reuse this one value to tie the cheque to
        ' its collection.
        Dim codCobranza As Integer = sentFuncion.MaximoMas1("CODCOBRANZA", "COBRANZAS", cnn)
        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarCheque")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        ' A result of 0 is taken as 1, so the first collection ever stored gets code 1.
        If codCobranza = 0 Then codCobranza = 1
        Try

            ' If(x, "") replaces a Nothing string with an empty one, because a parameter whose
            ' value is Nothing is not sent and the server rejects the command.
            cmd.Parameters.AddWithValue("@numCheque", If(numCheque, ""))
            cmd.Parameters.AddWithValue("@fechaIngreso", If(fechaIngreso, ""))
            cmd.Parameters.AddWithValue("@fechaProceso", If(fechaProceso, ""))
            cmd.Parameters.AddWithValue("@fechaVencimiento", If(fechaVencimiento, ""))
            cmd.Parameters.AddWithValue("@librador", If(librador, ""))
            cmd.Parameters.AddWithValue("@importe", importe)
            cmd.Parameters.AddWithValue("@cotizacion1", cotizacion1)
            cmd.Parameters.AddWithValue("@cotizacion2", cotizacion2)
            cmd.Parameters.AddWithValue("@codEmpresa", codEmpresa)

            sql = ""
            ' The collection row uses codMoneda for all three currency columns and copies the two
            ' quotes into the MR columns. It fixes SALDOCOBRO, TOTALDESCUENTO and VUELTOMR at 0
            ' and TIPCOBRO at 3, and FECHACOBRO takes the entry date.
            sql = "INSERT INTO COBRANZAS(CODCOBRANZA, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODMONEDA," & _
                  " MON_CODMONEDA, MONEDARECIBO, CODCOBRADOR, CODCLIENTE, CODFORCOBRO, IMPORTECOBRO," & _
                  " SALDOCOBRO, FECHACOBRO, FECHAPROCESO, TOTALDESCUENTO, COTIZACION1, COTIZACION2," & _
                  " COTIZACION1MR, COTIZACION2MR, FECGRA, VUELTOMR, TIPCOBRO)" & _
                  " VALUES( " & codCobranza & ", " & codUsuario & ", @codEmpresa, " & _
                  codSucursal & ", " & codMoneda & ", " & codMoneda & ", " & codMoneda & ", " & _
                  codCobrador & ", " & codCliente & ", " & codForCobro & ", @importe, 0, " & _
                  "@fechaIngreso, @fechaProceso, 0, @cotizacion1, @cotizacion2, " & _
                  "@cotizacion1, @cotizacion2, GETDATE(), 0, 3)"
            cmd.CommandText = sql
            ' The collection goes in first, and the cheque row below carries the same CODCOBRANZA
            ' within the same transaction.
            cmd.ExecuteNonQuery()

            sql = ""
            ' The same command and parameter collection are reused, so the parameters added once
            ' above serve both inserts.
            sql = "INSERT INTO CHEQUERECIBIDO(NUMCHEQUE, CODMONEDA, CODSUCURSAL, " & _
                    "CODBANCO, CODCOBRANZA, COB_CODMONEDA, CODFORCOBRO, CODESTADO, " & _
                    "CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTE, COTIZACION1, " & _
                    "COTIZACION2, FECGRA, LIBRADOR) " & _
                    "VALUES(@numCheque, " & codMoneda & ", " & codSucursal & ", " & _
                    codBanco & ", " & codCobranza & ", " & codMoneda & ", " & _
                    codForCobro & ", " & codEstado & ", " & codUsuario & ", @codEmpresa, " & _
                    "@fechaVencimiento, @importe, @cotizacion1, " & _
                    "@cotizacion2, GETDATE(), @librador)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            ' The transaction is committed only after both inserts succeed; Finally still closes
            ' the connection after Return True.
            myTrans.Commit()

            Return True
        Catch ex As Exception
            Try
                ' Rolls back by the name given to BeginTransaction. A failure here is caught on
                ' its own, so the original error is still shown and False is still returned.
                myTrans.Rollback("InsertarCheque")

            Catch ex2 As Exception
                MsgBox(ex2.ToString)
            End Try
            MsgBox(ex.ToString)
            Return False
        Finally
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Edits the collection and cheque rows in one transaction. Amounts and quotes arrive as
    ''' Decimal and, like dates, drawer, number and company, go as parameters.
    ''' </summary>
    Public Function Modificar(ByVal codCobranza As Long, ByVal codBanco As Long, ByVal numCheque As String, _
                     ByVal codSucursal As Long, ByVal codCliente As Long, _
                     ByVal codCobrador As Long, ByVal fechaIngreso As String, _
                     ByVal fechaProceso As String, ByVal fechaVencimiento As String, _
                     ByVal codEstado As Long, ByVal codForCobro As Long, ByVal librador As String, _
                     ByVal importe As Decimal, ByVal codMoneda As Long, _
                     ByVal cotizacion1 As Decimal, ByVal cotizacion2 As Decimal, ByVal codUsuario As Integer, ByVal codEmpresa As String) As Boolean

        ' Unlike Insertar, no new code is drawn here: the caller's codCobranza picks the
        ' collection row to change.
        cnn = New SqlClient.SqlConnection
        cnn = Ser.Abrir()
        cmd = New SqlCommand
        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarCheque")
        cmd.Connection = cnn
        cmd.Transaction = myTrans


        Try
            cmd.Parameters.AddWithValue("@fechaIngreso", If(fechaIngreso, ""))
            cmd.Parameters.AddWithValue("@fechaProceso", If(fechaProceso, ""))
            cmd.Parameters.AddWithValue("@fechaVencimiento", If(fechaVencimiento, ""))
            cmd.Parameters.AddWithValue("@librador", If(librador, ""))
            cmd.Parameters.AddWithValue("@numCheque", If(numCheque, ""))
            cmd.Parameters.AddWithValue("@codEmpresa", codEmpresa)
            cmd.Parameters.AddWithValue("@importe", importe)
            cmd.Parameters.AddWithValue("@cotizacion1", cotizacion1)
            cmd.Parameters.AddWithValue("@cotizacion2", cotizacion2)

            sql = ""
            ' Matches the collection by code, receipt currency and collection form. It rewrites
            ' branch, collector, client, amount, both dates, both quote pairs, user and FECGRA;
            ' the key columns themselves stay as they are.
            Sql = "UPDATE COBRANZAS SET CODSUCURSAL = " & codSucursal & _
                  ", CODCOBRADOR = " & codCobrador & ",  CODCLIENTE = " & codCliente & _
                  ", IMPORTECOBRO = @importe, FECHACOBRO = @fechaIngreso" & _
                  ", FECHAPROCESO = @fechaProceso, COTIZACION1 = @cotizacion1" & _
                  ", COTIZACION2 = @cotizacion2, COTIZACION1MR = @cotizacion1" & _
                  ", COTIZACION2MR = @cotizacion2, FECGRA = GETDATE(), CODUSUARIO = " & _
                  codUsuario & " WHERE CODCOBRANZA = " & codCobranza & " AND MON_CODMONEDA = " & _
                  codMoneda & " AND CODFORCOBRO = " & codForCobro & ""

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' The cheque row is matched by number, bank and company. Row counts from
            ' ExecuteNonQuery are ignored, so a call that matches nothing still commits and
            ' returns True.
            sql = "UPDATE CHEQUERECIBIDO SET CODSUCURSAL = " & codSucursal & ", CODESTADO = " & _
                codEstado & " , FECHAVCTO = @fechaVencimiento, IMPORTE = @importe, " & _
                "COTIZACION1 = @cotizacion1, COTIZACION2 = @cotizacion2, FECGRA = GETDATE(), LIBRADOR = @librador" & _
                ", CODUSUARIO = " & codUsuario & " WHERE NUMCHEQUE = @numCheque" & _
                " AND CODBANCO = " & codBanco & " AND CODEMPRESA = @codEmpresa "

            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Both updates commit together; on failure the catch below rolls both back by the name
            ' ModificarCheque.
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try

                myTrans.Rollback("ModificarCheque")

            Catch ex2 As Exception
                MsgBox(ex2.ToString)

            End Try
            MsgBox(ex.ToString)
            Return False
        Finally

            cnn.Close()

        End Try

    End Function
    ''' <summary>
    ''' Records the return of a cheque. It sets the new state on the cheque in both cheque tables
    ''' and advances the CHDEV numbering for this machine. With generadebito = 1 it also adds a
    ''' debit row, and with generactacte = 1 it adds a sale with one receivable instalment. All
    ''' writes run as one batch on one command inside one transaction. When an early check fails,
    ''' the method shows a message, rolls back, closes and leaves through Exit Function, which
    ''' returns False.
    ''' </summary>
    Public Function ModificarDebitos(ByVal codCobranza As Long, ByVal codBanco As Long, ByVal numCheque As String, _
                     ByVal codSucursal As Long, ByVal codCliente As Long, _
                     ByVal codCobrador As Long, ByVal fechaIngreso As String, _
                     ByVal fechaProceso As String, ByVal fechaVencimiento As String, _
                     ByVal codEstado As Long, ByVal codForCobro As Long, ByVal librador As String, _
                     ByVal importe As Decimal, ByVal codMoneda As Long, _
                     ByVal cotizacion1 As Decimal, ByVal cotizacion2 As Decimal, _
                     ByVal generadebito As Integer, ByVal generactacte As Integer, ByVal fechadevolucion As String, _
                     ByVal ipmaquina As String, ByVal codUsuario As Integer, ByVal codEmpresa As String) As Boolean

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        cmd = New SqlCommand
        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarCheque")
        Dim codcredito As String
        Dim banco As String
        Dim necuenta As String
        Dim tipotarjeta As Integer
        Dim tipocheque As Integer

        cmd.Connection = cnn
        cmd.Transaction = myTrans
        cmd.Parameters.AddWithValue("@numCheque", If(numCheque, ""))
        cmd.Parameters.AddWithValue("@ipmaquina", If(ipmaquina, ""))
        cmd.Parameters.AddWithValue("@codEmpresa", If(codEmpresa, ""))
        ' Debit and sale codes are the current maximum plus one, read before the batch runs; these
        ' calls are not given this method's connection.
        Dim codDebito As Long = sentFuncion.Maximo("codDebito", "Debitos") + 1
        Dim codventa As Long = max.Maximo("CODVENTA", "VENTAS") + 1
        Dim codcomprobante As Integer = 0
        ' Looks up the CHDEV voucher type for the company; 0 means it was not found, and the
        ' method stops before writing anything.
        codcomprobante = sentFuncion.Descripcion_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", "CHDEV", codEmpresa)
        If codcomprobante = 0 Then
            MsgBox("El tipo de comprobante CHDEV no existe verifique")
            myTrans.Rollback()
            cnn.Close()
            Exit Function
        End If
        cmd.Parameters.AddWithValue("@codcomprobante", codcomprobante)
        ' Reads the last number used for this voucher type at this machine IP. ISNULL turns the
        ' no-row case into 0, which is treated as no assigned range.
        cmd.CommandText = "SELECT ISNULL(MAX(ULTIMO),0) FROM DETPC WHERE CODCOMPROBANTE = @codcomprobante AND IP = @ipmaquina AND CODEMPRESA = @codEmpresa"
        Dim numventa As Long = CLng(cmd.ExecuteScalar())
        If numventa = 0 Then
            MsgBox("El tipo de comprobante CHDEV nmo tiene un Nro de rango asignado ... Verifique!!")
            myTrans.Rollback()
            cnn.Close()
            Exit Function
        End If
        ' The new document number is one past the last: ULTIMO 120 gives 121. That number becomes
        ' the debit's numboleta and the sale number, and the batch writes it back to DETPC, so the
        ' counter advances only if the batch commits.
        numventa = numventa + 1
        codcredito = ""
        banco = ""
        necuenta = ""
        tipocheque = 0
        tipotarjeta = 0
        ' The credit tied to the cheque number supplies the bank and account for the debit. With
        ' no row or a NULL, codcredito stays empty and the two lookups run with an empty key.
        cmd.CommandText = "SELECT CODCREDITO FROM CREDITOSCHEQUE WHERE NUMCHEQUE = @numCheque"
        Dim valorCredito As Object = cmd.ExecuteScalar()
        If valorCredito IsNot Nothing AndAlso Not Convert.IsDBNull(valorCredito) Then codcredito = valorCredito.ToString
        banco = sentFuncion.Descripcion_Tabla("CODBANCO", "CREDITOS", "CODCREDITO", codcredito, codEmpresa)
        necuenta = sentFuncion.Descripcion_Tabla("NUMCUENTA", "CREDITOS", "CODCREDITO", codcredito, codEmpresa)
        ' The debit type and cheque type chosen are the ones whose PRIORIDAD is 1.
        tipotarjeta = sentFuncion.Validar_Tabla("CODTIPODEBITO", "TIPODEBITO", "PRIORIDAD", "1", codEmpresa)
        tipocheque = sentFuncion.Validar_Tabla("CODTIPOCHEQUE", "TIPOCHEQUE", "PRIORIDAD", "1", codEmpresa)
        Dim totalexenta As Decimal = 0
        Dim totalgravada As Decimal = 0
        Dim totaliva As Decimal = 0
        Dim totalgeneral As Decimal = 0
        ' condicionventa starts at 1 but is set to 5, and the sale insert writes it into ESTADO.
        Dim condicionventa As Integer = 1
        condicionventa = 5
        Dim codvendedor As Long = sentFuncion.Descripcion_Tabla("CODVENDEDOR", "CLIENTES", "CODCLIENTE", codCliente, codEmpresa)
        ' Splits the amount as if it includes a 10% tax, rounded to whole units. For example,
        ' importe 110000 gives totalgravada 100000 and totaliva 10000. Math.Round without a mode
        ' rounds a .5 to the even neighbour. totalexenta and totalgeneral stay 0.
        totalgravada = Math.Round(importe / 1.1, 0)
        totaliva = Math.Round(importe / 1.1 * 0.1, 0)
        ' The return date string is converted by Visual Basic's current-culture date rules and
        ' moved one month ahead to give the instalment due date. AddMonths clamps to the end of
        ' the month, so 31/01 gives the last day of February.
        Dim Fecha As Date = fechadevolucion
        Fecha = Fecha.AddMonths(1)
        Dim fechacuota As String = Fecha.ToShortDateString
        Try
            sql = ""
            ' With generadebito = 1 the batch opens with the debit, dated and due on the return
            ' date, with the person fields empty and debitado 0.
            If generadebito = 1 Then
                sql = "INSERT INTO Debitos (CodDebito, numcuenta, codbanco, codtipodebito, numboleta, " & _
                " fecha, importe, numcedula, nombre, apellido, autorizado, ciautorizado, " & _
                " nombrebene, cotizacion1, cotizacion2, CODUSUARIO, codempresa, FECGRA, codtipocheque, " & _
                " fechavencimiento, debitado) " & _
                " VALUES ( " & codDebito & " , @necuenta, " & banco & " , " & tipotarjeta & " , " & numventa & ",  @fechadevolucion, @importe, '', '', '', '', '', '',  @cotizacion1, @cotizacion2, " & codUsuario & ", @codEmpresa,  GETDATE (), " & tipocheque & " , @fechadevolucion, 0)"
            End If
            ' With generactacte = 1 a sale of the CHDEV type is appended, with NUMventa written as
            ' a quoted string. It is followed by one FACTURACOBRAR instalment, number 1, whose
            ' amount and balance both equal the cheque amount.
            If generactacte = 1 Then
                sql = sql & "INSERT INTO VENTAS(CODVENTA, CODMONEDA, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOMPROBANTE, " & _
                "NUMventa, FECHAventa, CODVENDEDOR, COTIZACION1, COTIZACION2, TOTALEXENTA, TOTALGRAVADA, TOTALIVA, " & _
                "TOTALDESCUENTO, ESTADO, FECGRA, " & _
                "MODALIDADPAGO) " & _
                " VALUES (" & codventa & ", " & codMoneda & ", " & codUsuario & ", @codEmpresa, " & codSucursal & ", " & _
                codCliente & ", " & codcomprobante & ", '" & numventa & "' , @fechadevolucion, " & codvendedor & ", @cotizacion1, " & _
                "@cotizacion2, " & totalexenta & ", " & totalgravada & ", " & totaliva & ", " & totalgeneral & ", " & _
                condicionventa & ", GETDATE() , 1)" & vbCrLf
                sql = sql & "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA)" & _
                    " VALUES (" & codventa & ", 1, " & codUsuario & ", @codEmpresa, @fechacuota, " & _
                    "@importe, @importe,  GETDATE())" & vbCrLf
            End If

            ' These statements run whatever the flags are. The state is set on the cheque in both
            ' CHEQUERECIBIDO and CAJACHEQUESRECIBIDOS, so it changes in whichever table holds the
            ' cheque, and DETPC ULTIMO takes the new number.
            sql = sql & "UPDATE CHEQUERECIBIDO SET CODESTADO = " & codEstado & _
                  "  WHERE NUMCHEQUE = @numCheque AND CODBANCO = " & codBanco & " AND CODEMPRESA = @codEmpresa " & vbCrLf
            sql = sql & "UPDATE CAJACHEQUESRECIBIDOS SET CODESTADO = " & codEstado & _
                  "  WHERE NUMCHEQUE = @numCheque AND CODBANCO = " & codBanco & " AND CODEMPRESA = @codEmpresa "
            sql = sql & "UPDATE DETPC SET ULTIMO = " & numventa & _
                  "  WHERE IP = @ipmaquina AND CODCOMPROBANTE = " & codcomprobante & " AND CODEMPRESA = @codEmpresa "
            ' Parameters can be added after the text is built because they are bound only when
            ' ExecuteNonQuery runs. The earlier @numCheque, @ipmaquina, @codEmpresa and
            ' @codcomprobante stay in the collection and are sent as well.
            cmd.Parameters.AddWithValue("@fechadevolucion", If(fechadevolucion, ""))
            cmd.Parameters.AddWithValue("@necuenta", If(necuenta, ""))
            cmd.Parameters.AddWithValue("@importe", importe)
            cmd.Parameters.AddWithValue("@cotizacion1", cotizacion1)
            cmd.Parameters.AddWithValue("@cotizacion2", cotizacion2)
            ' @fechacuota gets the Date value, one month after the return date.
            cmd.Parameters.AddWithValue("@fechacuota", Fecha)
            cmd.CommandText = sql
            ' The whole batch runs as one command, so a failing statement raises an exception that
            ' the catch turns into a rollback of everything in the batch.
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True

        Catch ex As Exception
            Try

                myTrans.Rollback("ModificarCheque")

            Catch ex2 As Exception
                MsgBox(ex2.ToString)

            End Try
            MsgBox(ex.ToString)
            Return False
        Finally

            cnn.Close()

        End Try

    End Function

    ''' <summary>
    ''' Deletes a cheque and its collection row in one transaction and returns True on commit.
    ''' Failures are not shown: the method rolls back and returns False. If the rollback throws a
    ''' SqlException it also returns False, but other exception types from the rollback pass to the
    ''' caller after Finally closes the connection.
    ''' </summary>
    Public Function Eliminar(ByVal codBanco As Long, ByVal numCheque As String, _
                         ByVal codCobranza As Long, ByVal mon_CodMoneda As Long, _
                         ByVal codForCobro As Long) As Boolean

        cnn = Ser.Abrir()
        cmd = New SqlCommand
        cmd.Connection = cnn
        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ChequeEliminar")
        cmd.Transaction = myTrans
        sql = ""
        Try
            ' The cheque is matched by bank and number alone, and it is deleted before its
            ' collection row.
            sql = "DELETE FROM CHEQUERECIBIDO WHERE CODBANCO = " & codBanco & " AND NUMCHEQUE = @numCheque"
            cmd.Parameters.AddWithValue("@numCheque", If(numCheque, ""))
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()


            sql = ""
            ' The collection row is matched by the same three keys that Modificar uses to update
            ' it.
            sql = "DELETE FROM COBRANZAS WHERE CODCOBRANZA = " & codCobranza & _
                  " AND MON_CODMONEDA = " & mon_CodMoneda & " AND CODFORCOBRO = " & codForCobro & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ChequeEliminar")


            Catch ex2 As SqlException
                If myTrans.Connection IsNot Nothing Then

                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the number and bank of each cheque of the company in the DataSet's first table. The
    ''' connection is closed even if Fill throws, and the exception then reaches the caller.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codempresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        Sql = ""
        Sql = "SELECT NUMCHEQUE, CODBANCO FROM CHEQUERECIBIDO WHERE CODEMPRESA = " & codempresa & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns the full description of one cheque, chosen by company, bank and number, with its
    ''' bank, client, branch, currency, collection form, collector and state. The joins are inner
    ''' joins written in the WHERE clause, so a cheque missing any of these related rows yields an
    ''' empty table.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal numcheque As String, _
                                         ByVal codbanco As Long, _
                                         ByVal codempresa As Long) As DataSet

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        Sql = ""
        ' Dates use style 103, dd/mm/yyyy, and CLIENTE is built as surname, comma, name. Client
        ' and collector come from the collection row, while branch, currency and form come from
        ' the cheque row.
        Sql = "SELECT CR.CODCOBRANZA AS CODCOBRANZA, " & _
              "B.CODBANCO, " & _
              "RTRIM(B.NUMBANCO) AS NUMBANCO, " & _
              "RTRIM(B.DESBANCO) AS DESBANCO, " & _
              "RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, " & _
              "CL.CODCLIENTE AS CODCLIENTE, " & _
              "(RTRIM(APELLIDO)+', '+ RTRIM(NOMBRE)) AS CLIENTE, " & _
              "S.CODSUCURSAL AS CODSUCURSAL, " & _
              "RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL, " & _
              "RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, " & _
              "RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, " & _
              "CR.IMPORTE AS IMPORTE, " & _
              "M.CODMONEDA AS CODMONEDA, " & _
              "RTRIM(M.NUMMONEDA) AS NUMMONEDA, " & _
              "RTRIM(M.DESMONEDA) AS DESMONEDA, " & _
              "CR.COTIZACION1 AS COTIZACION1, " & _
              "CR.COTIZACION2 AS COTIZACION2, " & _
              "CR.CODFORCOBRO AS CODFORCOBRO, " & _
              "RTRIM(TF.NUMFORCOBRO) AS NUMFORCOBRO, " & _
              "RTRIM(DESFORCOBRO) AS DESFORCOBRO, " & _
              "CO.CODCOBRADOR AS CODCOBRADOR, " & _
              "RTRIM(CO.NUMCOBRADOR) AS NUMCOBRADOR, " & _
              "RTRIM(CO.DESCOBRADOR) AS DESCOBRADOR, " & _
              "CONVERT(VARCHAR(10), C.FECHACOBRO, 103) AS FECHAINGRESO, " & _
              "CONVERT(VARCHAR(10), C.FECHAPROCESO, 103) AS FECHAPROCESO, " & _
              "CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, " & _
              "CR.CODESTADO AS CODESTADO, " & _
              "RTRIM(E.NUMESTADO) AS NUMESTADO, " & _
              "RTRIM(E.DESESTADO) AS DESESTADO, " & _
              "RTRIM(CR.LIBRADOR) AS LIBRADOR " & _
              "FROM COBRANZAS C, " & _
              "BANCO B, " & _
              "CLIENTES CL, " & _
              "CHEQUERECIBIDO CR, " & _
              "MONEDA M, " & _
              "ESTADOCHEQUE E, " & _
              "TIPOFORMACOBRO TF, " & _
              "COBRADOR CO, " & _
              "SUCURSAL S " & _
              "WHERE(CR.CODBANCO = B.CODBANCO) AND CR.CODCOBRANZA = C.CODCOBRANZA AND " & _
                "CR.CODMONEDA = M.CODMONEDA AND CR.CODESTADO = E.CODESTADO AND C.CODCLIENTE = CL.CODCLIENTE AND " & _
                "CR.CODSUCURSAL = S.CODSUCURSAL AND C.CODCOBRADOR = CO.CODCOBRADOR AND CR.CODFORCOBRO = TF.CODFORCOBRO AND CR.CODEMPRESA = " & codempresa & " AND " & _
                "CR.CODBANCO = " & codbanco & " AND CR.NUMCHEQUE = @numcheque "
        da = New SqlDataAdapter(sql, cnn)
        ' Only the cheque number is a parameter, with Nothing replaced by an empty string.
        da.SelectCommand.Parameters.AddWithValue("@numcheque", If(numcheque, ""))
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Lists the company's cheques from both cheque tables. ORDEN is 1 for CHEQUERECIBIDO and 2 for
    ''' CAJACHEQUESRECIBIDOS, which tells the caller the source. UNION ALL keeps duplicates, and
    ''' without ORDER BY the row order is not fixed.
    ''' </summary>
    Public Function DsRecorrerCodigoDevolucion(ByVal codempresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        Sql = ""
        sql = "SELECT 1 AS ORDEN,NUMCHEQUE, CODBANCO FROM CHEQUERECIBIDO WHERE CODEMPRESA = " & codempresa & _
              " UNION ALL SELECT 2 AS ORDEN, NUMCHEQUE, CODBANCO FROM CAJACHEQUESRECIBIDOS WHERE CODEMPRESA = " & codempresa & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Gives the same description as DsRecorrerDescripcion, plus a second branch for cheques in
    ''' CAJACHEQUESRECIBIDOS, so a cheque found in both tables returns two rows. In that branch
    ''' CODCOBRANZA is 0 and both entry dates are empty. The client is reached through
    ''' CAJAFACTURASCOBRADAS and VENTAS, the collector is the client's own, the form comes from
    ''' CAJAFORMACOBRO, and CLIENTE joins surname and name with no comma.
    ''' </summary>
    Public Function DsRecorrerDescripcionDevolucion(ByVal numcheque As String, _
                                         ByVal codbanco As Long, _
                                         ByVal codempresa As Long) As DataSet

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        Sql = ""
        ' UNION ALL pairs columns by position, so both branches must keep the same 30 columns in
        ' the same order; the result's column names come from the first branch.
        sql = "SELECT CR.CODCOBRANZA AS CODCOBRANZA, " & _
              "B.CODBANCO, " & _
              "RTRIM(B.NUMBANCO) AS NUMBANCO, " & _
              "RTRIM(B.DESBANCO) AS DESBANCO, " & _
              "RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, " & _
              "CL.CODCLIENTE AS CODCLIENTE, " & _
              "(RTRIM(APELLIDO)+', '+ RTRIM(NOMBRE)) AS CLIENTE, " & _
              "S.CODSUCURSAL AS CODSUCURSAL, " & _
              "RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL, " & _
              "RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, " & _
              "RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, " & _
              "CR.IMPORTE AS IMPORTE, " & _
              "M.CODMONEDA AS CODMONEDA, " & _
              "RTRIM(M.NUMMONEDA) AS NUMMONEDA, " & _
              "RTRIM(M.DESMONEDA) AS DESMONEDA, " & _
              "CR.COTIZACION1 AS COTIZACION1, " & _
              "CR.COTIZACION2 AS COTIZACION2, " & _
              "CR.CODFORCOBRO AS CODFORCOBRO, " & _
              "RTRIM(TF.NUMFORCOBRO) AS NUMFORCOBRO, " & _
              "RTRIM(DESFORCOBRO) AS DESFORCOBRO, " & _
              "CO.CODCOBRADOR AS CODCOBRADOR, " & _
              "RTRIM(CO.NUMCOBRADOR) AS NUMCOBRADOR, " & _
              "RTRIM(CO.DESCOBRADOR) AS DESCOBRADOR, " & _
              "CONVERT(VARCHAR(10), C.FECHACOBRO, 103) AS FECHAINGRESO, " & _
              "CONVERT(VARCHAR(10), C.FECHAPROCESO, 103) AS FECHAPROCESO, " & _
              "CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, " & _
              "CR.CODESTADO AS CODESTADO, " & _
              "RTRIM(E.NUMESTADO) AS NUMESTADO, " & _
              "RTRIM(E.DESESTADO) AS DESESTADO, " & _
              "RTRIM(CR.LIBRADOR) AS LIBRADOR " & _
              "FROM COBRANZAS C, " & _
              "BANCO B, " & _
              "CLIENTES CL, " & _
              "CHEQUERECIBIDO CR, " & _
              "MONEDA M, " & _
              "ESTADOCHEQUE E, " & _
              "TIPOFORMACOBRO TF, " & _
              "COBRADOR CO, " & _
              "SUCURSAL S " & _
              "WHERE(CR.CODBANCO = B.CODBANCO) AND CR.CODCOBRANZA = C.CODCOBRANZA AND " & _
                "CR.CODMONEDA = M.CODMONEDA AND CR.CODESTADO = E.CODESTADO AND C.CODCLIENTE = CL.CODCLIENTE AND " & _
                "CR.CODSUCURSAL = S.CODSUCURSAL AND C.CODCOBRADOR = CO.CODCOBRADOR AND CR.CODFORCOBRO = TF.CODFORCOBRO AND CR.CODEMPRESA = " & codempresa & " AND " & _
                "CR.CODBANCO = " & codbanco & " AND CR.NUMCHEQUE = @numcheque" & _
                " UNION ALL " & _
                " SELECT 0 AS CODCOBRANZA,  B.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, " & _
                " CL.NUMCLIENTE AS NUMCLIENTE, V.CODCLIENTE AS CODCLIENTE, RTRIM(CL.APELLIDO) + RTRIM(CL.NOMBRE) AS CLIENTE, " & _
                " S.CODSUCURSAL AS CODSUCURSAL, RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, " & _
                " RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, CR.IMPORTE AS IMPORTE, " & _
                " M.CODMONEDA AS CODMONEDA, RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " & _
                " CR.COTIZACION1 AS COTIZACION1, CR.COTIZACION2 AS COTIZACION2, " & _
                " CC.CODFORCOBRO AS CODFORCOBRO, RTRIM(TF.NUMFORCOBRO) AS NUMFORCOBRO, RTRIM(TF.DESFORCOBRO) AS DESFORCOBRO, " & _
                " C.CODCOBRADOR AS CODCOBRADOR, RTRIM(C.NUMCOBRADOR) AS NUMCOBRADOR, " & _
                " RTRIM(C.DESCOBRADOR) AS DESCOBRADOR, " & _
                " '' AS FECHAINGRESO, " & _
                " '' AS FECHAPROCESO, " & _
                " CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, " & _
                " CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, " & _
                " RTRIM(CR.LIBRADOR) AS LIBRADOR " & _
                " FROM  BANCO B, CAJACHEQUESRECIBIDOS CR, CAJAFACTURASCOBRADAS CFC, " & _
                " CAJAFORMACOBRO CC,TIPOFORMACOBRO TF, " & _
                " CAJAINGRESOS CI, VENTAS V, CLIENTES CL, " & _
                " COBRADOR C, SUCURSAL S, MONEDA M, ESTADOCHEQUE E " & _
                " WHERE CR.CODBANCO = B.CODBANCO " & _
                " AND CR.CODESTADO = E.CODESTADO " & _
                " AND CR.CODINGRESO = CFC.CODINGRESO " & _
                " AND CR.CODFORMACOBRO = CC.CODFORMACOBRO " & _
                " AND CC.CODFORCOBRO = TF.CODFORCOBRO " & _
                " AND CC.CODINGRESO = CI.CODINGRESO " & _
                " AND CI.CODINGRESO = CFC.CODINGRESO " & _
                " AND CFC.CODVENTA = V.CODVENTA " & _
                " AND CL.CODCLIENTE = V.CODCLIENTE " & _
                " AND C.CODCOBRADOR = CL.CODCOBRADOR " & _
                " AND CR.CODMONEDA = M.CODMONEDA " & _
                " AND CR.CODSUCURSAL = S.CODSUCURSAL " & _
                " AND CR.CODEMPRESA = " & codempresa & _
                "  AND CR.CODBANCO = " & codbanco & _
                "  AND CR.NUMCHEQUE = @numcheque "
        ' The single @numcheque parameter serves both branches of the union.
        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@numcheque", If(numcheque, ""))
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
End Class
