' ServidorCorreo: starts netDumbster on 127.0.0.1 at the port it is given, says "LISTO", writes each
' message it receives as one line "MENSAJE <the raw message in base64>", and ends when its input closes.
Module ServidorCorreo

    Sub Main(ByVal args() As String)
        Using servidor As netDumbster.smtp.SimpleSmtpServer = netDumbster.smtp.SimpleSmtpServer.Start(CInt(args(0)))
            AddHandler servidor.MessageReceived,
                Sub(o, e) Console.WriteLine("MENSAJE " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(e.Message.Data)))
            Console.WriteLine("LISTO")
            Console.In.ReadToEnd()
        End Using
    End Sub

End Module
