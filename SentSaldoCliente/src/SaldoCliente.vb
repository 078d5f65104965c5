' Reads a client's outstanding balances for one company from SQL Server: open invoice installments
' and promissory notes with a balance above zero, each ordered by due date. Both functions open a
' connection through BD.ABD, run a parameterized query and return a still-open reader. The
' connection, command and reader live in shared class fields, so each call replaces the previous
' call's references.
Imports System.Data.SqlClient
Public Class SaldoCliente
    Dim sql As String
    Dim cmd As SqlCommand
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
    Private max As New Funcion.Funcion
    Private sentFuncion As New Funcion.Funcion
    Private sentFuncion2 As New Funcion.Cadenas
    Dim codA As Long
    Dim costo_promedio As Decimal
    Dim ds As DataSet
    Dim myTrans As SqlTransaction
    Private fecha As DateTime
    Private b As DateTime
    ''' <summary>
    ''' Returns installments from FACTURACOBRAR with SALDOCUOTA above zero, joined to their sale,
    ''' voucher type and currency. APAGAR starts at 0.00 and FACPAG is fixed at 1 with CODPAGARE 0,
    ''' which sets these rows apart from note rows.
    ''' </summary>
    Public Function SaldoFactura(ByVal codcliente As Long, ByVal EmpCodigo As Long) As SqlDataReader

        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "SELECT TC.NUMTIPOCOMPRO AS TIPO, V.CODVENTA, V.NUMVENTA AS NRO_DEBITO, " & _
              "FC.SALDOCUOTA AS SALDO,  FC.CODNUMEROCUOTA AS CUOTA, 0.00 AS APAGAR, V.FECHAVENTA AS EMISION, " & _
              "FC.FECHAVCTO AS VENCIMIENTO, V.CODCLIENTE AS CLIENTE, V.CODMONEDA, V.COTIZACION1, RTRIM(M.DESMONEDA) AS DESMONEDA, " & _
              "1 AS FACPAG, 0 AS CODPAGARE, 0 as COBMONEDA, 0 as COBFORCOBRO " & _
              "FROM TIPOCOMPROBANTE TC, VENTAS V, FACTURACOBRAR FC, MONEDA M WHERE FC.CODEMPRESA = @EmpCodigo" & _
              " AND FC.CODVENTA = V.CODVENTA AND FC.SALDOCUOTA > 0 AND V.CODCLIENTE = @codcliente AND TC.CODCOMPROBANTE = V.CODCOMPROBANTE AND V.CODMONEDA = M.CODMONEDA ORDER BY FC.FECHAVCTO"

        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.Parameters.AddWithValue("@codcliente", codcliente)
            ' The reader is returned open; closing it also closes cnn, so the caller must
            ' close the reader.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Joins notes through PAGAREFACTURA, so a note linked to two sales or installments yields two
    ''' rows. Each of those rows repeats the note's SALDOPAGARE.
    ''' </summary>
    Public Function SaldoPagare(ByVal codcliente As Long, ByVal EmpCodigo As Long) As SqlDataReader
        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""

        sql = "SELECT P.CODPAGARE, RTRIM(P.NUMPAGARE) AS NUMPAGARE, RTRIM(P.DESPAGARE) AS DESPAGARE, " & _
              "P.SALDOPAGARE AS SALDO, P.FECHAEMISION AS EMISION, P.FECHAVCTO AS VENCIMIENTO, " & _
              "P.CODCLIENTE AS CLIENTE, P.IMPORTE , V.CODMONEDA, V.COTIZACION1, RTRIM(M.DESMONEDA) AS DESMONEDA, " & _
              "PF.CODNUMEROCUOTA AS CUOTA " & _
              "FROM PAGARE P, PAGAREFACTURA PF, VENTAS V, MONEDA M WHERE P.CODEMPRESA = @EmpCodigo" & _
              " AND P.CODPAGARE = PF.CODPAGARE AND PF.CODVENTA = V.CODVENTA AND V.CODMONEDA = M.CODMONEDA AND P.SALDOPAGARE > 0 AND P.CODCLIENTE = @codcliente ORDER BY P.FECHAVCTO"
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.Parameters.AddWithValue("@codcliente", codcliente)
            ' As in SaldoFactura, the caller frees the connection by closing the returned reader.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Catch
            ' When the query fails, no reader exists to close the connection, so it is closed here
            ' before the exception is rethrown.
            cnn.Close()
            Throw
        Finally
        End Try
    End Function

End Class
