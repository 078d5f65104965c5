'Audit trail of the data libraries: AUDITORIATABLAS records inserts, changes and deletions of
'table rows, AUDITORIAMOVIMIENTOS those of movements (cheques, deliveries, reconciliations).
'Both writers run through the caller's command, inside the caller's open transaction, so a
'rolled-back change leaves no audit row behind. The readers feed the history screens.
Public Class Auditoria
    Private ser As New BD.ABD

    'Flag values for the insertar/modificar/eliminar arguments: 1 marks the event, 0 does not.
    Public Enum eTipoEvento
        NoDefinida = 0
        Inserción = 1
        Modificación = 1
        Eliminación = 1
    End Enum

    'Next audit code of tabla and the name and level of the user, read through cmd.
    Private Sub Preparar(ByVal cmd As SqlCommand, ByVal tabla As String, ByVal codUsuario As Object, ByVal codEmpresa As Object)
        cmd.Parameters.Clear()
        cmd.CommandText = "SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM " & tabla
        Dim codigo As Long = CLng(cmd.ExecuteScalar)
        Dim usuario As String = "0", nivel As String = "0"
        cmd.CommandText = "SELECT NIVELCUENTA, DESUSUARIO FROM USUARIO WHERE CODUSUARIO = @CODUSUARIO AND CODEMPRESA = @CODEMPRESA"
        cmd.Parameters.AddWithValue("@CODUSUARIO", CStr(codUsuario))
        cmd.Parameters.AddWithValue("@CODEMPRESA", CStr(codEmpresa))
        Using dr As SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                usuario = Convert.ToString(dr("DESUSUARIO")).Trim
                Select Case Val(dr("NIVELCUENTA").ToString)
                    Case 1 : nivel = "Administrador"
                    Case 2 : nivel = "Supervisor"
                    Case 3 : nivel = "Operador"
                    Case Else : nivel = Convert.ToString(dr("NIVELCUENTA"))
                End Select
            End If
        End Using
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.Parameters.AddWithValue("@EMPRESA", CStr(codEmpresa))
        cmd.Parameters.AddWithValue("@USUARIO", usuario)
        cmd.Parameters.AddWithValue("@NIVEL", nivel)
    End Sub

    Private Shared Sub Evento(ByVal cmd As SqlCommand, ByVal insertar As Integer, ByVal modificar As Integer, ByVal eliminar As Integer)
        cmd.Parameters.AddWithValue("@INSERTAR", insertar)
        cmd.Parameters.AddWithValue("@MODIFICAR", modificar)
        cmd.Parameters.AddWithValue("@ELIMINAR", eliminar)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
    End Sub

    Private Shared Function Texto(ByVal valor As Object) As String
        Return Convert.ToString(valor)
    End Function

    'Records an insert (1,0,0), change (0,1,0) or deletion (0,0,1) of a row of tabla.
    Public Sub InsertarTabla(ByVal tabla As String, ByVal numCodigo As Object, ByVal descripcion As Object, ByVal insertar As Integer, ByVal modificar As Integer, ByVal eliminar As Integer, ByVal codUsuario As Object, ByVal codEmpresa As Object, ByVal cmd As SqlCommand)
        Preparar(cmd, "AUDITORIATABLAS", codUsuario, codEmpresa)
        cmd.CommandText = "INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, FECHA, TABLA, NUMCODIGO, DESCRIPCION, USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " &
                          "VALUES(@CODIGO, @EMPRESA, GETDATE(), @TABLA, @NUMCODIGO, @DESCRIPCION, @USUARIO, @NIVEL, @INSERTAR, @MODIFICAR, @ELIMINAR)"
        cmd.Parameters.AddWithValue("@TABLA", Texto(tabla))
        cmd.Parameters.AddWithValue("@NUMCODIGO", Texto(numCodigo))
        cmd.Parameters.AddWithValue("@DESCRIPCION", Texto(descripcion))
        Evento(cmd, insertar, modificar, eliminar)
    End Sub

    'Records an insert, change or deletion of a movement, with its values as text.
    Public Sub InsertarMovimiento(ByVal movimiento As Object, ByVal sucursal As Object, ByVal comprobante As Object, ByVal numero As Object, ByVal moneda As Object,
                                  ByVal cotizacion1 As Object, ByVal cotizacion2 As Object, ByVal fechaMovimiento As Object, ByVal fechaProceso As Object, ByVal referencia As Object,
                                  ByVal importe As Object, ByVal lineasDetalle As Object, ByVal insertar As Integer, ByVal modificar As Integer, ByVal eliminar As Integer,
                                  ByVal codUsuario As Object, ByVal codEmpresa As Object, ByVal cmd As SqlCommand)
        Preparar(cmd, "AUDITORIAMOVIMIENTOS", codUsuario, codEmpresa)
        cmd.CommandText = "INSERT INTO AUDITORIAMOVIMIENTOS(CODIGO, EMPRESA, FECHA, MOVIMIENTO, SUCURSAL, COMPROBANTE, NUMERO, MONEDA, COTIZACION1, COTIZACION2, FECHAMOVIMIENTO, FECHAPROCESO, REFERENCIA, IMPORTE, LINEASDETALLE, USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " &
                          "VALUES(@CODIGO, @EMPRESA, GETDATE(), @MOVIMIENTO, @SUCURSAL, @COMPROBANTE, @NUMERO, @MONEDA, @COTIZACION1, @COTIZACION2, @FECHAMOVIMIENTO, @FECHAPROCESO, @REFERENCIA, @IMPORTE, @LINEASDETALLE, @USUARIO, @NIVEL, @INSERTAR, @MODIFICAR, @ELIMINAR)"
        cmd.Parameters.AddWithValue("@MOVIMIENTO", Texto(movimiento))
        cmd.Parameters.AddWithValue("@SUCURSAL", Texto(sucursal))
        cmd.Parameters.AddWithValue("@COMPROBANTE", Texto(comprobante))
        cmd.Parameters.AddWithValue("@NUMERO", Texto(numero))
        cmd.Parameters.AddWithValue("@MONEDA", Texto(moneda))
        cmd.Parameters.AddWithValue("@COTIZACION1", Texto(cotizacion1))
        cmd.Parameters.AddWithValue("@COTIZACION2", Texto(cotizacion2))
        cmd.Parameters.AddWithValue("@FECHAMOVIMIENTO", Texto(fechaMovimiento))
        cmd.Parameters.AddWithValue("@FECHAPROCESO", Texto(fechaProceso))
        cmd.Parameters.AddWithValue("@REFERENCIA", Texto(referencia))
        cmd.Parameters.AddWithValue("@IMPORTE", Texto(importe))
        cmd.Parameters.AddWithValue("@LINEASDETALLE", Texto(lineasDetalle))
        Evento(cmd, insertar, modificar, eliminar)
    End Sub

    Private Function Leer(ByVal sql As String, ByVal emp As Object, ByVal fecha As Object) As DataTable
        Dim cnn As New SqlConnection
        ser.Abrir(cnn)
        Try
            Dim da As New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@EMPRESA", CStr(emp))
            da.SelectCommand.Parameters.AddWithValue("@FECHA", Texto(fecha))
            Dim dt As New DataTable("AUDITORIA")
            da.Fill(dt)
            Return dt
        Finally
            cnn.Close()
        End Try
    End Function

    'Dates (dd/mm/yyyy) on which the company has audit rows in tabla, oldest first.
    Private Function Fechas(ByVal tabla As String, ByVal emp As Object) As DataTable
        Dim dt As DataTable = Leer("SELECT CONVERT(VARCHAR(10), FECHA, 103) AS FECHA FROM " & tabla & " WHERE EMPRESA = @EMPRESA GROUP BY CONVERT(VARCHAR(10), FECHA, 103) ORDER BY MIN(FECHA)", emp, "")
        dt.TableName = "FECHAS"
        Return dt
    End Function

    'Audit rows of one day as table "AUDITORIA", with the time of each event in HORAABM and
    'Alta / Modificación / Baja in ABM.
    Private Function Detalle(ByVal columnas As String, ByVal tabla As String, ByVal fecha As Object, ByVal emp As Object) As DataTable
        Dim dt As DataTable = Leer("SELECT FECHA AS MOMENTO, " & columnas & ", RTRIM(USUARIO) AS USUARIO, CASE WHEN INSERTAR = 1 THEN 'Alta' WHEN MODIFICAR = 1 THEN 'Modificación' WHEN ELIMINAR = 1 THEN 'Baja' ELSE '' END AS ABM " &
                                   "FROM " & tabla & " WHERE EMPRESA = @EMPRESA AND CONVERT(VARCHAR(10), FECHA, 103) = @FECHA ORDER BY FECHA, CODIGO", emp, fecha)
        dt.Columns.Add("HORAABM", GetType(String)).SetOrdinal(0)
        For Each fila As DataRow In dt.Rows
            fila("HORAABM") = CDate(fila("MOMENTO")).ToString("HH:mm:ss")
        Next
        dt.Columns.Remove("MOMENTO")
        Return dt
    End Function

    Public Function DsRecorrerCodigoTablas(ByVal emp As Object) As DataTable
        Return Fechas("AUDITORIATABLAS", emp)
    End Function

    Public Function DsRecorrerDescripcionTablas(ByVal fecha As Object, ByVal emp As Object) As DataTable
        Return Detalle("RTRIM(TABLA) AS ARCHIVO, RTRIM(NUMCODIGO) AS CODIGO, RTRIM(DESCRIPCION) AS DESCRIPCION", "AUDITORIATABLAS", fecha, emp)
    End Function

    Public Function DsRecorrerCodigoMovimientos(ByVal emp As Object) As DataTable
        Return Fechas("AUDITORIAMOVIMIENTOS", emp)
    End Function

    Public Function DsRecorrerDescripcionMovimientos(ByVal fecha As Object, ByVal emp As Object) As DataTable
        Return Detalle("RTRIM(MOVIMIENTO) AS MOVIMIENTO, RTRIM(SUCURSAL) AS SUCURSAL, RTRIM(COMPROBANTE) AS COMPROBANTE, RTRIM(NUMERO) AS NUMERO, RTRIM(IMPORTE) AS IMPORTE, RTRIM(MONEDA) AS MONEDA, " &
                       "RTRIM(COTIZACION1) AS COTIZACION1, RTRIM(COTIZACION2) AS COTIZACION2, RTRIM(FECHAMOVIMIENTO) AS FECHAMOVIMIENTO, RTRIM(FECHAPROCESO) AS FECHAPROCESO, RTRIM(LINEASDETALLE) AS LINEASDETALLE", "AUDITORIAMOVIMIENTOS", fecha, emp)
    End Function

End Class
