Option Strict Off
Imports System.Data.SqlClient
Partial Public Class EstadoCheque

    ''' <summary>
    ''' Deletes the company's state with that code, as the Estado de Cheques screen calls it (code,
    ''' company, user). False when the statement fails.
    ''' </summary>
    Function Eliminar(ByVal codestado As Long, ByVal codempresa As Long, ByVal codusuario As Long) As Boolean
        cnn = ser.Abrir
        Try
            cmd = New SqlCommand("DELETE FROM ESTADOCHEQUE WHERE CODESTADO = @codestado AND CODEMPRESA = @codempresa", cnn)
            cmd.Parameters.AddWithValue("@codestado", codestado)
            cmd.Parameters.AddWithValue("@codempresa", codempresa)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function

End Class
