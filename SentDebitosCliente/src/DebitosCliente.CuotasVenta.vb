Imports System.Data.SqlClient

''' <summary>
''' Instalments of a sale: reading them for the debit screens and replacing them by a new number
''' of monthly instalments (ProcesoCuotasVenta).
''' </summary>
Partial Public Class DebitosCliente

    ''' <summary>
    ''' The instalments of a sale in order, with the due date as dd/mm/yyyy text: columns cuota,
    ''' vencimiento, importe and saldo, the shape Insertar and Modificar take as detcobranza.
    ''' </summary>
    Public Function DsRecorrerCuotas(ByVal codigo_venta As Long) As DataTable
        cnn = ser.Abrir
        da = New SqlDataAdapter("SELECT CODNUMEROCUOTA AS cuota, CONVERT(VARCHAR(10), FECHAVCTO, 103) AS vencimiento, " &
                                "IMPORTECUOTA AS importe, SALDOCUOTA AS saldo FROM FACTURACOBRAR " &
                                "WHERE CODVENTA = @codventa ORDER BY CODNUMEROCUOTA", cnn)
        da.SelectCommand.Parameters.AddWithValue("@codventa", codigo_venta)
        Dim dt As New DataTable("COBRANZA")
        Try
            da.Fill(dt)
        Finally
            cnn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Replaces the instalments of a sale by cantidad_cuotas monthly instalments from
    ''' primer_vencimiento. Each one is importe_cuota (as the screen shows it, "1.250,50") and the
    ''' last one takes what is left of total (TxtMonedaBase text, "3751,50"), rounded to decimales.
    ''' Nothing changes and False comes back when an instalment in cuotas already has a payment
    ''' (its saldo below its importe), when there is no instalment to write, or on a database
    ''' error. The other arguments describe the sale as the screen shows it and are not stored.
    ''' </summary>
    Public Function VentasModalidad(ByVal codventa As Long, ByVal codigo_sucursal As Long, ByVal detalle As DataTable,
                                    ByVal cuotas As DataTable, ByVal codigo_comprobante As Long, ByVal codigo_empresa As Long,
                                    ByVal numero_venta As String, ByVal codigo_moneda As Long, ByVal cotizacion1 As String,
                                    ByVal cotizacion2 As String, ByVal fecha_venta As String, ByVal codigo_cliente As Long,
                                    ByVal total As String, ByVal codigo_usuario As Long, ByVal generado As Integer,
                                    ByVal cantidad_cuotas As Integer, ByVal primer_vencimiento As String,
                                    ByVal importe_cuota As String, ByVal decimales As Integer) As Boolean

        If cantidad_cuotas < 1 Then Return False
        For Each fila As DataRow In cuotas.Rows
            If CDec(fila("saldo")) < CDec(fila("importe")) Then Return False
        Next

        Dim importeTotal As Decimal = Math.Round(Decimal.Parse(total, Globalization.NumberStyles.Number, formato), decimales, MidpointRounding.AwayFromZero)
        Dim importe As Decimal = Math.Round(Decimal.Parse(importe_cuota, Globalization.NumberStyles.Number, formato), decimales, MidpointRounding.AwayFromZero)
        Dim vencimiento As Date = Date.ParseExact(primer_vencimiento, "dd/MM/yyyy", formato)

        cnn = ser.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.Serializable, "VentasModalidad")
        cmd.Transaction = myTrans
        Try
            cmd.CommandText = "DELETE FROM FACTURACOBRAR WHERE CODVENTA = @codventa"
            cmd.Parameters.AddWithValue("@codventa", codventa)
            cmd.ExecuteNonQuery()

            Dim resto As Decimal = importeTotal
            For i As Integer = 1 To cantidad_cuotas
                Dim importeCuota As Decimal = If(i = cantidad_cuotas, resto, importe)
                resto -= importeCuota
                cmd.CommandText = "INSERT INTO FACTURACOBRAR(CODVENTA, CODNUMEROCUOTA, CODUSUARIO, CODEMPRESA, FECHAVCTO, IMPORTECUOTA, SALDOCUOTA, FECGRA) " &
                                  "VALUES (@codventa, @cuota, @codusuario, @codempresa, @vencimiento, @importe, @importe, GETDATE())"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@codventa", codventa)
                cmd.Parameters.AddWithValue("@cuota", i)
                cmd.Parameters.AddWithValue("@codusuario", codigo_usuario)
                cmd.Parameters.AddWithValue("@codempresa", codigo_empresa)
                cmd.Parameters.AddWithValue("@vencimiento", vencimiento.AddMonths(i - 1))
                cmd.Parameters.AddWithValue("@importe", importeCuota)
                cmd.ExecuteNonQuery()
            Next

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("VentasModalidad")
            Catch
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

End Class
