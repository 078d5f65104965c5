'Runs setup and clean-up SQL for the data library tests on the database stand-in (scripts/db.sh start).
Friend Module Db

    'Runs the statements on one connection, each with valores as @p0, @p1..
    Friend Sub Ejecutar(ByVal sentencias() As String, ByVal ParamArray valores() As Object)
        Dim cnn As New SqlConnection
        Call New BD.ABD().Abrir(cnn)
        Try
            For Each s As String In sentencias
                Call Comando(s, cnn, valores).ExecuteNonQuery()
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Friend Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Dim cnn As New SqlConnection
        Call New BD.ABD().Abrir(cnn)
        Try
            Return Comando(sql, cnn, valores).ExecuteScalar()
        Finally
            cnn.Close()
        End Try
    End Function

    Private Function Comando(ByVal sql As String, ByVal cnn As SqlConnection, ByVal valores() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, cnn)
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function

    'Removes a company's rows from each table named.
    Friend Sub Limpiar(ByVal empresa As Integer, ByVal ParamArray tablas() As String)
        For Each t As String In tablas
            Ejecutar({"DELETE FROM " & t & " WHERE CODEMPRESA = @p0"}, empresa)
        Next
    End Sub

End Module
