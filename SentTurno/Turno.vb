''' <summary>
''' The maker's shift data part (SentTurno): the company's work shifts.
''' </summary>
Public Class Turno

    Private ser As New BD.ABD

    ''' <summary>
    ''' CODTURNO and TURNO (its description) of every shift of the company, in shift-number order.
    ''' </summary>
    Public Function CargarTurno(ByVal cod_empresa As Long) As DataTable
        Dim cnn As SqlConnection = ser.Abrir()
        Try
            Dim da As New SqlDataAdapter("SELECT CODTURNO, RTRIM(DESTURNO) AS TURNO FROM TURNO WHERE CODEMPRESA = @CODEMPRESA ORDER BY NUMTURNO", cnn)
            da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", cod_empresa)
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Finally
            cnn.Close()
        End Try
    End Function

End Class
