' Reads, inserts, updates and deletes rows of the TINTOMETRICO table in SQL Server through
' connections opened and closed by BD.ABD. The query methods refill DataTables held as fields and
' return those same instances. The write methods run one statement inside a named ReadCommitted
' transaction and roll it back on error. Modificar and Insertar turn form selection indexes into
' stored codes with ObtenerCodigoMarca and ObtenerCodigoMedida before building their statements.
' The command, adapter, connection and sql fields are shared by every method, so one instance
' should not run two calls at the same time.
Imports Funcion
Imports System.Data.SqlClient
Imports BD

Public Class SentTintometrico
    Dim funcionBase As New Funcion.Funcion
    Dim sentFuncion As New Funcion.Funcion
    Dim sentFuncion2 As New Funcion.Cadenas
    ''' <summary>
    ''' ser opens and closes every connection here; Abrir is used both to open a given connection
    ''' and to return a newly opened one.
    ''' </summary>
    Dim ser As New BD.ABD
    Private sqlc As New SqlClient.SqlConnection
    Private cmd As New SqlClient.SqlCommand
    Private myTrans As SqlClient.SqlTransaction
    Private sql As String
    ''' <summary>
    ''' Each query method clears and refills its own table and returns the same instance, so a
    ''' reference from an earlier call sees the new rows.
    ''' </summary>
    Private dtCodigo As New DataTable("CODIGO")
    Private dtDescripcion As New DataTable("DESCRIPCION")
    Private dr As SqlClient.SqlDataReader
    Private da As SqlClient.SqlDataAdapter
    Private ds As DataSet
    Private dt As New DataTable("RESULTADO")
    Private dtPrecio As New DataTable("PRECIO")
    Private cnn As System.Data.SqlClient.SqlConnection
    Private max As New Funcion.Funcion
    Private fecha As Date
    Private b As DateTime


    ''' <summary>
    ''' Returns the CODTINTOMETRICO of every row for the company; an exception is swallowed, so
    ''' callers get an empty or partial table instead of an error.
    ''' </summary>
    Public Function DsRecorrerCodigo(EmpCodigo As Long) As DataTable
        dtCodigo.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""

        sql = "SELECT CODTINTOMETRICO FROM TINTOMETRICO WHERE CODEMPRESA = " & EmpCodigo & ""
        Try
            cmd.CommandText = sql
            cmd.Connection = sqlc
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dtCodigo)
        Catch ex As Exception

        Finally
            ser.Cerrar(sqlc)
        End Try
        Return dtCodigo
    End Function


    ''' <summary>
    ''' Left outer joins keep the TINTOMETRICO row even when its base, line, unit, client or
    ''' preparer is missing; those columns then come back null.
    ''' </summary>
    Public Function DsRecorrerDescripcion(codigo_de_busqueda As Long) As DataTable
        dtDescripcion.Rows.Clear()
        ser.Abrir(sqlc)
        sql = ""


        sql = "SELECT  T.CODBASE AS BASE,RTRIM(B.codBASE) AS NUMBASE, " &
            "T.CODLINEA AS MARCA,RTRIM(L.NUMLINEA) AS NUMMARCA, RTRIM(U.NUMMEDIDA) AS NUMMEDIDA,  T.CODUNIDADMEDIDA AS MEDIDA, " &
            "T.OBSERVACION AS OBSERVACION, T.MONTO AS MONTO, T.CODIGOCOLOR AS CODIGOCOLOR,T.CODCLIENTE AS CODCLIENTE,RTRIM(APELLIDO)+' '+RTRIM(NOMBRE) AS APELLIDO, RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, P.NUMPREPARADOR AS NUMPREPARADOR, P.DESPREPARADOR AS DESPREPARADOR  " &
            " FROM  TINTOMETRICO T" &
            " LEFT OUTER JOIN BASE B ON T.CODBASE = B.CODBASE" &
            " LEFT OUTER JOIN LINEA L ON T.CODLINEA = L.CODLINEA " &
            " LEFT OUTER JOIN UNIDADMEDIDA U ON T.CODUNIDADMEDIDA = U.CODMEDIDA" &
            " LEFT OUTER JOIN CLIENTES C ON T.CODCLIENTE = C.CODCLIENTE" &
            " LEFT OUTER JOIN PREPARADOR P ON P.CODPREPARADOR = T.CODPREPARADOR " &
            " WHERE(CODTINTOMETRICO = " & codigo_de_busqueda & ")"

        Try
            cmd.Connection = sqlc
            cmd.CommandText = sql
            da = New SqlClient.SqlDataAdapter(cmd)
            ' Errors while filling are swallowed like in DsRecorrerCodigo, and the connection is
            ' closed in Finally either way.
            da.Fill(dtDescripcion)
        Catch ex As Exception

        Finally
            ser.Cerrar(sqlc)
        End Try
        Return dtDescripcion
    End Function

    'Eliminar Tintometrico
    Public Function EliminarTodo(CodProducto As Long, Codigo_Empresa As Long) As Boolean
        ser.Abrir(sqlc)
        ' The transaction name is reused by Rollback below so the rollback targets this
        ' transaction.
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarTintometrico")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans


        Try
            sql = ""
            ' The delete matches on both code and company; if no row matches, it still commits and
            ' returns True.
            sql = "DELETE FROM TINTOMETRICO WHERE CODTINTOMETRICO = " & CodProducto & " AND CODEMPRESA = " & Codigo_Empresa & " "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            ' If Rollback itself raises a SqlException, the method still returns False.
            Try
                myTrans.Rollback("EliminarTintometrico")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function


    ''' <summary>
    ''' Maps a selection index 0 to 6 onto a code one higher, e.g. 3 gives 4; any other value hits
    ''' Case Else and returns 0, the Integer default.
    ''' </summary>
    Public Function ObtenerCodigoBase(base As Integer) As Integer

        Select Case base
            Case 0
                Return 1
            Case 1
                Return 2
            Case 2
                Return 3
            Case 3
                Return 4
            Case 4
                Return 5
            Case 5
                Return 6
            Case 6
                Return 7
            Case Else

        End Select

    End Function


    ''' <summary>
    ''' Maps a selection index to a CODLINEA code: 0→1, 1→11, 2→8, 3→7, 4→5; anything else returns
    ''' 0.
    ''' </summary>
    Public Function ObtenerCodigoMarca(marca As Integer) As Integer
        Select Case marca
            Case 0
                Return 1
            Case 1
                Return 11
            Case 2
                Return 8
            Case 3
                Return 7
            Case 4
                Return 5
            Case Else
        End Select
    End Function

    ''' <summary>
    ''' Maps index 0, 1 or 2 onto unit code 2, 3 or 4 (index plus two); other values return 0.
    ''' </summary>
    Public Function ObtenerCodigoMedida(medida As Integer) As Integer
        Select Case medida
            Case 0
                Return 2
            Case 1
                Return 3
            Case 2
                Return 4
            Case Else
        End Select
    End Function


    ''' <summary>
    ''' Updates the row whose CODTINTOMETRICO equals codigo and returns codigo as Long, or 0 after
    ''' an error.
    ''' </summary>
    Public Function Modificar(codUsuario As Long, EmpCodigo As Long, codigo As String, codigocolor As String,
                              observacion As String, monto As Integer, numcliente As String, numpreparador As String,
                              base As String, marca As String, medida As String) As Long

        b = Now
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()


        'Modificar 
        Dim cmdModificarTintometrico As System.Data.SqlClient.SqlCommand = cnn.CreateCommand
        Dim baseTint As Integer
        Dim marcaTint As Integer
        Dim medidaTint As Integer

        ' base, marca and medida must be numeric strings; they are converted before the Try, so
        ' bad input raises to the caller instead of returning 0.
        baseTint = CInt(base)
        marcaTint = ObtenerCodigoMarca(CInt(marca))
        medidaTint = ObtenerCodigoMedida(CInt(medida))
        b = Now

        ' The statement runs on cnn; sqlc is opened too, and Finally closes both.
        ser.Abrir(sqlc)
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "TintometricoModificar")
        cmdModificarTintometrico.Connection = cnn
        cmdModificarTintometrico.Transaction = myTrans


        Try
            sql = ""
            ' Monto and the three codes are joined into the text, while the free-text values go in
            ' as parameters.
            sql = "UPDATE TINTOMETRICO SET " & vbCrLf &
                         "CODIGOCOLOR  = @CODIGOCOLOR ," & vbCrLf &
                         "MONTO =  " & monto & ", " & vbCrLf &
                         "CODCLIENTE =  @NUMCLIENTE, " & vbCrLf &
                         "OBSERVACION =  @OBSERVACION, " & vbCrLf &
                         "CODPREPARADOR =  @NUMPREPARADOR, " & vbCrLf &
                         "CODBASE =  " & baseTint & ", " & vbCrLf &
                         "CODLINEA =  " & marcaTint & ", " & vbCrLf &
                          "CODUNIDADMEDIDA =  " & medidaTint & " " & vbCrLf &
                  "WHERE CODTINTOMETRICO =  @CODTINTOMETRICO "

            cmdModificarTintometrico.CommandText = sql
            ' If(x, "") swaps a Nothing argument for an empty string before it is passed to
            ' AddWithValue.
            cmdModificarTintometrico.Parameters.AddWithValue("@CODIGOCOLOR", If(codigocolor, ""))
            cmdModificarTintometrico.Parameters.AddWithValue("@NUMCLIENTE", If(numcliente, ""))
            cmdModificarTintometrico.Parameters.AddWithValue("@OBSERVACION", If(observacion, ""))
            cmdModificarTintometrico.Parameters.AddWithValue("@NUMPREPARADOR", If(numpreparador, ""))
            cmdModificarTintometrico.Parameters.AddWithValue("@CODTINTOMETRICO", If(codigo, ""))
            cmdModificarTintometrico.ExecuteNonQuery() ' Ejecutar 

            myTrans.Commit() 'Commit
            Return CLng(codigo)

        Catch ex As Exception
            ' The full exception text is shown to the user before the rollback is attempted.
            MsgBox(ex.ToString)

            Try
                myTrans.Rollback("TintometricoModificar")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            ser.Cerrar(cnn)
            ser.Cerrar(sqlc)
        End Try
    End Function


    ''' <summary>
    ''' Builds and runs one batch that picks the next codes, inserts the row and selects the new
    ''' code, all under one transaction.
    ''' </summary>
    Public Function Insertar(codUsuario As Long, EmpCodigo As Long,
                             codigocolor As String, observacion As String, monto As Integer,
                             numcliente As String, numpreparador As String, base As String,
                             marca As String, medida As String) As Long

        b = Now
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()

        'Para Tintometrico maximo codigo + 1..inicio
        Dim cmdTintometrico As System.Data.SqlClient.SqlCommand = cnn.CreateCommand


        Dim codigo As Long

        '-Para Tintometrico maximo codigo + 1 ...fin

        Dim baseTint As Integer
        Dim marcaTint As Integer
        Dim medidaTint As Integer
        Dim Sucursal As Integer

        baseTint = CInt(base)
        marcaTint = ObtenerCodigoMarca(CInt(marca))
        medidaTint = ObtenerCodigoMedida(CInt(medida))
        ' The branch code is a fixed value rather than a parameter.
        Sucursal = 17
        b = Now

        ser.Abrir(sqlc)
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "TintometricoInsertar")
        cmdTintometrico.Connection = cnn
        cmdTintometrico.Transaction = myTrans


        Try
            sql = ""
            ' Both new numbers are MAX plus one, or 1 on an empty table; with a current maximum of
            ' 41 the row gets 42. UPDLOCK and HOLDLOCK keep the locks until commit, so a
            ' concurrent Insertar waits instead of reading the same maximum.
            sql = "DECLARE @CODIGO AS NUMERIC(18) " &
                "SET @CODIGO = (SELECT ISNULL(MAX(CODTINTOMETRICO), 0) + 1 FROM TINTOMETRICO WITH (UPDLOCK, HOLDLOCK))" &
                " DECLARE @NROPRESUPUESTO AS NUMERIC(18) " &
                "SET @NROPRESUPUESTO = (SELECT ISNULL(MAX(NROPRESUPUESTO), 0) + 1 FROM TINTOMETRICO WITH (UPDLOCK, HOLDLOCK))" &
                " INSERT INTO TINTOMETRICO (CODTINTOMETRICO, CODSUCURSAL, CODCLIENTE, CODBASE,CODUNIDADMEDIDA, CODLINEA, CODIGOCOLOR, OBSERVACION, MONTO, FECHATINTOMETRICO, NROPRESUPUESTO, FECGRA,HORAGRA, USAGRA, CODEMPRESA, CODPREPARADOR) " &
                  " VALUES ( @CODIGO, '" & Sucursal & "', @NUMCLIENTE, '" & baseTint & "', " & medidaTint & ", " & marcaTint & ", @CODIGOCOLOR, @OBSERVACION, " & monto & ",GETDATE(), @NROPRESUPUESTO, @FECGRA ,NULL, " & codUsuario & ", " & EmpCodigo & ", @NUMPREPARADOR )" &
                " SELECT @CODIGO"


            cmdTintometrico.CommandText = sql
            cmdTintometrico.Parameters.AddWithValue("@NUMCLIENTE", If(numcliente, ""))
            cmdTintometrico.Parameters.AddWithValue("@CODIGOCOLOR", If(codigocolor, ""))
            cmdTintometrico.Parameters.AddWithValue("@OBSERVACION", If(observacion, ""))
            cmdTintometrico.Parameters.AddWithValue("@NUMPREPARADOR", If(numpreparador, ""))
            ' b was set from Now just before the transaction started.
            cmdTintometrico.Parameters.AddWithValue("@FECGRA", b)
            ' ExecuteScalar returns the value of the final SELECT @CODIGO, which is the code just
            ' inserted.
            codigo = CLng(cmdTintometrico.ExecuteScalar()) ' Ejecutar 

            myTrans.Commit() 'Commit
            ' Returns the @CODIGO used by the insert. Zero means the insert failed.
            Return codigo

        Catch ex As Exception
            MsgBox(ex.ToString)

            Try
                ' A failed rollback that raises a SqlException still ends with 0.
                myTrans.Rollback("TintometricoInsertar")
            Catch ex2 As SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            ' Both connections opened at the start are closed on every path that enters the Try.
            ser.Cerrar(cnn)
            ser.Cerrar(sqlc)
        End Try
    End Function
End Class
