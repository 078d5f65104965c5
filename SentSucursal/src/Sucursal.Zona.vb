Imports System.Data.SqlClient

Partial Public Class Sucursal

    ''' <summary>
    ''' The company's zones for a combo box: CODIGO and DESCRIPCION (zone / country / department /
    ''' city), in zone order.
    ''' </summary>
    Public Function Zona(ByVal codEmpresa As Long) As DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim da As New SqlDataAdapter("SELECT (RTRIM(Z.DESZONA)+' / '+RTRIM(P.DESPAIS)+' / '+RTRIM(D.DESDEPARTAMENTO)+' / '+RTRIM(C.DESCIUDAD)) AS DESCRIPCION, Z.CODZONA AS CODIGO" &
                                         " FROM ZONA Z INNER JOIN CIUDAD C ON Z.CODCIUDAD = C.CODCIUDAD INNER JOIN DEPARTAMENTO D ON C.CODDEPARTAMENTO = D.CODDEPARTAMENTO" &
                                         " INNER JOIN PAIS P ON D.CODPAIS = P.CODPAIS WHERE Z.CODEMPRESA = @CODEMPRESA ORDER BY Z.DESZONA", cnn)
            da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", codEmpresa)
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Finally
            cnn.Close()
        End Try
    End Function

End Class
