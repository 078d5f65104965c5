Imports System.Data.SqlClient

Partial Public Class CambioEstadoChequeRecibido2018

    Public Function InsertarCambiosChequesVariosORIGINAL270519(ByVal codusuario As Long, ByVal codSucursal As Long, ByVal codempresa As Long, _
                                                     ByVal sistema As Integer, _
                                                     ByVal dtCambioCheque As DataTable, _
                                                             ByVal dtCambioChequesCA As DataTable, _
                                                     ByVal totalCheque As String, ByVal totalInteres As String, _
                                                     ByVal numCaja As String, ByVal comisionable As Integer, _
                                                     ByVal fechaCambio As String, ByVal codCobranzas As String, _
                                                     ByVal bancodCobranzaX As Integer, ByVal codMoneda As Long, _
                                                     ByVal cotizacion1 As String, ByVal cotizacion2 As String, _
                                                     ByVal numcambio As String, ByVal ipMaquina As String, _
                                                     ByVal codComprobante As String) As Boolean
        cmd = New SqlCommand
        cnn = New SqlConnection
        cnn = ser.Abrir

        Dim maxCodCobranza As Integer = sentFuncion.MaximoMas1("CODCOBRANZA", "COBRANZAS", cnn)
        Dim tran = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarCambiosCheques")

        cmd.Connection = cnn
        cmd.Transaction = tran
        Dim ultimoCambio As Integer
        Dim i As Integer
        Dim codFormaCobro As String
        Dim numCheque As String
        Dim codFormaCobroX As String
        Dim numBanco As String
        Dim codEstado As Long
        Dim codLibrador As String
        Dim codBanco As String
        Dim numEstado As String
        Dim numLibrador As String
        Dim fechaIngreso As String
        Dim fechaVcto As String
        Dim codCobranza As String
        Dim codIngreso As String
        Dim codBancoCobranzas As String
        Dim numMoneda As String
        Dim numCobranza As String
        Dim desBanco As String
        Dim desLibrador As String
        Dim importe As String

        Try
            codEstado = 1
            If Val(codLibrador) = 0 Then
                codLibrador = "NULL"
            End If
            '---************************************************************************************************
            '----BUSCA EL CODFORMACOBRO y FECHAINGRESO cuando los cheques NO estan indexados
            '----PORQUE NO USA LA TABLA CAJACHEQUESRECIBIDOS, SINO CHEQUERECIBIDO para cuando viene desde
            '----AFECTACUENTAS de VENTAS


            For i = 0 To dtCambioChequesCA.Rows.Count - 1
                sql2 = ""

                If sistema = 1 Then
                    sql2 = " SELECT " & vbCrLf & _
                    " CR.CODFORMACOBRO AS CODFORMACOBRO, CR.CODINGRESO AS CODINGRESO " & vbCrLf & _
                    " FROM CAJACHEQUESRECIBIDOS CR" & vbCrLf & _
                    " WHERE CR.NUMCHEQUE = '" & numCobranza & "' AND CR.CODEMPRESA = '" & codempresa & "' AND CR.CODBANCO = '" & codBancoCobranzas & "' "

                    cmd.CommandText = sql2
                    dar = cmd.ExecuteReader
                    While dar.Read

                        codIngreso = dar.Item("CODINGRESO")
                        codFormaCobro = dar.Item("CODFORMACOBRO")

                    End While
                    dar.Close()


                    '-----AGREGADO 211109
                    sql2 = " SELECT " & vbCrLf & _
                " CODFORMACOBRO AS CODFORMACOBRO " & vbCrLf & _
                " FROM CAJAFORMACOBRO " & vbCrLf & _
                " WHERE CODINGRESO = " & codIngreso & " AND CODFORCOBRO = 2 "
                    cmd.CommandText = sql2
                    dar = cmd.ExecuteReader
                    While dar.Read
                        codFormaCobroX = dar.Item("CODFORMACOBRO")
                    End While
                    dar.Close()

                Else
                    sql2 = " SELECT " & vbCrLf & _
                    " CR.CODCOBRANZA AS CODCOBRANZA " & vbCrLf & _
                    " FROM CHEQUERECIBIDO CR " & vbCrLf & _
                    " WHERE CR.NUMCHEQUE = '" & numCobranza & "' AND CR.CODEMPRESA = '" & codempresa & "' AND CR.CODBANCO = '" & codBancoCobranzas & "' "

                    cmd.CommandText = sql2
                    dar = cmd.ExecuteReader
                    While dar.Read
                        codCobranza = dar.Item("CODCOBRANZA")
                    End While
                    dar.Close()
                End If
            Next
            '---************************************************************************************************


            If bancodCobranzaX = 1 Then


            Else
                For i = 0 To dtCambioCheque.Rows.Count - 1

                    codFormaCobro = dtCambioCheque.Rows(i).Item("CodForCobro")

                    If codFormaCobro = 2 Then
                        codBanco = dtCambioCheque.Rows(i).Item("CodBanco")
                        numBanco = dtCambioCheque.Rows(i).Item("NumBanco")
                        desBanco = dtCambioCheque.Rows(i).Item("DesBanco")
                        numCheque = dtCambioCheque.Rows(i).Item("NumCheque")
                        codMoneda = dtCambioCheque.Rows(i).Item("CodMoneda")
                        numMoneda = dtCambioCheque.Rows(i).Item("NumMoneda")
                        fechaIngreso = dtCambioCheque.Rows(i).Item("FechaIngreso")
                        fechaVcto = dtCambioCheque.Rows(i).Item("FechaVcto")
                        importe = dtCambioCheque.Rows(i).Item("Importe")
                        importe = importe.Replace(".", "")
                        importe = importe.Replace(",", ".")
                        codEstado = dtCambioCheque.Rows(i).Item("CodEstado")
                        numEstado = dtCambioCheque.Rows(i).Item("NumEstado")
                        codLibrador = dtCambioCheque.Rows(i).Item("CodLibrador")
                        numLibrador = dtCambioCheque.Rows(i).Item("NumLibrador")
                        desLibrador = dtCambioCheque.Rows(i).Item("DesLibrador")


                        cotizacion1 = dtCambioCheque.Rows(i).Item("Cotizacion1")
                        cotizacion1 = cotizacion1.Replace(".", "")
                        cotizacion1 = cotizacion1.Replace(",", ".")
                        cotizacion2 = dtCambioCheque.Rows(i).Item("Cotizacion2")
                        cotizacion2 = cotizacion2.Replace(".", "")
                        cotizacion2 = cotizacion2.Replace(",", ".")

                        sql = ""

                        If sistema = 1 Then
                            sql = " INSERT INTO CAJACHEQUESRECIBIDOS (CODFORMACOBRO, CODINGRESO, CODBANCO, NUMCHEQUE, CODMONEDA, " & vbCrLf & _
                            " CODSUCURSAL, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf & _
                            " IMPORTE, COTIZACION1, COTIZACION2 ,FECGRA, LIBRADOR, " & vbCrLf & _
                            " NUMCAJA, CONFIRMADO, CODLIBRADOR, CODBANCO_REF, NUMCHEQUE_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf & _
                            " VALUES (" & codFormaCobroX & ", " & codIngreso & ", " & codBanco & ", '" & numCheque & "', " & codMoneda & ", " & vbCrLf & _
                            " " & codSucursal & ", " & codEstado & ", " & codusuario & ", " & codempresa & ", '" & fechaVcto & "', " & vbCrLf & _
                            " '" & importe & "', '" & cotizacion1 & "', '" & cotizacion2 & "', '" & fechaIngreso & "', '" & desLibrador & "', " & vbCrLf & _
                            " " & numCaja & ", '" & codEstado & "', " & codLibrador & ", " & codBancoCobranzas & ", " & vbCrLf & _
                            " '" & numCobranza & "', GETDATE(), " & comisionable & ") "
                        Else
                            sql = " INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODMONEDA, CODSUCURSAL, CODBANCO, CODCOBRANZA, " & vbCrLf & _
                            " COB_CODMONEDA, CODFORCOBRO, CODESTADO, CODUSUARIO, CODEMPRESA, FECHAVCTO, " & vbCrLf & _
                            " IMPORTE, COTIZACION1, COTIZACION2, FECGRA, LIBRADOR," & vbCrLf & _
                            " NUMCAJA, CONFIRMADO, CODLIBRADOR, NUMCHEQUE_REF, CODBANCO_REF, FECHA_INGRESO, COMISIONABLE) " & vbCrLf & _
                            " VALUES ('" & numCheque & "', " & codMoneda & ", " & codSucursal & ", " & codBanco & ", " & codCobranza & ", " & vbCrLf & _
                    " " & codMoneda & ", " & codFormaCobro & ", " & codEstado & ", " & codusuario & ", " & codempresa & ", " & vbCrLf & _
                     " '" & fechaVcto & "', '" & importe & "', '" & cotizacion1 & "', '" & cotizacion2 & "', '" & fechaIngreso & "', " & vbCrLf & _
                     " '" & desLibrador & "', " & numCaja & ", '" & codEstado & "', " & codLibrador & ", " & vbCrLf & _
                    " '" & numCobranza & "', " & codBancoCobranzas & ", GETDATE(), " & comisionable & ") "
                        End If

                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                    End If


                Next
            End If


            For i = 0 To dtCambioChequesCA.Rows.Count - 1

                totalCheque = totalCheque
                totalCheque = totalCheque.Replace(".", "")
                totalCheque = totalCheque.Replace(",", ".")

                totalInteres = totalInteres
                totalInteres = totalInteres.Replace(".", "")
                totalInteres = totalInteres.Replace(",", ".")

                If i = 0 Then

                    If sistema = 1 Then

                        sql = " DECLARE @CODCAMBIO NUMERIC(9) " & vbCrLf & _
                        " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE) " & vbCrLf & _
                       "" + sql2 = sql & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO) " & vbCrLf & _
                        " VALUES (@CODCAMBIO, " & codempresa & ", '" & numCobranza & "', '" & codBancoCobranzas & "', '" & fechaCambio & "', " & vbCrLf & _
                        " '" & totalCheque & "', 0, NULL, " & codIngreso & ", " & codusuario & ", " & vbCrLf & _
                        " GETDATE(), '" & totalInteres & "', '" & numcambio & "') " & vbCrLf & _
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO " & vbCrLf & _
                        " " & vbCrLf & _
                        " UPDATE DETPC " & vbCrLf & _
                        " SET ULTIMO = '" & numcambio & "' " & vbCrLf & _
                        " WHERE IP = '" & ipMaquina & "' AND CODEMPRESA = " & codempresa & " " & vbCrLf & _
                        " AND CODSUCURSAL = " & codSucursal & " AND CODCOMPROBANTE = " & codComprobante & " "
                    Else
                        sql = " DECLARE @CODCAMBIO NUMERIC(9) " & vbCrLf & _
                        " SET @CODCAMBIO = (SELECT ISNULL(MAX(CODCAMBIO),0) + 1 FROM CAMBIOCHEQUE) " & vbCrLf & _
                       "" + sql2 = sql & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO) " & vbCrLf & _
                        " VALUES (@CODCAMBIO, " & codempresa & ", '" & numCobranza & "', " & codBancoCobranzas & ", '" & fechaCambio & "', " & vbCrLf & _
                        " '" & totalCheque & "', 1, " & codCobranza & ", NULL, " & codusuario & ", " & vbCrLf & _
                        " GETDATE(), '" & totalInteres & "', '" & numcambio & "') " & vbCrLf & _
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO " & vbCrLf & _
                        " " & vbCrLf & _
                        " UPDATE DETPC " & vbCrLf & _
                        " SET ULTIMO = '" & numcambio & "' " & vbCrLf & _
                        " WHERE IP = '" & ipMaquina & "' AND CODEMPRESA = " & codempresa & " " & vbCrLf & _
                        " AND CODSUCURSAL = " & codSucursal & " AND CODCOMPROBANTE = " & codComprobante & " "
                    End If

                Else

                    If sistema = 1 Then
                        sql2 = sql2 & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO) " & vbCrLf & _
                        " VALUES (@CODCAMBIO, " & codempresa & ", '" & numCobranza & "', '" & codBancoCobranzas & "', '" & fechaCambio & "', " & vbCrLf & _
                        " '" & totalCheque & "', 0, NULL, " & codIngreso & ", " & codusuario & ", " & vbCrLf & _
                        " GETDATE(), '" & totalInteres & "', '" & numcambio & "') " & vbCrLf & _
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO "
                    Else
                        sql2 = sql2 & " INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCHEQUE, CODBANCO, FECHACAMBIO, " & vbCrLf & _
                        " TOTAL, MODALIDAD, CODCOBRANZA, CODINGRESO, CODUSUARIO, FECGRA, INTERES, NUMCAMBIO) " & vbCrLf & _
                        " VALUES (@CODCAMBIO, " & codempresa & ", '" & numCobranza & "', " & codBancoCobranzas & ", '" & fechaCambio & "', " & vbCrLf & _
                        " '" & totalCheque & "' , 1, " & codCobranza & ", NULL, " & codusuario & ", " & vbCrLf & _
                        " GETDATE(), '" & totalInteres & "', '" & numcambio & "') " & vbCrLf & _
                        " SELECT ISNULL(@CODCAMBIO,0) AS CODIGO "
                    End If

                End If

            Next

            cmd.CommandText = sql
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                dr.Read()
                ultimoCambio = dr.Item("CODIGO")
                dr.Close()
            End If

            For i = 0 To dtCambioCheque.Rows.Count - 1

                codBanco = dtCambioCheque.Rows(i).Item("CodBanco")
                numCheque = dtCambioCheque.Rows(i).Item("NumCheque")
                codFormaCobro = dtCambioCheque.Rows(i).Item("CodForCobro")
                importe = dtCambioCheque.Rows(i).Item("Importe")
                importe = importe.Replace(".", "")
                importe = importe.Replace(",", ".")
                fechaVcto = dtCambioCheque.Rows(i).Item("FechaVcto")

                If codFormaCobro = 20 Then
                    importe = importe * -1
                End If

                If codBanco = "" Then
                    codBanco = "NULL"
                    numCheque = "NULL"
                End If
                sql = ""
                sql = " INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, NUMCHEQUE, CODBANCO, CODFORCOBRO, IMPORTE, FECHAVCTO) " & vbCrLf & _
                " VALUES (" & ultimoCambio & ",  '" & numCheque & "', " & codBanco & ", " & codFormaCobro & ", '" & importe & "', '" & fechaVcto & "' ) "

                cmd.CommandText = sql
                cmd.ExecuteNonQuery()

            Next


            sql = ""
            If sistema = 1 Then
                sql = " INSERT INTO CAMBIOFACTURASCOBRADAS (CODCAMBIO, CODVENTA)" & vbCrLf & _
                " SELECT " & ultimoCambio & " AS CODCAMBIO " & vbCrLf & _
                " FA.CODVENTA AS CODVENTA " & vbCrLf & _
                " FROM CAJAFACTURASCOBRADAS FA " & vbCrLf & _
                " WHERE FA.CODINGRESO IN (" & codCobranzas & ") AND FA.CODEMPRESA = " & codempresa & " "
            Else
                sql = " INSERT INTO CAMBIOFACTURASCOBRADAS (CODCAMBIO, CODVENTA)" & vbCrLf & _
                " SELECT " & ultimoCambio & " AS CODCAMBIO " & vbCrLf & _
                " FA.CODVENTA AS CODVENTA " & vbCrLf & _
                " FROM FACTURAAFECTADA FA " & vbCrLf & _
                " WHERE FA.CODCOBRANZA IN (" & codCobranzas & ") AND FA.CODEMPRESA = " & codempresa & " "
            End If


            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            For i = 0 To dtCambioChequesCA.Rows.Count - 1

                sql = ""
                If sistema = 1 Then
                    sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf & _
                    " SET CODINGRESO = NULL, CODESTADO = 5, CODCAMBIO = " & ultimoCambio & ", COMISIONABLE = 1 " & vbCrLf & _
                    " WHERE NUMCHEQUE = '" & numCobranza & "' AND CODBANCO = " & codBancoCobranzas & " " & vbCrLf & _
                    " AND CODEMPRESA = " & codempresa & " "
                Else
                    sql = " UPDATE CHEQUERECIBIDO " & vbCrLf & _
                    " SET CODCOBRANZA = NULL, CODESTADO = 5, CODCAMBIO = " & ultimoCambio & ", COMISIONABLE = 1 " & vbCrLf & _
                    " WHERE NUMCHEQUE = '" & numCobranza & "' AND CODBANCO = " & codBancoCobranzas & " " & vbCrLf & _
                    " AND CODEMPRESA = " & codempresa & " "
                End If
            Next
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()


            For i = 0 To dtCambioCheque.Rows.Count - 1

                codFormaCobro = dtCambioCheque.Rows(i).Item("CodForCobro")
                codBanco = dtCambioCheque.Rows(i).Item("CodBanco")
                numCheque = dtCambioCheque.Rows(i).Item("NumCheque")

                If codFormaCobro = 2 Then

                    sql = ""

                    If sistema = 1 Then
                        sql = " UPDATE CAJACHEQUESRECIBIDOS " & vbCrLf & _
                        " SET CODCAMBIO_REF = " & ultimoCambio & " " & vbCrLf & _
                        " WHERE NUMCHEQUE = '" & numCheque & "' AND CODBANCO = " & codBanco & " " & vbCrLf & _
                        " AND CODEMPRESA = " & codempresa & " "
                    Else
                        sql = " UPDATE CHEQUERECIBIDO " & vbCrLf & _
                        " SET CODCAMBIO_REF = " & ultimoCambio & " " & vbCrLf & _
                        " WHERE NUMCHEQUE = '" & numCheque & "' AND CODBANCO = " & codBanco & " " & vbCrLf & _
                        " AND CODEMPRESA = " & codempresa & " "
                    End If

                End If


                cmd.ExecuteNonQuery()
                cmd.CommandText = sql

            Next

            tran.Commit()

            Return True


        Catch ex As Exception
            Try
                tran.Rollback("InsertarCambiosCheques")
            Catch exr As Exception
                If tran.Connection IsNot Nothing Then
                    MsgBox("Error General" & vbCrLf & exr.Message, MsgBoxStyle.OkOnly)
                    Return False
                End If
            End Try
            MsgBox("Error General" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly)
            Return False
        Finally
            cnn.Close()
        End Try
    End Function



End Class
