Imports BD.ABD
Public Class Pagare
    'Object
    Private sql As String
    Private ser As New BD.ABD()
    Private sentFuncion As New Funcion.Funcion
    Private cmd As System.Data.SqlClient.SqlCommand
    Private cmd2 As System.Data.SqlClient.SqlCommand
    Private ds As System.Data.DataSet
    Private dr As System.Data.SqlClient.SqlDataReader
    Private da As System.Data.SqlClient.SqlDataAdapter
    Private dt As DataTable
    Private cnn As System.Data.SqlClient.SqlConnection
    Private cnn2 As System.Data.SqlClient.SqlConnection
    Private myTrans As System.Data.SqlClient.SqlTransaction
    Private max As New Funcion.Funcion
    'Insertar datos
    Public Function Insertar(ByVal CodComprobante As Long, ByVal CodCliente As Long, ByVal FechaPagare As String, ByVal CodMoneda As Long, ByVal Cotizacion1 As String, ByVal Cotizacion2 As String, _
                            ByVal ImportePagare As String, ByVal FechaVencimiento As String, ByVal DescripcionPagare As String, ByVal detFactura As DataTable, ByVal detCuotaPagare As DataTable, ByVal detCodeudor As DataTable, _
                            ByVal detFacturaAfectada As DataTable, ByVal CodUsuario As Long, ByVal CodEmpresa As Long, ByVal CodSucursal As Long, ByVal cotizacionParaCalcular As Decimal, _
                            ByVal canDecimalPagare As Integer, ByVal codigoIp As String, ByVal TipoPagare As Long, ByVal candecimalespagare As Integer, ByVal generar As Boolean, ByVal numeroIngresado As Integer) As Long
        'cabecera
        Dim cantidadDecimales As Integer
        Dim CodigoFactura As Long
        Dim NumeroPagare As String
        Dim CodigoPagare As Long
        Dim CodigoMoneda As Long
        Dim Cotizacion As Decimal
        Dim CotizacionMonedaFactura As Decimal
        Dim registroEncontrado As Integer
        Dim TotalImporte As Integer
        Dim cantidadNumero As Integer
        Dim codigo As Long
        Dim y As Integer
        Dim saldoCalculoCuota As Decimal
        Dim saldoCalculoPrincipal As Decimal
        Dim parametrosCodigoCuota As Long
        Dim z As Integer
        Dim cantidadDecimalDescontar As Integer
        Dim importeTotalCuota As Decimal
        Dim saldoPromocional As Decimal
        Dim importeCuota As String
        Dim importe As Decimal
        Dim saldoPagareAfectado As Decimal
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        Dim cmd As System.Data.SqlClient.SqlCommand = cnn.CreateCommand()
        Dim tr As System.Data.SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GeneraPagare")
        'Assign cmd.Connection and cmd.Transaction to connection and
        'transaction you want to use respectively
        cmd.Connection = cnn
        cmd.Transaction = tr
        Try
            'variable donde almacenamos los datos del pre-recibo
            'insertar para traer el mayor numero
            registroEncontrado = 0
            TotalImporte = 0
            sql = ""
            sql = "SELECT MAX(CODOPERACION)AS MAXCODOPERACION FROM PAGARE"
            Try
                cmd.CommandText = sql
                dr = cmd.ExecuteReader()
                dr.Read()
                CodigoFactura = CLng(dr("MAXCODOPERACION") + 1)
            Catch ex As Exception
            Finally
                dr.Close()
                If CodigoFactura = 0 Then
                    CodigoFactura = 1
                End If
            End Try
            If detCuotaPagare.Rows.Count > 0 Then
                cantidadNumero = 0
                For y = 0 To detCuotaPagare.Rows.Count - 1
                    importeCuota = detCuotaPagare.Rows(y).Item("importe")
                    importeCuota = importeCuota.Replace(".", "")
                    importeCuota = importeCuota.Replace(",", ".")
                    If cantidadNumero = 0 Then
                        sql = ""
                        sql = "SELECT MAX(NUMPAGARE)AS MAXNUMPAGARE, MAX(CODPAGARE) AS MAXCODPAGARE FROM PAGARE"
                        Try
                            cmd.CommandText = sql
                            dr = cmd.ExecuteReader()
                            dr.Read()
                            CodigoPagare = CLng(Val(dr("MAXCODPAGARE").ToString()) + 1)
                            If generar Then
                                NumeroPagare = dr("MAXNUMPAGARE") + 1
                            Else
                                NumeroPagare = numeroIngresado & "/" & y + 1
                            End If
                        Catch ex As Exception
                        Finally
                            dr.Close()
                            If NumeroPagare = "" Then
                                NumeroPagare = "1"
                            End If
                            If CodigoPagare = 0 Then
                                CodigoPagare = 1
                            End If
                        End Try
                    End If
                    If cantidadNumero = 0 Then
                        If TipoPagare = 0 Then
                            sql = ""
                            sql = "INSERT INTO PAGARE(CODPAGARE, CODOPERACION, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOMPROBANTE, NUMPAGARE, DESPAGARE, FECHAEMISION, FECHAVCTO, IMPORTE, SALDOPAGARE, FECGRA, CODMONEDA, COTIZACION1, COTIZACION2) " & _
                            "VALUES(" & CodigoPagare & ", " & CodigoFactura & ", " & CodUsuario & ", " & CodEmpresa & ",  " & CodSucursal & ",  " & CodCliente & ", " & CodComprobante & ", '" & NumeroPagare & "', @DESPAGARE , @FECHAEMISION, @FECHAVCTO, @IMPORTE, @IMPORTE, GETDATE(), " & CodMoneda & ", @COTIZACION1, @COTIZACION2)"
                            cmd.CommandText = sql
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@DESPAGARE", If(DescripcionPagare, ""))
                            cmd.Parameters.AddWithValue("@FECHAEMISION", If(FechaPagare, ""))
                            cmd.Parameters.AddWithValue("@FECHAVCTO", If(FechaVencimiento, ""))
                            cmd.Parameters.AddWithValue("@IMPORTE", If(ImportePagare, ""))
                            cmd.Parameters.AddWithValue("@COTIZACION1", If(Cotizacion1, ""))
                            cmd.Parameters.AddWithValue("@COTIZACION2", If(Cotizacion2, ""))
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                        Else
                            sql = ""
                            sql = "INSERT INTO PAGARE(CODPAGARE, CODOPERACION, NUMPAGARE, CODCLIENTE, CODCOMPROBANTE, FECHAEMISION, FECHAVCTO, IMPORTE, SALDOPAGARE, DESPAGARE, CODUSUARIO, CODEMPRESA, CODSUCURSAL, CODMONEDA, COTIZACION1, COTIZACION2, FECGRA) " & _
                            "VALUES(" & CodigoPagare & ", " & CodigoFactura & ", '" & NumeroPagare & "', " & CodCliente & ", " & CodComprobante & ", @FECHAEMISION, @FECHAVCTO, " & _
                            "@IMPORTE, @IMPORTE, @DESPAGARE, " & CodUsuario & ", " & CodEmpresa & ", " & CodSucursal & ", " & CodMoneda & ", @COTIZACION1, @COTIZACION2, GETDATE())"
                            cmd.CommandText = sql
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@DESPAGARE", If(DescripcionPagare, ""))
                            cmd.Parameters.AddWithValue("@FECHAEMISION", If(FechaPagare, ""))
                            cmd.Parameters.AddWithValue("@FECHAVCTO", detCuotaPagare.Rows(y).Item("Vencimiento").ToString())
                            cmd.Parameters.AddWithValue("@IMPORTE", If(importeCuota, ""))
                            cmd.Parameters.AddWithValue("@COTIZACION1", If(Cotizacion1, ""))
                            cmd.Parameters.AddWithValue("@COTIZACION2", If(Cotizacion2, ""))
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                        End If
                        If detCodeudor.Rows.Count > 0 Then
                            For t As Integer = 0 To detCodeudor.Rows.Count - 1
                                sql = ""
                                sql = "INSERT INTO PAGAREDEUDORES(CODPAGARE, CEDULA, CODEMPRESA ) VALUES(" & CodigoPagare & ",@CEDULA, " & CodEmpresa & " )"
                                cmd.CommandText = sql
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@CEDULA", detCodeudor.Rows(t).Item("Cedula").ToString())
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                            Next
                        End If
                    End If
                    sql = ""
                    sql = "INSERT INTO PAGARECUOTAS(CODPAGARE, NUMEROCUOTA, IMPORTE, SALDO, FECVENCIMIENTO) VALUES(" & CodigoPagare & ", @NUMEROCUOTA, @IMPORTE, @IMPORTE, @FECVENCIMIENTO)"
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@NUMEROCUOTA", detCuotaPagare.Rows(y).Item("CUOTA").ToString())
                    cmd.Parameters.AddWithValue("@IMPORTE", If(importeCuota, ""))
                    cmd.Parameters.AddWithValue("@FECVENCIMIENTO", detCuotaPagare.Rows(y).Item("Vencimiento").ToString())
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    If detFactura.Rows.Count > 0 Then
                        'importe total por cada cuota
                        importeTotalCuota = detCuotaPagare.Rows(y).Item("Importe")
                        If registroEncontrado <> 0 Then
                            If TotalImporte > 0 Then
                                TotalImporte = TotalImporte - 1
                            End If
                        End If
                        cantidadDecimalDescontar = 1
                        For x As Integer = TotalImporte To detFacturaAfectada.Rows.Count - 1
                            For z = 0 To detFactura.Rows.Count - 1
                                If detFactura.Rows(z).Item("Codventa") = detFacturaAfectada.Rows(x).Item("codventa") Then
                                    cantidadDecimales = detFactura.Rows(z).Item("CantidadDecimales")
                                    'codigo factura para grabar
                                    codigo = detFactura.Rows(z).Item("Codventa")
                                    CotizacionMonedaFactura = detFactura.Rows(z).Item("CotizacionDia")
                                End If
                            Next
                            'hacer el calculo cuando existe mas de una factura afectada
                            TotalImporte = x
                            'sacamos la primer moneda q tenemos para poder hacer los calculos
                            If importeTotalCuota > 0 Then
                                registroEncontrado = 0
                                'traemos los datos para realizar calculos
                                CodigoMoneda = detFacturaAfectada.Rows(0).Item("CODMONEDA")
                                Cotizacion = detFacturaAfectada.Rows(0).Item("COTIZACION1")
                                saldoCalculoCuota = detFacturaAfectada.Rows(x).Item("SALDOCUOTA")
                                saldoCalculoPrincipal = detFacturaAfectada.Rows(x).Item("SALDOMONEDAPRINCIPAL")
                                parametrosCodigoCuota = detFacturaAfectada.Rows(x).Item("Codnumerocuota")
                                If saldoCalculoCuota > 0 Then
                                    importe = saldoCalculoCuota * CotizacionMonedaFactura
                                    importe = Math.Round(importe / cotizacionParaCalcular, canDecimalPagare)
                                    If importe > importeTotalCuota Then
                                        importe = importeTotalCuota
                                        importeTotalCuota = 0
                                    ElseIf importe <= importeTotalCuota Then
                                        importeTotalCuota = importeTotalCuota - importe
                                        cantidadDecimalDescontar = 1
                                    End If
                                    saldoPagareAfectado = Math.Round(((importe * cotizacionParaCalcular) / CotizacionMonedaFactura), cantidadDecimales)
                                    importe = Math.Round(((importe * cotizacionParaCalcular) / CotizacionMonedaFactura), cantidadDecimales)
                                    If saldoCalculoCuota < saldoPagareAfectado Then
                                        saldoPagareAfectado = saldoCalculoCuota
                                        importe = saldoCalculoCuota
                                    ElseIf saldoCalculoCuota > saldoPagareAfectado Then

                                        If y = detCuotaPagare.Rows.Count - 1 Then
                                            Dim saldoCensado As Decimal
                                            Dim saldoCuotaMonedaExtranjera As Decimal
                                            saldoCensado = saldoCalculoCuota - saldoPagareAfectado
                                            saldoPromocional = saldoPromocional + saldoCensado
                                            If x = detFacturaAfectada.Rows.Count - 1 Then
                                                saldoCuotaMonedaExtranjera = Convert.ToDouble(saldoPromocional * CotizacionMonedaFactura) / Cotizacion1
                                                saldoCuotaMonedaExtranjera = Math.Round(saldoCuotaMonedaExtranjera, canDecimalPagare)
                                                Dim saldoMonedaExtranjera As String = saldoCuotaMonedaExtranjera
                                                saldoMonedaExtranjera = saldoMonedaExtranjera.Replace(".", "")
                                                saldoMonedaExtranjera = saldoMonedaExtranjera.Replace(",", ".")
                                                sql = ""
                                                sql = "UPDATE PAGARE SET IMPORTE = (IMPORTE + " & saldoMonedaExtranjera & "), SALDOPAGARE = (SALDOPAGARE + " & saldoMonedaExtranjera & ") WHERE CODPAGARE = " & CodigoPagare & ""
                                                cmd.CommandText = sql
                                                cmd.ExecuteNonQuery()
                                                sql = ""
                                                sql = "UPDATE PAGARECUOTAS SET IMPORTE = (IMPORTE + " & saldoMonedaExtranjera & "), SALDO = (SALDO + " & saldoMonedaExtranjera & ") WHERE CODPAGARE = " & CodigoPagare & " AND NUMEROCUOTA = " & detCuotaPagare.Rows(y).Item("CUOTA") & ""
                                                cmd.CommandText = sql
                                                cmd.ExecuteNonQuery()
                                            End If
                                            saldoPagareAfectado = saldoCalculoCuota
                                            importe = saldoCalculoCuota

                                        End If
                                    End If
                                    Dim saldocuota As String = importe
                                    Dim saldoPrincipal As String = saldoPagareAfectado
                                    saldocuota = saldocuota.Replace(".", "")
                                    saldocuota = saldocuota.Replace(",", ".")
                                    saldoPrincipal = saldoPrincipal.Replace(".", "")
                                    saldoPrincipal = saldoPrincipal.Replace(",", ".")
                                    sql = ""
                                    sql = "INSERT INTO PAGAREFACTURA(CODPAGARE, NUMEROCUOTAPAGARE, CODVENTA, CODNUMEROCUOTA, IMPORTE, CODUSUARIO, CODEMPRESA, FECGRA) VALUES(" & CodigoPagare & ", " & detCuotaPagare.Rows(y).Item("CUOTA") & ", " & detFacturaAfectada.Rows(x).Item("Codventa") & ", " & detFacturaAfectada.Rows(x).Item("Codnumerocuota") & ", " & saldocuota & ", " & CodUsuario & ", " & CodEmpresa & ", Getdate())"
                                    cmd.CommandText = sql
                                    cmd.ExecuteNonQuery()
                                    sql = ""
                                    sql = "UPDATE FACTURACOBRAR SET SALDOCUOTA = SALDOCUOTA- " & saldoPrincipal & " WHERE CODVENTA = " & detFacturaAfectada.Rows(x).Item("Codventa") & " AND CODNUMEROCUOTA = " & detFacturaAfectada.Rows(x).Item("Codnumerocuota") & ""
                                    cmd.CommandText = sql
                                    cmd.ExecuteNonQuery()
                                    detFacturaAfectada.Rows(x).Item("SALDOCUOTA") = detFacturaAfectada.Rows(x).Item("SALDOCUOTA") - saldoPagareAfectado
                                End If
                            Else
                                registroEncontrado = 1
                                Exit For
                            End If
                        Next
                    End If

                    If TipoPagare = 0 Then
                        cantidadNumero = 1
                    Else
                        cantidadNumero = 0
                    End If
                Next
            End If
            cmd.Transaction.Commit()
            Return CodigoPagare
        Catch ex As Exception
            MsgBox(ex.ToString())
            Try
                cmd.Transaction.Rollback("GeneraPagare")
            Catch ex2 As SqlClient.SqlException
                If Not cmd.Transaction.Connection Is Nothing Then
                    MsgBox("Error" & vbCrLf & ex2.Message)
                    Return 0
                End If
            End Try
            MsgBox("Error" & vbCrLf & ex.Message)
            Return 0
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
    End Function

    'Eliminar datos
    Public Function Eliminar(ByVal codigo_operacion As Long, ByVal codigo_empresa As Long) As Boolean
        Dim TablaDeRecibo As DataTable
        Dim TablaDeDetalle As DataTable
        Dim CODPAGARE As Long
        sql = ""
        sql = "SELECT CODPAGARE AS CODPAGARE FROM PAGARE WHERE CODOPERACION = " & codigo_operacion & " AND CODEMPRESA = " & codigo_empresa & ""
        Try
            cnn = ser.Abrir()
            da = New SqlClient.SqlDataAdapter(sql, cnn)
            TablaDeRecibo = New System.Data.DataTable("PAGARE")
            da.Fill(TablaDeRecibo)
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
        End Try
        Dim importeVenta As Decimal
        Dim importe As String
        Try
            cnn = ser.Abrir()
            If cmd Is Nothing Then cmd = New SqlClient.SqlCommand
            cmd.Connection = cnn
            cmd.Transaction = cnn.BeginTransaction()
            For i As Integer = 0 To TablaDeRecibo.Rows.Count - 1
                CODPAGARE = TablaDeRecibo.Rows(i).Item("CODPAGARE")
                sql = ""
                sql = "SELECT CODPAGARE AS CODPAGARE, CODNUMEROCUOTA AS CODNUMEROCUOTA, CODVENTA AS CODVENTA, IMPORTE AS IMPORTE FROM PAGAREFACTURA WHERE CODPAGARE = " & CODPAGARE & " AND CODEMPRESA = " & codigo_empresa & ""
                Try
                    da = New SqlClient.SqlDataAdapter(sql, cnn)
                    da.SelectCommand.Transaction = cmd.Transaction
                    TablaDeDetalle = New System.Data.DataTable("PAGAREFACTURA")
                    da.Fill(TablaDeDetalle)
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    Return False
                Finally

                End Try
                sql = ""
                sql = "DELETE FROM PAGAREDEUDORES WHERE CODPAGARE = " & CODPAGARE & " AND CODEMPRESA = " & codigo_empresa & ""
                Try
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Return False
                End Try
                For j As Integer = 0 To TablaDeDetalle.Rows.Count - 1
                    importeVenta = TablaDeDetalle.Rows(j).Item("IMPORTE")
                    importe = importeVenta
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")
                    sql = ""
                    sql = "UPDATE FACTURACOBRAR SET SALDOCUOTA = (SALDOCUOTA + " & importe & ") WHERE CODNUMEROCUOTA = " & TablaDeDetalle.Rows(j).Item("CODNUMEROCUOTA") & " AND CODVENTA = " & TablaDeDetalle.Rows(j).Item("CODVENTA") & " AND CODEMPRESA = " & codigo_empresa & ""
                    Try
                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                        Return False
                    End Try
                Next
                sql = ""
                sql = "DELETE FROM PAGAREFACTURA WHERE CODPAGARE = " & CODPAGARE & " AND CODEMPRESA = " & codigo_empresa & ""
                Try
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Return False
                End Try
                sql = ""
                sql = "DELETE FROM PAGARECUOTAS WHERE CODPAGARE = " & CODPAGARE & ""
                Try
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Return False
                End Try
                sql = ""
                sql = "DELETE FROM PAGARE WHERE CODPAGARE = " & CODPAGARE & " AND CODEMPRESA = " & codigo_empresa & ""
                Try
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Return False
                End Try
            Next
            cmd.Transaction.Commit()
        Catch ex As Exception
            Return False
        Finally
            If Not cmd Is Nothing AndAlso Not cmd.Transaction Is Nothing Then cmd.Transaction.Rollback()
            cnn.Close()
        End Try
        Return True
    End Function
    Public Function Ventas_Debitos(ByVal CodVenta As Long, ByVal CodigoEmpresa As Integer) As DataSet
        'Capturamos los datos de una determinada Factura 
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "Declare @empre numeric(5), @codventa numeric(18) " & _
              "Set @empre    = " & CodigoEmpresa & " " & _
              "set @codventa = '" & CodVenta & "' " & _
              " select  v.codventa, v.codcliente, v.codmoneda, v.cotizacion1, v.cotizacion2," & _
              "V.CODCOMPROBANTE, V.NUMVENTA,isnull(rtrim(cast((SELECT RTRIM(M.NUMMONEDA) AS NUMMONEDA FROM MONEDA M WHERE V.CODMONEDA = M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMMONEDA, isnull(rtrim(cast((SELECT RTRIM(M.DESMONEDA) AS DESMONEDA FROM MONEDA M WHERE V.CODMONEDA = M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESMONEDA, " & _
              "isnull(rtrim(cast((SELECT RTRIM(C.NUMCLIENTE) AS NUMCLIENTE FROM CLIENTES C WHERE V.CODCLIENTE = C.CODCLIENTE AND C.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMCLIENTE, " & _
              "isnull(rtrim(cast((SELECT RTRIM(RTRIM(C.APELLIDO)+', '+ RTRIM(C.NOMBRE)) AS NOMBRECLIENTE FROM CLIENTES C WHERE V.CODCLIENTE = C.CODCLIENTE AND C.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NOMBRECLIENTE, " & _
              "isnull((SELECT MAX(FC.CODVENTA) AS DEBITO FROM FACTURACOBRAR FC WHERE V.CODVENTA = FC.CODVENTA AND FC.CODEMPRESA = @EMPRE),0) AS CODDEBITO," & _
              "isnull((SELECT SUM(FC.SALDOCUOTA) AS SALDO FROM FACTURACOBRAR FC WHERE V.CODVENTA = FC.CODVENTA AND FC.CODEMPRESA = @EMPRE),0) AS SALDO," & _
              "isnull((SELECT SUM(FC.IMPORTECUOTA) AS IMPORTE FROM FACTURACOBRAR FC WHERE V.CODVENTA = FC.CODVENTA AND FC.CODEMPRESA = @EMPRE),0) AS IMPORTE," & _
              "isnull((SELECT MAX(FC.CODNUMEROCUOTA) AS CANTIDADCUOTA FROM FACTURACOBRAR FC WHERE V.CODVENTA = FC.CODVENTA AND FC.CODEMPRESA = @EMPRE),0) AS CANTIDADCUOTA FROM VENTAS V " & _
              "WHERE V.CODVENTA = @CODVENTA AND V.CODEMPRESA = @EMPRE"
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New System.Data.DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    Public Function Ventas_Debitos_Cuotas(ByVal CodVenta As String, ByVal CodigoEmpresa As Integer) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        sql = ""
        sql = "Declare @empre numeric(5) " & _
              "Set @empre    = " & CodigoEmpresa & " " & _
              " select FC.CODVENTA, FC.CODNUMEROCUOTA, FC.IMPORTECUOTA, FC.SALDOCUOTA, FC.FECHAVCTO," & _
              " ISNULL((SELECT (V.NUMVENTA) AS NUMVENTA FROM VENTAS V WHERE V.CODVENTA = FC.CODVENTA AND V.CODEMPRESA = @EMPRE),0)AS NUMVENTA," & _
              "ISNULL((SELECT (V.FECHAVENTA) AS FECHAVENTA FROM VENTAS V WHERE V.CODVENTA = FC.CODVENTA AND V.CODEMPRESA = @EMPRE),'')AS FECHAMOV," & _
              "ISNULL((SELECT (V.COTIZACION1) AS COTIZACION1 FROM VENTAS V WHERE V.CODVENTA = FC.CODVENTA AND V.CODEMPRESA = @EMPRE),1)AS COTIZACION1," & _
              "ISNULL((SELECT (V.COTIZACION2) AS COTIZACION1 FROM VENTAS V WHERE V.CODVENTA = FC.CODVENTA AND V.CODEMPRESA = @EMPRE),1)AS COTIZACION2," & _
              "ISNULL((SELECT (V.CODMONEDA) AS CODMONEDA FROM VENTAS V WHERE V.CODVENTA = FC.CODVENTA AND V.CODEMPRESA = @EMPRE),0)AS CODMONEDA," & _
              "ISNULL((SELECT (V.COTIZACION1*FC.SALDOCUOTA) AS SALDOCUOTAMONEDAPRIN FROM VENTAS V WHERE V.CODVENTA = FC.CODVENTA AND V.CODEMPRESA = @EMPRE),1) AS " & _
              " SALDOMONEDAPRINCIPAL from FACTURACOBRAR FC " & _
              "WHERE FC.CODEMPRESA = @EMPRE  AND (" & CodVenta & ") " & _
              "ORDER BY FC.CODVENTA"
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New System.Data.DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Integer) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        sql = ""
        sql = "SELECT MAX(CODOPERACION) AS CODOPERACION, MAX(CODCLIENTE) AS CODCLIENTE FROM PAGARE WHERE(CODEMPRESA = " & codigo_empresa & ") GROUP BY CODOPERACION ORDER BY CODCLIENTE"
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Integer) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        sql = ""
        sql = "DECLARE @EMPRE NUMERIC(9), @BUSCAR NUMERIC(18)   " & _
              "SET @EMPRE =   " & codigo_empresa & " " & _
              "SET @BUSCAR =   " & codigo_de_busqueda & " " & _
              "SELECT MAX(P.CODPAGARE)AS CODPAGARE, MAX(P.CODOPERACION) AS CODOPERACION, MAX(P.NUMPAGARE) AS NUMPAGARE, ISNULL(CAST((SELECT MAX(TC.CODCOMPROBANTE) AS CODCOMPROBANTE " & _
              "FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = MAX(P.CODCOMPROBANTE)) AS VARCHAR(10)) , '') AS CODCOMPROBANTE, " & _
              "ISNULL((SELECT MAX(RTRIM(TC.NUMTIPOCOMPRO)) AS NUMCOMPROBANTE FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = MAX(P.CODCOMPROBANTE)) , '') AS NUMCOMPROBANTE, " & _
              "ISNULL((SELECT MAX(RTRIM(TC.DESCOMPROBANTE)) AS DESCOMPROBANTE FROM TIPOCOMPROBANTE TC WHERE TC.CODCOMPROBANTE = MAX(P.CODCOMPROBANTE)) , '')AS DESCOMPROBANTE, " & _
              "MAX(P.CODCLIENTE) AS CODCLIENTE, MAX(P.CODSUCURSAL) AS CODSUCURSAL, MAX(P.CODMONEDA)AS CODMONEDA, MAX(RTRIM(P.DESPAGARE)) AS DESPAGARE, " & _
              "SUM(P.IMPORTE) AS IMPORTE, SUM(P.SALDOPAGARE) AS SALDOPAGARE, MAX(P.COTIZACION1) AS COTIZACION1, MAX(P.COTIZACION2) AS COTIZACION2, " & _
              "MAX(CONVERT(VARCHAR(10),P.FECHAVCTO,103)) AS FECHAVCTO, MAX(CONVERT(VARCHAR(10),P.FECHAEMISION,103)) AS FECHAEMISION, " & _
              "ISNULL(RTRIM(CAST((SELECT RTRIM(RTRIM(C.APELLIDO)+', '+ RTRIM(C.NOMBRE)) AS NOMBRECLIENTE FROM CLIENTES C WHERE MAX(P.CODCLIENTE) = C.CODCLIENTE AND C.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NOMBRECLIENTE, " & _
              "ISNULL(RTRIM(CAST((SELECT RTRIM(C.NUMCLIENTE) AS NUMCLIENTE FROM CLIENTES C WHERE MAX(P.CODCLIENTE) = C.CODCLIENTE AND C.CODEMPRESA = @EMPRE) AS VARCHAR(10))),'') AS NUMCLIENTE, " & _
              "ISNULL(RTRIM(CAST((SELECT RTRIM(M.NUMMONEDA) AS NUMMONEDA FROM MONEDA M WHERE MAX(P.CODMONEDA) = M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS NUMMONEDA, " & _
              "ISNULL(RTRIM(CAST((SELECT RTRIM(M.DESMONEDA) AS DESMONEDA FROM MONEDA M WHERE MAX(P.CODMONEDA) = M.CODMONEDA AND M.CODEMPRESA = @EMPRE) AS VARCHAR(40))),'') AS DESMONEDA " & _
              "FROM PAGARE P WHERE P.CODOPERACION = @BUSCAR AND P.CODEMPRESA = @EMPRE " & _
              "GROUP BY P.CODOPERACION"
        Try
            da = New SqlClient.SqlDataAdapter(sql, cnn)
            ds = New DataSet
            da.Fill(ds)
        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

    Public Function DecimalPredeterminada(ByVal Codigo_Empresa As Long) As Boolean
        'Creamos el objeto de conexión
        ser = New BD.ABD()
        cnn = ser.Abrir()
        sql = ""
        sql = "SELECT DECIMALES AS DECIMALES FROM MONEDA WHERE PRIORIDAD = 1 AND CODEMPRESA = " & Codigo_Empresa & ""
        Try
            cmd = New System.Data.SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader()
            dr.Read()
            If dr("DECIMALES") = 0 Then
                DecimalPredeterminada = False
            Else
                DecimalPredeterminada = True
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            dr.Close()
            cnn.Close()
        End Try
    End Function

    Public Function DsRecorrerCuotas(ByVal codigo_operacion As Long) As System.Data.SqlClient.SqlDataReader
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        sql = ""
        sql = "SELECT PAGARECUOTAS.NUMEROCUOTA AS CUOTA, PAGARECUOTAS.IMPORTE AS IMPORTE, PAGARECUOTAS.FECVENCIMIENTO AS VENCIMIENTO FROM PAGARECUOTAS INNER JOIN PAGARE ON PAGARECUOTAS.CODPAGARE = PAGARE.CODPAGARE WHERE(Pagare.CODOPERACION = " & codigo_operacion & ")"
        cmd = New SqlClient.SqlCommand(sql, cnn)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function
    Public Function DsRecorrerCodeudor(ByVal codigo_operacion As Long) As System.Data.SqlClient.SqlDataReader
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        sql = ""
        sql = "SELECT DISTINCT RTRIM(C.CEDULA) AS CEDULA, RTRIM(C.NOMBRE) + ' ' + RTRIM(C.APELLIDO) AS NOMBRE FROM PAGARE P INNER JOIN PAGAREDEUDORES PD ON P.CODPAGARE = PD.CODPAGARE INNER JOIN CODEUDORES C ON PD.CEDULA = C.CEDULA WHERE (P.CODOPERACION = " & codigo_operacion & ")"
        cmd = New SqlClient.SqlCommand(sql, cnn)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function
    Public Function DsRecorrerFacturas(ByVal codigo_operacion As Long, ByVal codigo_empresa As Long) As System.Data.SqlClient.SqlDataReader
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        sql = ""
        sql = "SELECT DISTINCT (SELECT SUM(FC.IMPORTECUOTA)* V.COTIZACION1 / P.COTIZACION1 AS IMPORTE FROM FACTURACOBRAR FC WHERE FC.CODVENTA = V.CODVENTA) AS IMPORTE, (SELECT SUM(FC.SALDOCUOTA) AS SALDOCUOTA FROM FACTURACOBRAR FC WHERE FC.CODVENTA = V.CODVENTA) AS SALDO, TC.NUMTIPOCOMPRO AS NUMTIPOCOMPRO, V.NUMVENTA AS NUMVENTA, V.CODVENTA AS CODVENTA, M.NUMMONEDA AS NUMMONEDA, V.COTIZACION1 AS COTIZACION1 FROM TIPOCOMPROBANTE TC INNER JOIN VENTAS V ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE INNER JOIN FACTURACOBRAR FC ON V.CODVENTA = FC.CODVENTA INNER JOIN PAGAREFACTURA PF ON FC.CODVENTA = PF.CODVENTA INNER JOIN PAGARECUOTAS PC ON PF.CODPAGARE = PC.CODPAGARE INNER JOIN PAGARE P ON PC.CODPAGARE = P.CODPAGARE INNER JOIN MONEDA M ON V.CODMONEDA = M.CODMONEDA WHERE (P.CODOPERACION = " & codigo_operacion & ") AND (P.CODEMPRESA = " & codigo_empresa & ")"
        cmd = New SqlClient.SqlCommand(sql, cnn)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function
    Public Function PagareTotal(ByVal codigo_operacion As Long, ByVal codigo_empresa As Long) As Boolean
        da = New System.Data.SqlClient.SqlDataAdapter
        dt = New DataTable("PAGAREFACTURA")
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        sql = ""
        sql = "SELECT PC.CODPAGARE FROM PAGARECUOTAS PC INNER JOIN PAGARE P ON PC.CODPAGARE = P.CODPAGARE WHERE (P.CODOPERACION = " & codigo_operacion & ") AND (P.CODEMPRESA = " & codigo_empresa & ")"
        da = New System.Data.SqlClient.SqlDataAdapter(sql, cnn)
        da.Fill(dt)
        If dt.Rows(0).Item("CODPAGARE") <> dt.Rows(dt.Rows.Count - 1).Item("CODPAGARE") Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
