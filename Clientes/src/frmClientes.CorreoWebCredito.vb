' Event handlers for part of the customer form: deleting observation and email-history rows from
' their grids, showing send errors, listing the customers tied to a selected employee, composing
' and sending an email, opening the customer's web and social links, and the credit and due-date
' fields. Several handlers share one layout pattern: they widen frMasDatos to Panel3, hide Panel1,
' and show exactly one of frEnviarEmail and frListaClientes. Database work goes through bd1, and
' grids are refreshed by re-querying after each delete. Changes to the credit options and due
' dates call ModoCambios only while EnModoEdicion is set.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports ClaseOtrasSedes
Imports ConexionBD.conexion
Imports ConexionBD.sqlHelper
Imports Comprobaciones.Comprobaciones.ComprobacionesBD
Imports Utilidades
Imports Utilidades.Utilidades
Imports Utilidades.UtilidadesFormulario

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private Sub gridObservaciones_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridObservaciones.CellClick
        ' Only data rows (index 0 on) are handled; the header (-1) falls through.
        If e.RowIndex >= 0 Then
            ' The observation key is read from column 0 of the current row. DefaultButton2 makes
            ' No the default answer, so pressing Enter does not delete. The grid is reloaded only
            ' after a confirmed delete.
            If e.ColumnIndex = gridObservaciones.Columns("colBorrarObser").Index Then
                'si clickamos sobre el icono de borrar observación en linea
                Dim resp = MsgBox("Seguro que deseas eliminar esta observación del sistema?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Borrar Observación")
                If resp = vbYes Then
                    bd1.Delete_BD_Local("tbClientesObservaciones", "codigo=" & gridObservaciones.CurrentRow.Cells(0).Value)
                    MostrarGridObservaciones()
                End If
            End If
        End If
    End Sub

    Private Sub gridHistEnvios_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridHistEnvios.CellClick
        If e.RowIndex >= 0 Then
            ' Unlike observations, a history row is deleted with no confirmation, and its key
            ' comes from column 1 rather than column 0.
            If e.ColumnIndex = gridHistEnvios.Columns("colBorrarEnvioEmail").Index Then
                'borrar envío en linea
                bd1.Delete_BD_Local("tbHistoricoEnvios", "codigo=" & gridHistEnvios.CurrentRow.Cells(1).Value)
                MostrarGridHistEnvios()
            ElseIf e.ColumnIndex = gridHistEnvios.Columns("colErrorEnvio").Index Then
                'mostrar mensaje de error en el envio de correo
                Dim Posicion As New Point(282, 130)
                Dim anchobordes = Me.Width - ClientSize.Width
                Dim alturabarratitulo = (Me.Height - ClientSize.Height)
                Posicion.X = (Me.Left + anchobordes + gridHistEnvios.Left + gridHistEnvios.Columns(0).Width + gridHistEnvios.Columns(1).Width + gridHistEnvios.Columns(2).Width + gridHistEnvios.Columns(3).Width + gridHistEnvios.Columns(4).Width)
                Posicion.Y = (Me.Top + alturabarratitulo + Panel2.Top + Panel3.Top + frTab.Top + frHistEnvios.Top + gridHistEnvios.Top + ((gridHistEnvios.CurrentCell.RowIndex + 1) * gridHistEnvios.CurrentCell.Size.Height))
                Posicion.Y = Posicion.Y - 5
                ' Column 9 holds the stored send-error value, which DevuelveDescripcionError_Email
                ' turns into text. A DBNull there means no detailed error was recorded, so a fixed
                ' message is shown instead.
                If IsDBNull(gridHistEnvios.Rows(e.RowIndex).Cells(9).Value) = False Then
                    Dim tit As String = DevuelveDescripcionError_Email(gridHistEnvios.Rows(e.RowIndex).Cells(9).Value)
                    Dim resp = MsgBox(tit, MsgBoxStyle.Exclamation, "Error al enviar email")
                Else
                    MsgBox("No se ha podido enviar ningún correo a esta dirección.", MsgBoxStyle.Exclamation, "Error al enviar email")
                End If

            End If
        End If
    End Sub

    Private Sub picClientesEmpleado_Click(sender As Object, e As EventArgs) Handles picClientesEmpleado.Click
        ' With no employee selected, the user is told to pick one and focus returns to the combo.
        ' Nothing is queried.
        If cbEmpleados.SelectedValue = Nothing Then
            Dim resp = MsgBox("Seleccione un empleado para ver su cartera de clientes asociada.", MsgBoxStyle.Exclamation, "Seleccionar empleado")
            cbEmpleados.Focus()
        Else
            lblnomEmp.Text = cbEmpleados.Text
            frMasDatos.Width = Panel3.Width
            Panel1.Visible = False
            frEnviarEmail.Visible = False
            frListaClientes.Visible = True
            MostrarGridClientes() ' de los clientes asociados a ese empleado
        End If
    End Sub
    Private Sub MostrarGridClientes()
        ' The nested concat calls build "Empresa (Localidad)"; for example, Talleres and Lugo give
        ' "Talleres (Lugo)". Rows are filtered by the employee code in cbEmpleados.SelectedValue.
        Dim Sql = "select cod,concat(Empresa,concat(' (',concat(Localidad,')'))) as Datos from tbClientes where cod_ComercialAsoc=" & cbEmpleados.SelectedValue
        Dim Dt = bd1.ConsultaBD_DataTable(Sql)
        gridClientes.DataSource = Dt
    End Sub
#Region "Abrir pagina web"
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        ' Any text longer than one character is passed to Process.Start, which opens it with the
        ' system's default handler. There is no http check here, unlike AbrirWebCliente.
        If txtWeb.Text.Length > 1 Then
            Process.Start(txtWeb.Text)
        End If
    End Sub
#End Region
#Region "ENVIAR CORREO electronico"
    ''' <summary>
    ''' Four controls share this handler. Only Button13 uses the second address box, and it leaves
    ''' frBotonera as it is. The other three use txtEmail, hide frBotonera, and update the button
    ''' help.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles btnEnviarEmail.Click, Button13.Click, picEnviarCorreo1.Click, picEnviarCorreo2.Click
        Dim Destino As String = txtEmail.Text
        Dim DestinoTxtBox = txtEmail
        If sender.Name = "Button13" Then
            Destino = txtEmail2.Text
            DestinoTxtBox = txtEmail2
        Else
            frBotonera.Visible = False
            MostrarAyudasBotones(cmdMasDatos, 24960)
        End If
        ' An address of at least four characters opens the compose panel with subject and body
        ' cleared. Otherwise focus goes back to whichever address box was used, so the user can
        ' fill it in.
        If Destino.Length > 3 Then
            txtDirEnvio.Text = Destino
            txtAsunto.Text = ""
            txtMensajeCorreo.Text = ""
            frMasDatos.Width = Panel3.Width
            Panel1.Visible = False
            frEnviarEmail.Visible = True
            frListaClientes.Visible = False
            txtAsunto.Focus()
        Else
            Dim resp = MsgBox("El cliente no tiene ninguna dirección de correo guardada." & Chr(13) &
                              "Para poder enviar correos a este cliente debes guardar su dirección" & Chr(13) &
                              "de correo electrónico en esta pantalla.", MsgBoxStyle.Exclamation, "Error al enviar correo")
            DestinoTxtBox.Focus()
        End If
    End Sub
    Private Sub cmdCancelarEmail_Click(sender As Object, e As EventArgs) Handles cmdCancelarEmail.Click
        frEnviarEmail.Visible = False
    End Sub
    Private Sub cmdEnviarEmail_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmail.Click
        Dim Continuar As Boolean = False
        If txtDirEnvio.Text Like "*@*.*" Then
            If txtAsunto.Text.Length > 3 Then
                If txtMensajeCorreo.Text.Length > 3 Then
                    Continuar = True
                Else
                    Dim resp = MsgBox("Por favor, escribe el mensaje de correo antes de continuar.", MsgBoxStyle.Exclamation, "Texto mensaje vacío")
                    txtMensajeCorreo.Focus()
                End If
            Else
                Dim resp = MsgBox("Por favor, escribe el asunto del correo antes de continuar.", MsgBoxStyle.Exclamation, "Asunto correo")
                txtAsunto.Focus()
            End If
        Else
            Dim resp = MsgBox("La dirección de correo a la que se quiere enviar es errónea." & Chr(13) &
                              "Por favor, revisa la dirección de correo antes de continuar.", MsgBoxStyle.Exclamation, "Corríge dirección de email")
            txtDirEnvio.Focus()
        End If

        If Continuar Then
            Dim Posicion As New Point(-3000, -3000)
            ' The wait indicator is placed over Panel6 in screen coordinates. The form's top or
            ' left is offset by the frame sizes, the outer size minus the client size. For
            ' example, Top 100, Panel6.Top 50, a 30-pixel vertical frame and a 16-pixel horizontal
            ' frame give Y = 196.
            Posicion.Y = Me.Top + Panel6.Top + ((Me.Height - ClientSize.Height)) + ((Me.Width - ClientSize.Width))
            Posicion.X = Me.Left + Me.ClientRectangle.Left + Panel6.Left + ((Me.Width - ClientSize.Width))

            ' si existe la dll nueva para enviar correos le pasaremos los parametros extra
            If comprobarDLL_EnvioWindows(bd1) Then
                Dim enviCor As New ServicioCorreos.EnviarCorreo(bd1, frm_Principal1)

                enviCor.posicionEspera = Posicion
                enviCor.tamEspera = Panel6.Size
                enviCor.EnviarMensajeSimple(txtDirEnvio.Text, txtAsunto.Text, txtMensajeCorreo.Text, Principal.nombre)
                enviCor.GuardarHistoricoEnvios(codigo, tablaMaestra, txtDirEnvio.Text, "Asunto: " & txtAsunto.Text, Principal.codigo)
                frEnviarEmail.Visible = False
            Else
                Dim enviCor As New EnvioEmail.EnviarCorreo(bd1, frm_Principal1)
                enviCor.posicionEspera = Posicion
                enviCor.tamEspera = Panel6.Size
                enviCor.EnviarMensajeSimple(txtDirEnvio.Text, txtAsunto.Text, txtMensajeCorreo.Text, Principal.nombre)
                enviCor.GuardarHistoricoEnvios(codigo, tablaMaestra, txtDirEnvio.Text, "Asunto: " & txtAsunto.Text, Principal.codigo)
                frEnviarEmail.Visible = False
            End If
        End If
    End Sub

    Private Sub txtMensajeCorreo_TextChanged(sender As Object, e As EventArgs) Handles txtMensajeCorreo.TextChanged
        ' The label shows 1000 minus the current length, so a 250-character message shows 750.
        lblCaracteres.Text = 1000 - txtMensajeCorreo.Text.Length
    End Sub
#End Region
#Region "WEBCAM - Dirigir a redes sociales"
    Private Sub picFacebook_Click(sender As Object, e As EventArgs) Handles picFacebook.Click
        ' A social box with more than six characters is opened as the customer's own link.
        ' Otherwise the matching default address from Principal is used.
        If txtFacebook.Text.Length > 6 Then
            AbrirWebCliente(txtFacebook.Text)
        Else
            AbrirWebCliente(Principal.webFacebook)
        End If
    End Sub
    Private Sub picTwitter_Click(sender As Object, e As EventArgs) Handles picTwitter.Click
        If txtTwitter.Text.Length > 6 Then
            AbrirWebCliente(txtTwitter.Text)
        Else
            AbrirWebCliente(Principal.webTwitter)
        End If
    End Sub
    Private Sub AbrirWebCliente(UrlCli As String)
        If UrlCli.Length > 5 Then
            If LCase(UrlCli).Substring(0, 4) <> "http" Then
                MsgBox("La dirección de tienda virtual debe comenzar por 'http://'", MsgBoxStyle.Exclamation)
            Else
                Process.Start(UrlCli)
            End If
        End If
    End Sub
    Private Sub picYoutube_Click(sender As Object, e As EventArgs) Handles picYoutube.Click
        If txtYoutube.Text.Length > 6 Then
            AbrirWebCliente(txtYoutube.Text)
        Else
            AbrirWebCliente(Principal.WebYoutube)
        End If
    End Sub
#End Region
#Region "VENCIMIENTOS CON CREDITO"
    Private Sub optCredito_CheckedChanged(sender As Object, e As EventArgs) Handles optCredito.CheckedChanged
        ' Ticking credit marks the bank and account fields as required, shows the due-date frame,
        ' moves focus to the first due date and highlights GroupBox1 in yellow. Unticking reverses
        ' all of this.
        lblObligatorioBanco.Visible = optCredito.Checked
        lblObligatorioCuenta.Visible = optCredito.Checked
        frVencimientos.Visible = optCredito.Checked
        If optCredito.Checked Then
            txtVenc1.Focus()
            'Mostrar info de vencimientos
            GroupBox1.BackColor = System.Drawing.Color.Yellow
        Else
            GroupBox1.BackColor = System.Drawing.Color.Transparent
        End If
        If EnModoEdicion Then ModoCambios()
    End Sub
    Private Sub optDebito_CheckedChanged(sender As Object, e As EventArgs) Handles optDebito.CheckedChanged
        If EnModoEdicion Then ModoCambios()
    End Sub
    Private Sub txtVenc1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVenc3.KeyPress, txtVenc2.KeyPress, txtVenc1.KeyPress
        Dim com As New Comprobaciones.Comprobaciones
        ' The handler covers all three due-date boxes. Each typed character is replaced by
        ' whatever textoSoloNumeros returns for it.
        e.KeyChar = com.textoSoloNumeros(e.KeyChar)
    End Sub
    Private Sub gridLlamadas_Sorted(sender As Object, e As EventArgs) Handles gridLlamadas.Sorted
        ' This runs after every sort and rewrites each row's colour and label from its
        ' LlamadaNosotros flag. True gives frLlamamos' colour and "Nos Llama"; anything else gives
        ' frLlamaCliente's colour and "Llamada Cliente".
        For Each fila As DataGridViewRow In gridLlamadas.Rows
            Dim Nombre = "Llamada Cliente"
            If fila.Cells("LlamadaNosotros").Value = True Then
                fila.DefaultCellStyle.BackColor = frLlamamos.BackColor
                Nombre = "Nos Llama"
            Else
                fila.DefaultCellStyle.BackColor = frLlamaCliente.BackColor
                Nombre = "Llamada Cliente"
            End If
            fila.Cells("Columna_LlamadaA").Value = Nombre
        Next
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The pending label and box follow MostrarPendiente, and the payments frame follows
        ' MostrarPagos. The delivery-note frame is always hidden. frRegistros is only ever shown
        ' here, never hidden.
        If MostrarPendiente Then
            lblInfoPendiente.Visible = True
            txtPendiente.Visible = True
        Else
            lblInfoPendiente.Visible = False
            txtPendiente.Visible = False
        End If
        frPagos.Visible = MostrarPagos
        frRegistroAlbaranes.Visible = False
        If MostrarRegistros Then frRegistros.Visible = True
    End Sub
    Private Sub txtVenc2_TextChanged(sender As Object, e As EventArgs) Handles txtVenc2.TextChanged
        'condiciones para que se escriba siempre desde vto 1 ->2 ->3
        If txtVenc2.Text.Length > 0 And txtVenc1.Text.Length = 0 Then
            txtVenc2.Text = ""
            Dim resp = MsgBox("Para poder escribir un dato en el vencimiento 2, primero debes rellenar el 1", MsgBoxStyle.Exclamation, "Vencimientos con crédito")
            txtVenc1.Focus()
            Exit Sub
        End If
        If EnModoEdicion Then ModoCambios()
    End Sub
#End Region

End Class
