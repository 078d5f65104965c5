''' <summary>
''' Collects a recipient address, subject and body for one client, checks that none is empty, sends
''' the message and records it in the send history. The constructor stores the shared connection,
''' utilities and logged-in employee, builds the controls, applies colouring and fills in the
''' fields. The send button then picks one of two mailer classes by a setting and calls send, then
''' the history save. The form closes only after a send.
''' </summary>
Public Class frmEnviarEmail
    Private bd As ConexionBD.ConexionBD
    Private ut As Utilidades.Utilidades1
    Private empleadoAcceso As PermisosEmpleado.PermisosEmpleado
    Private codigoCliente As Long

    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, ByVal codCliente As Long, ByVal email As String, Optional ByVal Asunto As String = "", Optional ByVal texto As String = "")

        Me.bd = _bd
        Me.ut = _ut
        Me.empleadoAcceso = _empleadoAcceso

        InitializeComponent()

        ' Runs after InitializeComponent, so the form's controls already exist when the form is
        ' passed in.
        Dim cambioColor = New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        cambioColor.ColorearFormulario(Me)

        Me.codigoCliente = codCliente

        txtDirEnvio.Text = email
        txtAsunto.Text = Asunto
        txtMensajeCorreo.Text = texto

    End Sub

    Private Sub cmdCancelarEmail_Click(sender As Object, e As EventArgs) Handles cmdCancelarEmail.Click
        Close()
    End Sub

    Private Sub cmdEnviarEmail_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmail.Click
        Dim enviar As Boolean = False

        ' Checks address, then subject, then body. Only the first empty field is reported and
        ' focused, and enviar stays False so the form stays open. Text made only of spaces has a
        ' length above zero and passes.
        If txtDirEnvio.Text.Length > 0 Then
            If txtAsunto.Text.Length > 0 Then
                If txtMensajeCorreo.Text.Length > 0 Then
                    enviar = True
                Else
                    Dim r = MsgBox("No puede realizar el envío si no escribe un texto en el cuerpo del mensaje.", MsgBoxStyle.OkOnly, "clientes")
                    txtMensajeCorreo.Focus()
                End If
            Else
                Dim r = MsgBox("No puede realizar el envío si no escribe un asunto a su mensaje.", MsgBoxStyle.OkOnly, "clientes")
                txtAsunto.Focus()
            End If
        Else
            Dim r = MsgBox("No tiene definida una dirección de envio.", MsgBoxStyle.OkOnly, "clientes")
            txtDirEnvio.Focus()
        End If

        If enviar Then
            'PROBAR DESDE SERVICIO
            If My.Settings.PruebasServicio Then
                Dim envioCorreo = New ServicioCorreos.EnviarCorreo(bd, ut)
                envioCorreo.EnviarMensajeSimple(txtDirEnvio.Text, txtAsunto.Text, txtMensajeCorreo.Text, empleadoAcceso.nombre)
                envioCorreo.GuardarHistoricoEnvios(codigoCliente, "Cliente", txtDirEnvio.Text, "Clientes-M0-" + txtAsunto.Text, CLng(empleadoAcceso.codigo))
            Else
                Dim envioCorreo = New EnvioEmail.EnviarCorreo(bd, ut)
                envioCorreo.EnviarMensajeSimple(txtDirEnvio.Text, txtAsunto.Text, txtMensajeCorreo.Text, empleadoAcceso.nombre)
                envioCorreo.GuardarHistoricoEnvios(codigoCliente, "Cliente", txtDirEnvio.Text, "Clientes-M0-" + txtAsunto.Text, CLng(empleadoAcceso.codigo))
            End If

            Close()
        End If
    End Sub

    ''' <summary>
    ''' Activated fires each time the form is activated again, so the body regains focus and,
    ''' through GotFocus, all its text is selected for typing over.
    ''' </summary>
    Private Sub frEnviarEmail_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtMensajeCorreo.Focus()
    End Sub

    Private Sub txtMensajeCorreo_GotFocus(sender As Object, e As EventArgs) Handles txtMensajeCorreo.GotFocus
        txtMensajeCorreo.SelectAll()
    End Sub

End Class
