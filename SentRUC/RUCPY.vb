''' <summary>
''' The maker's RUC data part (SentRUC): look-ups in the tax office's list of taxpayers.
''' </summary>
Public Class RUCPY

    Private ser As New BD.ABD

    ''' <summary>
    ''' Trimmed text of campo in the first row of tabla whose campoClave (a column or an
    ''' expression, as "NUMRUC + '-' + CODIGO") equals valor; "0" when there is none.
    ''' </summary>
    Public Function Existe_RUC(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As String) As String
        Dim cnn As SqlConnection = ser.Abrir()
        Try
            Dim cmd As New SqlCommand("SELECT RTRIM(" & campo & ") FROM " & tabla & " WHERE " & campoClave & " = @VALOR", cnn)
            cmd.Parameters.AddWithValue("@VALOR", valor)
            Dim dato As Object = cmd.ExecuteScalar()
            If dato Is Nothing OrElse IsDBNull(dato) Then Return "0"
            Return CStr(dato)
        Finally
            cnn.Close()
        End Try
    End Function

End Class
