''' <summary>
''' The maker's settings data part (SentConfiguracion): the outgoing-mail settings, one row of
''' CONFIGURACION_EMAIL.
''' </summary>
Public Class Configuracion

    Private ser As New BD.ABD

    Private Function Ejecutar(ByVal sql As String, ByVal puerto As String, ByVal host As String, ByVal credencial As String, ByVal password As String, ByVal correoEnvio As String, ByVal cc As String, ByVal bcc As String) As Boolean
        Dim cnn As SqlConnection = ser.Abrir()
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@PUERTO", puerto)
            cmd.Parameters.AddWithValue("@HOST", host)
            cmd.Parameters.AddWithValue("@CREDENCIALMAIL", credencial)
            cmd.Parameters.AddWithValue("@CREDENCIALPASSW", password)
            cmd.Parameters.AddWithValue("@CORREODEENVIO", correoEnvio)
            cmd.Parameters.AddWithValue("@CC", cc)
            cmd.Parameters.AddWithValue("@BCC", bcc)
            Return cmd.ExecuteNonQuery() > 0
        Finally
            cnn.Close()
        End Try
    End Function

    Public Function InsertarConfiguracionMail(ByVal puerto As String, ByVal host As String, ByVal credencial As String, ByVal password As String, ByVal correoEnvio As String, ByVal cc As String, ByVal bcc As String) As Boolean
        Return Ejecutar("INSERT INTO CONFIGURACION_EMAIL (PUERTO, HOST, CREDENCIALMAIL, CREDENCIALPASSW, CORREODEENVIO, CC, BCC) VALUES (@PUERTO, @HOST, @CREDENCIALMAIL, @CREDENCIALPASSW, @CORREODEENVIO, @CC, @BCC)", puerto, host, credencial, password, correoEnvio, cc, bcc)
    End Function

    ''' <summary>
    ''' Rewrites the stored settings (the table holds one row).
    ''' </summary>
    Public Function ModificarConfiguracionMail(ByVal puerto As String, ByVal host As String, ByVal credencial As String, ByVal password As String, ByVal correoEnvio As String, ByVal cc As String, ByVal bcc As String) As Boolean
        Return Ejecutar("UPDATE CONFIGURACION_EMAIL SET PUERTO = @PUERTO, HOST = @HOST, CREDENCIALMAIL = @CREDENCIALMAIL, CREDENCIALPASSW = @CREDENCIALPASSW, CORREODEENVIO = @CORREODEENVIO, CC = @CC, BCC = @BCC", puerto, host, credencial, password, correoEnvio, cc, bcc)
    End Function

    Public Function DsRecuperarConfiguracionMail() As DataTable
        Dim cnn As SqlConnection = ser.Abrir()
        Try
            Dim da As New SqlDataAdapter("SELECT PUERTO, HOST, CREDENCIALMAIL, CREDENCIALPASSW, CORREODEENVIO AS CorreoDeEnvio, CC, BCC FROM CONFIGURACION_EMAIL", cnn)
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Finally
            cnn.Close()
        End Try
    End Function

End Class
