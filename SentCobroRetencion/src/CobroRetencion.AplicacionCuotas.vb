Imports System.Data.SqlClient

''' <summary>
''' What the collection screens read around a payment: the open instalments of a customer, the
''' instalments a payment paid, the payments with an unapplied balance (advances), and undoing
''' the applications of a payment.
''' </summary>
Partial Public Class CobroRetencion

    ''' <summary>
    ''' Open instalments (SALDOCUOTA above zero) of the customer's sales in the currency, oldest due
    ''' date first, as the table the screens fill and hand to Insertar/Modificar as facturaafecta:
    ''' nro_debito (CODVENTA), numventa, cuota, vencimiento (dd/mm/yyyy), saldo and apagar (0).
    ''' </summary>
    Public Function DsFacturasPendientes(ByVal codcliente As Long, ByVal codmoneda As Long, ByVal empcodigo As Long) As DataTable
        Return Leer("SELECT FC.CODVENTA AS nro_debito, RTRIM(V.NUMVENTA) AS numventa, FC.CODNUMEROCUOTA AS cuota, " &
                    "CONVERT(VARCHAR(10), FC.FECHAVCTO, 103) AS vencimiento, FC.SALDOCUOTA AS saldo, CAST(0 AS NUMERIC(18,2)) AS apagar " &
                    "FROM FACTURACOBRAR FC INNER JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA " &
                    "WHERE V.CODCLIENTE = @codcliente AND V.CODMONEDA = @codmoneda AND V.CODEMPRESA = @codempresa AND FC.SALDOCUOTA > 0 " &
                    "ORDER BY FC.FECHAVCTO, FC.CODVENTA, FC.CODNUMEROCUOTA",
                    "@codcliente", codcliente, "@codmoneda", codmoneda, "@codempresa", empcodigo)
    End Function

    ''' <summary>
    ''' Instalments paid by a payment (FACTURAAFECTADA): nro_debito, numventa, cuota, vencimiento
    ''' and apagar (the amount applied).
    ''' </summary>
    Public Function DsFacturasAfectadas(ByVal codcobranza As Long) As DataTable
        Return Leer("SELECT FA.CODVENTA AS nro_debito, RTRIM(V.NUMVENTA) AS numventa, FA.CODNUMEROCUOTA AS cuota, " &
                    "CONVERT(VARCHAR(10), FC.FECHAVCTO, 103) AS vencimiento, FC.SALDOCUOTA AS saldo, FA.IMPORTE AS apagar " &
                    "FROM FACTURAAFECTADA FA INNER JOIN VENTAS V ON V.CODVENTA = FA.CODVENTA " &
                    "INNER JOIN FACTURACOBRAR FC ON FC.CODVENTA = FA.CODVENTA AND FC.CODNUMEROCUOTA = FA.CODNUMEROCUOTA " &
                    "WHERE FA.CODCOBRANZA = @codcobranza ORDER BY FA.CODAFECTADA",
                    "@codcobranza", codcobranza)
    End Function

    ''' <summary>
    ''' Codes of the company's payments that still have a balance to apply (advances), in order.
    ''' </summary>
    Public Function DsRecorrerAnticipos(ByVal empcodigo As Long) As DataSet
        Dim ds As New DataSet
        ds.Tables.Add(Leer("SELECT CODCOBRANZA FROM COBRANZAS WHERE CODEMPRESA = @codempresa AND SALDOCOBRO > 0 ORDER BY CODCOBRANZA",
                           "@codempresa", empcodigo))
        ds.Tables(0).TableName = "Table"
        Return ds
    End Function

    ''' <summary>
    ''' Undoes the applications of a payment in one transaction: the instalments get back what it
    ''' paid, its FACTURAAFECTADA rows go, and its balance returns to the amount collected. With
    ''' eliminar the payment itself is deleted as well.
    ''' </summary>
    Public Function Desaplicar(ByVal codcobranza As Long, ByVal eliminar As Boolean) As Boolean
        cnn = New BD.ABD().Abrir()
        Dim cmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "CobranzasDesaplicar")
        cmd.Transaction = myTrans
        cmd.Parameters.AddWithValue("@codcobranza", codcobranza)
        Try
            cmd.CommandText = "UPDATE FACTURACOBRAR SET SALDOCUOTA = SALDOCUOTA + " &
                              "(SELECT SUM(FA.IMPORTE) FROM FACTURAAFECTADA FA WHERE FA.CODCOBRANZA = @codcobranza " &
                              "AND FA.CODVENTA = FACTURACOBRAR.CODVENTA AND FA.CODNUMEROCUOTA = FACTURACOBRAR.CODNUMEROCUOTA) " &
                              "WHERE EXISTS (SELECT 1 FROM FACTURAAFECTADA FA WHERE FA.CODCOBRANZA = @codcobranza " &
                              "AND FA.CODVENTA = FACTURACOBRAR.CODVENTA AND FA.CODNUMEROCUOTA = FACTURACOBRAR.CODNUMEROCUOTA)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM FACTURAAFECTADA WHERE CODCOBRANZA = @codcobranza"
            cmd.ExecuteNonQuery()
            If eliminar Then
                cmd.CommandText = "DELETE FROM COBRANZAS WHERE CODCOBRANZA = @codcobranza"
            Else
                cmd.CommandText = "UPDATE COBRANZAS SET SALDOCOBRO = IMPORTECOBRO WHERE CODCOBRANZA = @codcobranza"
            End If
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("CobranzasDesaplicar")
            Catch
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Private Function Leer(ByVal consulta As String, ByVal ParamArray parametros() As Object) As DataTable
        cnn = New BD.ABD().Abrir()
        da = New SqlDataAdapter(consulta, cnn)
        For i As Integer = 0 To parametros.Length - 2 Step 2
            da.SelectCommand.Parameters.AddWithValue(parametros(i), parametros(i + 1))
        Next
        Dim dt As New DataTable
        Try
            da.Fill(dt)
        Finally
            cnn.Close()
        End Try
        Return dt
    End Function

End Class
