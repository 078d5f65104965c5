Imports System.Data.SqlClient
Imports BD.ABD
Imports Funcion.Funcion

Public Class SentDebitos

    Private sql, sqlAfectada As String
    Dim sentfuncion As New Funcion.Funcion
    Dim auditoria As New SentAuditoria.Auditoria
    Dim cmd As New SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim dar As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim myTrans As SqlTransaction
    Dim dtCodigo As DataTable
    Dim i As Integer
    Dim fecha As Date
    Dim b As Date
    Dim detordenpago As New DataTable("DETALLE")
    Dim detOrdenes As New DataTable("DETALLE")
    Dim dtcarga As New DataTable("DETALLE")
    Dim dt As New DataTable("DETALLE")

    Public Function Insertar(ByVal Codbanco As Long, ByVal numcuenta As String, ByVal numboleta As Long, _
    ByVal CodtipoDebito As Long, ByVal FECHA As String, ByVal Importe As String, ByVal numcedula As String, _
    ByVal nombre As String, ByVal apellido As String, ByVal autorizado As String, ByVal CIAutorizado As String, ByVal nombrebene As String, _
    ByVal cotizacion1 As String, ByVal cotizacion2 As String, ByVal codusuario As Integer, ByVal codempresa As Integer, ByVal tipocheque As Integer, ByVal fechavencimiento As String, ByVal debitado As Integer, _
    ByVal detordenpago As DataTable, ByVal codmoneda As String, ByVal codsucursal As Long, ByVal impchq As Long, ByVal NroOrdenPago As String, ByVal codCaja As String, ByVal FECHACAJA As String, _
    ByVal FECHACAJA2 As String, ByVal codCaja2 As String, ByVal importe1 As Decimal, ByVal importe2 As Decimal) As Boolean

        cnn = New SqlConnection
        Dim objec As New BD.ABD
        cnn = objec.Abrir

        Dim empOrden As String
        Dim drORD As SqlClient.SqlDataReader

        If Val(NroOrdenPago) = 0 Then
            NroOrdenPago = "NULL"
            empOrden = "NULL"
        Else
            empOrden = codempresa
        End If
        If Val(codCaja) = 0 Then
            codCaja = "NULL"
        End If
        If Val(codCaja2) = 0 Then
            codCaja2 = "NULL"
        End If
        Dim CodIngreso As String = "NULL"

        Dim cmd As SqlCommand = cnn.CreateCommand
        Dim CodigoDeDebito As Long
        CodigoDeDebito = sentfuncion.Maximo("codDebito", "Debitos") + 1

        b = Now
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "DebitosInsertar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            'REALIZAMOS LA CONSULTA
            sql = ""
            If impchq = 1 Then

                '*Se actualiza para que inserte en la tabla CHEQUERA, cada vez que se crea un registro en la tabla DEBITOS
                sql = "DECLARE @CODDEBITO NUMERIC(18),  @NUMERO NUMERIC(9)  " & _
                      "SET @CODDEBITO = (SELECT ISNULL(MAX(CODDEBITO), 0) + 1 FROM DEBITOS )  " & _
                      "SET @NUMERO = (SELECT  ISNULL(D.ULTIMONUMERO+1,1) AS ULTIMO  " & _
                      "FROM CHEQUERA D WHERE D.CODEMPRESA = " & codempresa & _
                      "  AND D.NUMCUENTA = @NUMCUENTA  AND D.CODTIPOCHEQUE = " & tipocheque & " AND D.CODBANCO = " & Codbanco & ")  " & _
                      "INSERT INTO DEBITOS (CODDEBITO, NUMCUENTA, CODBANCO, CODTIPODEBITO, NUMBOLETA, FECHA, IMPORTE, NUMCEDULA, NOMBRE, APELLIDO, AUTORIZADO, CIAUTORIZADO, " & _
                      " NOMBREBENE, COTIZACION1, COTIZACION2, CODUSUARIO, CODEMPRESA, FECGRA, CODTIPOCHEQUE, FECHAVENCIMIENTO, DEBITADO, ANULADO, NROORDEN, CODEMPRESAORDEN) " & _
                      " VALUES ( @CODDEBITO, @NUMCUENTA, " & Codbanco & " , " & CodtipoDebito & " , " & numboleta & ", @FECHA, @IMPORTE, @NUMCEDULA, " & _
                      " @NOMBRE, @APELLIDO, @AUTORIZADO, @CIAUTORIZADO, @NOMBREBENE, " & _
                      " @COTIZACION1, @COTIZACION2, " & codusuario & ", " & codempresa & ", GETDATE (), " & tipocheque & ", " & _
                      "  @FECHAVENCIMIENTO, " & debitado & ", 0, " & NroOrdenPago & ", " & empOrden & ") " & _
                      "UPDATE CHEQUERA SET ULTIMONUMERO = " & _
                      " " & numboleta & "  WHERE CODTIPOCHEQUE = " & tipocheque & " AND CODEMPRESA = " & codempresa & _
                      "  AND NUMCUENTA = @NUMCUENTA AND CODBANCO = " & Codbanco & " " & _
                      " SELECT @CODDEBITO AS CODIGO "
            Else
                sql = "DECLARE @CODDEBITO NUMERIC(18), @NUMERO NUMERIC(9)  " & _
                      "SET @CODDEBITO = (SELECT ISNULL(MAX(CODDEBITO), 0) + 1 FROM DEBITOS )  " & _
                       "SET @NUMERO = (SELECT  ISNULL(D.ULTIMONUMERO+1,1) AS ULTIMO  " & _
                        "FROM CHEQUERA D WHERE D.CODEMPRESA = " & codempresa & _
                        "  AND D.NUMCUENTA = @NUMCUENTA  AND D.CODTIPOCHEQUE = " & tipocheque & " AND D.CODBANCO = " & Codbanco & ")  " & _
                        "INSERT INTO DEBITOS (CODDEBITO, NUMCUENTA, CODBANCO, CODTIPODEBITO, NUMBOLETA, FECHA, IMPORTE, NUMCEDULA, NOMBRE, APELLIDO, AUTORIZADO, CIAUTORIZADO, " & _
                        " NOMBREBENE, COTIZACION1, COTIZACION2, CODUSUARIO, CODEMPRESA, FECGRA, CODTIPOCHEQUE, FECHAVENCIMIENTO, DEBITADO, ANULADO, NROORDEN, CODEMPRESAORDEN) " & _
                        " VALUES (@CODDEBITO, @NUMCUENTA, " & Codbanco & " , " & CodtipoDebito & " , " & numboleta & ", @FECHA, @IMPORTE, @NUMCEDULA, " & _
                        " @NOMBRE, @APELLIDO, @AUTORIZADO, @CIAUTORIZADO, @NOMBREBENE, " & _
                        " @COTIZACION1, @COTIZACION2, " & codusuario & ", " & codempresa & ", GETDATE (), " & tipocheque & ", " & _
                        " @FECHAVENCIMIENTO, " & debitado & ", 0, " & NroOrdenPago & ", " & empOrden & ") " & _
                        " SELECT @CODDEBITO AS CODIGO "
            End If

            'EJECUTAMOS LA CONSULTA
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@NUMCEDULA", If(numcedula, ""))
            cmd.Parameters.AddWithValue("@NOMBRE", If(nombre, ""))
            cmd.Parameters.AddWithValue("@APELLIDO", If(apellido, ""))
            cmd.Parameters.AddWithValue("@AUTORIZADO", If(autorizado, ""))
            cmd.Parameters.AddWithValue("@CIAUTORIZADO", If(CIAutorizado, ""))
            cmd.Parameters.AddWithValue("@NOMBREBENE", If(nombrebene, ""))
            cmd.Parameters.AddWithValue("@NUMCUENTA", If(numcuenta, ""))
            cmd.Parameters.AddWithValue("@FECHA", If(FECHA, ""))
            cmd.Parameters.AddWithValue("@FECHAVENCIMIENTO", If(fechavencimiento, ""))
            cmd.Parameters.AddWithValue("@IMPORTE", If(Importe, ""))
            cmd.Parameters.AddWithValue("@COTIZACION1", If(cotizacion1, ""))
            cmd.Parameters.AddWithValue("@COTIZACION2", If(cotizacion2, ""))
            drORD = cmd.ExecuteReader
            Try
                drORD.Read()
                CodigoDeDebito = CLng(drORD.Item("CODIGO"))
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                drORD.Close()
            End Try
            cmd.Parameters.Clear()


            'ACTUALIZAMOS LA TABLA ORDENES POR COMPRAR
            Dim Monto As String

            For i As Integer = 0 To detordenpago.Rows.Count - 1
                Monto = detordenpago.Rows(i).Item("IMPORTE")
                Monto = Monto.Replace(".", "")
                Monto = Monto.Replace(",", ".")
                Dim Importe_pago As String = detordenpago.Rows(i).Item("IMPORTEPAGO")
                Importe_pago = Importe_pago.Replace(".", "")
                Importe_pago = Importe_pago.Replace(",", ".")
                Dim CODIGOAFECTADA As Long
                sql = ""
                sql = "SELECT MAX(CODAFECTADA)AS MAXAFECTADA FROM ORDENPAGOCHEQUE"
                cmd.CommandText = sql
                drORD = cmd.ExecuteReader
                Try
                    drORD.Read()
                    CODIGOAFECTADA = CLng(drORD.Item("MAXAFECTADA") + 1)
                Catch ex As Exception
                Finally
                    drORD.Close()
                    If CODIGOAFECTADA = 0 Then CODIGOAFECTADA = 1
                End Try

                sql = ""
                sql = "INSERT INTO ORDENPAGOCHEQUE(CODAFECTADA, CODDEBITO, NROORDEN, CODEMPRESA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, IMPORTEPAGO)" & _
                      " VALUES (" & CODIGOAFECTADA & ", " & CodigoDeDebito & ", " & detordenpago.Rows(i).Item("nrorden") & ", " & codempresa & ", " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & Monto & ", " & Importe_pago & ") "
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Next

            If Val(codCaja) <> 0 Or Val(codCaja2) <> 0 Then
                If Val(codCaja) <> 0 And Val(codCaja2) = 0 Then
                    Dim observacion As String = "GENERADO POR REPOSICIÓN DE CAJA CHICA, CHEQUE Nº:" & numboleta & " CTA:" & numcuenta
                    sql = ""
                    sql = "DECLARE @CODIGO NUMERIC(18), @CODTIPOEGRESO NUMERIC(9), @CODFORCOBRO NUMERIC(9)  " & _
                          " SET @CODFORCOBRO = (SELECT MAX(CODFORCOBRO) FROM TIPOFORMACOBRO WHERE NUMFORCOBRO = 'EFE' AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODTIPOEGRESO = (SELECT MAX(CODTIPOEGRESO) FROM TIPOEGRESO WHERE PRIORIDAD = 1 AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODIGO = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe1 & ", 0, @FECHACAJA, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA) " & _
                          "  UPDATE DEBITOS SET CODCAJA = " & codCaja & ", CODINGRESO = @CODIGO WHERE CODDEBITO = " & CodigoDeDebito & " " & _
                          " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.AddWithValue("@OBSERVACION", observacion)
                    cmd.Parameters.AddWithValue("@FECHACAJA", If(FECHACAJA, ""))
                ElseIf Val(codCaja) <> 0 And Val(codCaja2) <> 0 Then
                    Dim observacion As String = "GENERADO POR REPOSICIÓN DE CAJA CHICA, CHEQUE Nº:" & numboleta & " CTA:" & numcuenta
                    sql = ""
                    sql = "DECLARE @CODIGO NUMERIC(18), @CODTIPOEGRESO NUMERIC(9), @CODFORCOBRO NUMERIC(9)  " & _
                          " SET @CODFORCOBRO = (SELECT MAX(CODFORCOBRO) FROM TIPOFORMACOBRO WHERE NUMFORCOBRO = 'EFE' AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODTIPOEGRESO = (SELECT MAX(CODTIPOEGRESO) FROM TIPOEGRESO WHERE PRIORIDAD = 1 AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODIGO = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe1 & ", 0, @FECHACAJA, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA) " & _
                          "  UPDATE DEBITOS SET CODCAJA = " & codCaja & ", CODINGRESO = @CODIGO WHERE CODDEBITO = " & CodigoDeDebito & " " & _
                          " SELECT @CODIGO AS CODIGO "

                    observacion = "GENERADO POR REPOSICIÓN DE CAJA CHICA, CHEQUE Nº:" & numboleta & " CTA:" & numcuenta
                    sql = sql & "DECLARE @CODIGO1 NUMERIC(18) " & _
                          " SET @CODIGO1 = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO1, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja2 & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe2 & ", 0, @FECHACAJA2, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA2) " & _
                          "  UPDATE DEBITOS SET CODCAJA2 = " & codCaja2 & ", CODINGRESO2 = @CODIGO1 WHERE CODDEBITO = " & CodigoDeDebito & " " & _
                          " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.AddWithValue("@OBSERVACION", observacion)
                    cmd.Parameters.AddWithValue("@FECHACAJA", If(FECHACAJA, ""))
                    cmd.Parameters.AddWithValue("@FECHACAJA2", If(FECHACAJA2, ""))
                ElseIf Val(codCaja) = 0 And Val(codCaja2) <> 0 Then
                    Dim observacion As String = "GENERADO POR REPOSICIÓN DE CAJA CHICA, CHEQUE Nº:" & numboleta & " CTA:" & numcuenta
                    sql = "DECLARE @CODIGO NUMERIC(18), @CODTIPOEGRESO NUMERIC(9), @CODFORCOBRO NUMERIC(9)  " & _
                          " SET @CODFORCOBRO = (SELECT MAX(CODFORCOBRO) FROM TIPOFORMACOBRO WHERE NUMFORCOBRO = 'EFE' AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODTIPOEGRESO = (SELECT MAX(CODTIPOEGRESO) FROM TIPOEGRESO WHERE PRIORIDAD = 1 AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODIGO = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja2 & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe2 & ", 0, @FECHACAJA2, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA2) " & _
                          "  UPDATE DEBITOS SET CODCAJA2 = " & codCaja2 & ", CODINGRESO2 = @CODIGO WHERE CODDEBITO = " & CodigoDeDebito & " " & _
                          " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.AddWithValue("@OBSERVACION", observacion)
                    cmd.Parameters.AddWithValue("@FECHACAJA2", If(FECHACAJA2, ""))
                End If
                cmd.CommandText = sql
                drORD = cmd.ExecuteReader
                Try
                    drORD.Read()
                    CodIngreso = drORD.Item("CODIGO")
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                    drORD.Close()
                    cmd.Parameters.Clear()
                End Try

            End If

            auditoria.InsertarMovimiento("Carga de Cheques", sentfuncion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", codsucursal, codempresa), "Tipo Débito = " & sentfuncion.Descripcion_Tabla("DESTIPODEBITO", "TIPODEBITO", "CODTIPODEBITO", CodtipoDebito, codempresa) & " Beneficiario = " & nombrebene & " Tipo de Cheque = " & sentfuncion.Descripcion_Tabla("DESTIPOCHEQUE", "TIPOCHEQUE", "CODTIPOCHEQUE", tipocheque, codempresa), numboleta & " Cuenta = " & numcuenta & " Banco = " & sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", Codbanco, codempresa) & " Fecha Vencimiento = " & fechavencimiento, sentfuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", codmoneda, codempresa), cotizacion1, cotizacion2, FECHA, FECHA, "Ingreso Nº: " & CodIngreso.ToString, Importe, detordenpago.Rows.Count, 1, 0, 0, codusuario, codempresa, cmd)
            myTrans.Commit()
            Insertar = True

        Catch e As Exception

            MsgBox(e.ToString)
            Try
                myTrans.Rollback("DebitosInsertar")
            Catch ex As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Insertar = False
                End If
            End Try
            Insertar = False

        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

    Public Function Eliminar(ByVal valor_de_la_clave_primaria As Long, ByVal tipocheque As String, ByVal cotizacion1 As String,
    ByVal cotizacion2 As String, ByVal importe As String, ByVal codsucursal As Long, ByVal numboleta As String,
    ByVal codtipodebito As Long, ByVal nombrebene As String, ByVal codmoneda As Long, ByVal fecha As String,
    ByVal fechavencimiento As String, ByVal detordenpago As DataTable, ByVal numcuenta As String, ByVal codbanco As Long,
                              ByVal codusuario As Long, ByVal CODEMPRESA As Integer) As Boolean

        cnn = New SqlConnection
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        b = Now
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "DebitosEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Dim codigo_ingreso, codigo_ingreso2 As String

        Try
            'REALIZAMOS LA CONSULTA
            sql = ""
            sql = "SELECT ISNULL(CODINGRESO,0) AS CODIGO, ISNULL(CODINGRESO2,0) AS CODIGO2 FROM DEBITOS WHERE CODDEBITO = " & valor_de_la_clave_primaria & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            Try
                dr.Read()
                codigo_ingreso = dr.Item("CODIGO")
                codigo_ingreso2 = dr.Item("CODIGO2")
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                dr.Close()
            End Try

            'ACTUALIZAMOS LA TABLA ORDENES POR COMPRAR 
            sql = ""
            sql = "DELETE FROM OrdenPagoCheque WHERE codDebito = " & valor_de_la_clave_primaria & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            'ELIMINAMOS EL REGISTRO
            sql = ""
            sql = "DELETE FROM Debitos WHERE codDebito = " & valor_de_la_clave_primaria & " AND CODEMPRESA = " & CODEMPRESA & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            'ELIMINAMOS EL REGISTRO DE CAJA INGRESOS
            sql = ""
            sql = "DELETE FROM CAJAINGRESOS WHERE CODINGRESO IN (" & Val(codigo_ingreso) & "," & Val(codigo_ingreso2) & ") "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()


            auditoria.InsertarMovimiento("Carga de Cheques", sentfuncion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", codsucursal, CODEMPRESA), "Tipo Débito = " & sentfuncion.Descripcion_Tabla("DESTIPODEBITO", "TIPODEBITO", "CODTIPODEBITO", codtipodebito, CODEMPRESA) & " Beneficiario = " & nombrebene & " Tipo de Cheque = " & sentfuncion.Descripcion_Tabla("DESTIPOCHEQUE", "TIPOCHEQUE", "CODTIPOCHEQUE", tipocheque, CODEMPRESA), numboleta & " Cuenta = " & numcuenta & " Banco = " & sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", codbanco, CODEMPRESA) & " Fecha Vencimiento = " & fechavencimiento, sentfuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", codmoneda, CODEMPRESA), cotizacion1, cotizacion2, fecha, fecha, "", importe, detordenpago.Rows.Count, 0, 0, 1, codusuario, CODEMPRESA, cmd)
            myTrans.Commit()
            Eliminar = True

        Catch e As Exception

            Try
                myTrans.Rollback("DebitosEliminar")
            Catch ex As SqlException
                If Not myTrans.Connection Is Nothing Then

                    Eliminar = False
                End If
            End Try
            Eliminar = False

        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

    Public Function Modificar(ByVal TipoMovimiento As String, ByVal Codbanco As Long, ByVal Coddebito As Long, ByVal numcuenta As String, ByVal numBoleta As String, ByVal CodTipoDebito As Long, _
       ByVal fecha As String, ByVal importe As String, _
    ByVal numcedula As String, ByVal nombre As String, ByVal apellido As String, ByVal autorizado As String, _
    ByVal ciautorizado As String, ByVal nombrebene As String, ByVal cotizacion1 As String, _
    ByVal cotizacion2 As String, ByVal codusuario As Long, ByVal codempresa As Long, ByVal tipocheque As String, _
    ByVal fechavencimiento As String, ByVal debitado As Integer, ByVal codmoneda As Long, ByVal codsucursal As Long, _
    ByVal detordenpago As DataTable, ByVal NroOrdenPago As String, ByVal codCaja As String, ByVal FECHACAJA As String, ByVal FECHACAJA2 As String, _
    ByVal codCaja2 As String, ByVal importe2 As String, ByVal importe1 As String) As Boolean

        cnn = New SqlConnection
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        Dim empOrden As String
        If Val(NroOrdenPago) = 0 Then
            NroOrdenPago = "NULL"
            empOrden = "NULL"
        Else
            empOrden = codempresa
        End If
        Dim cmd As SqlCommand = cnn.CreateCommand

        If Val(codCaja) = 0 Then
            codCaja = "NULL"
        End If
        If Val(codCaja2) = "0" Then
            codCaja2 = "NULL"
        End If
        Dim CodIngreso As String = "NULL"

        b = Now
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "DebitosModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Dim codigo_ingreso, codigo_ingreso2 As String
        Try
            'REALIZAMOS LA CONSULTA
            sql = ""
            sql = "SELECT ISNULL(CODINGRESO,0) AS CODIGO,ISNULL(CODINGRESO2,0) AS CODIGO2 FROM DEBITOS WHERE CODDEBITO = " & Coddebito & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            Try
                dr.Read()
                codigo_ingreso = dr.Item("CODIGO")
                codigo_ingreso2 = dr.Item("CODIGO2")
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                dr.Close()
            End Try

            'EJECUTAMOS LA 
            sql = ""
            sql = " UPDATE DEBITOS SET  CODUSUARIO = " & codusuario & ",  " & _
                  "CODEMPRESA= " & codempresa & ",  " & _
                  "CODTIPODEBITO = " & CodTipoDebito & ",  " & _
                  "NUMCEDULA = @NUMCEDULA,  " & _
                  "NOMBRE = @NOMBRE,  " & _
                  "APELLIDO = @APELLIDO,  " & _
                  "AUTORIZADO = @AUTORIZADO,  " & _
                  "CIAUTORIZADO = @CIAUTORIZADO,  " & _
                  "NOMBREBENE = @NOMBREBENE,  " & _
                  "FECGRA = GETDATE (),  " & _
                  "CODTIPOCHEQUE= " & tipocheque & ",  " & _
                  "FECHAVENCIMIENTO= @FECHAVENCIMIENTO,  " & _
                  "/*IMPORTE = " & importe & ", */ NROORDEN = " & NroOrdenPago & ",  " & _
                  "CODEMPRESAORDEN = " & empOrden & ",  " & _
                  "DEBITADO = " & debitado & ",  " & _
                  "CODCAJA = " & codCaja & ",CODCAJA2 = " & codCaja2 & ", " & "" & _
                  "CODINGRESO = " & CodIngreso & ",CODINGRESO2 = " & CodIngreso & ", NUMBOLETA = " & numBoleta & "  " & _
                  "WHERE CODDEBITO = " & Coddebito & " AND CODEMPRESA = " & codempresa & " "
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@NUMCEDULA", If(numcedula, ""))
            cmd.Parameters.AddWithValue("@NOMBRE", If(nombre, ""))
            cmd.Parameters.AddWithValue("@APELLIDO", If(apellido, ""))
            cmd.Parameters.AddWithValue("@AUTORIZADO", If(autorizado, ""))
            cmd.Parameters.AddWithValue("@CIAUTORIZADO", If(ciautorizado, ""))
            cmd.Parameters.AddWithValue("@NOMBREBENE", If(nombrebene, ""))
            cmd.Parameters.AddWithValue("@FECHAVENCIMIENTO", If(fechavencimiento, ""))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            'ACTUALIZAMOS LA TABLA ORDENES POR COMPRAR 
            sql = ""
            sql = "DELETE FROM ORDENPAGOCHEQUE WHERE CODDEBITO = " & Coddebito & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            'ACTUALIZAMOS LA TABLA ORDENES POR COMPRAR
            Dim Monto As String
            Dim Importe_pago As String

            For i As Integer = 0 To detordenpago.Rows.Count - 1
                sql = ""
                Monto = detordenpago.Rows(i).Item("IMPORTE")
                Monto = Monto.Replace(".", "")
                Monto = Monto.Replace(",", ".")
                Importe_pago = detordenpago.Rows(i).Item("IMPORTEPAGO")
                Importe_pago = Importe_pago.Replace(".", "")
                Importe_pago = Importe_pago.Replace(",", ".")

                Dim CODIGOAFECTADA As Long
                Dim squery As String
                squery = ""
                squery = "SELECT MAX(CODAFECTADA)AS MAXAFECTADA FROM ORDENPAGOCHEQUE"
                cmd.CommandText = squery
                dr = cmd.ExecuteReader
                Try
                    dr.Read()
                    CODIGOAFECTADA = CLng(dr.Item("MAXAFECTADA") + 1)
                Catch ex As Exception
                Finally
                    dr.Close()
                    If CODIGOAFECTADA = 0 Then CODIGOAFECTADA = 1
                End Try
                sql = "INSERT INTO ORDENPAGOCHEQUE(CODAFECTADA, CODDEBITO, NROORDEN, CODEMPRESA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, IMPORTEPAGO)" & _
                             " VALUES (" & CODIGOAFECTADA & ", " & Coddebito & ", " & detordenpago.Rows(i).Item("nrorden") & ", " & codempresa & ", " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & Monto & ", " & Importe_pago & ")"

                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

            Next
            sql = ""
            sql = "DELETE FROM CAJAINGRESOS WHERE CODINGRESO = " & Val(codigo_ingreso) & " " & _
                  " DELETE FROM CAJAINGRESOS WHERE CODINGRESO = " & Val(codigo_ingreso2) & " "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            If Val(codCaja) <> 0 Or Val(codCaja2) <> 0 Then
                If Val(codCaja) <> 0 And Val(codCaja2) = 0 Then
                    Dim observacion As String = "GENERADO POR REPOSICIÓN DE CAJA CHICA, CHEQUE Nº:" & numBoleta & " CTA:" & numcuenta
                    sql = ""
                    sql = "DECLARE @CODIGO NUMERIC(18), @CODTIPOEGRESO NUMERIC(9), @CODFORCOBRO NUMERIC(9)  " & _
                          " SET @CODFORCOBRO = (SELECT MAX(CODFORCOBRO) FROM TIPOFORMACOBRO WHERE NUMFORCOBRO = 'EFE' AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODTIPOEGRESO = (SELECT MAX(CODTIPOEGRESO) FROM TIPOEGRESO WHERE PRIORIDAD = 1 AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODIGO = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe1 & ", 0, @FECHACAJA, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA) " & _
                          "  UPDATE DEBITOS SET CODCAJA = " & codCaja & ", CODINGRESO = @CODIGO WHERE CODDEBITO = " & Coddebito & " " & _
                          " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.AddWithValue("@OBSERVACION", observacion)
                    cmd.Parameters.AddWithValue("@FECHACAJA", If(FECHACAJA, ""))
                ElseIf Val(codCaja) <> 0 And Val(codCaja2) <> 0 Then
                    Dim observacion As String = "GENERADO POR REPOSICIÓN DE CAJA CHICA, CHEQUE Nº:" & numBoleta & " CTA:" & numcuenta
                    sql = ""
                    sql = "DECLARE @CODIGO NUMERIC(18), @CODTIPOEGRESO NUMERIC(9), @CODFORCOBRO NUMERIC(9)  " & _
                          " SET @CODFORCOBRO = (SELECT MAX(CODFORCOBRO) FROM TIPOFORMACOBRO WHERE NUMFORCOBRO = 'EFE' AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODTIPOEGRESO = (SELECT MAX(CODTIPOEGRESO) FROM TIPOEGRESO WHERE PRIORIDAD = 1 AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODIGO = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe1 & ", 0, @FECHACAJA, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA) " & _
                          "  UPDATE DEBITOS SET CODCAJA = " & codCaja & ", CODINGRESO = @CODIGO WHERE CODDEBITO = " & Coddebito & " " & _
                          " SELECT @CODIGO AS CODIGO "
                    sql = sql & " DECLARE @CODIGO1 NUMERIC(18) " & _
                          " SET @CODIGO1 = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO1, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja2 & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe2 & ", 0, @FECHACAJA2, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA2) " & _
                          "  UPDATE DEBITOS SET CODCAJA2 = " & codCaja2 & ", CODINGRESO2 = @CODIGO1 WHERE CODDEBITO = " & Coddebito & " " & _
                          " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.AddWithValue("@OBSERVACION", observacion)
                    cmd.Parameters.AddWithValue("@FECHACAJA", If(FECHACAJA, ""))
                    cmd.Parameters.AddWithValue("@FECHACAJA2", If(FECHACAJA2, ""))
                ElseIf Val(codCaja) = 0 And Val(codCaja2) <> 0 Then
                    Dim observacion As String = "GENERADO POR REPOSICIÓN DE CAJA CHICA, CHEQUE Nº:" & numBoleta & " CTA:" & numcuenta
                    sql = "DECLARE @CODIGO NUMERIC(18), @CODTIPOEGRESO NUMERIC(9), @CODFORCOBRO NUMERIC(9)  " & _
                          " SET @CODFORCOBRO = (SELECT MAX(CODFORCOBRO) FROM TIPOFORMACOBRO WHERE NUMFORCOBRO = 'EFE' AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODTIPOEGRESO = (SELECT MAX(CODTIPOEGRESO) FROM TIPOEGRESO WHERE PRIORIDAD = 1 AND CODEMPRESA = " & codempresa & " ) " & _
                          " SET @CODIGO = (SELECT ISNULL(MAX(CODINGRESO), 0) + 1 FROM CAJAINGRESOS ) " & _
                          " INSERT INTO CAJAINGRESOS(CODINGRESO, TIPOINGRESO, CODTIPOEGRESO, CODUSUARIO, " & _
                          " CODEMPRESA, NUMCAJA, CODMONEDA, COTIZACION1, COTIZACION2, IMPORTE, VUELTO, " & _
                          " FECINGRESO, FECGRA, OBSERVACION, CODFORCOBRO, FECHAPROCESO) " & _
                          " VALUES(@CODIGO, 1, @CODTIPOEGRESO,  " & _
                          " " & codusuario & ", " & codempresa & ", " & codCaja2 & ", " & _
                          " " & codmoneda & ", " & cotizacion1 & ", " & cotizacion2 & ", " & importe2 & ", 0, @FECHACAJA2, GETDATE(), " & _
                          " @OBSERVACION, @CODFORCOBRO, @FECHACAJA2) " & _
                          "  UPDATE DEBITOS SET CODCAJA2 = " & codCaja2 & ", CODINGRESO2 = @CODIGO WHERE CODDEBITO = " & Coddebito & " " & _
                          " SELECT @CODIGO AS CODIGO "
                    cmd.Parameters.AddWithValue("@OBSERVACION", observacion)
                    cmd.Parameters.AddWithValue("@FECHACAJA2", If(FECHACAJA2, ""))
                End If
                cmd.CommandText = sql
                dr = cmd.ExecuteReader
                Try
                    dr.Read()
                    CodIngreso = dr.Item("CODIGO")
                Catch ex As Exception
                Finally
                    dr.Close()
                    cmd.Parameters.Clear()
                End Try

            End If

            auditoria.InsertarMovimiento("Carga de Cheques", sentfuncion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", codsucursal, codempresa), "Tipo Débito = " & sentfuncion.Descripcion_Tabla("DESTIPODEBITO", "TIPODEBITO", "CODTIPODEBITO", CodTipoDebito, codempresa) & " Beneficiario = " & nombrebene & " Tipo de Cheque = " & sentfuncion.Descripcion_Tabla("DESTIPOCHEQUE", "TIPOCHEQUE", "CODTIPOCHEQUE", tipocheque, codempresa), numBoleta & " Cuenta = " & numcuenta & " Banco = " & sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", Codbanco, codempresa) & " Fecha Vencimiento = " & fechavencimiento, sentfuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", codmoneda, codempresa), cotizacion1, cotizacion2, fecha, fecha, "Ingreso Nº: " & CodIngreso.ToString, importe, detordenpago.Rows.Count, 0, 1, 0, codusuario, codempresa, cmd)
            myTrans.Commit()
            Modificar = True

        Catch e As Exception

            MsgBox(e.ToString)
            Try
                myTrans.Rollback("DebitosModificar")
            Catch ex As SqlException
                If Not myTrans.Connection Is Nothing Then

                    Modificar = False
                End If
            End Try
            Modificar = False

        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet

        cnn = New SqlConnection

        Dim objec As New BD.ABD
        cnn = objec.Abrir
        da = New SqlDataAdapter

        Try
            'REALIZAMOS LA CONSULTA
            sql = "SELECT RTRIM(D.CODDEBITO) As CODDEBITO, D.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO " & _
                  "FROM Debitos D, BANCO B WHERE D.CODEMPRESA = " & cod_empresa & " AND D.CODBANCO=B.CODBANCO"

            'EJECUTAMOS UN SQLadapter
            da = New SqlDataAdapter(sql, cnn)

            ds = New DataSet
            da.Fill(ds)

        Catch e As Exception
            MsgBox(e.ToString)

        Finally
            objec.Cerrar(cnn)

        End Try
        Return ds

    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As String, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection

        Dim objec As New BD.ABD
        cnn = objec.Abrir
        da = New SqlDataAdapter
        sql = ""
        sql = "SELECT RTRIM(D.CODBANCO) AS CODBANCO, RTRIM(B.NUMBANCO)AS NUMBANCO, " & _
                "RTRIM(D.NUMCUENTA) AS NUMCUENTA, RTRIM(CB.DESCRIPCION)AS DESCRIPCION,  RTRIM(D.CODTIPODEBITO) AS CODTIPODEBITO, " & _
                "RTRIM(TD.DESTIPODEBITO) AS DESTIPODEBITO, RTRIM(TD.NUMTIPODEBITO) AS NUMTIPODEBITO, " & _
                "RTRIM(D.NUMBOLETA) AS NUMBOLETA, " & _
                "CONVERT(VARCHAR(10),D.FECHA,103) AS FECHA, (D.IMPORTE) AS IMPORTE, " & _
                "RTRIM(D.NUMCEDULA) AS NUMCEDULA, RTRIM(D.NOMBRE) AS NOMBRE, ISNULL(CONVERT(VARCHAR(10), " & _
                "D.FECHAVENCIMIENTO,103),'') AS FECHAVENCIMIENTO, " & _
                "RTRIM(D.APELLIDO) AS APELLIDO, RTRIM(D.AUTORIZADO) AS AUTORIZADO, " & _
                "RTRIM(D.CIAUTORIZADO)AS CIAUTORIZADO, RTRIM(D.NOMBREBENE) AS NOMBREBENE, " & _
                "RTRIM(B.CODBANCO) AS CODBANCO, RTRIM(B.DESBANCO) AS DESBANCO, (D.COTIZACION1) AS COTIZACION1, " & _
                "(D.COTIZACION2) AS COTIZACION2, " & _
                "RTRIM(M.CODMONEDA) AS CODMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " & _
                "RTRIM(D.CODTIPOCHEQUE) AS CODTIPOCHEQUE, RTRIM(DT.DESTIPOCHEQUE) AS DESTIPOCHEQUE, " & _
                "RTRIM(DT.NUMTIPOCHEQUE) AS NUMTIPOCHEQUE, ISNULL(TD.IMPRIMECHEQUE,0) AS IMPRIMECHEQUE,  " & _
                "ISNULL(CONVERT(VARCHAR(10),D.FECHACONCILIACION,103),'') AS FECHACONCILIACION, " & _
                "ISNULL(D.ANULADO,0) AS ANULADO, " & _
                "ISNULL(D.NROORDEN,0) AS CODNROORDEN, ISNULL(RTRIM(D.NROORDEN),'') AS NROORDEN, " & _
                "ISNULL(D.CODCAJA,0) AS CODCAJA, RTRIM(ISNULL(CA.NUMEROCAJA,'')) AS NUMCAJA, ISNULL(RTRIM(D.CODINGRESO),'') AS CODINGRESO, " & _
                "ISNULL(CA.CODCOBRADOR,0), ISNULL(CO.NUMCOBRADOR,'') AS NUMCOBRADOR, " & _
                "RTRIM(ISNULL(CO.DESCOBRADOR, '')) AS DESCOBRADOR, " & _
                "ISNULL(CONVERT(VARCHAR(10),CI.FECHAPROCESO,103),'') AS FECHACAJA,  " & _
                "ISNULL(D.CODCAJA2,0) AS CODCAJA2,  " & _
                " ISNULL(RTRIM(D.CODINGRESO2),'') AS CODINGRESO2, " & _
                "ISNULL(CONVERT(VARCHAR(10),(SELECT FECINGRESO FROM CAJAINGRESOS WHERE CODINGRESO = D.CODINGRESO),103),'') AS FECHA1, " & _
                "ISNULL(CONVERT(VARCHAR(10),(SELECT FECINGRESO FROM CAJAINGRESOS WHERE CODINGRESO = D.CODINGRESO2),103),'') AS FECHA2, " & _
                "ISNULL((SELECT CAST(IMPORTE AS DECIMAL) FROM CAJAINGRESOS WHERE CODINGRESO = D.CODINGRESO),0) AS IMPORTE1, " & _
                "ISNULL((SELECT CAST(IMPORTE AS DECIMAL) FROM CAJAINGRESOS WHERE CODINGRESO = D.CODINGRESO2),0) AS IMPORTE2, " & _
                "ISNULL((SELECT NUMCOBRADOR FROM COBRADOR WHERE CODCOBRADOR = (SELECT CODCOBRADOR FROM CAJA WHERE NUMCAJA = CODCAJA2)),'') AS NUMCOBRADOR2, " & _
                "ISNULL((SELECT DESCOBRADOR FROM COBRADOR WHERE CODCOBRADOR = (SELECT CODCOBRADOR FROM CAJA WHERE NUMCAJA = CODCAJA2)),'') AS DESCOBRADOR2,  " & _
                "ISNULL((SELECT NUMEROCAJA FROM CAJA WHERE NUMCAJA = CODCAJA2),'') AS NUMCAJA2 " & _
                "FROM DEBITOS D " & _
                " INNER JOIN TIPODEBITO TD ON TD.CODTIPODEBITO = D.CODTIPODEBITO " & _
                " INNER JOIN TIPOCHEQUE DT ON D.CODTIPOCHEQUE = DT.CODTIPOCHEQUE " & _
                " INNER JOIN CUENTABANCARIA CB ON D.NUMCUENTA = CB.NUMCUENTA  " & _
                " INNER JOIN BANCO B ON B.CODBANCO = CB.CODBANCO  " & _
                " INNER JOIN MONEDA M ON M.CODMONEDA = CB.CODMONEDA " & _
                " LEFT OUTER JOIN CAJA CA ON D.CODCAJA = CA.NUMCAJA" & _
                " LEFT OUTER JOIN CAJAINGRESOS CI ON D.CODINGRESO = CI.CODINGRESO" & _
                " LEFT OUTER JOIN COBRADOR CO ON CA.CODCOBRADOR = CO.CODCOBRADOR" & _
                " WHERE D.CODDEBITO = @CODDEBITO " & _
                " AND D.CODEMPRESA = " & codigo_empresa & " "

        Try
            da = New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@CODDEBITO", If(codigo_de_busqueda, ""))

            ds = New DataSet
            da.Fill(ds)

        Catch e As Exception
            MsgBox(e.ToString)

        Finally
            objec.Cerrar(cnn)

        End Try
        Return ds

    End Function

    Public Function SaldoOrdenPagoCheque(ByVal Nro_Orden As Long, ByVal codDebito As Long, ByVal empCodigo As Long) As String
        cnn = New SqlConnection

        Dim objec As New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = " SELECT CASE WHEN SUM(C.IMPORTEPAGO) IS NULL " & _
            " THEN SUM(C.IMPORTE) " & _
            " ELSE ISNULL(SUM(C.IMPORTEPAGO),0) END AS CRED " & _
            " FROM ORDENPAGOCHEQUE C, DEBITOS D, ORDENPAGO OP " & _
                " WHERE C.CODDEBITO = D.CODDEBITO " & _
                " AND C.NROORDEN = OP.NROORDEN " & _
                " AND C.NROORDEN = " & Nro_Orden & "  " & _
                " AND C.CODEMPRESA = " & empCodigo & " " & _
                " AND C.CODDEBITO <> " & codDebito & " " & _
                " AND (SELECT COUNT(CE.NUMEROCHEQUE) " & _
                " FROM CHEQUEEMITIDO  CE " & _
                " WHERE CE.NUMEROCHEQUE = D.NUMBOLETA ) = 0 " & _
                " GROUP BY C.NROORDEN "


        cmd = New SqlClient.SqlCommand(sql, cnn)
        Try
            dr = cmd.ExecuteReader
        Catch
            objec.Cerrar(cnn)
            Throw
        End Try
        Try
            If dr.HasRows Then
                While dr.Read
                    SaldoOrdenPagoCheque = dr.Item("CRED")
                    Exit Function
                End While
            Else
                SaldoOrdenPagoCheque = "0"
                Exit Function
            End If
        Catch e As Exception
            MsgBox(e.ToString)

        Finally
            dr.Close()
            objec.Cerrar(cnn)
        End Try


    End Function

    Public Function SaldoDevolucionCompra(ByVal NroOrden As Long, ByVal empCodigo As Long) As String
        cnn = New SqlConnection
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = " SELECT ISNULL(SUM(P.TOTALDEVOLUCION),0) AS CRED " & _
            " FROM DEVOLUCIONCOMPRA P " & _
                " WHERE  P.CODCOMPRA IN (SELECT CODCOMPRA FROM COMPRAS C " & _
                " WHERE C.NROORDEN = " & NroOrden & " AND C.CODEMPRESA = " & empCodigo & " ) " & _
                " GROUP BY P.CODCOMPROBANTE "


        cmd = New SqlClient.SqlCommand(sql, cnn)
        Try
            dr = cmd.ExecuteReader
        Catch
            objec.Cerrar(cnn)
            Throw
        End Try
        Try
            If dr.HasRows Then
                While dr.Read
                    SaldoDevolucionCompra = dr.Item("CRED")
                    Exit Function
                End While
            Else
                SaldoDevolucionCompra = "0"
                Exit Function
            End If
        Catch e As Exception
            MsgBox(e.ToString)

        Finally
            dr.Close()
            objec.Cerrar(cnn)
        End Try


    End Function

    Public Function SaldoPagoRetenFactura(ByVal NroOrden As Long, ByVal empCodigo As Long) As String
        cnn = New SqlConnection
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = " SELECT ISNULL(SUM(P.IMPORTEIVA),0) AS CRED " & _
            " FROM PAGORETENFACTURA P " & _
                " WHERE  P.CODCOMPRA IN (SELECT CODCOMPRA FROM COMPRAS C " & _
                " WHERE C.NROORDEN = " & NroOrden & " AND C.CODEMPRESA = " & empCodigo & " ) " & _
                " GROUP BY P.CODTIPORETEN "


        cmd = New SqlClient.SqlCommand(sql, cnn)
        Try
            dr = cmd.ExecuteReader
        Catch
            objec.Cerrar(cnn)
            Throw
        End Try
        Try
            If dr.HasRows Then
                While dr.Read
                    SaldoPagoRetenFactura = dr.Item("CRED")
                    Exit Function
                End While
            Else
                SaldoPagoRetenFactura = "0"
                Exit Function
            End If
        Catch e As Exception
            MsgBox(e.ToString)

        Finally
            dr.Close()
            objec.Cerrar(cnn)
        End Try


    End Function
    Public Function drDetalle(ByVal Codigo_Busqueda As Long) As SqlDataReader
        Dim objec As New BD.ABD
        objec = New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = "SELECT OP.NROORDEN, OP.IMPORTE, O.NROORDEN, O.CODPROVEEDOR, P.NUMPROVEEDOR, " & _
                "RTRIM(P.APELLIDO)+', '+ RTRIM(P.NOMBRE) AS DESPRO FROM ORDENPAGOCHEQUE OP, " & _
                "ORDENPAGO O, PROVEEDOR P WHERE OP.NROORDEN = O.NROORDEN " & _
                "AND OP.CODEMPRESA = O.CODEMPRESA AND O.CODPROVEEDOR = P.CODPROVEEDOR " & _
                "AND OP.CODDEBITO = " & Codigo_Busqueda & " "
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally

        End Try
    End Function
    Public Function DsDetalle(ByVal Codigo_Busqueda As Long) As DataTable
        detordenpago.Rows.Clear()
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = "SELECT P.NUMPROVEEDOR AS NUMPROVEEDOR, O.CODPROVEEDOR AS CODPROVEEDOR, " & _
                "RTRIM(P.APELLIDO)+', '+ RTRIM(P.NOMBRE) AS DESPROVEEDOR,  OP.NROORDEN AS NROORDEN,  " & _
                "ISNULL((SELECT NUMMONEDA FROM MONEDA WHERE CODMONEDA = O.CODMONEDA),'') AS NUMMONEDA,  " & _
                "ISNULL(OP.IMPORTEPAGO,0) AS IMPORTEPAGO,  " & _
                "OP.IMPORTE AS IMPORTE " & _
                "FROM ORDENPAGOCHEQUE OP, " & _
                "ORDENPAGO O, PROVEEDOR P WHERE OP.NROORDEN = O.NROORDEN " & _
                "AND OP.CODEMPRESA = O.CODEMPRESA AND O.CODPROVEEDOR = P.CODPROVEEDOR " & _
                "AND OP.CODDEBITO = " & Codigo_Busqueda & " "
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(detordenpago)

        Catch e As Exception
            MsgBox(e.ToString)
        Finally

            objec.Cerrar(cnn)
        End Try
        Return detordenpago
    End Function
    Public Function DsConciliar(ByVal condicion As String, ByVal codempresa As Long) As DataTable

        dtCodigo = New DataTable
        dtCodigo.Rows.Clear()

        Dim objec As New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = " SELECT D.CODDEBITO AS CODDEBITO, RTRIM(B.DESBANCO) AS BANCO, " & _
                " RTRIM(D.NUMCUENTA) AS NUMCUENTA, " & _
                " RTRIM(TD.DESTIPODEBITO) AS TIPODEBITO, RTRIM(TC.DESTIPOCHEQUE) AS TIPOCHEQUE, " & _
                " D.NUMBOLETA AS NUMBOLETA, CONVERT(VARCHAR(10),D.FECHA,103) AS FECHA, D.IMPORTE AS IMPORTE, " & _
                " RTRIM(D.NOMBREBENE) AS NOMBREBENE, RTRIM(M.DESMONEDA) AS MONEDA, " & _
                " CONVERT(VARCHAR(10), FECHAVENCIMIENTO,103) AS VENCIMIENTO, " & _
                " 0 AS CONCILIADO, ISNULL(D.ANULADO,0) " & _
                " FROM DEBITOS D " & _
                " INNER JOIN CUENTABANCARIA CB ON D.NUMCUENTA = CB.NUMCUENTA " & _
                " INNER JOIN TIPODEBITO TD ON D.CODTIPODEBITO = TD.CODTIPODEBITO " & _
                " INNER JOIN TIPOCHEQUE TC ON D.CODTIPOCHEQUE = TC.CODTIPOCHEQUE " & _
                " INNER JOIN BANCO B ON D.CODBANCO = B.CODBANCO " & _
                " INNER JOIN MONEDA M ON CB.CODMONEDA = M.CODMONEDA " & _
                " WHERE D.CODEMPRESA = " & codempresa & " AND CB.CODEMPRESA = " & codempresa & " " & _
                " AND FECHACONCILIACION IS NULL AND ISNULL(D.ANULADO,0) <> 1 " & _
                 condicion & " " & _
                " ORDER BY D.FECHAVENCIMIENTO, D.NUMBOLETA "

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dtCodigo)

        Catch e As Exception
            MsgBox(e.ToString)
        Finally
            objec.Cerrar(cnn)
        End Try
        Return dtCodigo

    End Function
    Public Function Conciliar(ByVal fecha As String, ByVal detalle As DataTable, ByVal banco As String, _
                              ByVal cuenta As String, ByVal hastafecha As String, _
                              ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean

        Dim objec As New BD.ABD
        cnn = objec.Abrir

        Dim cantidad As Integer

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ConciliarDebitos")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            cmd.Parameters.Clear()
            For i = 0 To detalle.Rows.Count - 1
                If detalle.Rows(i).Item("CONCILIAR") = True Then
                    sql = sql & "UPDATE DEBITOS " & _
                                " SET FECHACONCILIACION = @FECHACONCILIACION" & i & " " & _
                                " WHERE CODDEBITO = " & detalle.Rows(i).Item("CODDEBITO") & " " & _
                                " AND CODEMPRESA = " & codEmpresa & " "
                    cmd.Parameters.AddWithValue("@FECHACONCILIACION" & i, "" & detalle.Rows(i).Item("FECHACONCILIACION1"))
                    cantidad = cantidad + 1
                End If
            Next
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()


            auditoria.InsertarMovimiento("Conciliación de Débitos", "", "Banco = " & banco & " Cuenta = " & cuenta, "", "", "", "", "Hasta Fecha = " & hastafecha, "Fecha Conciliación = " & fecha, "", "", cantidad, 1, 0, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            Conciliar = True

        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("ConciliarDebitos")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    Conciliar = False
                End If
            End Try

            Conciliar = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function
    Public Function DsDesconciliar(ByVal condicion As String, ByVal codempresa As Long) As DataTable

        dtCodigo = New DataTable
        dtCodigo.Rows.Clear()

        Dim objec As New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = " SELECT D.CODDEBITO AS CODDEBITO, RTRIM(B.DESBANCO) AS BANCO, " & _
                " RTRIM(D.NUMCUENTA) AS NUMCUENTA, " & _
                " RTRIM(TD.DESTIPODEBITO) AS TIPODEBITO, RTRIM(TC.DESTIPOCHEQUE) AS TIPOCHEQUE, " & _
                " D.NUMBOLETA AS NUMBOLETA, CONVERT(VARCHAR(10),D.FECHA,103) AS FECHA, D.IMPORTE AS IMPORTE, " & _
                " RTRIM(D.NOMBREBENE) AS NOMBREBENE, RTRIM(M.DESMONEDA) AS MONEDA, " & _
                " CONVERT(VARCHAR(10), FECHAVENCIMIENTO,103) AS VENCIMIENTO, " & _
                " CONVERT (VARCHAR(10), FECHACONCILIACION, 103) AS FECHACONCILIACION, 0 AS CONCILIADO " & _
                " FROM DEBITOS D " & _
                " INNER JOIN CUENTABANCARIA CB ON D.NUMCUENTA = CB.NUMCUENTA " & _
                " INNER JOIN TIPODEBITO TD ON D.CODTIPODEBITO = TD.CODTIPODEBITO " & _
                " INNER JOIN TIPOCHEQUE TC ON D.CODTIPOCHEQUE = TC.CODTIPOCHEQUE " & _
                " INNER JOIN BANCO B ON D.CODBANCO = B.CODBANCO " & _
                " INNER JOIN MONEDA M ON CB.CODMONEDA = M.CODMONEDA " & _
                " WHERE D.CODEMPRESA = " & codempresa & " AND FECHACONCILIACION IS NOT NULL " & _
                 " " & condicion & " "

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dtCodigo)

        Catch e As Exception
            MsgBox(e.ToString)
        Finally
            objec.Cerrar(cnn)
        End Try
        Return dtCodigo

    End Function
    Public Function Desconciliar(ByVal detalle As DataTable, ByVal banco As String, _
                              ByVal cuenta As String, ByVal hastafecha As String, _
                              ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean

        Dim objec As New BD.ABD
        cnn = objec.Abrir

        Dim cantidad As Integer

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "DesconciliarDebitos")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            For i = 0 To detalle.Rows.Count - 1
                If detalle.Rows(i).Item("CONCILIAR") = True Then
                    sql = sql & "UPDATE DEBITOS " & _
                                " SET FECHACONCILIACION = NULL " & _
                                " WHERE CODDEBITO = " & detalle.Rows(i).Item("CODDEBITO") & " " & _
                                " AND CODEMPRESA = " & codEmpresa & " "
                    sql = sql & "UPDATE IMPORTARDATOSDETALLE " & _
                                " SET REALIZADO = NULL " & _
                                " WHERE COMPROBANTENRO = Rtrim(convert(varchar(20)," & detalle.Rows(i).Item("NUMBOLETA") & ")) "
                    cantidad = cantidad + 1
                End If
            Next
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()


            auditoria.InsertarMovimiento("Desconciliación de Débitos", "", "Banco = " & banco & " Cuenta = " & cuenta, "", "", "", "", "Hasta Fecha = " & hastafecha, "", "", "", cantidad, 1, 0, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            Desconciliar = True

        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("DesconciliarDebitos")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    Desconciliar = False
                End If
            End Try

            Desconciliar = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

    Public Function DsOrdenes(ByVal codProveedor As Long, ByVal codMoneda As Long, ByVal codEmpresa As Long, ByVal fecha As String) As DataTable
        detordenpago.Rows.Clear()
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        sql = ""
        sql = " SELECT MAX(OP.NROORDEN) AS NROORDEN, MAX(OP.CODMONEDA) AS CODMONEDA, MAX(C.CODCOMPRA) AS CODCOMPRA, " & _
              " ISNULL((SELECT SUM(SALDOCUOTA) FROM FACTURAPAGAR WHERE CODCOMPRA = MAX(C.CODCOMPRA) AND FECHAVCTO <= CAST(@FECHA AS DATETIME)),0) " & _
              " - ISNULL((SELECT SUM(IMPORTEPAGO) FROM ORDENPAGOCHEQUE WHERE NROORDEN = OP.NROORDEN),0) AS IMPORTE " & _
              " FROM ORDENPAGO OP " & _
              " INNER JOIN COMPRAS C ON OP.CODCOMPRA = C.CODCOMPRA " & _
              " WHERE OP.CODEMPRESA = " & codEmpresa & " AND OP.CODPROVEEDOR  = " & codProveedor & " " & _
              " AND OP.CODMONEDA = " & codMoneda & "  " & _
              " GROUP BY OP.NROORDEN " & _
              " HAVING ISNULL((SELECT SUM(SALDOCUOTA) FROM FACTURAPAGAR WHERE CODCOMPRA = MAX(C.CODCOMPRA) AND FECHAVCTO <= CAST(@FECHA AS DATETIME)),0) " & _
              " - ISNULL((SELECT SUM(IMPORTEPAGO) FROM ORDENPAGOCHEQUE WHERE NROORDEN = OP.NROORDEN),0) > 0 "

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@FECHA", If(fecha, ""))
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(detordenpago)

        Catch e As Exception
            MsgBox(e.ToString)
        Finally

            objec.Cerrar(cnn)
        End Try

        Return detordenpago

    End Function
    Public Function Anular(ByVal codigo As Long, ByVal nroCheque As String, ByVal banco As String, _
                              ByVal cuenta As String, ByVal beneficiario As String, ByVal importe As String, ByVal vencimiento As String, _
                              ByVal moneda As String, ByVal cotizacion1 As String, ByVal cotizacion2 As String, _
                              ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean

        Dim dtcompras As New DataTable
        Dim dtRetenciones As New DataTable
        Dim dtEgresos As New DataTable

        Dim objec As New BD.ABD
        cnn = objec.Abrir

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "AnularCheque")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            sql = ""

            ' *Eliminar las facturas a las que esta asociado el cheque correspondiente al debito a anular
            sql = "SELECT CODCOMPRA FROM COMPRASCHEQUESEMITIDOS WHERE CODDEBITO = " & codigo & " "
            cmd.CommandText = sql
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dtcompras)

            For compra As Integer = 0 To dtcompras.Rows.Count - 1
                sql = ""
                sql = "DELETE FROM COMPRASCHEQUESEMITIDOS WHERE CODCOMPRA = " & dtcompras.Rows(compra).Item("CODCOMPRA") & " "
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                sql = ""
                sql = "DELETE FROM COMPRASNOTACREDITO WHERE CODCOMPRA = " & dtcompras.Rows(compra).Item("CODCOMPRA") & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                sql = ""
                sql = "DELETE FROM COMPRASTARJETAS WHERE CODCOMPRA = " & dtcompras.Rows(compra).Item("CODCOMPRA") & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
                'eliminar retenciones cargadas a la factura al pagar con el cheque correspondiente al debito a anular
                dtRetenciones.Rows.Clear()
                sql = ""
                sql = "SELECT CODRETEN FROM COMPRASRETENCION WHERE CODCOMPRA = " & dtcompras.Rows(compra).Item("CODCOMPRA") & " "
                cmd.CommandText = sql
                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dtRetenciones)
                sql = ""
                sql = "DELETE FROM COMPRASRETENCION WHERE CODCOMPRA = " & dtcompras.Rows(compra).Item("CODCOMPRA") & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

                'verifica si la factura se pago en efectivo y si el egreso en efectivo esta asociado solo a esa compra debe 
                'eliminar el egreso que puede haber sido la reposicion de caja chica asociado al proveedor
                'en este caso la compra tiene mas una forma de pago EFE
                sql = ""
                sql = "SELECT CODEGRESO FROM COMPRASFORMAPAGO WHERE CODCOMPRA = " & dtcompras.Rows(compra).Item("CODCOMPRA") & " AND CODEGRESO IS NOT NULL "
                cmd.CommandText = sql
                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dtEgresos)
                sql = ""
                sql = "DELETE FROM COMPRASFORMAPAGO WHERE CODCOMPRA = " & dtcompras.Rows(compra).Item("CODCOMPRA") & ""
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

                'elimina el egreso del efectivo de la compra
                For e As Integer = 0 To dtEgresos.Rows.Count - 1
                    sql = ""
                    sql = "DELETE FROM CAJAEGRESOS WHERE CODEGRESO = " & dtEgresos.Rows(e).Item("CODEGRESO") & " "
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Next

                For x As Integer = 0 To dtRetenciones.Rows.Count - 1
                    sql = ""
                    sql = "DELETE FROM PAGORETENFACTURA WHERE CODRETEN = " & dtRetenciones.Rows(x).Item("CODRETEN") & " " & vbNewLine & _
                          " DELETE FROM PAGORETENCION WHERE CODRETEN = " & dtRetenciones.Rows(x).Item("CODRETEN") & " "
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Next
            Next

            sql = " DELETE FROM ORDENPAGOCHEQUE WHERE CODDEBITO =  " & codigo & " " & _
                  " UPDATE DEBITOS  SET ANULADO = 1, NROORDEN = NULL " & _
                  " WHERE CODDEBITO = " & codigo & " " & _
                  " AND CODEMPRESA = " & codEmpresa & " "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()


            auditoria.InsertarMovimiento("Anular Cheque", "", "Banco = " & banco & " Cuenta = " & cuenta, nroCheque, moneda, cotizacion1, cotizacion2, "Vencimiento = " & vencimiento, Today.ToShortDateString, "", importe, 0, 0, 1, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            Anular = True

        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("AnularCheque")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    Anular = False
                End If
            End Try

            Anular = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function
    Public Function ConciliarDebitos_Automatico(ByVal fecha As String, ByVal banco As String, _
                                          ByVal cuenta As String, ByVal hastafecha As String, _
                                          ByVal codUsuario As Long, ByVal codEmpresa As Long, ByVal condicion As String, ByVal Nro_Planilla As String) As Boolean

        Dim objec As New BD.ABD
        Dim cantidad As Integer
        cnn = objec.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ConciliarDebitosAutomatico")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            sql = " UPDATE IMPORTARDATOSDETALLE " & _
             " SET REALIZADO = 1 " & _
             " WHERE " & _
             " TIPO_MOV = 'D' " & _
             " AND COMPROBANTENRO IN (SELECT CONVERT(VARCHAR(20),D.NUMBOLETA) " & _
                                " FROM DEBITOS D WHERE D.CODEMPRESA = " & codEmpresa & _
                              " And D.FECHACONCILIACION Is NULL And  " & _
                              " ISNULL(D.ANULADO, 0) <> 1 " & _
                              " " & condicion & ") " & _
             " AND IMPORTED = (SELECT D.IMPORTE FROM DEBITOS D WHERE CONVERT(VARCHAR(20),D.NUMBOLETA) = RTRIM(COMPROBANTENRO) " & _
             " AND D.CODEMPRESA = " & codEmpresa & _
                              " And D.FECHACONCILIACION Is NULL And " & _
                              " ISNULL(D.ANULADO, 0) <> 1" & _
                              " " & condicion & " ) " & _
             " UPDATE DEBITOS " & _
             " SET FECHACONCILIACION = @FECHA  " & _
             " WHERE CODDEBITO IN ( " & _
             " SELECT  D.CODDEBITO " & _
             " FROM DEBITOS D " & _
             " INNER JOIN IMPORTARDATOS I ON I.CODBANCO = D.CODBANCO " & _
             " AND RTRIM(D.NUMCUENTA) = RTRIM(I.NUMCUENTA) " & _
             " INNER JOIN IMPORTARDATOSDETALLE ID ON I.CODOPERACION = ID.CODOPERACION AND ID.REALIZADO IS NOT NULL " & _
             " WHERE D.CODEMPRESA = " & codEmpresa & " AND ISNULL(D.ANULADO,0) <> 1 " & _
             " AND ID.TIPO_MOV = 'D' " & _
             " AND RTRIM(CONVERT(VARCHAR(20),D.NUMBOLETA)) = RTRIM(ID.COMPROBANTENRO) " & _
             " AND D.IMPORTE= ID.IMPORTED " & _
             condicion & " ) "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@FECHA", If(fecha, ""))
            cmd.CommandTimeout = 300000
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()


            auditoria.InsertarMovimiento("Conciliación de Débitos", "", "Banco = " & banco & " Cuenta = " & cuenta, " Nro Planilla = " & Nro_Planilla & " ", "", "", "", "Hasta Fecha = " & hastafecha, "Fecha Conciliación = " & fecha, "", "", cantidad, 1, 0, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            ConciliarDebitos_Automatico = True

        Catch e As Exception
            Try
                myTrans.Rollback("ConciliarDebitosAutomatico")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    ConciliarDebitos_Automatico = False
                End If
            End Try

            ConciliarDebitos_Automatico = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

    Public Function ConciliarCreditos_Automatico(ByVal fecha As String, ByVal banco As String, _
                                         ByVal cuenta As String, ByVal hastafecha As String, _
                                         ByVal codUsuario As Long, ByVal codEmpresa As Long, ByVal condicion As String, _
                                         ByVal condicionid As String, ByVal condicionduplicado As String, ByVal Nro_Planilla As String) As Boolean

        Dim objec As New BD.ABD
        Dim cantidad As Integer
        cnn = objec.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ConciliarCreditosAutomatico")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        dt.Rows.Clear()
        da = New SqlClient.SqlDataAdapter


        Try
            sql = ""
            sql = " UPDATE IMPORTARDATOSDETALLE " & _
             " SET REALIZADO = " & 1 & " " & _
             " WHERE " & _
             " TIPO_MOV = 'C' " & _
             " AND CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " )" & _
             " AND COMPROBANTENRO IN (SELECT CONVERT(VARCHAR(20),C.NUMDEPOSITO) " & _
                                " FROM CREDITOS C INNER JOIN IMPORTARDATOSDETALLE ID ON RTRIM(ID.COMPROBANTENRO) = RTRIM(CONVERT(VARCHAR(20),C.NUMDEPOSITO))" & _
                                " AND ID.CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " )" & _
                                " WHERE C.CODEMPRESA = " & codEmpresa & " And C.FECHACONCILIACION Is NULL  " & _
             " And (C.IMPORTE + C.EFECTIVO) = (SELECT SUM(IMPORTEC)FROM IMPORTARDATOSDETALLE WHERE RTRIM(COMPROBANTENRO) = RTRIM(CONVERT(VARCHAR(20),C.NUMDEPOSITO)) and CODOPERACION = ID.CODOPERACION ) " & _
             condicion & ") " & _
             " UPDATE CREDITOS " & _
             " SET FECHACONCILIACION = @FECHA " & _
             " WHERE CODCREDITO IN ( " & _
             " SELECT  C.CODCREDITO " & _
             " FROM CREDITOS C " & _
             " INNER JOIN IMPORTARDATOS I ON I.CODBANCO = C.CODBANCO AND RTRIM(C.NUMCUENTA) = RTRIM(I.NUMCUENTA) " & _
             " INNER JOIN IMPORTARDATOSDETALLE ID ON I.CODOPERACION = ID.CODOPERACION " & _
             " AND ID.REALIZADO IS NOT NULL " & _
             " AND ID.CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " ) " & _
             " WHERE C.CODEMPRESA = " & codEmpresa & " " & _
             " AND RTRIM(CONVERT(VARCHAR(20),C.NUMDEPOSITO)) = RTRIM(ID.COMPROBANTENRO)" & _
             " AND ID.TIPO_MOV = 'C' " & _
             " AND (C.IMPORTE + C.EFECTIVO) = (SELECT SUM(IMPORTEC)FROM IMPORTARDATOSDETALLE WHERE RTRIM(COMPROBANTENRO) = RTRIM(CONVERT(VARCHAR(20),C.NUMDEPOSITO)) and CODOPERACION = ID.CODOPERACION) " & _
             condicion & " ) "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@FECHA", If(fecha, ""))
            cmd.CommandTimeout = 300000
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()


            'actualiza aquellos creditos que estan duplicados
            sql = ""
            sql = "select  c1.NUMDEPOSITO " & _
                    " from CREDITOS c1  " & _
                    " where " & condicionduplicado & _
                    " group by numdeposito " & _
                    " having  COUNT(c1.NUMDEPOSITO)>1  " & _
                    " ORDER BY NUMDEPOSITO "

            Try
                cmd.Connection = cnn
                cmd.CommandText = sql
                da = New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dt)

                For i As Integer = 0 To dt.Rows.Count - 1
                    sql = ""
                    sql = " update CREDITOS  " & _
                          " set FECHACONCILIACION = NULL " & _
                          " FROM CREDITOS C1" & _
                          " WHERE C1.NUMDEPOSITO = " & dt.Rows(i).Item("NUMDEPOSITO") & " " & _
                          " AND " & condicionduplicado & " "

                    sql = sql & "   UPDATE IMPORTARDATOSDETALLE " & _
                                " SET REALIZADO = NULL " & _
                                " WHERE CAST(COMPROBANTENRO AS VARCHAR(20)) = '" & dt.Rows(i).Item("NUMDEPOSITO") & "' " & _
                                " "
                    cmd.CommandText = sql
                    cmd.CommandTimeout = 300000
                    cmd.ExecuteNonQuery()

                Next
            Catch ex As Exception
                Throw
            End Try

            auditoria.InsertarMovimiento("Conciliación de Creditos", "", "Banco = " & banco & " Cuenta = " & cuenta, " Nro Planilla = " & Nro_Planilla & "", "", "", "", "Hasta Fecha = " & hastafecha, "Fecha Conciliación = " & fecha, "", "", cantidad, 1, 0, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            ConciliarCreditos_Automatico = True

        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("ConciliarCreditosAutomatico")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    ConciliarCreditos_Automatico = False
                End If
            End Try

            ConciliarCreditos_Automatico = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function
    Public Function DsValidar(ByVal codigobanco As Long, ByVal cuenta As String, Optional ByVal condicionFecha As String = "") As DataTable
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        dtcarga.Rows.Clear()
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "   SELECT 0 AS TIPO," & vbNewLine & _
            " ISNULL((SELECT MAX(D.CODDEBITO)FROM DEBITOS D WHERE  ISNULL(D.ANULADO, 0) <> 1 AND " & _
            "CONVERT(VARCHAR(20),D.NUMBOLETA) = RTRIM (ID.COMPROBANTENRO)  AND D.CODBANCO = I.CODBANCO " & _
            "AND D.NUMCUENTA = I.NUMCUENTA  AND ID.IMPORTED=D.IMPORTE  ),0)" & vbNewLine & _
            " COD, COMPROBANTENRO, ID.TIPO_MOV, i.CODOPERACION " & vbNewLine & _
            " FROM IMPORTARDATOS I " & vbNewLine & _
            " INNER JOIN IMPORTARDATOSDETALLE ID ON I.CODOPERACION = ID.CODOPERACION   " & vbNewLine & _
            " INNER JOIN BANCO B ON B.CODBANCO = I.CODBANCO " & vbNewLine & _
            " WHERE ID.TIPO_MOV = 'D' AND ID.REALIZADO IS NULL" & vbNewLine & _
            " AND  ISNULL((SELECT MAX(D.CODDEBITO)FROM DEBITOS D WHERE  ISNULL(D.ANULADO, 0) <> 1 AND " & _
            "CONVERT(VARCHAR(20),D.NUMBOLETA) = RTRIM (ID.COMPROBANTENRO)  AND D.CODBANCO = I.CODBANCO " & _
            "AND D.NUMCUENTA = I.NUMCUENTA  AND ID.IMPORTED=D.IMPORTE ),0)>0" & vbNewLine & _
            " AND I.CODBANCO = " & codigobanco & " AND I.NUMCUENTA = @NUMCUENTA" & condicionFecha & vbNewLine & _
            " UNION ALL " & vbNewLine & _
            " SELECT 1 AS TIPO," & vbNewLine & _
            " ISNULL((SELECT MAX(C.CODCREDITO) FROM CREDITOS C WHERE CONVERT(VARCHAR(20),C.NUMDEPOSITO) = RTRIM (ID.COMPROBANTENRO)  AND C.CODBANCO = I.CODBANCO AND C.NUMCUENTA = I.NUMCUENTA  AND (ID.IMPORTEC=C.IMPORTE+C.EFECTIVO) ),0)" & vbNewLine & _
            " COD,COMPROBANTENRO,ID.TIPO_MOV,I.CODOPERACION" & vbNewLine & _
            " FROM IMPORTARDATOS I " & vbNewLine & _
            " INNER JOIN IMPORTARDATOSDETALLE ID ON I.CODOPERACION = ID.CODOPERACION   " & vbNewLine & _
            " INNER JOIN BANCO B ON B.CODBANCO = I.CODBANCO " & vbNewLine & _
            " WHERE ID.TIPO_MOV = 'C' AND ID.REALIZADO IS NULL" & vbNewLine & _
            " AND  ISNULL((SELECT COUNT(C.CODCREDITO) FROM CREDITOS C WHERE CONVERT(VARCHAR(20),C.NUMDEPOSITO) = RTRIM (ID.COMPROBANTENRO)  AND C.CODBANCO = I.CODBANCO AND C.NUMCUENTA = I.NUMCUENTA  AND (ID.IMPORTEC=C.IMPORTE+C.EFECTIVO ) ),0)>0" & vbNewLine & _
            " AND I.CODBANCO = " & codigobanco & " AND I.NUMCUENTA = @NUMCUENTA " & condicionFecha & vbNewLine & _
            " ORDER BY TIPO"
        Try
            cmd.Connection = cnn
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NUMCUENTA", If(cuenta, ""))
            cmd.CommandTimeout = 999999999
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dtcarga)

        Catch e As Exception
            MsgBox(e.ToString)
        Finally
            cmd.Parameters.Clear()
            objec.Cerrar(cnn)
        End Try
        Return dtcarga
    End Function

    Public Function DsValidar_ant(ByVal codigobanco As Long, ByVal cuenta As String) As DataTable
        Dim objec As New BD.ABD
        cnn = objec.Abrir
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        dtcarga.Rows.Clear()
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = " SELECT ISNULL(I.CODBANCO,0) AS CODBANCO , " & _
              " RTRIM(B.NUMBANCO) AS NUMBANCO ," & _
              "RTRIM(I.NUMCUENTA) AS NUMCUENTA , RTRIM(ID.COMPROBANTENRO) AS NROCOMPROBANTE,ISNULL(ID.IMPORTEC,0) AS IMPORTECREDITO , " & _
              "ISNULL(ID.IMPORTED,0) AS IMPORTEDEBITO, RTRIM(TIPO_MOV) AS TIPO " & _
              " FROM IMPORTARDATOS I " & _
              " INNER JOIN IMPORTARDATOSDETALLE ID ON I.CODOPERACION = ID.CODOPERACION " & _
              " INNER JOIN BANCO B ON B.CODBANCO = I.CODBANCO " & _
              " WHERE I.CODBANCO = " & codigobanco & " AND I.NUMCUENTA = @NUMCUENTA " & _
              " AND ID.REALIZADO Is null " & _
              " ORDER BY NROCOMPROBANTE "
        Try
            cmd.Connection = cnn
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@NUMCUENTA", If(cuenta, ""))
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dtcarga)

        Catch e As Exception
        Finally
            cmd.Parameters.Clear()
            objec.Cerrar(cnn)
        End Try
        Return dtcarga
    End Function
    Public Function DesConciliarCreditos_Automatico(ByVal fecha As String, ByVal banco As String, _
                                         ByVal cuenta As String, ByVal hastafecha As String, _
                                         ByVal codUsuario As Long, ByVal codEmpresa As Long, ByVal condicion As String, _
                                         ByVal condicionid As String) As Boolean

        Dim objec As New BD.ABD
        Dim cantidad As Integer
        cnn = objec.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ConciliarCreditosAutomatico")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            sql = " UPDATE CREDITOS " & _
                  " SET FECHACONCILIACION = NULL " & _
                  " WHERE CODCREDITO IN ( " & _
                  " SELECT  C.CODCREDITO " & _
                  " FROM CREDITOS C " & _
                  " INNER JOIN IMPORTARDATOS I ON I.CODBANCO = C.CODBANCO " & _
                  " AND RTRIM(C.NUMCUENTA) = RTRIM(I.NUMCUENTA) " & _
                  " INNER JOIN IMPORTARDATOSDETALLE ID ON I.CODOPERACION = ID.CODOPERACION AND ID.REALIZADO = 1 " & _
                  " WHERE C.CODEMPRESA = " & codEmpresa & " " & _
                  " AND ID.CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " )" & _
                  " AND RTRIM(CONVERT(VARCHAR(20),C.NUMDEPOSITO)) = RTRIM(ID.COMPROBANTENRO)  " & _
                  " AND (C.IMPORTE + C.EFECTIVO) = (SELECT SUM(IMPORTEC)FROM IMPORTARDATOSDETALLE WHERE RTRIM(COMPROBANTENRO) = RTRIM(CONVERT(VARCHAR(20),C.NUMDEPOSITO)) and CODOPERACION = ID.CODOPERACION ) " & _
                  condicion & " ) " & _
                  " UPDATE IMPORTARDATOSDETALLE " & _
                  " SET REALIZADO = NULL " & _
                  " WHERE " & _
                  " TIPO_MOV = 'C' " & _
                  " AND CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " )" & _
                  " AND COMPROBANTENRO IN (SELECT CONVERT(VARCHAR(20),C.NUMDEPOSITO) " & _
                  " FROM CREDITOS C INNER JOIN IMPORTARDATOSDETALLE ID ON ID.COMPROBANTENRO = CONVERT(VARCHAR(20),C.NUMDEPOSITO) " & _
                  " AND ID.CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " )" & _
                  " WHERE (C.IMPORTE + C.EFECTIVO) = (SELECT SUM(IMPORTEC)FROM IMPORTARDATOSDETALLE WHERE RTRIM(COMPROBANTENRO) = RTRIM(CONVERT(VARCHAR(20),C.NUMDEPOSITO)) and CODOPERACION = ID.CODOPERACION) " & _
                  "  AND C.FECHACONCILIACION IS NULL " & _
                  " AND C.CODEMPRESA = " & codEmpresa & " " & _
                  " " & condicion & ") "
            cmd.CommandText = sql
            cmd.CommandTimeout = 300000
            cmd.ExecuteNonQuery()


            auditoria.InsertarMovimiento("Conciliación de Creditos", "", "Banco = " & banco & " Cuenta = " & cuenta, "", "", "", "", "Hasta Fecha = " & hastafecha, "Fecha Conciliación = " & fecha, "", "", cantidad, 1, 0, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            DesConciliarCreditos_Automatico = True

        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("ConciliarCreditosAutomatico")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    DesConciliarCreditos_Automatico = False
                End If
            End Try

            DesConciliarCreditos_Automatico = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

    Public Function DesConciliarDebitos_Automatico(ByVal fecha As String, ByVal banco As String, _
                                        ByVal cuenta As String, ByVal hastafecha As String, _
                                        ByVal codUsuario As Long, ByVal codEmpresa As Long, ByVal condicion As String, _
                                        ByVal condicionid As String) As Boolean

        Dim objec As New BD.ABD
        Dim cantidad As Integer
        cnn = objec.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ConciliarDebitosAutomatico")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            sql = " UPDATE DEBITOS " & _
                  " SET FECHACONCILIACION = NULL  " & _
                  " WHERE CODDEBITO IN ( " & _
                  " SELECT  D.CODDEBITO " & _
                  " FROM DEBITOS D " & _
                  " INNER JOIN IMPORTARDATOS I ON I.CODBANCO = D.CODBANCO " & _
                  " AND RTRIM(D.NUMCUENTA) = RTRIM(I.NUMCUENTA) " & _
                  " INNER JOIN IMPORTARDATOSDETALLE ID ON I.CODOPERACION = ID.CODOPERACION " & _
                  " AND ID.REALIZADO = 1 " & _
                  " WHERE D.CODEMPRESA = " & codEmpresa & " " & _
                  " AND ISNULL(D.ANULADO,0) <> 1 " & _
                  " AND ID.TIPO_MOV = 'D' " & _
                  " AND ID.CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " )" & _
                  " AND RTRIM(CONVERT(VARCHAR(20),D.NUMBOLETA))=  RTRIM(ID.COMPROBANTENRO)  " & _
                  "  AND D.IMPORTE= ID.IMPORTED " & _
                  condicion & " ) " & _
                  " UPDATE IMPORTARDATOSDETALLE " & _
                  " SET REALIZADO = NULL " & _
                  " WHERE " & _
                  " TIPO_MOV = 'D' " & _
                  " AND CODOPERACION = (SELECT CODOPERACION FROM IMPORTARDATOS WHERE " & condicionid & " )" & _
                  " AND COMPROBANTENRO IN (SELECT CONVERT(VARCHAR(20),D.NUMBOLETA) " & _
                                " FROM DEBITOS D WHERE D.CODEMPRESA = " & codEmpresa & _
                              " And  " & _
                              " ISNULL(D.ANULADO, 0) <> 1 " & _
                              " " & condicion & ") " & _
             " AND IMPORTED = (SELECT D.IMPORTE FROM DEBITOS D WHERE CONVERT(VARCHAR(20),D.NUMBOLETA) = COMPROBANTENRO " & _
             " AND D.CODEMPRESA = " & codEmpresa & _
                              "  And " & _
                              " ISNULL(D.ANULADO, 0) <> 1" & _
                              " AND D.FECHACONCILIACION IS NULL " & _
                              condicion & " ) "

            cmd.CommandText = sql
            cmd.CommandTimeout = 300000
            cmd.ExecuteNonQuery()


            auditoria.InsertarMovimiento("Conciliación de Débitos", "", "Banco = " & banco & " Cuenta = " & cuenta, "", "", "", "", "Hasta Fecha = " & hastafecha, "Fecha Conciliación = " & fecha, "", "", cantidad, 1, 0, 0, codUsuario, codEmpresa, cmd)

            myTrans.Commit()
            DesConciliarDebitos_Automatico = True

        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("ConciliarDebitosAutomatico")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    DesConciliarDebitos_Automatico = False
                End If
            End Try

            DesConciliarDebitos_Automatico = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

    Public Function Conciliar_Credito_Debito_Automatico_Ultimo(ByVal fecha As String, ByVal banco As String, _
                                      ByVal cuenta As String, ByVal hastafecha As String, _
                                      ByVal codUsuario As Long, ByVal codEmpresa As Long, _
                                      ByVal dtConciliar As DataTable, ByVal Nro_Planilla As String) As Boolean

        Dim objec As New BD.ABD
        cnn = objec.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ConciliarDebitosAutomatico2")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            Dim codoperacion As Integer = 0
            Dim cod As Integer = 0
            Dim NroCompro As String = "0"
            Dim cantcreditos As Integer = 0
            Dim cantdebitos As Integer = 0

            For i As Integer = 0 To dtConciliar.Rows.Count - 1
                codoperacion = dtConciliar.Rows(i).Item("CODOPERACION")
                cod = dtConciliar.Rows(i).Item("COD")
                NroCompro = dtConciliar.Rows(i).Item("COMPROBANTENRO")

                sql = ""
                sql = "UPDATE IMPORTARDATOSDETALLE " & vbNewLine & _
                    " SET REALIZADO = 1 " & vbNewLine & _
                    " WHERE CODOPERACION = " & codoperacion & " AND " & vbNewLine & _
                    " COMPROBANTENRO = @COMPROBANTENRO" & vbNewLine & vbNewLine

                If dtConciliar.Rows(i).Item("Tipo") = 0 Then
                    'DEBITO
                    sql = sql & "UPDATE DEBITOS " & vbNewLine & _
                        " SET FECHACONCILIACION = @FECHA" & vbNewLine & _
                        " WHERE CODDEBITO = " & cod

                    cantdebitos = cantdebitos + 1
                Else
                    'CREDITO
                    sql = sql & "UPDATE CREDITOS " & vbNewLine & _
                        " SET FECHACONCILIACION = @FECHA" & vbNewLine & _
                        " WHERE CODCREDITO = " & cod

                    cantcreditos = cantcreditos + 1
                End If
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@COMPROBANTENRO", If(NroCompro, ""))
                cmd.Parameters.AddWithValue("@FECHA", If(fecha, ""))
                cmd.CommandTimeout = 300000
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            Next

            If cantcreditos > 0 Then
                auditoria.InsertarMovimiento("Conciliación de Creditos", "", "Banco = " & banco & " Cuenta = " & cuenta, " Nro Planilla = " & Nro_Planilla & " ", "", "", "", "Hasta Fecha = " & hastafecha, "Fecha Conciliación = " & fecha, "", "", cantcreditos, 1, 0, 0, codUsuario, codEmpresa, cmd)
            End If
            If cantdebitos > 0 Then
                auditoria.InsertarMovimiento("Conciliación de Débitos", "", "Banco = " & banco & " Cuenta = " & cuenta, " Nro Planilla = " & Nro_Planilla & " ", "", "", "", "Hasta Fecha = " & hastafecha, "Fecha Conciliación = " & fecha, "", "", cantdebitos, 1, 0, 0, codUsuario, codEmpresa, cmd)
            End If

            myTrans.Commit()
            Conciliar_Credito_Debito_Automatico_Ultimo = True

        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("ConciliarDebitosAutomatico2")
            Catch
                If Not myTrans.Connection Is Nothing Then
                    Conciliar_Credito_Debito_Automatico_Ultimo = False
                End If
            End Try

            Conciliar_Credito_Debito_Automatico_Ultimo = False
        Finally
            objec.Cerrar(cnn)
        End Try

    End Function

End Class
