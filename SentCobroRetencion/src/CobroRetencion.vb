' Records, edits and removes collection entries in a SQL Server database, together with the
' invoice instalments each collection pays off. Insertar and Modificar both follow the same steps:
' open a connection through BD.ABD, start a named ReadCommitted transaction, write the header row,
' then loop over the rows of the given table to add payment lines and lower instalment balances.
' They commit at the end, and on any exception they roll back and report failure. Each method
' reassigns the class-level connection, transaction, SQL text and timestamp fields when it starts,
' so none of these values carry over from one call to the next. The two DsRecorrer methods are
' read-only lookups that fill and return a DataSet.
Imports BD
Partial Public Class CobroRetencion
    ''' <summary>
    ''' Supplies Maximo, whose result plus one becomes the next CODCOBRANZA or CODAFECTADA key.
    ''' </summary>
    Dim sentfuncion As New Funcion.Funcion
    Dim sql As String
    Dim cmd As SqlClient.SqlCommand
    Dim ds As DataSet
    Dim dr As SqlClient.SqlDataReader
    Dim da As SqlClient.SqlDataAdapter
    Dim cnn As SqlClient.SqlConnection
    Dim myTrans As SqlClient.SqlTransaction
    Dim strFecha As String
    Dim fecha As DateTime
    Dim b As DateTime

    ''' <summary>
    ''' Returns the new CODCOBRANZA when the transaction commits and 0 when it fails. facturaafecta
    ''' must have the columns cuota, nro_debito and apagar.
    ''' </summary>
    Public Function Insertar(ByVal numcomprobante As String, ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codsucursal As Integer, ByVal codmoneda As Integer, ByVal codcomprobante As Integer, ByVal codcobrador As Integer, ByVal codcliente As Integer, ByVal codforcobro As Integer, ByVal tipcobro As String, ByVal importecobro As Integer, ByVal saldocobro As Integer, ByVal totaldescuento As Integer, ByVal cotizacion1 As Integer, ByVal cotizacion2 As Integer, ByVal fechacobro As String, ByVal facturaafecta As DataTable) As Integer
        Dim codigo As Long
        Dim codigoafecta As Long
        cnn = New SqlClient.SqlConnection
        ' INSTANCIAMOS LA CLASE SqlConnection DE LA
        '' LIBRERIA System.Data.SqlClient
        Dim clasebd As New BD.ABD
        cnn = clasebd.Abrir()    '' LLAMAMOS AL METODO Abrir DE LA CLASE ABD
        '' LA CUAL LA TIENE EN LA LIBRERIA BD Y ME LA RETORNA
        '' A MI VARIABLE cnn
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        ' The timestamp is taken once and converted with the current culture, so the header row
        ' and every payment line get the same FECGRA text.
        b = Now
        strFecha = CType(b, String)
        ' The name given here is the one Rollback uses below, so every statement in this call is
        ' undone as a single unit.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "CobranzasInsertar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        ' The key is the largest existing value plus one. If Maximo returns -1, the sum is 0 and
        ' the key becomes 1.
        codigo = sentfuncion.Maximo("CODCOBRANZA", "COBRANZAS") + 1
        If codigo = 0 Then
            codigo = 1
        End If
        ' Payment-line keys begin one above the current maximum and then go up by one for each row
        ' that is written.
        codigoafecta = sentfuncion.Maximo("CODAFECTADA", "FACTURAAFECTADA") + 1
        If codigoafecta = 0 Then
            codigoafecta = 1
        End If
        Try
            sql = ""
            sql = "INSERT INTO COBRANZAS(CODCOBRANZA, NUMCOMPROBANTE, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODMONEDA, CODCOMPROBANTE, CODCOBRADOR, CODCLIENTE, CODFORCOBRO, TIPCOBRO, IMPORTECOBRO, SALDOCOBRO, TOTALDESCUENTO, COTIZACION1, COTIZACION2, FECHACOBRO, FECGRA)  VALUES ('" & codigo & "', @numcomprobante, '" & usugra & "','" & codempresa & "', '" & codsucursal & "','" & codmoneda & "','" & codcomprobante & " ','" & codcobrador & "', '" & codcliente & "','" & codforcobro & "',@tipcobro,'" & importecobro & "', '" & saldocobro & "','" & totaldescuento & "','" & cotizacion1 & "','" & cotizacion2 & "', @fechacobro,'" & strFecha & " ' )"
            cmd.CommandText = sql
            ' If() turns a Nothing argument into an empty string, so the parameter always has a
            ' value.
            cmd.Parameters.AddWithValue("@numcomprobante", If(numcomprobante, ""))
            cmd.Parameters.AddWithValue("@tipcobro", If(tipcobro, ""))
            cmd.Parameters.AddWithValue("@fechacobro", If(fechacobro, ""))
            cmd.ExecuteNonQuery()
            ' The same command object is reused for every statement, so parameters are cleared
            ' after each run and each statement carries only its own.
            cmd.Parameters.Clear()
            Dim i As Integer
            ' The loop runs from 1 to Count and reads index i-1, so it covers every row once and
            ' does nothing for an empty table.
            For i = 1 To facturaafecta.Rows.Count
                ' Rows whose apagar is zero or less are skipped and use up no key. For example, if
                ' the maximum is 41 and the apagar values are 5, 0 and 7, the lines written get
                ' keys 42 and 43.
                If facturaafecta.Rows(i - 1).Item("apagar") > 0 Then
                    sql = ""
                    sql = "INSERT INTO FACTURAAFECTADA(CODAFECTADA, CODUSUARIO, CODEMPRESA, CODCOBRANZA, CODNUMEROCUOTA, CODVENTA, IMPORTE, FECGRA)  VALUES (" & codigoafecta & "," & usugra & "," & codempresa & "," & codigo & ", @cuota, @nro_debito, @apagar,'" & strFecha & " ' )"
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@cuota", facturaafecta.Rows(i - 1).Item("cuota"))
                    cmd.Parameters.AddWithValue("@nro_debito", facturaafecta.Rows(i - 1).Item("nro_debito"))
                    cmd.Parameters.AddWithValue("@apagar", facturaafecta.Rows(i - 1).Item("apagar"))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    sql = ""
                    ' Lowers the pending balance of the instalment identified by sale (nro_debito)
                    ' and instalment number (cuota) by the amount applied to it.
                    sql = "UPDATE FACTURACOBRAR SET SALDOCUOTA= SALDOCUOTA-@apagar WHERE CODVENTA=@nro_debito  AND CODNUMEROCUOTA=@cuota"
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@apagar", facturaafecta.Rows(i - 1).Item("apagar"))
                    cmd.Parameters.AddWithValue("@nro_debito", facturaafecta.Rows(i - 1).Item("nro_debito"))
                    cmd.Parameters.AddWithValue("@cuota", facturaafecta.Rows(i - 1).Item("cuota"))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    codigoafecta = codigoafecta + 1
                End If
            Next i
            ' Nothing is permanent until this commit, so an error on any row undoes the header and
            ' every earlier line.
            myTrans.Commit()
            Return codigo
        Catch ex As System.Exception
            Dim sqlExc As SqlClient.SqlException
            Try
                myTrans.Rollback("CobranzasInsertar")
            Catch sqlExc
                If Not myTrans.Connection Is Nothing Then
                    Return 0
                End If
            End Try
            '' Ya has hecho el rollback asi que estamos fuera
            Return 0
        Finally
            ' The Finally block also runs after the Return statements in Try and Catch, so the
            ' connection is closed on every path.
            cnn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Deletes only the COBRANZAS row whose key matches the trimmed argument. This method does not
    ''' touch FACTURAAFECTADA rows or instalment balances. It returns True after the commit and
    ''' False on any exception.
    ''' </summary>
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = New SqlClient.SqlConnection
        ' INSTANCIAMOS LA CLASE SqlConnection DE LA
        '' LIBRERIA System.Data.SqlClient
        Dim clasebd As New BD.ABD
        cnn = clasebd.Abrir()    '' LLAMAMOS AL METODO Abrir DE LA CLASE ABD
        '' LA CUAL LA TIENE EN LA LIBRERIA BD Y ME LA RETORNA
        '' A MI VARIABLE cnn
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        b = Now
        strFecha = CType(b, String)
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "CobranzasEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            sql = "DELETE FROM COBRANZAS WHERE CODCOBRANZA = @codcobranza"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@codcobranza", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As System.Exception
            Dim sqlExc As SqlClient.SqlException
            Try
                myTrans.Rollback("CobranzasEliminar")
            Catch sqlExc
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            '' Ya has hecho el rollback asi que estamos fuera
            Return False
        Finally
            cnn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns True on commit and False on failure. The UPDATE changes the user, company,
    ''' collector, payment form, type, balance, discount, both rates and FECGRA. NUMCOMPROBANTE,
    ''' branch, currency, voucher type, client, amount and FECHACOBRO are received but not written.
    ''' </summary>
    Public Function Modificar(ByVal codcobranza As Integer, ByVal numcomprobante As String, ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codsucursal As Integer, ByVal codmoneda As Integer, ByVal codcomprobante As Integer, ByVal codcobrador As Integer, ByVal codcliente As Integer, ByVal codforcobro As Integer, ByVal tipcobro As String, ByVal importecobro As Integer, ByVal saldocobro As Integer, ByVal totaldescuento As Integer, ByVal cotizacion1 As Integer, ByVal cotizacion2 As Integer, ByVal fechacobro As String, ByVal facturaafecta As DataTable) As Boolean
        Dim codigoafecta As Long
        cnn = New SqlClient.SqlConnection
        ' INSTANCIAMOS LA CLASE SqlConnection DE LA
        '' LIBRERIA System.Data.SqlClient
        Dim clasebd As New BD.ABD
        cnn = clasebd.Abrir()    '' LLAMAMOS AL METODO Abrir DE LA CLASE ABD
        '' LA CUAL LA TIENE EN LA LIBRERIA BD Y ME LA RETORNA
        '' A MI VARIABLE cnn
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        b = Now
        strFecha = CType(b, String)
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "CobranzasModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        ' Keys for the new payment lines are allocated the same way as in Insertar.
        codigoafecta = sentfuncion.Maximo("CODAFECTADA", "FACTURAAFECTADA") + 1
        If codigoafecta = 0 Then
            codigoafecta = 1
        End If
        Try
            sql = ""
            sql = "UPDATE COBRANZAS SET CODUSUARIO='" & usugra & "', CODEMPRESA='" & codempresa & "', CODCOBRADOR = " & codcobrador & " , CODFORCOBRO = " & codforcobro & ", TIPCOBRO = @tipcobro, SALDOCOBRO = '" & saldocobro & " ', TOTALDESCUENTO = '" & totaldescuento & " ', COTIZACION1 = '" & cotizacion1 & " ', COTIZACION2 = '" & cotizacion2 & " ', FECGRA = '" & strFecha & "' WHERE CODCOBRANZA='" & codcobranza & "'"
            cmd.CommandText = sql
            ' Concatenation turns a Nothing tipcobro into a single space, so the parameter is
            ' never null.
            cmd.Parameters.AddWithValue("@tipcobro", tipcobro & " ")
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Dim i As Integer
            ' Each row with a positive apagar adds a new payment line under the existing
            ' codcobranza and lowers the instalment balance again. Lines written by earlier calls
            ' are left as they are.
            For i = 1 To facturaafecta.Rows.Count
                If facturaafecta.Rows(i - 1).Item("apagar") > 0 Then
                    sql = ""
                    sql = "INSERT INTO FACTURAAFECTADA(CODAFECTADA, CODUSUARIO, CODEMPRESA, CODCOBRANZA, CODNUMEROCUOTA, CODVENTA, IMPORTE, FECGRA)  VALUES (" & codigoafecta & "," & usugra & "," & codempresa & "," & codcobranza & ", @cuota, @nro_debito, @apagar,'" & strFecha & " ' )"
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@cuota", facturaafecta.Rows(i - 1).Item("cuota"))
                    cmd.Parameters.AddWithValue("@nro_debito", facturaafecta.Rows(i - 1).Item("nro_debito"))
                    cmd.Parameters.AddWithValue("@apagar", facturaafecta.Rows(i - 1).Item("apagar"))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    sql = ""
                    sql = "UPDATE FACTURACOBRAR SET SALDOCUOTA= SALDOCUOTA-@apagar WHERE CODVENTA=@nro_debito  AND CODNUMEROCUOTA=@cuota"
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@apagar", facturaafecta.Rows(i - 1).Item("apagar"))
                    cmd.Parameters.AddWithValue("@nro_debito", facturaafecta.Rows(i - 1).Item("nro_debito"))
                    cmd.Parameters.AddWithValue("@cuota", facturaafecta.Rows(i - 1).Item("cuota"))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    codigoafecta = codigoafecta + 1
                End If
            Next i
            myTrans.Commit()
            Return True
        Catch ex As System.Exception
            Dim sqlExc As SqlClient.SqlException
            Try
                myTrans.Rollback("CobranzasModificar")
            Catch sqlExc
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            '' Ya has hecho el rollback asi que estamos fuera
            Return False
        Finally
            cnn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Returns one table with the CODCOBRANZA of every collection for the company. No ORDER BY is
    ''' given, so the row order is whatever the server returns.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal empcodigo As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        ' INSTANCIAMOS LA CLASE SqlConnection DE LA
        '' LIBRERIA System.Data.SqlClient
        Dim clasebd As New BD.ABD
        cnn = clasebd.Abrir()    '' LLAMAMOS AL METODO Abrir DE LA CLASE ABD
        '' LA CUAL LA TIENE EN LA LIBRERIA BD Y ME LA RETORNA
        '' A MI VARIABLE cnn
        '' INSTANCIAMOS LA CLASE SqlDataAdapter DE LA
        '' LIBRERIA System.Data.SqlClient
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "SELECT CODCOBRANZA FROM COBRANZAS WHERE CODEMPRESA = " & empcodigo & ""
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet()
        ' The connection is already open when Fill runs, so Fill leaves it open and the Close that
        ' follows is needed.
        da.Fill(ds)
        cnn.Close()
        Return (ds)  '' RETORNA EL RESULTADO DE LA CONSULTA EN UN DataSet
    End Function
    ''' <summary>
    ''' Returns one table with at most one collection's details, with branch, currency, voucher
    ''' type, collector, client and payment form descriptions filled in from their lookup tables.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal empcodigo As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        ' INSTANCIAMOS LA CLASE SqlConnection DE LA
        '' LIBRERIA System.Data.SqlClient
        Dim clasebd As New BD.ABD
        cnn = clasebd.Abrir()    '' LLAMAMOS AL METODO Abrir DE LA CLASE ABD
        '' LA CUAL LA TIENE EN LA LIBRERIA BD Y ME LA RETORNA
        '' A MI VARIABLE cnn
        '' INSTANCIAMOS LA CLASE SqlDataAdapter DE LA
        '' LIBRERIA System.Data.SqlClient
        da = New SqlClient.SqlDataAdapter
        ' The joins are written as equality conditions in the WHERE clause. A collection with no
        ' match in any one of the six lookup tables therefore returns no rows. NOMBRES is the
        ' trimmed surname and given name, joined by a space.
        da = New SqlClient.SqlDataAdapter("SELECT CO.CODCOBRANZA, CO.NUMCOMPROBANTE, CO.IMPORTECOBRO, CO.TOTALDESCUENTO, CO.FECHACOBRO, CO.CODSUCURSAL, S.NUMSUCURSAL, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, CO.CODMONEDA, M.NUMMONEDA,  RTRIM(M.DESMONEDA) AS DESMONEDA, CO.CODCOMPROBANTE, T.NUMTIPOCOMPRO, RTRIM(T.DESCOMPROBANTE) AS DESCOMPROBANTE, CO.CODCOBRADOR, COB.NUMCOBRADOR, RTRIM(COB.DESCOBRADOR) AS DESCOBRADOR, CO.CODCLIENTE, CL.NUMCLIENTE, RTRIM(CL.APELLIDO)+' '+RTRIM(CL.NOMBRE) AS NOMBRES, CO.CODFORCOBRO, TFC.NUMFORCOBRO, RTRIM(TFC.DESFORCOBRO) AS DESFORCOBRO, CO.CODUSUARIO, CO.CODEMPRESA, CO.SALDOCOBRO, CO.FECGRA, CO.TIPCOBRO, CO.COTIZACION1, CO.COTIZACION2 FROM COBRANZAS CO, SUCURSAL S, MONEDA M, TIPOCOMPROBANTE T, CLIENTES CL, COBRADOR COB, TIPOFORMACOBRO TFC  WHERE CO.CODCOBRANZA = " & codigo_de_busqueda & " AND CO.CODEMPRESA = " & empcodigo & " AND CO.CODCLIENTE = CL.CODCLIENTE AND CO.CODMONEDA = M.CODMONEDA  AND CO.CODSUCURSAL = S.CODSUCURSAL AND CO.CODCOMPROBANTE = T.CODCOMPROBANTE AND CO.CODCOBRADOR = COB.CODCOBRADOR  AND CO.CODFORCOBRO = TFC.CODFORCOBRO", cnn)
        ds = New DataSet()
        da.Fill(ds)
        ' The connection is closed for the same reason as in DsRecorrerCodigo. The DataSet still
        ' holds its data after the close.
        cnn.Close()
        Return (ds)  '' RETORNA EL RESULTADO DE LA CONSULTA EN UN DataSet
    End Function
End Class
