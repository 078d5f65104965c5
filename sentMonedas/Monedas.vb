''' <summary>
''' The maker's currency data part (sentMonedas), with the one member the program calls: the
''' company's currencies for a combo box.
''' </summary>
Public Class Monedas

    Private ser As New BD.ABD

    ''' <summary>
    ''' CODMONEDA, NUMMONEDA and DESMONEDA of every currency of the company, the default one
    ''' (PRIORIDAD 1) first, in the table "Table".
    ''' </summary>
    Public Function ComBoMonedas(ByVal cod_empresa As Long) As DataSet
        Dim cnn As SqlConnection = ser.Abrir()
        Try
            Dim da As New SqlDataAdapter("SELECT CODMONEDA, RTRIM(NUMMONEDA) AS NUMMONEDA, RTRIM(DESMONEDA) AS DESMONEDA FROM MONEDA WHERE CODEMPRESA = @CODEMPRESA ORDER BY PRIORIDAD DESC, NUMMONEDA", cnn)
            da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", cod_empresa)
            Dim ds As New DataSet
            da.Fill(ds)
            Return ds
        Finally
            cnn.Close()
        End Try
    End Function

End Class
