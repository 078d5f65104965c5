Partial Public Class Pagare
    'The instalments of the given sales as Ventas_Debitos_Cuotas gives them (each with its sale's
    'number, date, rates, currency and balance in the main currency), the sales' codes and the
    'company going in as parameters.
    Public Function Ventas_Debitos_Cuotas(ByVal CodVentas As IEnumerable(Of Long), ByVal CodigoEmpresa As Integer) As DataSet
        Dim conexion As SqlClient.SqlConnection = ser.Abrir()
        Try
            Dim comando As New SqlClient.SqlCommand("", conexion)
            Dim lista As String = ""
            For Each codigo As Long In CodVentas
                lista &= If(lista = "", "", ", ") & "@V" & comando.Parameters.Count
                comando.Parameters.AddWithValue("@V" & comando.Parameters.Count, codigo)
            Next
            comando.Parameters.AddWithValue("@EMPRE", CodigoEmpresa)
            comando.CommandText = "SELECT FC.CODVENTA, FC.CODNUMEROCUOTA, FC.IMPORTECUOTA, FC.SALDOCUOTA, FC.FECHAVCTO, ISNULL(V.NUMVENTA, 0) AS NUMVENTA, ISNULL(V.FECHAVENTA, '') AS FECHAMOV," &
                " ISNULL(V.COTIZACION1, 1) AS COTIZACION1, ISNULL(V.COTIZACION2, 1) AS COTIZACION2, ISNULL(V.CODMONEDA, 0) AS CODMONEDA, ISNULL(V.COTIZACION1 * FC.SALDOCUOTA, 1) AS SALDOMONEDAPRINCIPAL" &
                " FROM FACTURACOBRAR FC LEFT JOIN VENTAS V ON V.CODVENTA = FC.CODVENTA AND V.CODEMPRESA = @EMPRE" &
                " WHERE FC.CODEMPRESA = @EMPRE AND FC.CODVENTA IN (" & lista & ") ORDER BY FC.CODVENTA"
            Dim datos As New DataSet
            Call New SqlClient.SqlDataAdapter(comando).Fill(datos)
            Return datos
        Finally
            conexion.Close()
        End Try
    End Function
End Class
