' Replaces one received cheque with the cheques listed in a DataTable, and reads the sales and
' receipt linked to cheque changes. ModificarCambioVariosCheques first reads the original cheque's
' reference codes and then, in one transaction, detaches that cheque and inserts one new row per
' table row. The sistema argument picks the table pair: 1 uses CAJACHEQUESRECIBIDOS and any other
' value uses CHEQUERECIBIDO. ValorCodigo turns blank or "NULL" text into database nulls for those
' inserts. The two query functions clear, fill and return the same shared dtDetalle, so a later
' call empties the table an earlier call returned.
Imports System.Data.SqlClient

Partial Public Class CambioEstadoChequeRecibido2018

    ''' <summary>
    ''' Returns True only after the commit and False after any failure, which is shown in a message
    ''' box. The values passed in for fecha, fechavcto, codestado and codLibrador are replaced from
    ''' each row's columns before the insert uses them.
    ''' </summary>
    Public Function ModificarCambioVariosCheques(ByVal numChequeRef As String, ByVal codBancoRef As Long, ByVal codestado As Long,
                             ByVal codusuario As Long, ByVal confestado As String, ByVal codSucursal As Long,
                             ByVal codempresa As Long, ByVal sistema As Int32, ByVal fecha As String,
                             ByVal fechavcto As String, ByVal librador As String, ByVal codLibrador As String,
                             ByVal dtcambiocheque As DataTable) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        If Val(codLibrador) = 0 Then
            codLibrador = "NULL"
        End If
        Dim i As Integer
        Dim codFormaCobroRef, codCobranzaRef As String
        Dim codIngresoRef As String
        Try
            sql2 = ""
            ' With sistema 1 the original's payment-form and entry codes are read; with any other
            ' value its collection code is read. Only the codes that match the chosen table are
            ' filled, and the others stay Nothing.
            If sistema = 1 Then
                sql2 = " SELECT 
 CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODINGRESO 
 FROM CAJACHEQUESRECIBIDOS CR
 WHERE CR.NUMCHEQUE = @NUMCHEQUEREF " &
" AND CR.CODBANCO = " & codBancoRef & " AND CR.CODEMPRESA = '" & codempresa & "' "
                cmd = New SqlCommand(sql2, cnn)
                ' If() turns a Nothing cheque number into an empty string so the parameter always
                ' gets a value.
                cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
                dar = cmd.ExecuteReader
                ' When several cheques share this number and bank within the company, the last row read
                ' wins. When none match, the reference codes stay Nothing and are later inserted
                ' as NULL.
                While dar.Read
                    codIngresoRef = dar!CODINGRESO
                    codFormaCobroRef = dar!CODFORMACOBRO
                End While
            Else
                sql2 = " SELECT 
 CR.CODCOBRANZA AS CODCOBRANZA 
 FROM CHEQUERECIBIDO CR
 WHERE CR.NUMCHEQUE = @NUMCHEQUEREF " &
" AND CR.CODBANCO = " & codBancoRef & " AND CR.CODEMPRESA = '" & codempresa & "' "
                cmd = New SqlCommand(sql2, cnn)
                cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
                dar = cmd.ExecuteReader
                While dar.Read
                    codCobranzaRef = dar!CODCOBRANZA
                End While
            End If
        Catch ex As Exception
            ' A failure in the lookup closes the connection and returns False before anything is
            ' written.
            MsgBox(ex.ToString)
            cnn.Close()
            Return False
        Finally
            ' The reader is closed before the same connection runs the UPDATE. Without multiple
            ' active result sets, an open reader would block that command.
            If dar IsNot Nothing Then dar.Close()
        End Try

        Dim numEstado, numLibrador As String
        Dim codMoneda, numMoneda, codBanco, numBanco, numCheque, desBanco, desLibrador, importe, cotizacion1, cotizacion2 As String
        Dim tran As SqlTransaction = Nothing
        Try
            sql = ""
            If sistema = 1 Then
                ' The original cheque is detached from its entry or receipt and set to state 2.
                ' As in the lookup above, this match also requires the bank.
                sql = " UPDATE CAJACHEQUESRECIBIDOS 
 SET CODINGRESO = NULL, CODESTADO = 2 
 WHERE NUMCHEQUE = @NUMCHEQUEREF AND CODBANCO = " & codBancoRef & " 
 AND CODEMPRESA = " & codempresa & " "
            Else
                sql = " UPDATE CHEQUERECIBIDO 
 SET CODCOBRANZA = NULL, CODESTADO = 2 
 WHERE NUMCHEQUE = @NUMCHEQUEREF AND CODBANCO = " & codBancoRef & " 
 AND CODEMPRESA = " & codempresa & " "
            End If
            ' The detach UPDATE and every insert share this transaction, so they are all kept or
            ' all dropped together.
            tran = cnn.BeginTransaction()
            cmd = New SqlCommand(sql, cnn, tran)
            cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
            cmd.ExecuteNonQuery()
            ' With an empty table only the detach runs, and it is still committed.
            For i = 0 To dtcambiocheque.Rows.Count - 1
                codBanco = dtcambiocheque.Rows(i).Item("CodBanco")
                numBanco = dtcambiocheque.Rows(i).Item("NumBanco")
                desBanco = dtcambiocheque.Rows(i).Item("DesBanco")
                numCheque = dtcambiocheque.Rows(i).Item("NumCheque")
                codMoneda = dtcambiocheque.Rows(i).Item("CodMoneda")
                numMoneda = dtcambiocheque.Rows(i).Item("NumMoneda")
                fecha = dtcambiocheque.Rows(i).Item("FechaIngreso")
                fechavcto = dtcambiocheque.Rows(i).Item("FechaVcto")
                importe = dtcambiocheque.Rows(i).Item("Importe")
                ' Amounts arrive as text with '.' for thousands and ',' for decimals. For example,
                ' "1.234,56" loses its dots to give "1234,56", and the comma then becomes a point
                ' to give "1234.56".
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                codestado = dtcambiocheque.Rows(i).Item("CodEstado")
                numEstado = dtcambiocheque.Rows(i).Item("NumEstado")
                codLibrador = dtcambiocheque.Rows(i).Item("CodLibrador")
                numLibrador = dtcambiocheque.Rows(i).Item("NumLibrador")
                desLibrador = dtcambiocheque.Rows(i).Item("DesLibrador")
                cotizacion1 = dtcambiocheque.Rows(i).Item("Cotizacion1")
                ' Both rates go through the same two replacements as the amount. For example,
                ' "4.100,5" becomes "4100.5".
                cotizacion1 = cotizacion1.Replace(".", "")
                cotizacion1 = cotizacion1.Replace(",", ".")
                cotizacion2 = dtcambiocheque.Rows(i).Item("Cotizacion2")
                cotizacion2 = cotizacion2.Replace(".", "")
                cotizacion2 = cotizacion2.Replace(",", ".")
                sql = ""
                ' The new row copies the original's payment-form and entry codes and leaves
                ' NUMCAJA null. CONFIRMADO gets the state code as text, @FECHA fills FECGRA, and
                ' FECHA_INGRESO is taken from the server clock.
                If sistema = 1 Then 'CAJAPRINCIPAL
                    sql = " INSERT INTO CAJACHEQUESRECIBIDOS (CODFORMACOBRO, CODINGRESO, CODBANCO, NUMCHEQUE, CODMONEDA, 
 CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, 
 IMPORTE, COTIZACION1, COTIZACION2 ,FECGRA, LIBRADOR, 
 NUMCAJA, CONFIRMADO, CODLIBRADOR, CODBANCO_REF, NUMCHEQUE_REF, FECHA_INGRESO) 
 VALUES (@CODFORMACOBRO, @CODINGRESO, @CODBANCO, @NUMCHEQUE, @CODMONEDA, 
 " & codSucursal & ", " & codestado & ", " & codusuario & ", " & codempresa & ", @FECHAVCTO, 
 @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHA, @LIBRADOR, 
 NULL, '" & codestado & "', @CODLIBRADOR, " & codBancoRef & ", @NUMCHEQUEREF, GETDATE()) "
                Else 'RECIBO
                    ' This branch copies the original's collection code and stores @CODMONEDA in
                    ' both currency columns. CODFORCOBRO and NUMCAJA are written as the fixed
                    ' values 2 and 4. In both branches the original's bank and number go into the
                    ' _REF columns.
                    sql = " INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODMONEDA, CODSUCURSAL, CODBANCO, CODCOBRANZA, 
 COB_CODMONEDA, CODFORCOBRO, CODESTADO, CODUSUARIO, CODEMPRESA, 
 FECHAVCTO, IMPORTE, COTIZACION1, COTIZACION2, FECGRA, 
 LIBRADOR, NUMCAJA, CONFIRMADO, CODLIBRADOR, NUMCHEQUE_REF, CODBANCO_REF, FECHA_INGRESO) 
 VALUES (@NUMCHEQUE, @CODMONEDA, " & codSucursal & ", @CODBANCO, @CODCOBRANZA, 
 @CODMONEDA, 2, " & codestado & ", " & codusuario & ", " & codempresa & ", 
 @FECHAVCTO, @IMPORTE, @COTIZACION1, @COTIZACION2, @FECHA, 
 @LIBRADOR, 4, '" & codestado & "', @CODLIBRADOR, @NUMCHEQUEREF, " & codBancoRef & ", GETDATE())"
                End If

                ' One parameter set is built for both insert texts; each statement refers only to
                ' the names it contains.
                cmd = New SqlCommand(sql, cnn, tran)
                cmd.Parameters.AddWithValue("@NUMCHEQUE", numCheque)
                cmd.Parameters.AddWithValue("@FECHAVCTO", fechavcto)
                cmd.Parameters.AddWithValue("@IMPORTE", importe)
                cmd.Parameters.AddWithValue("@COTIZACION1", cotizacion1)
                cmd.Parameters.AddWithValue("@COTIZACION2", cotizacion2)
                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@LIBRADOR", desLibrador)
                cmd.Parameters.AddWithValue("@NUMCHEQUEREF", If(numChequeRef, ""))
                ' A reference code that the lookup never filled is Nothing and is stored as
                ' DBNull. Grid codes that are blank or read "NULL" are stored the same way.
                cmd.Parameters.AddWithValue("@CODFORMACOBRO", ValorCodigo(codFormaCobroRef))
                cmd.Parameters.AddWithValue("@CODINGRESO", ValorCodigo(codIngresoRef))
                cmd.Parameters.AddWithValue("@CODCOBRANZA", ValorCodigo(codCobranzaRef))
                cmd.Parameters.AddWithValue("@CODBANCO", ValorCodigo(codBanco))
                cmd.Parameters.AddWithValue("@CODMONEDA", ValorCodigo(codMoneda))
                cmd.Parameters.AddWithValue("@CODLIBRADOR", ValorCodigo(codLibrador))
                cmd.ExecuteNonQuery()
            Next
            ' The commit is reached only after every row has been inserted.
            tran.Commit()
        Catch ex As Exception
            ' Errors are shown in a message box, the changes are rolled back and the function
            ' returns False.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            MsgBox(ex.ToString)
            Return False
        Finally
            ' The connection is closed here on both success and failure.
            cnn.Close()
        End Try
        Return True
    End Function
    Function dtVentasAfectadas(ByVal codcambio As String) As DataTable
        cnn = New SqlConnection
        cnn = ser.Abrir
        ' Clearing the shared table also empties any table an earlier call returned, because both
        ' are the same object.
        dtDetalle.Rows.Clear()
        Dim codigosCambio() As String = If(codcambio, "").Split(","c)
        Dim nombresCambio(codigosCambio.Length - 1) As String
        For n As Integer = 0 To codigosCambio.Length - 1
            nombresCambio(n) = "@CODCAMBIO" & n
        Next
        sql = ""
        sql = "
SELECT CODVENTA
FROM CAMBIOCHEQUE CC
INNER JOIN CAMBIOCHEQUEFACTURAAFECTADA CCF ON CC.CODCAMBIO=CCF.CODCAMBIO
INNER JOIN COBRANZAS C ON CC.CODCOBRANZA=C.CODCOBRANZA
WHERE C.CODCOMPROBANTE=97 AND CC.CODCAMBIO in (" & String.Join(", ", nombresCambio) & ") 
GROUP BY CODVENTA"

        Try
            da = New SqlDataAdapter(sql, cnn)
            For n As Integer = 0 To codigosCambio.Length - 1
                ' Trim removes the spaces left after the commas, so "5, 7" matches the codes 5 and
                ' 7.
                da.SelectCommand.Parameters.AddWithValue(nombresCambio(n), codigosCambio(n).Trim())
            Next
            da.Fill(dtDetalle)
        Catch ex As Exception
            ' On error the message is shown and the cleared, possibly partly filled table is still
            ' returned.
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return dtDetalle
    End Function

    ''' <summary>
    ''' Returns at most one row of receipt data for the change record whose cheque matches the bank,
    ''' number and company. FECHACOBRO comes back as dd/mm/yyyy text (style 103). The ISNULL
    ''' subqueries give '' when no voucher type is found. The left join keeps receipts without a
    ''' collector, whose collector columns are then null.
    ''' </summary>
    Function dtDatosReciboOrigen(ByVal numcheque As String, ByVal codbanco As Long, ByVal codempresa As Long) As DataTable
        cnn = New SqlConnection
        cnn = ser.Abrir
        dtDetalle.Rows.Clear()
        sql = ""
        sql = " SELECT TOP 1
ISNULL((SELECT RTRIM(TC.NUMTIPOCOMPRO) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS NUMTIPOCOMPRO, 
ISNULL((SELECT RTRIM(TC.DESCOMPROBANTE) FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = C.CODCOMPROBANTE),'') AS DESCOMPROBANTE, 
CC.CODCOBRANZA, Convert(VARCHAR(10), C.FECHACOBRO, 103)FECHACOBRO,
RTrim(C.NUMCOMPROBANTE)NUMCOMPROBANTE, RTRIM(CB.NUMCOBRADOR) As NUMCOBRADOR, RTRIM(CB.DESCOBRADOR) As DESCOBRADOR
From CAMBIOCHEQUE CC
INNER Join CHEQUERECIBIDO CR ON CC.CODBANCO=CR.CODBANCO And CC.NUMCHEQUE=CR.NUMCHEQUE
INNER Join COBRANZAS C ON C.CODCOBRANZA = CC.CODCOBRANZA 
Left OUTER JOIN CLIENTES CL ON C.CODCLIENTE = CL.CODCLIENTE 
Left OUTER JOIN COBRADOR CB ON C.CODCOBRADOR = CB.CODCOBRADOR 
WHERE CR.CODEMPRESA = " & codempresa &
"
And CR.CODBANCO = " & codbanco & " 
And CR.NUMCHEQUE = @NUMCHEQUE  "

        Try
            da = New SqlDataAdapter(sql, cnn)
            ' The cheque number is passed as a parameter, and Nothing becomes an empty string.
            da.SelectCommand.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
            da.Fill(dtDetalle)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return dtDetalle
    End Function

    ''' <summary>
    ''' Returns DBNull for Nothing, whitespace or any casing of "NULL", and otherwise returns the
    ''' text unchanged. For example, " null " becomes DBNull, while "12" stays "12".
    ''' </summary>
    Private Function ValorCodigo(ByVal valor As String) As Object
        If String.IsNullOrWhiteSpace(valor) OrElse String.Equals(valor.Trim(), "NULL", StringComparison.OrdinalIgnoreCase) Then
            Return DBNull.Value
        End If
        Return valor
    End Function
End Class
