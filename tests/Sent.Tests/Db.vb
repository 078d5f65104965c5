'Runs setup and clean-up SQL for the data library tests on the database stand-in (scripts/db.sh start).
Friend Module Db

    Friend Sub Ejecutar(ByVal ParamArray sentencias() As String)
        Dim cnn As New SqlConnection
        Call New BD.ABD().Abrir(cnn)
        Try
            For Each s As String In sentencias
                Call New SqlCommand(s, cnn).ExecuteNonQuery()
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Friend Function Valor(ByVal sql As String) As Object
        Return New Global.Funcion.Funcion().ExecuteScalar(sql)
    End Function

    'Removes a company's rows from each table named.
    Friend Sub Limpiar(ByVal empresa As Integer, ByVal ParamArray tablas() As String)
        For Each t As String In tablas
            Ejecutar("DELETE FROM " & t & " WHERE CODEMPRESA = " & empresa)
        Next
    End Sub

End Module
