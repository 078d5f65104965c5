''' <summary>
''' The maker's cheque-holder data part (SentCambioPoseedorCheques): the company's received
''' cheques and the holder (POSEEDORCHEQUES) each one is handed to.
''' </summary>
Public Class CambioPoseedorCheques

    Private ser As New BD.ABD

    ''' <summary>
    ''' The company's received cheques for the grid: NroCheque, Librador, Monto, CodBanco, Banco,
    ''' FechaVen and Convertir (0: not marked), by due date.
    ''' </summary>
    Public Function CargarChequesMibeRen(ByVal codEmpresa As String) As DataTable
        Dim cnn As SqlConnection = ser.Abrir()
        Try
            Dim da As New SqlDataAdapter("SELECT RTRIM(CR.NUMCHEQUE) AS NroCheque, RTRIM(CR.LIBRADOR) AS Librador, CR.IMPORTE AS Monto, CR.CODBANCO AS CodBanco, " &
                                         "RTRIM(B.DESBANCO) AS Banco, CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FechaVen, 0 AS Convertir " &
                                         "FROM CHEQUERECIBIDO CR LEFT JOIN BANCO B ON B.CODBANCO = CR.CODBANCO WHERE CR.CODEMPRESA = @CODEMPRESA ORDER BY CR.FECHAVCTO, CR.NUMCHEQUE", cnn)
            da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", Val(codEmpresa))
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Hands every marked cheque of cheques (Convertir 1) to the holder codPoseedor, in one
    ''' transaction; False when any update fails.
    ''' </summary>
    Public Function Modificar(ByVal codPoseedor As String, ByVal cheques As DataTable) As Boolean
        Dim cnn As SqlConnection = ser.Abrir()
        Dim trans As SqlTransaction = cnn.BeginTransaction()
        Try
            For Each fila As DataRow In cheques.Rows
                If Val(fila("Convertir")) = 1 Then
                    Dim cmd As New SqlCommand("UPDATE CHEQUERECIBIDO SET CODPOSEEDOR_CHEQUES = @CODPOSEEDOR WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = @CODBANCO", cnn, trans)
                    cmd.Parameters.AddWithValue("@CODPOSEEDOR", Val(codPoseedor))
                    cmd.Parameters.AddWithValue("@NUMCHEQUE", fila("NroCheque"))
                    cmd.Parameters.AddWithValue("@CODBANCO", fila("CodBanco"))
                    cmd.ExecuteNonQuery()
                End If
            Next
            trans.Commit()
            Return True
        Catch
            trans.Rollback()
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

End Class
