' Reads and writes rows of the Sistemas table for one company. Insertar, Eliminar and Modificar
' each open a connection through ser.Abrir and run one statement inside a named ReadCommitted
' transaction. They return True after a commit, or roll back and return False on any exception.
' The two DsRecorrer methods fill and return a fresh DataSet. Connection, transaction, adapter,
' SQL text and DataSet live in shared fields that each call overwrites, so calls on one instance
' must not overlap.
Imports System.Data.SqlClient
Imports Funcion

Public Class Sistemas
    Private sql As String
    Private ser As New BD.ABD
    Private sentFuncion As New Funcion.Funcion
    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection
    Private myTrans As SqlTransaction
    ''' <summary>
    ''' Holds the key computed by the most recent Insertar call.
    ''' </summary>
    Private CodigoSistemas As Long

#Region "METODOS"
    Public Function Insertar(ByVal NUMSISTEMAS As String, ByVal DESSISTEMAS As String, ByVal CodUSU As Long, ByVal CodEmpresa As Long) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        ' The transaction name given here is the one passed to Rollback in the Catch block below.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarSistemas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        ' The new key is one above the value Maximo returns for CODSISTEMAS in SISTEMAS; if it
        ' returns 7, the row is stored with 8.
        CodigoSistemas = sentFuncion.Maximo("CODSISTEMAS", "SISTEMAS") + 1
        Try
            sql = ""
            sql = "INSERT INTO Sistemas(CODsistemas, CodUsuario, CodEmpresa, NumSistemas, DesSistemas, FecGra) VALUES ( " & CodigoSistemas & ", " & CodUSU & ",  " & CodEmpresa & ", @NumSistemas, @DesSistemas, GETDATE())"
            cmd.CommandText = sql
            ' A Nothing argument is stored as an empty string, so neither parameter is ever sent
            ' as null.
            cmd.Parameters.AddWithValue("@NumSistemas", If(NUMSISTEMAS, ""))
            cmd.Parameters.AddWithValue("@DesSistemas", If(DESSISTEMAS, ""))
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As System.Exception
            Try
                myTrans.Rollback("InsertarSistemas")
            Catch exSql As SqlException
                ' Whether or not the rollback itself fails, the caller receives False.
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ' Finally closes the connection after a commit or a rollback, including when a Return
            ' has already run.
            cnn.Close()
        End Try
    End Function
    Public Function Eliminar(ByVal codSistemas As Long) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarSistemas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' The affected row count is not checked, so a code with no matching row still commits
            ' and returns True.
            sql = "DELETE FROM Sistemas WHERE codsistemas = " & codSistemas & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As System.Exception
            Try
                myTrans.Rollback("EliminarSistemas")
            Catch exSql As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function
    Public Function Modificar(ByVal NUMSISTEMAS As String, ByVal DESSISTEMAS As String, ByVal CodUSU As Long, ByVal Codigo_De_Empresa As Long) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarSistemas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' Rows are matched on number and company, not on CODSISTEMAS. Every matching row gets
            ' the new description, the user and the current server time, and zero matches still
            ' returns True.
            sql = "UPDATE Sistemas SET DesSistemas = @DesSistemas, CODUSUARIO = " & CodUSU & ", FECGRA = GETDATE () WHERE NUMSISTEMAS = @NumSistemas and CodEmpresa = " & Codigo_De_Empresa & " "
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@DesSistemas", If(DESSISTEMAS, ""))
            cmd.Parameters.AddWithValue("@NumSistemas", If(NUMSISTEMAS, ""))
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As System.Exception
            Try
                myTrans.Rollback("ModificarSistemas")
            Catch exSql As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function
    Public Function DsRecorrerCodigo(ByVal Codigo_De_Empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        ' Only keys are returned, ordered by NumSistemas, so a caller can walk them in that order
        ' and pass each one to DsRecorrerDescripcion.
        sql = "SELECT codsistemas FROM Sistemas WHERE CodEmpresa = " & Codigo_De_Empresa & " ORDER BY NumSistemas"
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
    Public Function DsRecorrerDescripcion(ByVal Codigo_De_Sistemas As Long, ByVal CODEMPRESA As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        ' RTRIM removes trailing spaces from both columns before they reach the DataSet.
        sql = "SELECT RTRIM(S.NUMSISTEMAS) AS NUMSISTEMAS, RTRIM(S.DESSISTEMAS) AS DESSISTEMAS  FROM SISTEMAS S WHERE  S.CODSISTEMAS = " & Codigo_De_Sistemas & " "
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            ' If Fill throws, the connection is still closed and the exception passes to the
            ' caller, since these read methods have no False result.
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
#End Region
End Class
