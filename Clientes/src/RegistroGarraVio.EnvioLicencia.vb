' Collects the licence data typed into this registration control and sends it out in three ways.
' RegistrarLicencia builds one long text record and stores it through Conexion.Insert_BD_Local.
' EnviarRegistroServicioWeb sends the same fields to a remote IService1 over basic HTTP. The
' e-mail methods mail the five licence codes, and the click handler also logs the send. The Friend
' fields are only read here, and IdTipoVersion picks the subject prefix and the expiry wording.
Imports System.ServiceModel
Imports Clientes.ServiceReference1

Partial Public Class RegistroGarraVio
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Types 328, 332 and 336 each get their own subject prefix, and any other value leaves the
    ''' prefix empty; the value is also passed to the web service.
    ''' </summary>
    Private IdTipoVersion As Integer
    ''' <summary>
    ''' These Friend fields fill the web-service call, the e-mail address and the send history.
    ''' </summary>
    Friend idCliente As Long
    Friend EmailEnvioPDF As String
    Friend NombreContacto As String
    Friend TelefonoMovil As String
    Friend Cliente As String
    Friend Operacion As String

    Private Sub RegistrarLicencia()
        Dim Asunto As String = ""

        ' With IdTipoVersion 332 the subject is text 52308, a space, then lblPrograma.Text; with
        ' an unlisted value it is only lblPrograma.Text.
        If IdTipoVersion = 328 Then
            Asunto = Util.DevuelveTextoTraducido(50685) & " "
        ElseIf IdTipoVersion = 332 Then
            Asunto = Util.DevuelveTextoTraducido(52308) & " "
        ElseIf IdTipoVersion = 336 Then
            Asunto = Util.DevuelveTextoTraducido(52417) & " "
        End If
        Asunto = Asunto & lblPrograma.Text

        ' Each label is followed by its value and a full stop; the disk and processor values come
        ' from the labels' Tag, not their Text.
        Dim Comentario As String = Util.DevuelveTextoTraducido(48733) & idCliente & "."
        Comentario = Comentario & Util.DevuelveTextoTraducido(51119) & " " & txtID.Text & "."
        Comentario = Comentario & Util.DevuelveTextoTraducido(52424) & " " & lblDisco.Tag & "."
        Comentario = Comentario & Util.DevuelveTextoTraducido(52425) & " " & lblProcesador.Tag & "."

        ' When frRegistro2015 is visible the txtReg boxes are written, otherwise the txtR15 boxes.
        If frRegistro2015.Visible Then
            Comentario = Comentario & String.Concat(Util.DevuelveTextoTraducido(84), ": ", txtReg1.Text, ", ", txtReg2.Text, ", ", txtReg3.Text, ", ", txtReg4.Text, ", ", txtReg5.Text, ".")
        Else
            Comentario = Comentario & String.Concat(Util.DevuelveTextoTraducido(84), ": ", txtR15_1.Text, ", ", txtR15_2.Text, ", ", txtR15_3.Text, ", ", txtR15_4.Text, ", ", txtR15_5.Text, ".")
        End If

        Comentario = Comentario & Util.DevuelveTextoTraducido(52426) & " " & DateTime.Now.ToString() & "."

        ' Only type 328 uses label 48769 for the end date; every other value, including unlisted
        ' ones, uses 48817.
        If IdTipoVersion = 328 Then
            Comentario = Comentario & Util.DevuelveTextoTraducido(48769) & " " & dtpHasta.Value.ToString("dd/MM/yyyy") & "."
        Else
            Comentario = Comentario & Util.DevuelveTextoTraducido(48817) & " " & dtpHasta.Value.ToString("dd/MM/yyyy") & "."
        End If

        ' The subject is appended after an opening bracket, and the line break splits the record
        ' into two parts.
        Comentario = Comentario & " [" & Asunto & "."
        Comentario = Comentario & vbCrLf

        Comentario = Comentario & Util.DevuelveTextoTraducido(50732) & " " & txtVersion.Text & "."
        Comentario = Comentario & Util.DevuelveTextoTraducido(52427) & " " & txtLocal.Text & "."
        Comentario = Comentario & Util.DevuelveTextoTraducido(52428) & " " & lblPrograma.Tag & "."
        Comentario = Comentario & Util.DevuelveTextoTraducido(128) & ": " & Permisos.codigo & "."
        Comentario = Comentario & IIf(lblAvisoCrack.Visible, Util.DevuelveTextoTraducido(52447), Util.DevuelveTextoTraducido(52434)) & "."

        Dim IdLicencia As Integer
        ' The first argument is a looked-up text passed as the record's title.
        IdLicencia = Conexion.Insert_BD_Local(Util.DevuelveTextoTraducido(52429), Comentario, "")
    End Sub

    Private Sub EnviarRegistroServicioWeb()
        Dim Licencias As String = String.Concat(txtReg1.Text, ", ", txtReg2.Text, ", ", txtReg3.Text, ", ", txtReg4.Text, ", ", txtReg5.Text)
        ' Starts with the txtReg codes and switches to txtR15 when frRegistro2015 is visible.
        If frRegistro2015.Visible Then
            Licencias = String.Concat(txtR15_1.Text, ", ", txtR15_2.Text, ", ", txtR15_3.Text, ", ", txtR15_4.Text, ", ", txtR15_5.Text)
        End If

        Dim Disco As String = CStr(lblDisco.Tag)
        Dim Procesador As String = CStr(lblProcesador.Tag)
        Dim Valor1 As Integer = 0
        Dim Valor2 As Integer = 0
        Dim Hasta As DateTime = dtpHasta.Value
        ' CInt runs before the Try, so a non-numeric Tag throws to the caller.
        Dim IdPrograma As Integer = CInt(lblPrograma.Tag)
        Dim ID_Cli As String = ""
        Dim Observaciones As String = ""
        Dim Fecha As String
        Dim Ahora As DateTime = DateTime.Now
        ' Day-month-year with dashes, sent apart from the DateTime.Now passed as the start.
        Fecha = Ahora.ToString("dd-MM-yyyy")

        'Mandamos a través del servicio web una copia de los datos a grabar. Para controlar.
        Try
            Dim binding As New System.ServiceModel.BasicHttpBinding()
            ' The service address is looked up by key 52420, so that text decides the endpoint.
            Dim endpointAddress As New System.ServiceModel.EndpointAddress(Util.DevuelveTextoTraducido(52420))
            Dim chanelFactory As New ChannelFactory(Of IService1)(binding, endpointAddress)
            Dim chanel As IService1 = chanelFactory.CreateChannel()
            Dim canalCliente As System.ServiceModel.IClientChannel
            ' GrabarLicencia is called only when EstaActivo returns True, and its Boolean result
            ' is not read.
            If chanel.EstaActivo() Then
                Dim respuesta As Boolean
                respuesta = chanel.GrabarLicencia(Licencias, DateTime.Now, Hasta, IdPrograma, IdTipoVersion, TelefonoMovil, Cliente, EmailEnvioPDF, NombreContacto, Operacion, ID_Cli, Disco, Procesador, Fecha, Valor1, Valor2, Observaciones)
            End If
            ' The channel is closed after either branch; an exception anywhere in the block skips
            ' the close and ends the method without a message.
            canalCliente = CType(chanel, System.ServiceModel.IClientChannel)
            canalCliente.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' It has no Handles clause, so it runs only if wired up elsewhere; it opens frmEnviarEmail
    ''' modally with the subject and the code list.
    ''' </summary>
    Private Sub EnviarCopiaRegistro(sender As Object, e As EventArgs)
        Dim Saludo As String = Util.DevuelveTextoTraducido(51886)
        Dim Asunto As String = Util.DevuelveTextoTraducido(51849)
        ' A program name containing text 52336 switches the subject to 52431.
        If lblPrograma.Text.Contains(Util.DevuelveTextoTraducido(52336)) Then
            Saludo = Util.DevuelveTextoTraducido(51887)
            Asunto = Util.DevuelveTextoTraducido(52431)
        End If

        ' This list starts with text 51887 and ends with a trailing comma and space.
        Dim Licencias As String = String.Concat(Util.DevuelveTextoTraducido(51887), ": ", txtReg1.Text, ", ", txtReg2.Text, ", ", txtReg3.Text, ", ", txtReg4.Text, ", ", txtReg5.Text, ", ")

        Dim frEnviarEmail As New frmEnviarEmail(Conexion, Util, Permisos, idCliente, EmailEnvioPDF, Asunto, Licencias)
        frEnviarEmail.ShowDialog()
    End Sub

    Private Sub picEnviarCorreo1_Click(sender As Object, e As EventArgs) Handles picEnviarCorreo1.Click
        Dim Asunto As String = Util.DevuelveTextoTraducido(51849)
        Dim Saludo As String = Util.DevuelveTextoTraducido(51886)
        ' The length check skips the Contains test for an empty name; a match clears the subject
        ' and changes the greeting.
        If lblPrograma.Text.Length > 0 Then
            If lblPrograma.Text.Contains(Util.DevuelveTextoTraducido(52336)) Then
                Asunto = ""
                Saludo = Util.DevuelveTextoTraducido(51887)
            End If
        End If

        ' Always the txtReg boxes, whatever frRegistro2015 shows.
        Dim Licencias As String = String.Concat(txtReg1.Text, ", ", txtReg2.Text, ", ", txtReg3.Text, ", ", txtReg4.Text, ", ", txtReg5.Text)

        Dim correo As New EnvioEmail.EnviarCorreo(Conexion, Util)
        correo.EnviarMensajeRegistroLicencia(EmailEnvioPDF, lblPrograma.Text, NombreContacto, Saludo, Asunto, Licencias)

        Dim Mensaje As String = Util.DevuelveTextoTraducido(52449) & " " & lblPrograma.Text & ", " & Licencias
        ' The send is logged under key 48413 with the program and codes; Permisos.codigo must
        ' convert to Long.
        correo.GuardarHistoricoEnvios(idCliente, Util.DevuelveTextoTraducido(48413), EmailEnvioPDF, Mensaje, CLng(Permisos.codigo))
    End Sub

End Class
