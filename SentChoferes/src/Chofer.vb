' Manages rows of the Choferes table: inserting, deleting, updating and reading them back as
' DataSets. Each method opens its own connection through ser.Abrir and closes it through
' ser.Cerrar in a Finally block. The three write methods run one command inside a named
' ReadCommitted transaction, committing on success; any exception inside their Try is rolled back
' and reported as False instead of being thrown. The fields cnn, myTrans, sql, da and ds are
' overwritten by every call, so one instance should not serve overlapping calls.
Imports BD
Imports Funcion


Public Class Chofer

    Private sql As String

    Private ser As New ABD

    Private sentFuncion As New Funcion.Funcion

    Private cmd As SqlClient.SqlCommand

    Private ds As DataSet
    Private dr As SqlClient.SqlDataReader
    Private da As SqlClient.SqlDataAdapter

    Private cnn As SqlClient.SqlConnection

    Private myTrans As SqlClient.SqlTransaction

    ''' <summary>
    ''' Holds the code computed by the most recent Insertar call.
    ''' </summary>
    Private CodChofer As Long

#Region "Metodos de Accion"

    Public Function Insertar(NUMChofer As String, DESChofer As String, CodUSU As Long, CodEmpresa As Long, cedula As String, direccion As String) As Boolean
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        Dim com As SqlClient.SqlCommand
        com = cnn.CreateCommand
        ' The transaction name given here is the same name passed to Rollback in the Catch block.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarChofer")
        com.Connection = cnn
        com.Transaction = myTrans

        Try
            ' The new key is the value returned by Maximo for codChofer on Choferes plus one; for
            ' example, if Maximo returns 41, the row is inserted with CODChofer 42.
            CodChofer = sentFuncion.Maximo("codChofer", "Choferes") + 1

            sql = ""

            ' The numeric Long values are concatenated into the text, while the four string fields
            ' travel as parameters. GETDATE stamps FecGra with the server's time.
            sql = "INSERT INTO Choferes (CODChofer, CodUsuario, CodEmpresa, NumChofer, DesChofer, CEDULA, DIRECCION, FecGra) VALUES ( " & CodChofer & ",  " & CodUSU &
            ", " & CodEmpresa & ", @NumChofer, @DesChofer ,@Cedula,@Direccion, GETDATE())"

            com.CommandText = sql
            ' If(x, "") turns a Nothing argument into an empty string, so every parameter always
            ' carries a value.
            com.Parameters.AddWithValue("@NumChofer", If(NUMChofer, ""))
            com.Parameters.AddWithValue("@DesChofer", If(DESChofer, ""))
            com.Parameters.AddWithValue("@Cedula", If(cedula, ""))
            com.Parameters.AddWithValue("@Direccion", If(direccion, ""))

            com.ExecuteNonQuery()

            myTrans.Commit()

            Insertar = True
        Catch ex As Exception

            Try

                ' Rollback has its own Try so that a failing rollback does not escape. The result
                ' is False whether or not the rollback succeeds.
                myTrans.Rollback("InsertarChofer")
            Catch exr As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then

                    Insertar = False
                End If
            End Try

            Insertar = False
        Finally
            ' Runs on both success and failure, so the connection opened above is always handed
            ' back to Cerrar.
            ser.Cerrar(cnn)
        End Try


    End Function

    Public Function Eliminar(codChofer As Long) As Boolean

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        Dim com As SqlClient.SqlCommand
        com = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarChofer")
        com.Connection = cnn
        com.Transaction = myTrans

        Try
            sql = ""

            ' The row is matched by codChofer alone. The count from ExecuteNonQuery is ignored, so
            ' the method returns True even when no row matched.
            sql = "DELETE FROM Choferes WHERE codChofer = " & codChofer & ""

            com.CommandText = sql

            com.ExecuteNonQuery()

            myTrans.Commit()

            Eliminar = True
        Catch ex As Exception

            Try

                myTrans.Rollback("EliminarChofer")
            Catch exr As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then

                    Eliminar = False
                End If
            End Try

            Eliminar = False
        Finally
            ser.Cerrar(cnn)
        End Try


    End Function

    Public Function Modificar(NUMChofer As String, DESChofer As String, CodUSU As Long, Codigo_De_Empresa As Long, cedula As String, direccion As String) As Boolean
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        Dim com As SqlClient.SqlCommand
        com = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarChofer")
        com.Connection = cnn
        com.Transaction = myTrans

        Try
            sql = ""

            ' The row is located by NumChofer together with CodEmpresa, not by codChofer, and
            ' NumChofer itself is not changed. The method returns True even if zero rows are
            ' updated.
            sql = "UPDATE Choferes SET DESCHOFER = @DesChofer, CODUSUARIO = " & CodUSU & ", " & "FECGRA = GETDATE (), CEDULA = @Cedula, DIRECCION =  @Direccion  WHERE NUMCHOFER = @NumChofer and CodEmpresa = " & Codigo_De_Empresa & " "

            com.CommandText = sql
            com.Parameters.AddWithValue("@DesChofer", If(DESChofer, ""))
            com.Parameters.AddWithValue("@Cedula", If(cedula, ""))
            com.Parameters.AddWithValue("@Direccion", If(direccion, ""))
            com.Parameters.AddWithValue("@NumChofer", If(NUMChofer, ""))

            com.ExecuteNonQuery()

            myTrans.Commit()

            Modificar = True
        Catch ex As Exception

            Try

                myTrans.Rollback("ModificarChofer")
            Catch exr As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then

                    Modificar = False
                End If
            End Try

            Modificar = False
        Finally
            ser.Cerrar(cnn)
        End Try


    End Function


    ''' <summary>
    ''' Returns one table of codChofer values for the given company, ordered by NumChofer. Each code
    ''' can then be passed to DsRecorrerDescripcion.
    ''' </summary>
    Public Function DsRecorrerCodigo(Codigo_De_Empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""

        sql = "SELECT codChofer FROM Choferes WHERE CodEmpresa = " & Codigo_De_Empresa & " ORDER BY NumChofer"

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            ' An exception from Fill reaches the caller, but only after the Finally block has
            ' closed the connection.
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

    Public Function DsRecorrerDescripcion(Codigo_De_Chofer As Long, CODEMPRESA As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""

        ' Text columns are right-trimmed, and ISNULL turns a missing CEDULA or DIRECCION into an
        ' empty string. An unknown code yields an empty table.
        sql = "SELECT RTRIM(C.NUMCHOFER) AS NUMCHOFER, RTRIM(C.DESCHOFER) AS DESCHOFER,  ISNULL(RTRIM(CEDULA),'') AS CEDULA, ISNULL(RTRIM(DIRECCION),'') AS DIRECCION  FROM CHOFERES C WHERE  C.CODCHOFER = " & Codigo_De_Chofer & " "
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

#End Region
End Class
