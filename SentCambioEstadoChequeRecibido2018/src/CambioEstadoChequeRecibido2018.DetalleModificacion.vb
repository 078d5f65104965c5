' Reads and updates received-cheque records in SQL Server through ADO.NET. drDetalleChequeRecibido
' returns an open reader over the cheques tied to a reference number, followed by the detail lines
' of one change record. DsRecorrerDescripcionCheques loads a DataSet describing one cheque from
' both the cash-box table and the collections table. ModificarCambioCheques writes state, due date
' and drawer to one of those tables and copies the due date and drawer to transfer and
' confirmation details inside one transaction. All three reuse the instance fields cnn, sql and
' cmd, and the later two rely on ser already being assigned, which drDetalleChequeRecibido does.
Imports BD
Imports System.Data.SqlClient
Imports Funcion
Partial Public Class CambioEstadoChequeRecibido2018

    ''' <summary>
    ''' Returns a live SqlDataReader, so the connection opened here stays open after the method
    ''' returns and the caller must close the reader and its connection. If building or running the
    ''' command fails, the error is shown in a message box, the connection is closed and the
    ''' function returns Nothing, so callers must check for Nothing before reading.
    ''' </summary>
    Public Function drDetalleChequeRecibido(ByVal codCambio As Long, ByVal numCheque_Ref As String, ByVal codEmpresa As Long) As SqlDataReader
        ' Assigns ser, which DsRecorrerDescripcionCheques and ModificarCambioCheques later use to
        ' open their own connections.
        ser = New ABD
        cnn = ser.Abrir
        sql = ""
        ' The query is a UNION ALL of two branches. Both must yield the same columns in the same
        ' order with compatible types, which is why the second branch fills bank, currency, state,
        ' drawer and cash-box columns with 0 or ''. The first branch lists the cheques whose
        ' NUMCHEQUE_REF matches the parameter. Their entry date falls back to the collection's
        ' FECHACOBRO when FECHA_INGRESO is null, and style 103 formats dates as dd/mm/yyyy. The
        ' second branch lists the CAMBIOCHEQUEDET lines of codCambio. Lines with form code 2 are
        ' dropped, and lines with form code 20 have their amount negated, so 150 becomes -150.
        sql = " SELECT " & vbCrLf & _
        " CR.CODFORCOBRO AS CODFORCOBRO, RTRIM(TF.NUMFORCOBRO) AS NUMFORCOBRO, RTRIM(TF.DESFORCOBRO) AS DESFORCOBRO, " & vbCrLf & _
        " CR.IMPORTE AS IMPORTE, " & vbCrLf & _
        " CR.CODBANCO AS CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, " & vbCrLf & _
        " RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, " & vbCrLf & _
        " RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " & vbCrLf & _
        " CONVERT(VARCHAR(10), ISNULL(CR.FECHA_INGRESO, C2.FECHACOBRO), 103) AS FECHAINGRESO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, " & vbCrLf & _
        " CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, " & vbCrLf & _
        " RTRIM(CR.LIBRADOR) AS LIBRADOR, " & vbCrLf & _
        " ISNULL(CR.CODLIBRADOR, 0) AS CODLIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(LB.NUMLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS NUMLIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(LB.DESLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS DESLIBRADOR, " & vbCrLf & _
        " CR.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
        " CR.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
        " ISNULL(CR.NUMCAJA,0) AS NUMCAJA, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(CA.NUMEROCAJA) FROM CAJA CA WHERE CA.NUMCAJA = CR.NUMCAJA),0) AS NUMEROCAJA, " & vbCrLf & _
        " ISNULL(CR.COMISIONABLE,0) AS COMISIONABLE, " & vbCrLf & _
        " CC.CODCAMBIO AS CODCAMBIO, CC.NUMCAMBIO AS NUMCAMBIO, " & vbCrLf & _
        " ISNULL((SELECT CASE WHEN ISNULL(CCD.INTERES,0)=0 THEN 'NO' ELSE 'SI' END FROM CAMBIOCHEQUEDET CCD WHERE CCD.NUMCHEQUE = CR.NUMCHEQUE),'') AS INTERES," & vbCrLf & _
        " CC.MODALIDAD AS MODALIDAD " & vbCrLf & _
        " FROM CHEQUERECIBIDO CR " & vbCrLf & _
        " INNER JOIN BANCO B ON CR.CODBANCO = B.CODBANCO " & vbCrLf & _
        " INNER JOIN MONEDA M ON CR.CODMONEDA = M.CODMONEDA " & vbCrLf & _
        " INNER JOIN ESTADOCHEQUE E ON CR.CODESTADO = E.CODESTADO " & vbCrLf & _
        " LEFT OUTER JOIN CAMBIOCHEQUE CC ON CC.NUMCHEQUE = CR.NUMCHEQUE " & vbCrLf & _
        " LEFT OUTER JOIN COBRANZAS C2 ON CC.CODCOBRANZA = C2.CODCOBRANZA " & vbCrLf & _
        " LEFT OUTER JOIN CLIENTES CL2 ON C2.CODCLIENTE = CL2.CODCLIENTE " & vbCrLf & _
        " INNER JOIN TIPOFORMACOBRO TF ON CR.CODFORCOBRO = TF.CODFORCOBRO " & vbCrLf & _
        " WHERE CR.CODEMPRESA = " & codEmpresa & " " & vbCrLf & _
        " AND CR.NUMCHEQUE_REF = @numCheque_Ref " & vbCrLf & _
        " " & vbCrLf & _
        " UNION ALL " & vbCrLf & _
        " " & vbCrLf & _
        " SELECT " & vbCrLf & _
        " CCD.CODFORCOBRO AS CODFORCOBRO, RTRIM(TF.NUMFORCOBRO) AS NUMFORCOBRO, RTRIM(TF.DESFORCOBRO) AS DESFORCOBRO, " & vbCrLf & _
        " --CCD.IMPORTE AS IMPORTE, " & vbCrLf & _
        " CASE WHEN CCD.CODFORCOBRO <> 20 " & vbCrLf & _
        "  THEN CCD.IMPORTE " & vbCrLf & _
        "  ELSE (CCD.IMPORTE*-1) END AS IMPORTE, " & vbCrLf & _
        " 0 AS CODBANCO, '' AS NUMBANCO, '' AS DESBANCO, " & vbCrLf & _
        " '' AS NUMCHEQUE, " & vbCrLf & _
        " '' AS NUMMONEDA, '' AS DESMONEDA, " & vbCrLf & _
        " '' AS FECHAINGRESO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), CCD.FECHAVCTO, 103) AS FECHAVENCIMIENTO, " & vbCrLf & _
        " 0 AS CODESTADO,'' AS NUMESTADO, '' AS DESESTADO, " & vbCrLf & _
        " '' AS LIBRADOR, " & vbCrLf & _
        " 0 AS CODLIBRADOR, " & vbCrLf & _
        " '' AS NUMLIBRADOR, " & vbCrLf & _
        " '' AS DESLIBRADOR, " & vbCrLf & _
        " 0 AS COTIZACION1, " & vbCrLf & _
        " 0 AS COTIZACION2, " & vbCrLf & _
        " 0 AS NUMCAJA, " & vbCrLf & _
        " 0 AS NUMEROCAJA, " & vbCrLf & _
        " 0 AS COMISIONABLE, " & vbCrLf & _
        " CC.CODCAMBIO AS CODCAMBIO, CC.NUMCAMBIO AS NUMCAMBIO,  " & vbCrLf & _
        " CASE WHEN ISNULL(CCD.INTERES,0)=0 THEN 'NO' ELSE 'SI' END AS INTERES," & vbCrLf & _
        " CC.MODALIDAD AS MODALIDAD " & vbCrLf & _
        " FROM CAMBIOCHEQUE CC " & vbCrLf & _
        " LEFT OUTER JOIN (SELECT DISTINCT NUMCHEQUE, CODEMPRESA FROM CHEQUERECIBIDO) CR ON CC.NUMCHEQUE = CR.NUMCHEQUE " & vbCrLf & _
        " LEFT OUTER JOIN CAMBIOCHEQUEDET CCD ON CCD.CODCAMBIO = CC.CODCAMBIO " & vbCrLf & _
        " INNER JOIN TIPOFORMACOBRO TF ON CCD.CODFORCOBRO = TF.CODFORCOBRO " & vbCrLf & _
        " WHERE CR.CODEMPRESA = " & codEmpresa & " " & vbCrLf & _
        " AND CCD.CODCAMBIO = " & codCambio & " " & vbCrLf & _
        " AND CCD.CODFORCOBRO <> 2 "
        ' Only statements inside this Try are guarded. A failure while opening the connection
        ' happens before it and reaches the caller directly.
        Try
            cmd = New SqlCommand(sql, cnn)
            ' A Nothing reference becomes an empty string so the parameter always carries a value.
            ' The first branch then matches only rows whose NUMCHEQUE_REF is empty.
            cmd.Parameters.AddWithValue("@numCheque_Ref", If(numCheque_Ref, ""))
            ' CommandTimeout is in seconds, so the query may run for up to 5000 seconds before the
            ' command gives up.
            cmd.CommandTimeout = 5000
            ' The reader starts before the first row. Rows from the referenced cheques and from
            ' the change detail arrive in one result set, told apart by empty NUMCHEQUE and zero
            ' CODBANCO on the detail lines.
            dr = cmd.ExecuteReader
            Return dr
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Closing here frees the connection on failure. On success it is left open for the
            ' returned reader.
            cnn.Close()
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Depends on ser having been assigned by drDetalleChequeRecibido on this instance, because it
    ''' is not created here. The connection is closed even if Fill throws.
    ''' </summary>
    Public Function DsRecorrerDescripcionCheques(ByVal numcheque As String, ByVal codbanco As Long, ByVal codempresa As Long) As DataSet
        cnn = New SqlConnection
        ' Opens a fresh connection through ser and replaces whatever cnn held, so a reader still
        ' open from drDetalleChequeRecibido keeps its own connection but is no longer reachable
        ' through cnn.
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        ' The first branch reads the cash-box cheque table and reaches the customer and voucher
        ' type through the sale invoice. It has no collector, so both collector columns are ''.
        ' The second branch reads CHEQUERECIBIDO and reaches the customer, collector and voucher
        ' type through COBRANZAS. Both branches filter by company, bank and cheque number, so a
        ' cheque present in both tables yields one row from each. Outer joins keep a cheque whose
        ' sale or collection is missing, and the lookups then come back null or ''.
        sql = " SELECT B.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, " & vbCrLf & _
        " RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, CL.CODCLIENTE AS CODCLIENTE, (RTRIM(CL.NOMBRE) +' '+ RTRIM(CL.APELLIDO)) AS DESCLIENTE, " & vbCrLf & _
        " RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, CR.IMPORTE AS IMPORTE, " & vbCrLf & _
        " RTRIM(CR.COTIZACION1) AS COTIZACION1, RTRIM(CR.COTIZACION2) AS COTIZACION2, " & vbCrLf & _
        " RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " & vbCrLf & _
        " --CONVERT(VARCHAR(10), C.FECINGRESO, 103) AS FECHAINGRESO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), ISNULL(CR.FECHA_INGRESO, C.FECINGRESO), 103) AS FECHAINGRESO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), CR.FECGRA, 103) AS FECHAPROCESO, " & vbCrLf & _
        " CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, " & vbCrLf & _
        " RTRIM(CR.LIBRADOR) AS LIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(TC.NUMTIPOCOMPRO) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = V.CODCOMPROBANTE),'') AS NUMTIPOCOMPRO, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(TC.DESCOMPROBANTE) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = V.CODCOMPROBANTE),'') AS DESCOMPROBANTE, " & vbCrLf & _
        " ISNULL(CR.CODLIBRADOR, 0) AS CODLIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(LB.NUMLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS NUMLIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(LB.DESLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS DESLIBRADOR, " & vbCrLf & _
        " RTRIM(V.NUMVENTA) AS NUMCOMPROBANTE, " & vbCrLf & _
        " '' AS NUMCOBRADOR, '' AS DESCOBRADOR, " & vbCrLf & _
        " ISNULL(CR.COMISIONABLE,0) AS COMISIONABLE " & vbCrLf & _
        " FROM CAJACHEQUESRECIBIDOS CR " & vbCrLf & _
        " INNER JOIN BANCO B ON CR.CODBANCO = B.CODBANCO " & vbCrLf & _
        " INNER JOIN MONEDA M ON CR.CODMONEDA = M.CODMONEDA " & vbCrLf & _
        " INNER JOIN ESTADOCHEQUE E ON CR.CODESTADO = E.CODESTADO " & vbCrLf & _
        " LEFT OUTER JOIN CAJAINGRESOS C ON CR.CODINGRESO = C.CODINGRESO " & vbCrLf & _
        " LEFT OUTER JOIN CAJAFACTURASCOBRADAS CF ON CR.CODINGRESO = CF.CODINGRESO " & vbCrLf & _
        " LEFT OUTER JOIN VENTAS V ON CF.CODVENTA = V.CODVENTA " & vbCrLf & _
        " LEFT OUTER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
        " WHERE CR.CODEMPRESA = " & codempresa & " " & vbCrLf & _
        " AND CR.CODBANCO = " & codbanco & " " & vbCrLf & _
        " AND CR.NUMCHEQUE = @numcheque " & vbCrLf & _
        "" & vbCrLf & _
        "UNION ALL" & vbCrLf & _
        "" & vbCrLf & _
        " SELECT B.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, " & vbCrLf & _
        " RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, CL.CODCLIENTE AS CODCLIENTE, (RTRIM(CL.NOMBRE) +' '+ RTRIM(CL.APELLIDO)) AS DESCLIENTE, " & vbCrLf & _
        " RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, CR.IMPORTE AS IMPORTE, " & vbCrLf & _
        " RTRIM(CR.COTIZACION1) AS COTIZACION1, RTRIM(CR.COTIZACION2) AS COTIZACION2, " & vbCrLf & _
        " RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " & vbCrLf & _
        " --CONVERT(VARCHAR(10), C.FECHACOBRO, 103) AS FECHAINGRESO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), ISNULL(CR.FECHA_INGRESO, C.FECHACOBRO), 103) AS FECHAINGRESO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, " & vbCrLf & _
        " CONVERT(VARCHAR(10), CR.FECGRA, 103) AS FECHAPROCESO, " & vbCrLf & _
        " CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, " & vbCrLf & _
        " RTRIM(CR.LIBRADOR) AS LIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(TC.NUMTIPOCOMPRO) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS NUMTIPOCOMPRO, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(TC.DESCOMPROBANTE) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS DESCOMPROBANTE, " & vbCrLf & _
        " ISNULL(CR.CODLIBRADOR, 0) AS CODLIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(LB.NUMLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS NUMLIBRADOR, " & vbCrLf & _
        " ISNULL((SELECT RTRIM(LB.DESLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS DESLIBRADOR, " & vbCrLf & _
        " RTRIM(C.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf & _
        " RTRIM(CB.NUMCOBRADOR) AS NUMCOBRADOR, RTRIM(CB.DESCOBRADOR) AS DESCOBRADOR, " & vbCrLf & _
        " ISNULL(CR.COMISIONABLE,0) AS COMISIONABLE " & vbCrLf & _
        " FROM CHEQUERECIBIDO CR " & vbCrLf & _
        " INNER JOIN BANCO B ON CR.CODBANCO = B.CODBANCO " & vbCrLf & _
        " INNER JOIN MONEDA M ON CR.CODMONEDA = M.CODMONEDA " & vbCrLf & _
        " INNER JOIN ESTADOCHEQUE E ON CR.CODESTADO = E.CODESTADO " & vbCrLf & _
        " LEFT OUTER JOIN COBRANZAS C ON CR.CODCOBRANZA = C.CODCOBRANZA " & vbCrLf & _
        " LEFT OUTER JOIN CLIENTES CL ON C.CODCLIENTE = CL.CODCLIENTE " & vbCrLf & _
        " LEFT OUTER JOIN COBRADOR CB ON C.CODCOBRADOR = CB.CODCOBRADOR " & vbCrLf & _
        " WHERE CR.CODEMPRESA = " & codempresa & " " & vbCrLf & _
        " AND CR.CODBANCO = " & codbanco & " " & vbCrLf & _
        " AND CR.NUMCHEQUE = @numcheque "
        da = New SqlDataAdapter(sql, cnn)
        ' Like the other parameters, a Nothing cheque number is sent as an empty string rather
        ' than left without a value.
        da.SelectCommand.Parameters.AddWithValue("@numcheque", If(numcheque, ""))
        ds = New DataSet
        Try
            ' Fill creates one table holding the rows of both branches. With no match the table is
            ' empty rather than missing. An exception from Fill reaches the caller after the
            ' Finally block runs.
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns True only after both update batches commit and False after any failure, having
    ''' rolled back what was written. The codestado and sistema values choose which of four UPDATE
    ''' statements runs. The fecha, fechavcto and librador values are passed as text parameters, so
    ''' SQL Server must be able to convert them to the column types.
    ''' </summary>
    Public Function ModificarCambioCheques(ByVal numcheque As String, ByVal codbanco As Long, ByVal codestado As Long, ByVal codusuario As Long, ByVal confestado As String, ByVal codempresa As Long, ByVal sistema As Integer, _
                                      ByVal fecha As String, ByVal fechavcto As String, ByVal librador As String, ByVal codLibrador As String, ByVal dtcambiocheque As DataTable) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir

        ' Val yields 0 for "", "0" or text that does not start with a number. Those inputs become
        ' the marker "NULL", so "" stores a null drawer code while "15" stores 15.
        If Val(codLibrador) = 0 Then
            codLibrador = "NULL"
        End If
        Dim tran As SqlTransaction = Nothing

        Try
            ' Both update commands below are enlisted in this transaction. Nothing they write is
            ' kept unless Commit is reached.
            tran = cnn.BeginTransaction()
            sql = ""
            ' A sistema of 1 targets CAJACHEQUESRECIBIDOS, and any other value targets
            ' CHEQUERECIBIDO. Within each table, states 2 and 3 also write CONFIRMADO, and every
            ' other state leaves it unchanged.
            If sistema = 1 Then
                If codestado = 2 Or codestado = 3 Then
                    sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf & _
                    " SET CODESTADO = " & codestado & ", " & vbCrLf & _
                    " CONFIRMADO = @confestado, CODUSUARIO = " & codusuario & ",  " & vbCrLf & _
                    " FECHAVCTO = @fechavcto, " & vbCrLf & _
                    " LIBRADOR = @librador, CODLIBRADOR = @codLibrador, " & vbCrLf & _
                    " FECGRA = @fecha " & vbCrLf & _
                    " WHERE NUMCHEQUE = @numcheque AND CODBANCO = " & codbanco & " " & vbCrLf & _
                    " AND CODEMPRESA = " & codempresa
                Else
                    sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf & _
                    " SET CODESTADO = " & codestado & ", " & vbCrLf & _
                    " CODUSUARIO = " & codusuario & ", " & vbCrLf & _
                    " FECHAVCTO = @fechavcto, " & vbCrLf & _
                    " LIBRADOR = @librador, CODLIBRADOR = @codLibrador, " & vbCrLf & _
                    " FECGRA = @fecha " & vbCrLf & _
                    " WHERE NUMCHEQUE = @numcheque AND CODBANCO = " & codbanco & " " & vbCrLf & _
                    " AND CODEMPRESA = " & codempresa
                End If
            Else
                If codestado = 2 Or codestado = 3 Then
                    sql = " UPDATE CHEQUERECIBIDO " & vbCrLf & _
                    " SET CODESTADO = " & codestado & ", " & vbCrLf & _
                    " CONFIRMADO = @confestado, CODUSUARIO = " & codusuario & ", " & vbCrLf & _
                    " FECHAVCTO = @fechavcto, " & vbCrLf & _
                    " LIBRADOR = @librador, CODLIBRADOR = @codLibrador, " & vbCrLf & _
                    " FECGRA = @fecha " & vbCrLf & _
                    " WHERE NUMCHEQUE = @numcheque AND CODBANCO = " & codbanco & " " & vbCrLf & _
                    " AND CODEMPRESA = " & codempresa
                Else
                    sql = " UPDATE CHEQUERECIBIDO " & vbCrLf & _
                    " SET CODESTADO = " & codestado & " , " & vbCrLf & _
                    " CODUSUARIO = " & codusuario & ", " & vbCrLf & _
                    " FECHAVCTO = @fechavcto, " & vbCrLf & _
                    " LIBRADOR = @librador, CODLIBRADOR = @codLibrador, " & vbCrLf & _
                    " FECGRA = @fecha " & vbCrLf & _
                    " WHERE NUMCHEQUE = @numcheque AND CODBANCO = " & codbanco & " " & vbCrLf & _
                    " AND CODEMPRESA = " & codempresa
                End If
            End If
            ' The same six parameters are added whichever statement was chosen. When the statement
            ' has no CONFIRMADO clause, @confestado is simply not referenced.
            cmd = New SqlCommand(sql, cnn, tran)
            cmd.Parameters.AddWithValue("@fechavcto", If(fechavcto, ""))
            cmd.Parameters.AddWithValue("@librador", If(librador, ""))
            ' Both branches are cast to Object so If can return either a DBNull or a string. The
            ' "NULL" marker thus becomes a database null rather than the literal text.
            cmd.Parameters.AddWithValue("@codLibrador", If(codLibrador = "NULL", CObj(DBNull.Value), CObj(codLibrador)))
            cmd.Parameters.AddWithValue("@confestado", If(confestado, ""))
            cmd.Parameters.AddWithValue("@fecha", If(fecha, ""))
            cmd.Parameters.AddWithValue("@numcheque", If(numcheque, ""))
            cmd.ExecuteNonQuery()

            'Actualizar datos en transferencia cheque y confirmar cheque
            sql = ""
            ' These detail rows are matched by cheque number and bank only, with no company
            ' condition, so every matching row in both tables gets the new due date and drawer.
            sql = " UPDATE TRANSFERENCIACHEQUEDETALLE " & vbCrLf & _
            " SET FECHAVCTO = @fechavcto, " & vbCrLf & _
            " LIBRADOR = @librador " & vbCrLf & _
            " WHERE NUMCHEQUE = @numcheque AND CODBANCO = " & codbanco & " "
            ' Both UPDATE statements go in one batch and share the three parameters added below,
            ' so one ExecuteNonQuery runs both.
            sql = sql & " " & vbCrLf & _
            " UPDATE CONFIRMARCHEQUEDETALLE " & vbCrLf & _
            " SET FECHAVCTO = @fechavcto, " & vbCrLf & _
            " LIBRADOR = @librador " & vbCrLf & _
            " WHERE NUMCHEQUE = @numcheque AND CODBANCO = " & codbanco & " "
            ' This runs after the first update in the same transaction. If this batch fails, both
            ' updates are rolled back and the method returns False.
            cmd = New SqlCommand(sql, cnn, tran)
            cmd.Parameters.AddWithValue("@fechavcto", If(fechavcto, ""))
            cmd.Parameters.AddWithValue("@librador", If(librador, ""))
            cmd.Parameters.AddWithValue("@numcheque", If(numcheque, ""))
            cmd.ExecuteNonQuery()
            ' Commit happens only after both commands succeed. The state change and the copied due
            ' date and drawer are therefore stored together or not at all.
            tran.Commit()

        Catch ex As Exception
            If tran IsNot Nothing Then
                Try
                    ' Rollback is wrapped in its own Try so that a failure here, such as a broken
                    ' connection, still lets the method reach Return False.
                    tran.Rollback()
                Catch
                End Try
            End If
            Return False
        Finally
            ' Finally closes the connection on both the success path and the False return. The
            ' transaction is always finished before this point, by Commit or by Rollback.
            cnn.Close()
        End Try

        ' This line is reached only when no exception was caught, which means Commit has run.
        Return True
    End Function

End Class
