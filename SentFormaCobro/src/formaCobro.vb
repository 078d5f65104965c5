' Inserts, updates and deletes rows of TIPOFORMACOBRO and reads them back per company, plus one
' lookup of MODELO. Each write opens its own connection through BD.ABD, runs one command inside a
' named ReadCommitted transaction, then commits or rolls back and closes the connection in
' Finally. Priority is handled before the write by helper calls on Funcion.Funcion, and
' Modificarpriori resets a company's priority 1 rows to 0. The read methods fill a new DataSet per
' call and close the connection after Fill.
Imports System.Data.SqlClient
Public Class formaCobro
    Dim sql As String
    Dim max As New Funcion.Funcion
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    ''' <summary>
    ''' cnn and myTrans are replaced on every call, so one instance must not run two of these
    ''' methods at the same time.
    ''' </summary>
    Dim cnn As SqlConnection
    Private myTrans As SqlTransaction
    Dim sentfuncion As New Funcion.Funcion
    Dim fecha, b As DateTime

    '// insertar con autonumerico
    Public Function Insertar(ByVal NUMForCobro As String, ByVal DESForCobro As String, ByVal codplancuenta As String, ByVal prioridad As String, ByVal cobranzas As Integer, ByVal caja As Integer, ByVal usugra As Integer, ByVal codempresa As Integer) As Integer
        ''Abrimos la Conexion
        cnn = New SqlConnection
        ' Insertar returns Integer, so Return True arrives as -1 and Return False as 0.
        Dim abd As New BD.ABD()
        cnn = abd.Abrir()
        ' This local cmd shadows the class field cmd, and only this local command carries the
        ' transaction.
        Dim cmd As SqlCommand = cnn.CreateCommand
        Dim codforcobro As Long = sentfuncion.Maximo("codForCobro", "TipoFormaCobro") + 1
        If codforcobro = 0 Then
            codforcobro = 1
        End If
        ' The new key comes from MaximoMas1 on the open connection. It is read before the
        ' transaction begins and goes into the INSERT as a literal.
        codforcobro = max.MaximoMas1("codForCobro", "TipoFormaCobro", cnn)
        b = Now
        ''Creamos la transaccion
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "TipoFormaCobroInsertar")

        cmd.Connection = cnn
        cmd.Transaction = myTrans

        ' A non-numeric prioridad or codplancuenta makes the implicit numeric comparison below
        ' throw. That lands in Catch, rolls back and returns 0.
        Try
        ' OrElse matters here: an empty string is caught by the first test, because converting ""
        ' to a number for the second test would throw.
        If codplancuenta = "" OrElse codplancuenta = 0 Then
            codplancuenta = "NULL"
        End If
        ' With prioridad "1", the helper is called to set priority 0 first, if it reports an
        ' existing priority for this company. These calls are given neither cnn nor myTrans.
        If prioridad = 1 Then
            If sentfuncion.ExistePrioridad("TipoFormaCobro", "ForCobro", codempresa, "codempresa", "prioridad") Then
                sentfuncion.EstablerPrioridad("TipoFormaCobro", usugra, codempresa, _
                          "CODUSUARIO", "FECGRA", "codempresa", "prioridad", 0)
            End If
        End If
            sql = ""
            ' cobranzas and caja become quoted literals, and codforcobro, usugra and codempresa
            ' bare numbers. Only the three text values go through parameters, and FECGRA comes
            ' from the server clock.
            sql = "INSERT INTO TipoFormaCobro (codForCobro, numForCobro, desForCobro,cobranzas,caja,CODUSUARIO, CODEMPRESA, PRIORIDAD, FECGRA) " _
            & " VALUES (" & codforcobro & ", @numForCobro" _
            & ", @desForCobro,'" & cobranzas & "','" & caja & "', " & usugra _
            & "," & codempresa & ", @prioridad, getdate ())"
            cmd.CommandText = sql
            ' Appending "" turns a Nothing argument into an empty string, so each parameter has a
            ' value.
            cmd.Parameters.Add("@numForCobro", SqlDbType.VarChar).Value = NUMForCobro & ""
            cmd.Parameters.Add("@desForCobro", SqlDbType.VarChar).Value = DESForCobro & ""
            cmd.Parameters.Add("@prioridad", SqlDbType.VarChar).Value = prioridad & ""

            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            ''Comprobamos si hubo algun problema con la base de datos al insertar la forma de cobro y hacer el rollback en
            ''caso de error
            Try
                ' Rolling back by the name given to BeginTransaction undoes the whole transaction.
                ' A SqlException from Rollback still ends in a failure result, but any other
                ' exception type from it propagates after Finally.
                myTrans.Rollback("TipoFormaCobroInsertar")
            Catch ex1 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ' Finally runs after each Return, so the connection is closed on success and failure
            ' alike.
            cnn.Close()

        End Try
    End Function

    ''' <summary>
    ''' True means the DELETE ran, even when no row matched, because the affected count is not
    ''' checked.
    ''' </summary>
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = New SqlConnection
        Dim abd As New BD.ABD()
        cnn = abd.Abrir()
        Dim cmd As SqlCommand = cnn.CreateCommand
        b = Now
        ''Creamos la transaccion
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "FormaCobroEliminar")

        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "DELETE FROM TIPOFORMACOBRO WHERE codforcobro = @codforcobro"
            cmd.CommandText = sql
            ' The key is sent as trimmed text. A Nothing argument throws on Trim and takes the
            ' rollback path, returning False.
            cmd.Parameters.Add("@codforcobro", SqlDbType.VarChar).Value = valor_de_la_clave_primaria.Trim()
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            ''Comprobamos si hubo algun problema con la base de datos al eliminar la forma de cobro y hacer el rollback en
            ''caso de error
            Try
                myTrans.Rollback("FormaCobroEliminar")
            Catch ex1 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the editable columns of one row chosen by codforcobro, CODEMPRESA included, and
    ''' stamps FECGRA with getdate().
    ''' </summary>
    Public Function Modificar(ByVal codforcobro As Integer, ByVal usugra As Integer, ByVal codempresa As Integer, ByVal numforcobro As String, ByVal desforcobro As String, ByVal codplancuenta As String, ByVal prioridad As String, ByVal cobranzas As String, ByVal caja As String) As Boolean
        cnn = New SqlConnection
        Dim abd As New BD.ABD()
        cnn = abd.Abrir()
        Dim cmd As SqlCommand = cnn.CreateCommand

        b = Now
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "FormaCobroModificar")

        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
        If prioridad = 1 Then
            If sentfuncion.ExistePrioridad("TipoFormaCobro", "CODFORCOBRO", codempresa, "codempresa", "prioridad") Then
                sentfuncion.EstablerPrioridad("TipoFormaCobro", usugra, codempresa, _
                          "CODUSUARIO", "FECGRA", "codempresa", "prioridad", 0)
            End If
        End If
        ' The marker "NULL" is turned into DBNull.Value further down, so an empty or 0 account
        ' clears the column instead of storing 0.
        If codplancuenta = "" OrElse codplancuenta = 0 Then
            codplancuenta = "NULL"
        End If

            sql = ""
            sql = "UPDATE TIPOFORMACOBRO SET " _
            & "DESFORCOBRO=@desforcobro, CODUSUARIO='" & usugra & "', CODEMPRESA='" & codempresa & "', CODPLANCUENTA = @codplancuenta , PRIORIDAD = @prioridad" _
            & ", COBRANZAS = @cobranzas, CAJA = @caja" _
            & ", FECGRA = getdate () WHERE CODFORCOBRO=" & codforcobro & ""
            cmd.CommandText = sql
            cmd.Parameters.Add("@desforcobro", SqlDbType.VarChar).Value = desforcobro & ""
            If codplancuenta = "NULL" Then
                cmd.Parameters.Add("@codplancuenta", SqlDbType.VarChar).Value = DBNull.Value
            Else
                cmd.Parameters.Add("@codplancuenta", SqlDbType.VarChar).Value = codplancuenta.Trim()
            End If
            ' These three values get a trailing space, so prioridad "1" is sent as "1 ". SQL
            ' Server ignores trailing spaces in = comparisons, so Modificarpriori's PRIORIDAD =
            ' '1' still matches it.
            cmd.Parameters.Add("@prioridad", SqlDbType.VarChar).Value = prioridad & " "
            cmd.Parameters.Add("@cobranzas", SqlDbType.VarChar).Value = cobranzas & " "
            cmd.Parameters.Add("@caja", SqlDbType.VarChar).Value = caja & " "
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("FormaCobroModificar")
            Catch ex1 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()

        End Try
    End Function

    ''' <summary>
    ''' The connection is already open, so Fill leaves it open, and it is closed only afterwards.
    ''' </summary>
    Public Function ComBoBoxModelo() As DataSet
        cnn = New SqlConnection
        Dim abd As New BD.ABD()
        cnn = abd.Abrir()
        da = New SqlDataAdapter
        da = New SqlDataAdapter("SELECT CODMODELO, DESMODELO FROM MODELO", cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds
    End Function

    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        Dim abd As New BD.ABD()
        cnn = abd.Abrir()

        da = New SqlDataAdapter
        ' There is no ORDER BY, so codes come back in whatever order the server returns.
        da = New SqlDataAdapter("SELECT CODFORCOBRO FROM TIPOFORMACOBRO WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        da.Fill(ds)

        cnn.Close()
        Return ds
    End Function
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection
        Dim abd As New BD.ABD()
        cnn = abd.Abrir()

        da = New SqlDataAdapter
        ' A row without an account reads as codplancuenta 0, NUMPLANCUENTA '' and DESPLANCUENTA
        ' ''. Each subquery must match at most one plancuentas row of that company, or the query
        ' fails.
        da = New SqlDataAdapter("SELECT T.CODFORCOBRO, rtrim(T.NUMFORCOBRO) as numforcobro, rtrim(T.DESFORCOBRO) as desforcobro, T.CODUSUARIO, T.CODEMPRESA, isnull(t.codplancuenta, 0) as codplancuenta, isnull(rtrim(cast((SELECT pla.numplancuenta FROM plancuentas pla where pla.codempresa = " & codigo_empresa & " and t.codplancuenta = pla.codplancuenta) as varchar(40))),'')  as NUMPLANCUENTA, isnull(rtrim(cast((SELECT pla.desplancuenta FROM plancuentas pla where pla.codempresa = " & codigo_empresa & " and t.codplancuenta = pla.codplancuenta) as varchar(40))),'')  as DESPLANCUENTA, T.PRIORIDAD, T.COBRANZAS, T.CAJA, T.FECGRA FROM TIPOFORMACOBRO T WHERE T.CODFORCOBRO = " & codigo_de_busqueda & " AND T.CODEMPRESA = " & codigo_empresa & "", cnn)
        ds = New DataSet
        da.Fill(ds)

        cnn.Close()
        Return ds
    End Function

    ''' <summary>
    ''' Sets every PRIORIDAD '1' row of the company to '0', stamping the user and the client time in
    ''' b. It runs without a transaction and returns True even when no row matched.
    ''' </summary>
    Public Function Modificarpriori(ByVal cod_Usuario As Integer, ByVal cod_empresa As Integer) As Boolean
        cnn = New SqlConnection
        Dim abd As New BD.ABD()
        cnn = abd.Abrir()
        b = Now
        Dim priori0, priori1 As String
        priori0 = "0"
        priori1 = "1"
        Try
            sql = ""
            sql = "UPDATE TIPOFORMACOBRO SET CODUSUARIO = '" & cod_Usuario & "', FECGRA = @fecgra, PRIORIDAD = '" & priori0 & "' WHERE PRIORIDAD = '" & priori1 & "'" & " AND CODEMPRESA = " & cod_empresa & " "
            cmd = New SqlCommand(sql, cnn)
            ' Here FECGRA is the client clock sent as a parameter, not the server's getdate().
            cmd.Parameters.AddWithValue("@fecgra", b)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
        End Try

        Return True

    End Function
End Class
