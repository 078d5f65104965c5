Imports System.Data.SqlClient
Imports BD
Imports Funcion
''' <summary>
''' Each public method opens its own connection through ser.Abrir and closes it before returning.
''' The connection, transaction, adapter, DataSet and SQL text live in shared fields that every call
''' overwrites, so one instance should not run two calls at the same time.
''' </summary>
Public Class EstadoCivil

    Dim sql As String
    Dim ser As New ABD
    ''' <summary>
    ''' sentFuncion supplies the current highest code, which Insertar uses to number new rows.
    ''' </summary>
    Dim sentFuncion As New Funcion.Funcion

    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim myTrans As SqlTransaction

    Private CodEstadoCivil As Long
    ''' <summary>
    ''' Inserts one record for the given company and user inside a named ReadCommitted transaction.
    ''' Returns True after the commit and False on any failure once the Try block is entered; errors
    ''' while opening the connection, starting the transaction or reading the maximum code propagate
    ''' to the caller.
    ''' </summary>
    Public Function Insertar(ByVal NUMCivil As String, ByVal DESCivil As String, ByVal CodUSU As Long, ByVal CodEmpresa As Long) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim Command As SqlCommand = cnn.CreateCommand()
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarEstadoCivil")
        Command.Connection = cnn
        Command.Transaction = myTrans
        ' The new code is the current maximum codCivil plus one, read before the insert. For
        ' example, if Maximo returns 7, the row gets code 8.
        Dim numero As Long = sentFuncion.Maximo("codCivil", "EstadoCivil") + 1
        Try
            sql = ""
            ' GETDATE() stamps FecGra with the database server's clock, not the client's.
            sql = "INSERT INTO EstadoCivil" & _
            " (CODCivil, NumCivil, DesCivil, CodUsuario, CodEmpresa, FecGra)" & _
            " VALUES ( @CodCivil, @NumCivil, @DesCivil, " & _
            "@CodUsuario, @CodEmpresa, " & "GETDATE()" & ") "

            Command.CommandText = sql
            Command.Parameters.AddWithValue("@CodCivil", numero)
            ' A Nothing argument is stored as an empty string instead of being passed as null.
            Command.Parameters.AddWithValue("@NumCivil", If(NUMCivil, ""))
            Command.Parameters.AddWithValue("@DesCivil", If(DESCivil, ""))
            Command.Parameters.AddWithValue("@CodUsuario", CodUSU)
            Command.Parameters.AddWithValue("@CodEmpresa", CodEmpresa)
            Command.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("InsertarEstadoCivil")
            Catch ex2 As SqlException

                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ' Finally also runs after the Return statements, so the connection is closed on both
            ' success and failure.
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes by the internal code alone, with no company filter. The affected row count is
    ''' ignored, so True is returned even when no row matched.
    ''' </summary>
    Public Function Eliminar(ByVal codEstadoCivil As Long) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim Command As SqlCommand = cnn.CreateCommand()
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarEstadoCivil")
        Command.Connection = cnn
        Command.Transaction = myTrans

        Try
            sql = ""
            sql = "DELETE FROM EstadoCivil WHERE codCivil = @CodCivil"

            Command.CommandText = sql
            Command.Parameters.AddWithValue("@CodCivil", codEstadoCivil)
            Command.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("EliminarEstadoCivil")
            Catch ex2 As SqlException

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
    ''' Updates the description, user and timestamp of rows matching both NumCivil and company. The
    ''' internal code is neither changed nor used to find the row, and True is returned even if zero
    ''' rows matched.
    ''' </summary>
    Public Function Modificar(ByVal NUMCivil As String, ByVal DESCivil As String, ByVal CodUSU As Long, ByVal Codigo_De_Empresa As Long) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim Command As SqlCommand = cnn.CreateCommand()
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarEstadoCivil")
        Command.Connection = cnn
        Command.Transaction = myTrans
        Try
            sql = ""
            sql = "UPDATE EstadoCivil" & _
              " SET DesCivil = @DesCivil, CODUSUARIO = @CodUsuario" & _
              ", FECGRA = " & "GETDATE ()" & "  WHERE NumCivil = @NumCivil and CodEmpresa = @CodEmpresa "

            Command.CommandText = sql
            Command.Parameters.AddWithValue("@DesCivil", If(DESCivil, ""))
            Command.Parameters.AddWithValue("@CodUsuario", CodUSU)
            Command.Parameters.AddWithValue("@NumCivil", If(NUMCivil, ""))
            Command.Parameters.AddWithValue("@CodEmpresa", Codigo_De_Empresa)
            Command.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("ModificarEstadoCivil")
            Catch ex2 As SqlException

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
    ''' Returns a DataSet with one table holding only the codCivil values of one company, ordered by
    ''' NumCivil so callers can step through records in that order.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal Codigo_De_Empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        sql = "SELECT codCivil FROM EstadoCivil WHERE CodEmpresa = @CodEmpresa ORDER BY NumCivil"
        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@CodEmpresa", Codigo_De_Empresa)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Reads the number and description for one code, with trailing spaces removed by RTRIM. The
    ''' row is located by code alone.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal Codigo_De_EstadoCivil As Long, ByVal CODEMPRESA As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        sql = "SELECT RTRIM(E.NUMCivil) AS NUMCivil, RTRIM(E.DESCivil) AS DESCivil  FROM EstadoCivil E WHERE  E.CODCivil = @CodCivil "

        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@CodCivil", Codigo_De_EstadoCivil)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
End Class
