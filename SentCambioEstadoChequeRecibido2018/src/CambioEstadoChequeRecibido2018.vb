' Updates and reads received cheques, choosing the table by the sistema argument: 1 targets
' CAJACHEQUESRECIBIDOS and any other value targets CHEQUERECIBIDO. Every method gets its
' connection from ser.Abrir, stores it in the shared cnn field and closes it in a Finally block,
' so no connection outlives a call. The fields cnn, cmd, sql, da and ds are overwritten on every
' call, so one instance must not run two calls at the same time. Modificar2018 rewrites a cheque's
' state and data in a transaction and copies number, due date and drawer changes to two detail
' tables. Modificar changes only state and user, and the Ds methods return one cheque's joined
' description or all cheque keys of a company.
Imports BD
Imports System.Data
Imports System.Data.SqlClient
Imports Funcion

Partial Public Class CambioEstadoChequeRecibido2018

#Region "ATRIBUTOS"
    ''' <summary>
    ''' Holds the SQL text of the current call only; every method resets it before building its
    ''' statement.
    ''' </summary>
    Dim sql As String
    Dim sql2 As String
    Dim sql3 As String
    ''' <summary>
    ''' Every method calls ser.Abrir and then uses the result without calling Open, and
    ''' Modificar2018 calls BeginTransaction on it, so Abrir must return a connection that is
    ''' already open.
    ''' </summary>
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion

    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim ds2 As SqlDataReader
    Dim dr As SqlDataReader
    Dim dar As SqlDataReader
    Dim da As SqlDataAdapter
    ''' <summary>
    ''' Shared connection field; each call replaces it, and the Finally block of that same call
    ''' closes it.
    ''' </summary>
    Dim cnn As SqlConnection
    Dim sentFuncion As New Funcion.Funcion
    Dim dtDetalle As New DataTable

#End Region

    Function Modificar2018(ByVal numcheque As String, ByVal codbanco As Long, ByVal codestado As Long, ByVal codusuario As Long, ByVal confestado As Long, ByVal codempresa As Long, ByVal sistema As Integer,
                           ByVal fecha As String, ByVal numchequemod As String, ByVal fechavcto As String, ByVal librador As String, ByVal codLibrador As String, Optional comisionable As Integer = 0) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir

        ' Val reads the leading digits, so "", "abc" and "0" all become the marker "NULL", which
        ' becomes DBNull below; "15" stays as it is and is sent as the string "15".
        If Val(codLibrador) = 0 Then codLibrador = "NULL"

        Dim tran As SqlTransaction = Nothing
        Try
            sql = ""
            ' sistema = 1 writes CAJACHEQUESRECIBIDOS; the Else branch writes CHEQUERECIBIDO with
            ' the same column set.
            If sistema = 1 Then
                ' Only states 2 and 3 write CONFIRMADO from confestado; for any other state
                ' confestado is ignored and CONFIRMADO keeps its stored value.
                If codestado = 2 Or codestado = 3 Then
                    ' State 2 also forces NUMCAJA to 4, which state 3 does not do; otherwise the
                    ' two statements are identical.
                    If codestado = 2 Then
                        sql = " UPDATE CAJACHEQUESRECIBIDOS SET CODESTADO = " & codestado & ", 
 CONFIRMADO = " & confestado & ", CODUSUARIO = " & codusuario & ",  
 FECHAVCTO = @FECHAVCTO, NUMCHEQUE = @NUMCHEQUEMOD, 
 LIBRADOR = @LIBRADOR, CODLIBRADOR = @CODLIBRADOR, 
 COMISIONABLE = " & comisionable & ",NUMCAJA=4, 
 FECGRA = GETDATE() WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
                    Else
                        sql = " UPDATE CAJACHEQUESRECIBIDOS SET CODESTADO = " & codestado & ", 
 CONFIRMADO = " & confestado & ", CODUSUARIO = " & codusuario & ",  
 FECHAVCTO = @FECHAVCTO, NUMCHEQUE = @NUMCHEQUEMOD, 
 LIBRADOR = @LIBRADOR, CODLIBRADOR = @CODLIBRADOR, 
 COMISIONABLE = " & comisionable & ", 
 FECGRA = GETDATE() WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
                    End If
                Else
                    sql = " UPDATE CAJACHEQUESRECIBIDOS SET CODESTADO = " & codestado & ", 
 CODUSUARIO = " & codusuario & ", 
 FECHAVCTO = @FECHAVCTO, NUMCHEQUE = @NUMCHEQUEMOD, 
 LIBRADOR = @LIBRADOR, CODLIBRADOR = @CODLIBRADOR, 
 COMISIONABLE = " & comisionable & ", 
 FECGRA = GETDATE() WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
                End If
            Else
                ' Mirrors the branch above for CHEQUERECIBIDO: CONFIRMADO is written only for
                ' states 2 and 3, and NUMCAJA=4 only for state 2.
                If codestado = 2 Or codestado = 3 Then
                    If codestado = 2 Then
                        sql = " UPDATE CHEQUERECIBIDO SET CODESTADO = " & codestado & ", 
 CONFIRMADO = " & confestado & ", CODUSUARIO = " & codusuario & ", 
 FECHAVCTO = @FECHAVCTO, NUMCHEQUE = @NUMCHEQUEMOD, 
 LIBRADOR = @LIBRADOR, CODLIBRADOR = @CODLIBRADOR, 
 COMISIONABLE = " & comisionable & ", NUMCAJA=4,
 FECGRA = GETDATE() WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
                    Else
                        sql = " UPDATE CHEQUERECIBIDO SET CODESTADO = " & codestado & ", 
 CONFIRMADO = " & confestado & ", CODUSUARIO = " & codusuario & ", 
 FECHAVCTO = @FECHAVCTO, NUMCHEQUE = @NUMCHEQUEMOD, 
 LIBRADOR = @LIBRADOR, CODLIBRADOR = @CODLIBRADOR, 
 COMISIONABLE = " & comisionable & ", 
 FECGRA = GETDATE()WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
                    End If
                Else
                    sql = " UPDATE CHEQUERECIBIDO SET CODESTADO = " & codestado & " , 
 CODUSUARIO = " & codusuario & ", 
 FECHAVCTO = @FECHAVCTO, NUMCHEQUE = @NUMCHEQUEMOD, 
 LIBRADOR = @LIBRADOR, CODLIBRADOR = @CODLIBRADOR, 
 COMISIONABLE = " & comisionable & ", 
 FECGRA = GETDATE() WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
                End If
            End If
            ' The transaction starts only after the SQL text is built; if BeginTransaction itself
            ' throws, tran stays Nothing and the Catch skips the rollback.
            tran = cnn.BeginTransaction()
            cmd = New SqlCommand(sql, cnn, tran)
            ' If(x, "") turns Nothing into an empty string, so these columns receive '' rather
            ' than SQL NULL; only CODLIBRADOR can become NULL.
            cmd.Parameters.AddWithValue("@FECHAVCTO", If(fechavcto, ""))
            cmd.Parameters.AddWithValue("@NUMCHEQUEMOD", If(numchequemod, ""))
            cmd.Parameters.AddWithValue("@LIBRADOR", If(librador, ""))
            ' CObj gives both branches of If a common Object type so the call compiles; the "NULL"
            ' marker from the earlier Val check maps to DBNull.Value.
            cmd.Parameters.AddWithValue("@CODLIBRADOR", If(codLibrador = "NULL", DBNull.Value, CObj(codLibrador)))
            ' Matches on the old cheque number; the WHERE also filters by CODBANCO and CODEMPRESA,
            ' so only that company's cheque from that bank is touched.
            cmd.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
            ' The affected row count is not checked, so a cheque that matches no row still lets
            ' the method go on and return True.
            cmd.ExecuteNonQuery()

            sql = ""
            ' This runs as a second command in the same transaction. If it fails, the cheque
            ' row update above is rolled back and the function returns False.
            sql = " UPDATE TRANSFERENCIACHEQUEDETALLE 
 SET FECHAVCTO = @FECHAVCTO,NUMCHEQUE = @NUMCHEQUEMOD , 
 LIBRADOR = @LIBRADOR 
 WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & "   "
            ' Both statements go to the server as a single batch. Detail rows are found only by
            ' cheque number and bank, without a company filter, so matching rows of any company
            ' are rewritten.
            sql = sql & " UPDATE CONFIRMARCHEQUEDETALLE 
 SET FECHAVCTO = @FECHAVCTO , NUMCHEQUE = @NUMCHEQUEMOD , 
 LIBRADOR = @LIBRADOR 
 WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " "

            ' Parameters belong to one SqlCommand, so the new command needs them added again;
            ' @CODLIBRADOR is left out because the detail statements do not use it.
            cmd = New SqlCommand(sql, cnn, tran)
            cmd.Parameters.AddWithValue("@FECHAVCTO", If(fechavcto, ""))
            cmd.Parameters.AddWithValue("@NUMCHEQUEMOD", If(numchequemod, ""))
            cmd.Parameters.AddWithValue("@LIBRADOR", If(librador, ""))
            cmd.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
            cmd.ExecuteNonQuery()
            ' The commit runs only after both commands have succeeded, so the cheque row and its
            ' detail rows change together or not at all.
            tran.Commit()

        Catch
            ' The nested Try swallows a failing rollback, for example on a broken connection, so
            ' the method still returns False instead of throwing.
            If tran IsNot Nothing Then
                Try
                    tran.Rollback()
                Catch
                End Try
            End If
            Return False
        Finally
            ' Runs on both the True and the False path, including after the Return False in the
            ' Catch.
            cnn.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Updates only CODESTADO, CODUSUARIO and FECGRA in a single statement without a transaction.
    ''' It returns False on any exception and True otherwise, even when no row matched the cheque
    ''' number, bank and company.
    ''' </summary>
    Function Modificar(ByVal numcheque As String, ByVal codbanco As Long, ByVal codestado As Long, ByVal codusuario As Long, ByVal codempresa As Long, ByVal sistema As Integer,
                       ByVal fecha As String) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir

        Try
            sql = ""
            If sistema = 1 Then
                sql = " UPDATE CAJACHEQUESRECIBIDOS 
 SET CODESTADO = " & codestado & ", CODUSUARIO = " & codusuario & ", 
 FECGRA = GETDATE() 
 WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
            Else
                sql = " UPDATE CHEQUERECIBIDO 
 SET CODESTADO = " & codestado & " , CODUSUARIO = " & codusuario & ", 
 FECGRA = GETDATE() 
 WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " 
 AND CODEMPRESA = " & codempresa
            End If
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Function DsRecorrerCodigo(ByVal codempresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        ' Always reads CHEQUERECIBIDO whatever system the caller uses, and returns every number
        ' and bank pair for the company, or an empty table when there are none.
        sql = "SELECT NUMCHEQUE, CODBANCO FROM CHEQUERECIBIDO WHERE CODEMPRESA = " & codempresa & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            ' There is no Catch here, so query errors reach the caller, unlike in the update
            ' methods; the connection is still closed.
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns a DataSet holding the description of one cheque. The two branches do not produce the
    ''' same columns: only sistema = 1 returns COTIZACION1, COTIZACION2, CODMONEDA and a CODCOBRANZA
    ''' taken from CODINGRESO, and only the other branch returns CODCOMPROBANTE and a real
    ''' FECHACOBRO, so callers must check which columns exist.
    ''' </summary>
    Function DsRecorrerDescripcion(ByVal numcheque As String, ByVal codbanco As Long, ByVal codempresa As Long, sistema As Integer) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        If sistema = 1 Then
            ' The joins through CAJAFACTURASCOBRADAS and VENTAS can yield several rows when one
            ' income paid several invoices. GROUP BY collapses them into one row per bank and
            ' number, and MAX picks the largest value in each column. For example, an income
            ' covering two invoices yields two joined rows, and NUMCOMPROBANTE shows the larger
            ' NUMVENTA string. Style 103 formats dates as dd/mm/yyyy.
            sql = " SELECT 
 CR.CODBANCO, MAX(RTRIM(B.NUMBANCO)) AS NUMBANCO, MAX(RTRIM(B.DESBANCO)) AS DESBANCO, 
 MAX(RTRIM(CL.NUMCLIENTE)) AS NUMCLIENTE, MAX(CL.CODCLIENTE) AS CODCLIENTE, MAX((RTRIM(CL.NOMBRE) +' '+ RTRIM(CL.APELLIDO))) AS CLIENTE, 
 MAX(RTRIM(CR.NUMCHEQUE)) AS NUMCHEQUE, 
 MAX(ISNULL(CR.NUMCAJA,0)) AS NUMCAJA, 
 MAX(ISNULL(RTRIM(CA.NUMEROCAJA),0)) AS NUMEROCAJA, 
 MAX(CR.IMPORTE) AS IMPORTE, 
 MAX(ISNULL(CR.COTIZACION1,1)) AS COTIZACION1, MAX(ISNULL(CR.COTIZACION2,1)) AS COTIZACION2, 
 MAX(RTRIM(M.NUMMONEDA)) AS NUMMONEDA, MAX(RTRIM(M.DESMONEDA)) AS DESMONEDA,MAX(CR.CODMONEDA)CODMONEDA, 
 --CONVERT(VARCHAR(10), C.FECINGRESO, 103) AS FECHAINGRESO, 
 MAX(CONVERT(VARCHAR(10), ISNULL(CR.FECHA_INGRESO, C.FECINGRESO), 103)) AS FECHAINGRESO, 
 MAX(CONVERT(VARCHAR(10), CR.FECHAVCTO, 103)) AS FECHAVENCIMIENTO, 
 MAX(CONVERT(VARCHAR(10), CR.FECGRA, 103)) AS FECHAPROCESO, 
 MAX(CR.CODESTADO) AS CODESTADO, MAX(RTRIM(E.NUMESTADO)) AS NUMESTADO, MAX(RTRIM(E.DESESTADO)) AS DESESTADO, 
 MAX(RTRIM(CR.LIBRADOR)) AS LIBRADOR, 
 MAX(C.CODINGRESO) AS CODCOBRANZA, --Es CodIngreso 
 MAX(ISNULL(CR.CODLIBRADOR, 0)) AS CODLIBRADOR, 
 MAX(ISNULL(LB.NUMLIBRADOR,''))AS NUMLIBRADOR, 
 MAX(ISNULL(RTRIM(LB.DESLIBRADOR),CR.LIBRADOR))AS DESLIBRADOR, 
 '' AS FECHACOBRO,MAX(ISNULL(RTRIM(TC.NUMTIPOCOMPRO),''))AS NUMTIPOCOMPRO, 
 MAX(ISNULL(RTRIM(TC.DESCOMPROBANTE),''))AS DESCOMPROBANTE, 
 MAX(RTRIM(V.NUMVENTA)) AS NUMCOMPROBANTE, 
 '' AS NUMCOBRADOR, '' AS DESCOBRADOR, 
 MAX(ISNULL(CR.COMISIONABLE,0)) AS COMISIONABLE,MAX(ISNULL(CR.CODCAMBIO_REF,0))CODCAMBIO_REF 
 FROM CAJACHEQUESRECIBIDOS CR 
 INNER JOIN BANCO B ON CR.CODBANCO = B.CODBANCO 
 INNER JOIN MONEDA M ON CR.CODMONEDA = M.CODMONEDA 
 INNER JOIN ESTADOCHEQUE E ON CR.CODESTADO = E.CODESTADO 
 LEFT OUTER JOIN LIBRADOR LB  ON LB.CODLIBRADOR = CR.CODLIBRADOR
 LEFT OUTER JOIN CAJA CA ON CA.NUMCAJA = CR.NUMCAJA
 LEFT OUTER JOIN CAJAINGRESOS C ON CR.CODINGRESO = C.CODINGRESO 
 LEFT OUTER JOIN CAJAFACTURASCOBRADAS CF ON CR.CODINGRESO = CF.CODINGRESO 
 LEFT OUTER JOIN VENTAS V ON CF.CODVENTA = V.CODVENTA 
 LEFT OUTER JOIN TIPOCOMPROBANTE TC ON  TC.CODCOMPROBANTE = V.CODCOMPROBANTE 
 LEFT OUTER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE 
 WHERE CR.CODEMPRESA = " & codempresa & " 
 AND CR.CODBANCO = " & codbanco & " 
 AND CR.NUMCHEQUE = @NUMCHEQUE GROUP BY CR.CODBANCO,CR.NUMCHEQUE"
        Else
            ' There is no grouping here: COBRANZAS joins by CODCOBRANZA, and the lookups are
            ' scalar subqueries. FECHAINGRESO falls back to FECHACOBRO when FECHA_INGRESO is NULL,
            ' and NUMEROCAJA becomes 0 when the cheque has no box.
            sql = " SELECT 
 B.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, 
 RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, CL.CODCLIENTE AS CODCLIENTE, (RTRIM(CL.NOMBRE) +' '+ RTRIM(CL.APELLIDO)) AS CLIENTE, 
 RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, 
 ISNULL(CR.NUMCAJA,0) AS NUMCAJA, 
 ISNULL((SELECT RTRIM(CA.NUMEROCAJA) FROM CAJA CA WHERE CA.NUMCAJA = CR.NUMCAJA),0) AS NUMEROCAJA, 
 CR.IMPORTE AS IMPORTE, 
 RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, 
 --CONVERT(VARCHAR(10), C.FECHACOBRO, 103) AS FECHAINGRESO, 
 CONVERT(VARCHAR(10), ISNULL(CR.FECHA_INGRESO, C.FECHACOBRO), 103) AS FECHAINGRESO, 
 CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, 
 CONVERT(VARCHAR(10), CR.FECGRA, 103) AS FECHAPROCESO, 
 CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, 
 RTRIM(CR.LIBRADOR) AS LIBRADOR, 
 ISNULL((SELECT RTRIM(TC.NUMTIPOCOMPRO) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS NUMTIPOCOMPRO, 
 ISNULL((SELECT RTRIM(TC.DESCOMPROBANTE) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS DESCOMPROBANTE, 
 ISNULL(CR.CODLIBRADOR, 0) AS CODLIBRADOR, 
 ISNULL((SELECT RTRIM(LB.NUMLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS NUMLIBRADOR, 
 ISNULL((SELECT RTRIM(LB.DESLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS DESLIBRADOR, 
 CONVERT(VARCHAR(10),C.FECHACOBRO,103) AS FECHACOBRO, 
 RTRIM(C.NUMCOMPROBANTE) AS NUMCOMPROBANTE, 
 RTRIM(C.CODCOMPROBANTE) AS CODCOMPROBANTE, 
 RTRIM(CB.NUMCOBRADOR) AS NUMCOBRADOR, RTRIM(CB.DESCOBRADOR) AS DESCOBRADOR, 
 ISNULL(CR.COMISIONABLE,0) AS COMISIONABLE,(ISNULL(CR.CODCAMBIO_REF,0))CODCAMBIO_REF 
 FROM CHEQUERECIBIDO CR 
 INNER JOIN BANCO B ON CR.CODBANCO = B.CODBANCO 
 INNER JOIN MONEDA M ON CR.CODMONEDA = M.CODMONEDA 
 INNER JOIN ESTADOCHEQUE E ON CR.CODESTADO = E.CODESTADO 
 LEFT OUTER JOIN COBRANZAS C ON CR.CODCOBRANZA = C.CODCOBRANZA 
 LEFT OUTER JOIN CLIENTES CL ON C.CODCLIENTE = CL.CODCLIENTE 
 LEFT OUTER JOIN COBRADOR CB ON C.CODCOBRADOR = CB.CODCOBRADOR 
 --LEFT OUTER JOIN CHEQUESREEMPLAZADOS CRS ON CR.NUMCHEQUE = CRS.NUMCHEQUE 
 WHERE CR.CODEMPRESA = " & codempresa & " 
 AND CR.CODBANCO = " & codbanco & " 
 AND CR.NUMCHEQUE = @NUMCHEQUE 
 --AND C.CODFORCOBRO = 2 "
        End If

        ' Only the cheque number is parameterized; company and bank are already concatenated into
        ' the text as numbers.
        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Builds the same kind of description as DsRecorrerDescripcion but without GROUP BY, so for
    ''' sistema = 1 a cheque whose income paid several invoices returns one row per invoice.
    ''' COTIZACION1 and COTIZACION2 are returned raw for sistema = 1 and may be NULL, while the
    ''' other branch defaults them to 1.
    ''' </summary>
    Function DsRecorrerDescripcionChequesCambiar(ByVal numcheque As String, ByVal codbanco As Long, ByVal codempresa As Long, sistema As Integer) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        If sistema = 1 Then
            sql = " SELECT 
 B.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, 
 RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, CL.CODCLIENTE AS CODCLIENTE, (RTRIM(CL.NOMBRE) +' '+ RTRIM(CL.APELLIDO)) AS CLIENTE, 
 RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, 
 ISNULL(CR.NUMCAJA,0) AS NUMCAJA, 
 ISNULL((SELECT RTRIM(CA.NUMEROCAJA) FROM CAJA CA WHERE CA.NUMCAJA = CR.NUMCAJA),0) AS NUMEROCAJA, 
 CR.IMPORTE AS IMPORTE, 
 CR.COTIZACION1 AS COTIZACION1, CR.COTIZACION2 AS COTIZACION2, 
 RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, 
 --CONVERT(VARCHAR(10), C.FECINGRESO, 103) AS FECHAINGRESO, 
 CONVERT(VARCHAR(10), ISNULL(CR.FECHA_INGRESO, C.FECINGRESO), 103) AS FECHAINGRESO, 
 CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, 
 CONVERT(VARCHAR(10), CR.FECGRA, 103) AS FECHAPROCESO, 
 CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, 
 RTRIM(CR.LIBRADOR) AS LIBRADOR, 
 ISNULL((SELECT RTRIM(TC.NUMTIPOCOMPRO) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = V.CODCOMPROBANTE),'') AS NUMTIPOCOMPRO, 
 ISNULL((SELECT RTRIM(TC.DESCOMPROBANTE) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = V.CODCOMPROBANTE),'') AS DESCOMPROBANTE, 
 C.CODINGRESO AS CODCOBRANZA, --Es un ingreso 
 ISNULL(CR.CODLIBRADOR, 0) AS CODLIBRADOR, 
 ISNULL((SELECT RTRIM(LB.NUMLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS NUMLIBRADOR, 
 ISNULL((SELECT RTRIM(LB.DESLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS DESLIBRADOR, 
 RTRIM(V.NUMVENTA) AS NUMCOMPROBANTE, 
 '' AS NUMCOBRADOR, '' AS DESCOBRADOR, 
 ISNULL(CR.COMISIONABLE,0) AS COMISIONABLE 
 FROM CAJACHEQUESRECIBIDOS CR 
 INNER JOIN BANCO B ON CR.CODBANCO = B.CODBANCO 
 INNER JOIN MONEDA M ON CR.CODMONEDA = M.CODMONEDA 
 INNER JOIN ESTADOCHEQUE E ON CR.CODESTADO = E.CODESTADO 
 LEFT OUTER JOIN CAJAINGRESOS C ON CR.CODINGRESO = C.CODINGRESO 
 LEFT OUTER JOIN CAJAFACTURASCOBRADAS CF ON CR.CODINGRESO = CF.CODINGRESO 
 LEFT OUTER JOIN VENTAS V ON CF.CODVENTA = V.CODVENTA 
 LEFT OUTER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE 
 WHERE CR.CODEMPRESA = " & codempresa & " 
 AND CR.CODBANCO = " & codbanco & " 
 AND CR.NUMCHEQUE = @NUMCHEQUE "
        Else
            ' The filter C.CODFORCOBRO = 2 applies to a left-joined table, so a cheque with no
            ' matching COBRANZAS row has a NULL there and is dropped, which makes the join act
            ' like an inner join.
            sql = " SELECT 
 B.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, 
 RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, CL.CODCLIENTE AS CODCLIENTE, (RTRIM(CL.NOMBRE) +' '+ RTRIM(CL.APELLIDO)) AS CLIENTE, 
 RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, 
 ISNULL(CR.NUMCAJA,0) AS NUMCAJA, 
 ISNULL((SELECT RTRIM(CA.NUMEROCAJA) FROM CAJA CA WHERE CA.NUMCAJA = CR.NUMCAJA),0) AS NUMEROCAJA, 
 CR.IMPORTE AS IMPORTE, 
 ISNULL(CR.COTIZACION1,1) AS COTIZACION1, ISNULL(CR.COTIZACION2,1) AS COTIZACION2, 
 RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, 
 --CONVERT(VARCHAR(10), C.FECHACOBRO, 103) AS FECHAINGRESO, 
 CONVERT(VARCHAR(10), ISNULL(CR.FECHA_INGRESO, C.FECHACOBRO), 103) AS FECHAINGRESO, 
 CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, 
 CONVERT(VARCHAR(10), CR.FECGRA, 103) AS FECHAPROCESO, 
 CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, 
 RTRIM(CR.LIBRADOR) AS LIBRADOR, 
 ISNULL((SELECT RTRIM(TC.NUMTIPOCOMPRO) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS NUMTIPOCOMPRO, 
 ISNULL((SELECT RTRIM(TC.DESCOMPROBANTE) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS DESCOMPROBANTE, 
 C.CODCOBRANZA AS CODCOBRANZA, 
 ISNULL(CR.CODLIBRADOR, 0) AS CODLIBRADOR, 
 ISNULL((SELECT RTRIM(LB.NUMLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS NUMLIBRADOR, 
 ISNULL((SELECT RTRIM(LB.DESLIBRADOR) FROM LIBRADOR LB WHERE LB.CODLIBRADOR = CR.CODLIBRADOR),'') AS DESLIBRADOR, 
 RTRIM(C.NUMCOMPROBANTE) AS NUMCOMPROBANTE, 
 RTRIM(CB.NUMCOBRADOR) AS NUMCOBRADOR, RTRIM(CB.DESCOBRADOR) AS DESCOBRADOR, 
 ISNULL(CR.COMISIONABLE,0) AS COMISIONABLE 
 FROM CHEQUERECIBIDO CR 
 INNER JOIN BANCO B ON CR.CODBANCO = B.CODBANCO 
 INNER JOIN MONEDA M ON CR.CODMONEDA = M.CODMONEDA 
 INNER JOIN ESTADOCHEQUE E ON CR.CODESTADO = E.CODESTADO 
 LEFT OUTER JOIN COBRANZAS C ON CR.CODCOBRANZA = C.CODCOBRANZA 
 LEFT OUTER JOIN CLIENTES CL ON C.CODCLIENTE = CL.CODCLIENTE 
 LEFT OUTER JOIN COBRADOR CB ON C.CODCOBRADOR = CB.CODCOBRADOR 
 WHERE CR.CODEMPRESA = " & codempresa & " 
 AND CR.CODBANCO = " & codbanco & " 
 AND CR.NUMCHEQUE = @NUMCHEQUE 
 AND C.CODFORCOBRO = 2 "
        End If

        ' Fill adds one table to a new DataSet, which is empty when the cheque does not match; the
        ' connection is closed even if Fill throws.
        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

End Class
