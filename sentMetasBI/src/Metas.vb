Imports System.Data.SqlClient

Public Class Metas
    Private sql, sql2, sql3 As String
    Private funcion As New Funcion.Funcion
    Private auditoria As New SentAuditoria.Auditoria


    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection
    Private myTrans As SqlTransaction
    Private dtMetasBI As DataTable
    Private ser As BD.ABD


    'Manejo de fechas 
    Private fecha As Date
    Private b As Date

    Public Function Insertar(ByVal detalles As DataTable, ByVal codcentro As String, ByVal CodUsuario As Long, ByVal CodEmpresa As Long) As Long

        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim xcmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "METAS")
        xcmd.Connection = cnn
        xcmd.Transaction = myTrans
        Dim codAnho, desMes As String
        Dim maximoMeta As Long

        If maximoMeta = 0 Then
            maximoMeta = 1
        End If

        Try
            For contador As Integer = 0 To detalles.Rows.Count - 1
                codAnho = detalles.Rows(contador).Item("CodAnho")
                desMes = funcion.textomes(detalles.Rows(contador).Item("Mes"))

                ' MODIFICAR EN ORDEN DESCENDENTE LOS DECIMALES
                Dim verde As String
                verde = detalles.Rows(contador).Item("VERDE")
                verde = verde.Replace(".", "")
                verde = verde.Replace(",", ".")

                Dim amarillo As String
                amarillo = detalles.Rows(contador).Item("AMARILLO")
                amarillo = amarillo.Replace(".", "")
                amarillo = amarillo.Replace(",", ".")

                Dim rojo As String
                rojo = detalles.Rows(contador).Item("ROJO")
                rojo = rojo.Replace(".", "")
                rojo = rojo.Replace(",", ".")
                sql = ""
                sql = " INSERT INTO METAS (CODANHO, CODEMPRESA, CODCOMISIONADMINISTRATIVA, MES, DESMES, VERDE, AMARILLO, ROJO, FECGRA) " & vbCrLf &
                    " VALUES (@CODANHO, " & CodEmpresa & ", @CODCENTRO, @MES, @DESMES, @VERDE, @AMARILLO, @ROJO, GETDATE() ) "
                xcmd.CommandText = sql
                xcmd.Parameters.Clear()
                xcmd.Parameters.AddWithValue("@CODANHO", detalles.Rows(contador).Item("CodAnho"))
                xcmd.Parameters.AddWithValue("@CODCENTRO", codcentro)
                xcmd.Parameters.AddWithValue("@MES", detalles.Rows(contador).Item("Mes"))
                xcmd.Parameters.AddWithValue("@DESMES", detalles.Rows(contador).Item("DesMEs").ToString())
                xcmd.Parameters.AddWithValue("@VERDE", verde)
                xcmd.Parameters.AddWithValue("@AMARILLO", amarillo)
                xcmd.Parameters.AddWithValue("@ROJO", rojo)
                xcmd.ExecuteNonQuery()

            Next
            xcmd.Parameters.Clear()

            auditoria.InsertarTabla("METAS", codAnho, codcentro & " - " & desMes, 1, 0, 0, CodUsuario, CodEmpresa, xcmd)
            myTrans.Commit()

            Insertar = maximoMeta
        Catch ex As Exception
            Try
                myTrans.Rollback("METAS")
            Catch ex1 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Insertar = 0
                End If
            End Try
            Insertar = 0
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function


    Public Function Modificar(ByVal detalles As DataTable, ByVal codcentro As String, ByVal CodUsuario As Long, ByVal CodEmpresa As Long) As Long
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim xcmd As SqlCommand = cnn.CreateCommand

        b = Now
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "METAS")
        xcmd.Connection = cnn
        xcmd.Transaction = myTrans

        Dim codAnho, numCentro, DesCentro, mes, desMes As String

        Try


            For contador As Integer = 0 To detalles.Rows.Count - 1
                codAnho = detalles.Rows(contador).Item("CodAnho")
                numCentro = detalles.Rows(contador).Item("CODCENTRO")
                DesCentro = funcion.ExecuteScalar("SELECT DESCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE NUMCOMISIONADMINISTRATIVA = '" & numCentro.Replace("'", "''") & "' ")
                mes = detalles.Rows(contador).Item("Mes")
                desMes = funcion.textomes(detalles.Rows(contador).Item("Mes"))

                ' MODIFICAR EN ORDEN DESCENDENTE LOS DECIMALES
                Dim verde As String
                verde = detalles.Rows(contador).Item("VERDE")
                verde = verde.Replace(".", "")
                verde = verde.Replace(",", ".")

                Dim amarillo As String
                amarillo = detalles.Rows(contador).Item("AMARILLO")
                amarillo = amarillo.Replace(".", "")
                amarillo = amarillo.Replace(",", ".")

                Dim rojo As String
                rojo = detalles.Rows(contador).Item("ROJO")
                rojo = rojo.Replace(".", "")
                rojo = rojo.Replace(",", ".")

                sql = ""
                sql = " IF EXISTS (SELECT CODANHO, MES,DESMES,CODCOMISIONADMINISTRATIVA FROM METAS  " & vbCrLf &
                    "            WHERE CODEMPRESA = " & CodEmpresa & "  AND MES = @MESTEXTO) " & vbCrLf &
                    "    BEGIN " & vbCrLf &
                    "      /*MODIFICAR*/" & vbCrLf &
                    "      UPDATE METAS " & vbCrLf &
                    "      SET CODCOMISIONADMINISTRATIVA = " & codcentro & ", MES = @MESTEXTO, " & vbCrLf &
                    "          DESMES = @DESMES, " & vbCrLf &
                    "          VERDE = @VERDE, AMARILLO = @AMARILLO, " & vbCrLf &
                    "          ROJO = @ROJO, FECGRA = GETDATE () " & vbCrLf &
                    "      WHERE CODANHO = @CODANHO AND CODCOMISIONADMINISTRATIVA = " & codcentro & " " & vbCrLf &
                    "      AND MES = @MESTEXTO " & vbCrLf &
                    " " & vbCrLf &
                    "      /*AUDITORIA */" & vbCrLf &
                    "      DECLARE @CODIGO AS NUMERIC(25), @NIVEL VARCHAR(100), @USUARIO VARCHAR(100)" & vbCrLf &
                    "      SET @CODIGO = (SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM AUDITORIATABLAS)" & vbCrLf &
                    "      SET @NIVEL = ISNULL((SELECT MAX(NIVELCUENTA)" & vbCrLf &
                    "                           FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0)" & vbCrLf &
                    "      SET @USUARIO = ISNULL((SELECT MAX(DESUSUARIO) " & vbCrLf &
                    "                             FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0) " & vbCrLf &
                    "      IF @NIVEL = 1 " & vbCrLf &
                    "         BEGIN " & vbCrLf &
                    "          SET @NIVEL = 'Administrador' " & vbCrLf &
                    "         END " & vbCrLf &
                    "      ELSE IF @NIVEL = 2 " & vbCrLf &
                    "         BEGIN " & vbCrLf &
                    "          SET @NIVEL = 'Supervisor' " & vbCrLf &
                    "         END " & vbCrLf &
                    "       ELSE IF @NIVEL = 3 " & vbCrLf &
                    "         BEGIN " & vbCrLf &
                    "          SET @NIVEL = 'Operador' " & vbCrLf &
                    "         END " & vbCrLf &
                    "     INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, TABLA, NUMCODIGO, DESCRIPCION, " & vbCrLf &
                    "                                 USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " & vbCrLf &
                    "     VALUES(@CODIGO, " & CodEmpresa & ", 'METAS', @CODANHO, " & vbCrLf &
                    "            @DESCRIPCION, " & vbCrLf &
                    "            @USUARIO, @NIVEL, 0, 1, 0) " & vbCrLf &
                    "    END " & vbCrLf &
                    " ELSE " & vbCrLf &
                    "    BEGIN " & vbCrLf &
                    "      INSERT INTO METAS (CODANHO, CODEMPRESA, CODCOMISIONADMINISTRATIVA, MES, DESMES, VERDE, AMARILLO, ROJO, FECGRA) " & vbCrLf &
                    "      VALUES (@CODANHO, " & CodEmpresa & ", " & codcentro & ", " & vbCrLf &
                    "              @MESTEXTO, @DESMES, " & vbCrLf &
                    "              @VERDE, @AMARILLO, @ROJO, GETDATE() ) " & vbCrLf &
                    "      /*AUDITORIA */" & vbCrLf &
                    "      --DECLARE @CODIGO AS NUMERIC(25), @NIVEL VARCHAR(100)" & vbCrLf &
                    "      SET @CODIGO = (SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM AUDITORIATABLAS)" & vbCrLf &
                    "      SET @NIVEL = ISNULL((SELECT MAX(NIVELCUENTA)" & vbCrLf &
                    "                           FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0)" & vbCrLf &
                    "      SET @USUARIO = ISNULL((SELECT MAX(DESUSUARIO) " & vbCrLf &
                    "                             FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0) " & vbCrLf &
                    "      IF @NIVEL = 1 " & vbCrLf &
                    "         BEGIN " & vbCrLf &
                    "          SET @NIVEL = 'Administrador' " & vbCrLf &
                    "         END " & vbCrLf &
                    "      ELSE IF @NIVEL = 2 " & vbCrLf &
                    "         BEGIN " & vbCrLf &
                    "          SET @NIVEL = 'Supervisor' " & vbCrLf &
                    "         END " & vbCrLf &
                    "       ELSE IF @NIVEL = 3 " & vbCrLf &
                    "         BEGIN " & vbCrLf &
                    "          SET @NIVEL = 'Operador' " & vbCrLf &
                    "         END " & vbCrLf &
                    "     INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, TABLA, NUMCODIGO, DESCRIPCION, " & vbCrLf &
                    "                                 USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " & vbCrLf &
                    "     VALUES(@CODIGO, " & CodEmpresa & ", 'METAS', @CODANHO, " & vbCrLf &
                    "            " & codcentro.Trim & " , @USUARIO, @NIVEL, 1, 0, 0) " & vbCrLf &
                    "    END "
                xcmd.CommandText = sql
                xcmd.Parameters.Clear()
                xcmd.Parameters.AddWithValue("@MESTEXTO", mes)
                xcmd.Parameters.AddWithValue("@DESMES", detalles.Rows(contador).Item("DesMes").ToString())
                xcmd.Parameters.AddWithValue("@VERDE", verde)
                xcmd.Parameters.AddWithValue("@AMARILLO", amarillo)
                xcmd.Parameters.AddWithValue("@ROJO", rojo)
                xcmd.Parameters.AddWithValue("@CODANHO", codAnho)
                xcmd.Parameters.AddWithValue("@DESCRIPCION", codcentro.Trim & "  " & DesCentro.Trim & "  " & desMes)
                xcmd.ExecuteNonQuery()

            Next
            myTrans.Commit()

            Modificar = -1
        Catch ex As Exception
            MsgBox(ex.ToString)
            Try
                myTrans.Rollback("METAS")
            Catch ex1 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Modificar = 0
                End If
            End Try
            Modificar = 0
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function
    Public Function Eliminar(ByVal detalles As DataTable, ByVal codAnho As String, ByVal CodCentro As String, ByVal CodUsuario As Long, ByVal CodEmpresa As Long) As Boolean
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim xcmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "METASELIMINAR")
        xcmd.Connection = cnn
        xcmd.Transaction = myTrans
        Dim cod As String

        Try


            ' aquí sacamos el codigo 
            cod = CodCentro
            Dim desCodigo As String
            desCodigo = funcion.ExecuteScalar("SELECT DESCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE CODCOMISIONADMINISTRATIVA = '" & Replace(CodCentro, "'", "''") & "' ")

            sql = ""
            sql = "DELETE FROM METAS WHERE CODANHO = @CODANHO AND CODCOMISIONADMINISTRATIVA = @CODCENTRO "
            xcmd.CommandText = sql
            xcmd.Parameters.Clear()
            xcmd.Parameters.AddWithValue("@CODANHO", If(codAnho, ""))
            xcmd.Parameters.AddWithValue("@CODCENTRO", If(CodCentro, ""))
            xcmd.ExecuteNonQuery()
            xcmd.Parameters.Clear()

            auditoria.InsertarTabla("Metaprogramas BI", codAnho, cod.Trim & " - " & desCodigo.Trim, 0, 0, 1, CodUsuario, CodEmpresa, xcmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("METASELIMINAR")
            Catch ex1 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function

    Public Function DsRecorrerCodigo(ByVal CodEmpresa As Long) As DataSet
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()

        da = New SqlDataAdapter

        da = New SqlDataAdapter(" SELECT CODANHO AS CODANHO, CODCOMISIONADMINISTRATIVA AS CODCENTRO, MAX(MES) AS MES " & vbCrLf &
                                " FROM METAS " & vbCrLf &
                                " WHERE CODEMPRESA = " & CodEmpresa & " " & vbCrLf &
                                " GROUP BY CODANHO, CODCOMISIONADMINISTRATIVA", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codcentro As Long, ByVal mes As String) As DataSet
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()

        da = New SqlDataAdapter

        sql = ""
        sql = " SELECT " & vbCrLf &
                " MBI.CODANHO AS CODANHO, " & vbCrLf &
                " MBI.CODCOMISIONADMINISTRATIVA AS CODCENTRO, S.NUMCOMISIONADMINISTRATIVA AS numCentro, S.DESCOMISIONADMINISTRATIVA AS desCentro, " & vbCrLf &
                " MBI.MES AS MES, MBI.DESMES AS DESMES, " & vbCrLf &
                " MBI.VERDE AS VERDE, MBI.AMARILLO AS AMARILLO, MBI.ROJO AS ROJO " & vbCrLf &
                " FROM METAS MBI " & vbCrLf &
                " INNER JOIN COMISIONADMINISTRATIVA S ON S.CODCOMISIONADMINISTRATIVA = MBI.CODCOMISIONADMINISTRATIVA " & vbCrLf &
                " WHERE MBI.CODANHO = " & codigo_de_busqueda & " AND MBI.CODCOMISIONADMINISTRATIVA = " & codcentro & "   "
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function


    Public Function InsertarDet(ByVal CodTipoGasto As Long, ByVal NumTipoGastoDet As String, ByVal DesTipoGastoDet As String,
                                ByVal CodUsuario As Long, ByVal CodEmpresa As Long, ByVal CodPlanCuenta As String) As Long
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim xcmd As SqlCommand = cnn.CreateCommand
        Dim maximoCodigo As Long
        maximoCodigo = funcion.Maximo("CODTIPOGASTODET", "TIPOGASTODET") + 1
        If maximoCodigo = 0 Then
            maximoCodigo = 1
        End If
        If CodPlanCuenta = 0 Then
            CodPlanCuenta = "NULL"
        End If
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "TipoGastoDetInsertar")
        xcmd.Connection = cnn
        xcmd.Transaction = myTrans

        Try
            sql = ""
            sql = "INSERT INTO TIPOGASTODET (CODTIPOGASTODET, CODTIPOGASTO,  NUMTIPOGASTODET, DESTIPOGASTODET, " &
                  "CODUSUARIO, CODEMPRESA, FECGRA, CODPLANCUENTA) " &
                  " VALUES (" & maximoCodigo & ", " & CodTipoGasto &
            ", @NUMTIPOGASTODET, @DESTIPOGASTODET," & CodUsuario & "," & CodEmpresa & ", GETDATE()," & CodPlanCuenta & ")"
            xcmd.CommandText = sql
            xcmd.Parameters.AddWithValue("@NUMTIPOGASTODET", If(NumTipoGastoDet, ""))
            xcmd.Parameters.AddWithValue("@DESTIPOGASTODET", If(DesTipoGastoDet, ""))
            xcmd.ExecuteNonQuery()

            myTrans.Commit()

            InsertarDet = CodTipoGasto
        Catch ex As Exception
            Try
                myTrans.Rollback("TipoGastoDetInsertar")
            Catch ex1 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    InsertarDet = 0
                End If
            End Try
            InsertarDet = 0
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function

    Public Function EliminarDet(ByVal codAnho As Long, ByVal codCentro As String, ByVal mes As String,
                             ByVal CodUsuario As String, ByVal Codigo_de_Empresa As Long) As Boolean
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim xcmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIDetEliminar")
        xcmd.Connection = cnn
        xcmd.Transaction = myTrans

        Try
            Dim cod, desCentro, desMes As String
            cod = funcion.ExecuteScalar("SELECT NUMCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE CODCOMISIONADMINISTRATIVA = '" & Replace(codCentro, "'", "''") & "' ")
            desCentro = funcion.ExecuteScalar("SELECT DESCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE CODCOMISIONADMINISTRATIVA = '" & Replace(codCentro, "'", "''") & "' ")
            desMes = funcion.textomes(mes)
            sql = ""
            sql = "DELETE FROM METAS WHERE CODANHO = " & codAnho & " AND CODCOMISIONADMINISTRATIVA = @CODCENTRO AND MES = @MES "
            xcmd.CommandText = sql
            xcmd.Parameters.Clear()
            xcmd.Parameters.AddWithValue("@CODCENTRO", If(codCentro, ""))
            xcmd.Parameters.AddWithValue("@MES", If(mes, ""))
            xcmd.ExecuteNonQuery()
            xcmd.Parameters.Clear()


            auditoria.InsertarTabla("Metas BI", codAnho, cod.Trim & " - " & desCentro.Trim & " - " & desMes, 0, 0, 1, CodUsuario, Codigo_de_Empresa, xcmd)

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("MetasBIDetEliminar")
            Catch ex1 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function

    Public Function GrabarColumnas(ByVal Codigo_De_TipoGasto As Integer, ByVal Codigo_De_Usuario As Long,
                                   ByVal Codigo_De_Empresa As Long, ByVal Detalle As DataTable) As Boolean
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim xcmd As SqlCommand = cnn.CreateCommand
        Dim maximoCodigo As Long
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIModificarDetColumnas")
        xcmd.Connection = cnn
        xcmd.Transaction = myTrans

        Try
            Dim comand As SqlCommand
            For cont As Integer = 0 To Detalle.Rows.Count - 1
                sql = ""
                sql = " SELECT MAX(CODTIPOGASTODET) AS maximo " & vbCrLf &
                        " FROM TIPOGASTODET " & vbCrLf &
                        " WHERE NUMTIPOGASTODET = @CODIGO AND CODEMPRESA = " & Codigo_De_Empresa & " "
                Try
                    comand = New SqlCommand(sql, cnn, myTrans)
                    comand.Parameters.AddWithValue("@CODIGO", Detalle.Rows(cont).Item("Codigo").ToString())
                    dr = comand.ExecuteReader
                    While dr.Read
                        maximoCodigo = (dr("maximo"))
                    End While
                Catch ex As Exception
                    maximoCodigo = 0
                Finally
                    Try
                        dr.Close()
                    Catch ex As Exception
                    End Try
                End Try

                xcmd.Parameters.Clear()
                xcmd.Parameters.AddWithValue("@CODIGO", Detalle.Rows(cont).Item("Codigo").ToString())
                xcmd.Parameters.AddWithValue("@DESCRIPCION", Detalle.Rows(cont).Item("Descripcion").ToString())

                If maximoCodigo = 0 Then ' esto significa q es uno nuevo alta

                    Dim CodigoNuevo As Long
                    CodigoNuevo = funcion.Maximo("CODTIPOGASTODET", "TIPOGASTODET")
                    CodigoNuevo = CodigoNuevo + 1

                    sql = ""

                    sql = "INSERT INTO TIPOGASTODET(CODTIPOGASTODET, CODTIPOGASTO, " &
                          "NUMTIPOGASTODET, DESTIPOGASTODET, CODUSUARIO, CODEMPRESA, FECGRA) " &
                          "VALUES       (" & CodigoNuevo & ", " & Codigo_De_TipoGasto & ", @CODIGO, @DESCRIPCION, " &
                          Codigo_De_Usuario & ", " & Codigo_De_Empresa & ", GETDATE())"
                    xcmd.CommandText = sql
                    xcmd.ExecuteNonQuery()
                Else

                    sql = ""
                    sql = " UPDATE TIPOGASTODET " & vbCrLf &
                            " SET DESTIPOGASTODET = @DESCRIPCION, FECGRA = GETDATE(), CODUSUARIO = " & Codigo_De_Usuario & " " & vbCrLf &
                            " WHERE NUMTIPOGASTODET = @CODIGO AND CODTIPOGASTO = " & Codigo_De_TipoGasto & " "
                    xcmd.CommandText = sql
                    xcmd.ExecuteNonQuery()
                End If

            Next

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("MetasBIModificarDetColumnas")
            Catch ex1 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function
    Public Function ModificarDet(ByVal CodTipoGasto As Long, ByVal NumTipoGastoDet As String, ByVal DesTipoGastoDet As String,
                                ByVal CodUsuario As Long, ByVal CodEmpresa As Long, ByVal CodPlanCuenta As Long) As Boolean
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim xcmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIDetModificar")
        xcmd.Connection = cnn
        xcmd.Transaction = myTrans

        Try
            sql = ""
            sql = " UPDATE TIPOGASTODET " & vbCrLf &
                    " SET DESTIPOGASTODET = @DESTIPOGASTODET, CODUSUARIO = " & CodUsuario & ", CODEMPRESA = " & CodEmpresa & ", " & vbCrLf &
                    " FECGRA = GETDATE (), CODPLANCUENTA = " & CodPlanCuenta & " " & vbCrLf &
                    " WHERE NUMTIPOGASTODET = @NUMTIPOGASTODET AND CODEMPRESA = " & CodEmpresa & " AND CODTIPOGASTO = " & CodTipoGasto & " "
            xcmd.CommandText = sql
            xcmd.Parameters.AddWithValue("@DESTIPOGASTODET", If(DesTipoGastoDet, ""))
            xcmd.Parameters.AddWithValue("@NUMTIPOGASTODET", If(NumTipoGastoDet, ""))
            xcmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("MetasBIDetModificar")
            Catch ex1 As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function

    Public Function DsRecorrerCodigoDet(ByVal CodEmpresa As Long, ByVal CodTipoGasto As Long) As DataSet
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()

        da = New SqlDataAdapter

        da = New SqlDataAdapter("SELECT CODTIPOGASTODET FROM TIPOGASTODET WHERE CODEMPRESA = " & CodEmpresa & " AND CODTIPOGASTO = " & CodTipoGasto & " ", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

    Public Function DsRecorrerDescripcionDet(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()

        da = New SqlDataAdapter

        sql = ""
        sql = " SELECT " & vbCrLf &
                " RTRIM(NUMTIPOGASTODET) AS NUMTIPOGASTODET, RTRIM(DESTIPOGASTODET) AS DESTIPOGASTODET, ISNULL(PREDETERMINADO, 0) AS PREDETERMINADO " & vbCrLf &
                " FROM TIPOGASTO " & vbCrLf &
                "WHERE CODTIPOGASTODET = " & codigo_de_busqueda & " AND CODEMPRESA = " & codigo_empresa & " "
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    Public Function DescripcionDet(ByVal Codigo_Anho As Integer, ByVal codcentro As Integer) As SqlDataReader
        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        sql = ""
        sql = " SELECT " & vbCrLf &
                " MBI.CODANHO AS CODANHO, " & vbCrLf &
                " MBI.CODCOMISIONADMINISTRATIVA AS CODCENTRO, S.NUMCOMISIONADMINISTRATIVA AS NUMCENTRO, S.DESCOMISIONADMINISTRATIVA AS DESCENTRO, " & vbCrLf &
                " MBI.MES AS MES, MBI.DESMES AS DESMES, " & vbCrLf &
                " --MBI.IMPORTE AS IMPORTE, MBI.VERDE AS VERDE, MBI.AMARILLO AS AMARILLO, MBI.ROJO AS ROJO " & vbCrLf &
                "  LTRIM(STR(MBI.VERDE,18,0)) AS VERDE, " & vbCrLf &
                " LTRIM(STR(MBI.AMARILLO,18,0)) AS AMARILLO, LTRIM(STR(MBI.ROJO,18,0)) AS ROJO " & vbCrLf &
                " FROM METAS MBI " & vbCrLf &
                " INNER JOIN COMISIONADMINISTRATIVA S ON S.CODCOMISIONADMINISTRATIVA = MBI.CODCOMISIONADMINISTRATIVA " & vbCrLf &
                " WHERE MBI.CODANHO = " & Codigo_Anho & " AND MBI.CODCOMISIONADMINISTRATIVA = " & codcentro & " ORDER BY MES "

        Try
            cmd = New SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader
            Return dr
        Finally

        End Try
    End Function
    Public Function DsRecorrerDetalle(ByVal codAnho As Long, ByVal codigo_empresa As Integer) As DataTable


        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()

        sql = ""
        sql = " SELECT " & vbCrLf &
            " CODANHO AS CODANHO, CODCOMISIONADMINISTRATIVA AS CODCENTRO, MES AS MES, DESMES AS DESMES, " & vbCrLf &
            " VERDE AS VERDE, AMARILLO AS AMARILLO, ROJO AS ROJO" & vbCrLf &
            " FROM METAS " & vbCrLf &
            " WHERE CODANHO = " & codAnho & " AND CODEMPRESA = " & codigo_empresa & " "

        Try
            da = New SqlDataAdapter(sql, cnn)
            ds = New DataSet
            da.Fill(ds)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(cnn)
        End Try

    End Function

    Public Function ExisteDetalleMeta(ByVal detalles As DataTable, ByVal mes As String, ByVal Codigo_Empresa As Long) As Boolean
        Dim fila As Integer

        cnn = New SqlConnection
        Dim ser As New BD.ABD
        cnn = ser.Abrir()

        Dim codCentro As String
        Dim cmdCentro As SqlCommand = cnn.CreateCommand
        cmdCentro.CommandText = "SELECT CODCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE NUMCOMISIONADMINISTRATIVA = @NUMCENTRO "
        cmdCentro.Parameters.AddWithValue("@NUMCENTRO", detalles.Rows(fila).Item("CODCOMISIONADMINISTRATIVA"))
        codCentro = Convert.ToString(cmdCentro.ExecuteScalar())


        sql = ""
        sql = " SELECT CASE " & vbCrLf &
                " WHEN (SELECT COUNT(*) AS CANTIDAD FROM METAS WHERE CODEMPRESA =  " & Codigo_Empresa & " AND CODCOMISIONADMINISTRATIVA = @CODCENTRO AND MES = @MES) <= 0  THEN 'False' " & vbCrLf &
                " WHEN (SELECT COUNT(*) AS CANTIDAD FROM METAS WHERE CODEMPRESA =  " & Codigo_Empresa & " AND CODCOMISIONADMINISTRATIVA = @CODCENTRO AND MES = @MES) > 0  THEN 'True' " & vbCrLf &
                " END AS EXISTE "
        cmd = cnn.CreateCommand


        Try
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@CODCENTRO", If(codCentro, ""))
            cmd.Parameters.AddWithValue("@MES", If(mes, ""))
            cmd.ExecuteNonQuery()

            dr = cmd.ExecuteReader()
            Try
                dr.Read()
                If dr.Item("Existe") = "True" Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception

            Finally
                dr.Close()

                ser.Cerrar(cnn)
            End Try
        Finally

        End Try
    End Function

End Class
