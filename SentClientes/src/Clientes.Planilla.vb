Imports System.Data.SqlClient

Partial Public Class Clientes

    ''' <summary>
    ''' The administrative staff (COMISIONADMINISTRATIVA) whose sheet is the given zone's: their
    ''' code, number and name.
    ''' </summary>
    Public Function DsRecorrerPlanillaAdministrativa(ByVal codZona As Long) As DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim da As New SqlDataAdapter("SELECT CODCOMISIONADMINISTRATIVA, RTRIM(NUMCOMISIONADMINISTRATIVA) AS NUMCOMISIONADMINISTRATIVA," &
                                         " RTRIM(DESCOMISIONADMINISTRATIVA) AS DESCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE ZONA = @ZONA" &
                                         " ORDER BY NUMCOMISIONADMINISTRATIVA", cnn)
            da.SelectCommand.Parameters.AddWithValue("@ZONA", codZona)
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' The company's unpaid invoice instalments (FACTURACOBRAR with a balance), one row each with
    ''' the customer, seller, invoice, balance in its currency and in guaraníes (by the sale's rate)
    ''' and due date. condiciones is the caller's "AND ..." filter on VE.NUMVENDEDOR / FECHAVCTO.
    ''' </summary>
    Public Function GetFacturasCobrar(ByVal codEmpresa As Long, ByVal condiciones As String) As DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim da As New SqlDataAdapter("SELECT C.CODCLIENTE AS codcliente, RTRIM(C.NUMCLIENTE) AS codigocliente," &
                                         " RTRIM(C.NOMBRE) + ' ' + RTRIM(C.APELLIDO) AS nroDocumento, RTRIM(VE.DESVENDEDOR) AS Vendedor," &
                                         " RTRIM(V.NUMVENTA) AS nroFactura, FC.CODNUMEROCUOTA AS Cuota, FC.SALDOCUOTA AS importe," &
                                         " FC.SALDOCUOTA * (CASE WHEN ISNULL(V.COTIZACION1, 0) = 0 THEN 1 ELSE V.COTIZACION1 END) AS IMPORTE_GUARANIES," &
                                         " RTRIM(M.DESMONEDA) AS moneda, FC.FECHAVCTO AS fechaVencimiento, FC.CODNUMEROCUOTA AS nrocuota" &
                                         " FROM FACTURACOBRAR FC INNER JOIN VENTAS V ON FC.CODVENTA = V.CODVENTA" &
                                         " INNER JOIN CLIENTES C ON V.CODCLIENTE = C.CODCLIENTE" &
                                         " LEFT JOIN VENDEDOR VE ON V.CODVENDEDOR = VE.CODVENDEDOR" &
                                         " LEFT JOIN MONEDA M ON V.CODMONEDA = M.CODMONEDA" &
                                         " WHERE FC.CODEMPRESA = @CODEMPRESA AND FC.SALDOCUOTA > 0 " & condiciones &
                                         " ORDER BY C.NUMCLIENTE, V.NUMVENTA, FC.CODNUMEROCUOTA", cnn)
            da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", codEmpresa)
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Finally
            cnn.Close()
        End Try
    End Function

End Class
