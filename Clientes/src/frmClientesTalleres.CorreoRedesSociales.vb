' Handles the client form's observation and email-history grids, composing and sending an email to
' the client, opening the client's web and social profile addresses, and reacting to
' payment-option and due-date edits. PreparaEnviarEmail must run first: it fills txtDirEnvio and
' shows frEnviarEmail, and EnviarEmail then validates and sends from that frame. Deletions go
' through the shared bd connection and then reload the affected grid. Edits to payment and
' due-date fields call ModoCambios only while cambiosEnDatosComunicaciones is set.
Imports Generales
Imports System.Drawing.Printing
Imports System.Math
Imports ConexionBD.EnviarStrBD
Imports Utilidades
Imports Comprobaciones
Imports PermisosEmpleado.ComprobarPermisosEmp
Imports ServicioCorreos

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private Sub gridObservaciones_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridObservaciones.CellClick
        Dim clickRow As Integer
        Dim clickCol As Integer
        clickCol = e.ColumnIndex
        clickRow = e.RowIndex
        ' Row index -1 is the header row, so header clicks do nothing.
        If clickRow > -1 Then
            If clickCol = gridObservaciones.Columns(NOMBRE_COLUMNA_BORRAR).Index Then ' Es la columna de borrar
                Dim respuesta As MsgBoxResult
                respuesta = MsgBox("¿Desea Borrar la Observación?", MsgBoxStyle.YesNo, NOMBRE_EMPRESA)
                If respuesta = MsgBoxResult.Yes Then
                    Dim resp As Integer
                    ' Deletes the observation whose codigo matches the current row, then reloads
                    ' the grid so the removed entry disappears.
                    resp = bd.Delete_BD_Local("observacionesclientes", "codigo = " & gridObservaciones.CurrentRow.Cells("codigo").Value)
                    CargaObservacionesCliente()
                End If
            End If
        End If
    End Sub

    Private Sub gridHistEnvios_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridHistEnvios.CellClick
        Dim clickRow As Integer
        Dim clickCol As Integer
        clickCol = e.ColumnIndex
        clickRow = e.RowIndex
        ' Unlike observations, history entries are deleted with no confirmation; the comunicacion
        ' column instead shows the stored communication text.
        If clickRow > -1 Then
            If clickCol = gridHistEnvios.Columns(NOMBRE_COLUMNA_BORRAR).Index Then ' Es la columna de borrar
                ' The history table is keyed by numerocorreo, which is matched against the row's
                ' codigo cell.
                bd.Delete_BD_Local("historicoemails", "numerocorreo = " & gridHistEnvios.CurrentRow.Cells("codigo").Value)
                CargaHistoricoCliente()
            ElseIf clickCol = gridHistEnvios.Columns("comunicacion").Index Then
                Dim posForm As Point = New Point(0, 0)
                ' The window border width minus the client width is scaled by 1/1.3, e.g. 816 −
                ' 800 = 16, 16 / 1.3 ≈ 12.3, which becomes 12 when converted to Integer.
                Dim tamF As Integer = (Me.Width - Me.ClientSize.Width) / 1.3
                Dim tamHorz As Integer = Me.Height - Me.ClientSize.Height
                ' X lands at the left edge of the seventh column: form left plus the border share
                ' plus the widths of columns 0 to 5.
                posForm.X = Me.Left + tamF + gridHistEnvios.Left + gridHistEnvios.Columns(0).Width + gridHistEnvios.Columns(1).Width + gridHistEnvios.Columns(2).Width + gridHistEnvios.Columns(3).Width + gridHistEnvios.Columns(4).Width + gridHistEnvios.Columns(5).Width
                ' Y adds the title-bar height, the offsets of each nested container and (row index
                ' + 7) row heights, then subtracts 70.
                posForm.Y = Me.Top + tamHorz + Panel2.Top + Panel3.Top + frTab.Top + frHistEnvios.Top + gridHistEnvios.Top + ((gridHistEnvios.CurrentCell.RowIndex + 7) * gridHistEnvios.CurrentCell.Size.Height)
                posForm.Y = posForm.Y - 70

                ' A null cell is checked first because CLng cannot convert DBNull.
                If IsDBNull(gridHistEnvios.Rows(e.RowIndex).Cells("comunicacion").Value) = False Then
                    Dim textoComunicacion As String = RecuperaComunicacion(CLng(gridHistEnvios.Rows(e.RowIndex).Cells("comunicacion").Value))
                    MsgBox(textoComunicacion, MsgBoxStyle.OkOnly, NOMBRE_EMPRESA)
                Else
                    MsgBox("Datos NO recuperados", MsgBoxStyle.OkOnly, NOMBRE_EMPRESA)
                End If
            End If
        End If
    End Sub

    Private Sub CargaClientesEmple(sender As Object, e As EventArgs) Handles picClientesEmpleado.Click

        ' A SelectedValue of 0 means no employee is chosen.
        If cbEmpleados.SelectedValue <> 0 Then
            lblnomEmp.Text = cbEmpleados.Text
            ' Widens frMasDatos and hides the other frames, so only the per-employee client list
            ' is shown.
            frMasDatos.Width = Panel3.Width
            Panel1.Visible = False
            frEnviarEmail.Visible = False
            frListaClientes.Visible = False
            CargaClientesPorEmple()
        Else
            Dim respuesta As MsgBoxResult
            respuesta = MsgBox("No ha seleccionado ningún Empleado", MsgBoxStyle.OkOnly, NOMBRE_EMPRESA)
            cbEmpleados.Focus()
        End If

    End Sub

    Private Sub CargaClientesPorEmple()
        Dim ClientesEmple As String
        ' The employee id is appended directly to QUERY_CLIENTES_EMPLE, so that constant must end
        ' where the id value belongs.
        ClientesEmple = QUERY_CLIENTES_EMPLE & cbEmpleados.SelectedValue
        Dim Misdatos As DataTable = bd.ConsultaBD_DataTable(ClientesEmple)
        gridClientes.DataSource = Misdatos
    End Sub

    Private Sub MuestraWeb(sender As Object, e As EventArgs) Handles PictureBox5.Click
        Dim direccionWeb As String
        ' Only text longer than N_MINIMO_CARACT_WEB is passed to Process.Start, which hands it to
        ' the shell to open.
        If txtWeb.Text.Length > N_MINIMO_CARACT_WEB Then
            direccionWeb = txtWeb.Text
            Dim p1 As System.Diagnostics.Process = System.Diagnostics.Process.Start(direccionWeb)
        End If
    End Sub

    ''' <summary>
    ''' Four controls share this handler. btnEnviarEmail reads txtEmail2, and every other sender
    ''' reads txtEmail, also setting the messaging frame's visibility and switching tabs through
    ''' BotoneraPestanas.
    ''' </summary>
    Private Sub PreparaEnviarEmail(sender As Object, e As EventArgs) Handles Button13.Click, btnEnviarEmail.Click, picEnviarCorreo2.Click, picEnviarCorreo1.Click
        Dim email As String
        Dim obj As TextBox
        email = txtEmail.Text
        obj = txtEmail
        ' Sender is typed Object, so Name is resolved late, at run time.
        If sender.Name = "btnEnviarEmail" Then
            email = txtEmail2.Text
            obj = txtEmail2
        Else
            frBotonera.Visible = SERVICIO_MENSAJERIA
            BotoneraPestanas(cmdMasDatos, Nothing)
        End If
        ' With an empty address, the warning returns focus to whichever box supplied it, through
        ' obj.
        If email.Length <> 0 Then
            txtDirEnvio.Text = email
            txtAsunto.Text = ""
            txtMensajeCorreo.Text = ""

            frMasDatos.Width = Panel3.Width
            Panel1.Visible = False
            frEnviarEmail.Visible = True
            frListaClientes.Visible = False
            GroupBox6.Visible = False
            txtAsunto.Focus()
        Else
            MsgBox("No hay correo válido, Revise el correo", MsgBoxStyle.OkOnly, "Clientes de Talleres")
            obj.Focus()
        End If

    End Sub

    Private Sub CancelarEnviarEmail(sender As Object, e As EventArgs) Handles cmdCancelarEmail.Click
        frEnviarEmail.Visible = False
    End Sub

    Private Sub EnviarEmail(sender As Object, e As EventArgs) Handles cmdEnviarEmail.Click, Label83.Click
        ' Enviar Email AL Cliente
        Dim OK As Boolean = False
        ' Validation runs in order (address, subject, message), and only when all three pass does
        ' OK become True.
        If ComprobacionCorreosExisten(txtDirEnvio.Text) Then
            If txtAsunto.Text.Length > 0 Then
                If txtMensajeCorreo.Text.Length > 0 Then
                    OK = True
                Else
                    Dim respuesta As MsgBoxResult
                    respuesta = MsgBox("No hay mensaje definido, Rellene el Mensaje", MsgBoxStyle.OkOnly, "Clientes de Talleres")
                    txtMensajeCorreo.Focus()
                End If
            Else
                MsgBox("No hay Asunto definido, Rellene el Asunto", MsgBoxStyle.OkOnly, "Clientes de Talleres")
                txtAsunto.Focus()
            End If
        Else
            Dim respuesta As MsgBoxResult
            respuesta = MsgBox("No hay correo válido, Revise el correo", MsgBoxStyle.OkOnly, "Clientes de Talleres")
            txtDirEnvio.Focus()
        End If
        If OK Then
            Dim tamF As Integer = (Me.Width - Me.ClientSize.Width) / 1.3
            Dim tamHorz As Integer = Me.Height - Me.ClientSize.Height
            Dim posWaiting As Point = New Point(0, 0)
            ' The waiting indicator is placed over Panel6 in screen coordinates, using the same
            ' border estimate as the history grid.
            posWaiting.Y = Me.Top + Panel6.Top + tamF + tamHorz
            posWaiting.X = Me.Left + Me.ClientRectangle.Left + Panel6.Left + tamF

            ' Two sending classes with the same members are used, chosen by
            ' comprobarEjecutandoDesdeModulos. Each sends the message and then records it in the
            ' history under the client's codigo, with a "COM O HCO" label, the address, the
            ' subject prefixed with "Asunto: " and the company code.
            If clasepublica.comprobarEjecutandoDesdeModulos(bd) Then
                Dim enviarCorreo As New ServicioCorreos.EnviarCorreo(bd, PrestaConfig)
                enviarCorreo.posicionEspera = posWaiting
                enviarCorreo.tamEspera = Panel6.Size
                enviarCorreo.EnviarMensajeSimple(txtDirEnvio.Text, txtAsunto.Text, txtMensajeCorreo.Text, MiEmpresa.nombre)
                enviarCorreo.GuardarHistoricoEnvios(codigo, "COM O HCO", txtDirEnvio.Text, "Asunto: " & txtAsunto.Text, MiEmpresa.codigo)
                frEnviarEmail.Visible = False
            Else
                Dim enviarCorreo As New EnvioEmail.EnviarCorreo(bd, PrestaConfig)
                enviarCorreo.posicionEspera = posWaiting
                enviarCorreo.tamEspera = Panel6.Size
                enviarCorreo.EnviarMensajeSimple(txtDirEnvio.Text, txtAsunto.Text, txtMensajeCorreo.Text, MiEmpresa.nombre)
                enviarCorreo.GuardarHistoricoEnvios(codigo, "COM O HCO", txtDirEnvio.Text, "Asunto: " & txtAsunto.Text, MiEmpresa.codigo)
                frEnviarEmail.Visible = False
            End If

        End If

    End Sub

    Private Sub lblCaracteres_Text(sender As Object, e As EventArgs) Handles txtMensajeCorreo.TextChanged
        ' Shows the characters left; the number goes negative once the message passes
        ' N_MAXIMO_CARACT_EMAIL, and the Integer is turned into text implicitly.
        lblCaracteres.Text = N_MAXIMO_CARACT_EMAIL - txtMensajeCorreo.Text.Length
    End Sub

    Private Sub AbreFacebook(sender As Object, e As EventArgs) Handles picFacebook.Click
        ' Text at or below the minimum length falls back to the default profile constant.
        If txtFacebook.Text.Length > N_MINIMO_CARACT_FACEBOOK Then
            Face_Twit_utub_Google(txtFacebook.Text)
        Else
            Face_Twit_utub_Google(NOMBRE_PERFIL_FACEBOOK)
        End If
    End Sub

    Private Sub AbreTwitter(sender As Object, e As EventArgs)
        If txtTwitter.Text.Length > N_MINIMO_CARACT_TWITTER Then
            Face_Twit_utub_Google(txtTwitter.Text)
        Else
            Face_Twit_utub_Google(NOMBRE_PERFIL_TWITTER)
        End If
    End Sub

    Private Sub Face_Twit_utub_Google(ByVal strWeb As String)
        ' Only strings longer than NO_EXISTE are considered. The first four characters,
        ' lowercased, must equal ES_PERFIL_FACEBOOK for the address to be launched; otherwise a
        ' critical message is shown.
        If strWeb.Length > NO_EXISTE Then
            Dim palabra As String
            palabra = LCase(strWeb).Substring(0, 4)
            If palabra <> ES_PERFIL_FACEBOOK Then
                MsgBox("No existe dirección Web", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                System.Diagnostics.Process.Start(strWeb)
            End If

        End If
    End Sub

    Private Sub AbreY_utbe(sender As Object, e As EventArgs)
        If txtYoutube.Text.Length > N_MINIMO_CARACT_YOUTUBE Then
            Face_Twit_utub_Google(txtYoutube.Text)
        Else
            Face_Twit_utub_Google(NOMBRE_PERFIL_YOUTUBE)
        End If
    End Sub

    Private Sub optCredito_CheckedChanged(sender As Object, e As EventArgs) Handles optCredito.CheckedChanged
        ' Credit payment shows the mandatory bank and account markers and the due-dates frame,
        ' focuses the first due date and highlights GroupBox1 in yellow; unchecking reverses all
        ' of this.
        lblObligatorioBanco.Visible = optCredito.Checked
        lblObligatorioCuenta.Visible = optCredito.Checked
        frVencimientos.Visible = optCredito.Checked
        If optCredito.Checked Then
            txtVenc1.Focus()
            GroupBox1.BackColor = Color.Yellow
        Else
            GroupBox1.BackColor = Color.Transparent
        End If
        ' ModoCambios runs only while the cambiosEnDatosComunicaciones flag is set.
        If cambiosEnDatosComunicaciones Then ModoCambios()
    End Sub

    Private Sub optDebito_CheckedChanged(sender As Object, e As EventArgs) Handles optDebito.CheckedChanged
        If cambiosEnDatosComunicaciones Then ModoCambios()
    End Sub

    Private Sub ValidaTextoNumerico(sender As Object, e As KeyPressEventArgs) Handles txtVenc1.KeyPress, txtVenc2.KeyPress, txtVenc3.KeyPress

        ' Each key typed in the three due-date boxes is replaced by whatever textoSoloNumeros
        ' returns for it.
        Dim comprueba As New Comprobaciones.Comprobaciones
        e.KeyChar = comprueba.textoSoloNumeros(e.KeyChar)

    End Sub

    Private Sub colorgridLlamadasNoCumplimentadas(sender As Object, e As EventArgs) Handles gridLlamadas.Sorted

        ' Runs after every sort. Rows whose SalienteNo is True take frLlamamos' colour, the rest
        ' take frLlamaCliente's, and columnaLlamadas is filled for each row.
        For Each row As DataGridViewRow In gridLlamadas.Rows

            Dim llamamos As String = "Llamada"

            If row.Cells("SalienteNo").Value = True Then
                row.DefaultCellStyle.BackColor = frLlamamos.BackColor
                llamamos = "Llamada"
            Else
                row.DefaultCellStyle.BackColor = frLlamaCliente.BackColor
                llamamos = "Llamada"
            End If
            row.Cells("columnaLlamadas").Value = llamamos

        Next
    End Sub

    Private Sub ActivaRegistrosAlbaranes(sender As Object, e As EventArgs) Handles Button7.Click
        ' Hides the pending-amount fields and the payment and albaran frames. frRegistros appears
        ' only when Btn_RegistroAlbaranes is True.
        lblInfoPendiente.Visible = False
        txtPendiente.Visible = False

        frPagos.Visible = False
        frRegistroAlbaranes.Visible = False
        If Btn_RegistroAlbaranes = True Then frRegistros.Visible = True
    End Sub

    Private Sub EstadosObserVacios(sender As Object, e As EventArgs) Handles txtVenc2.TextChanged
        ' Due date 2 requires due date 1.
        If txtVenc2.Text.Length > NO_EXISTE And txtVenc1.Text.Length = 0 Then
            ' Clearing the box raises TextChanged again. On that pass the length is 0, so the call
            ' takes the Else branch and may call ModoCambios.
            txtVenc2.Text = ""
            MsgBox("El Vencimiento 2, De Rellenarse debe tener el Vencimiento 1 Definido", MsgBoxStyle.OkOnly, "Vencimiento 2")
            txtVenc1.Focus()
        Else
            If cambiosEnDatosComunicaciones Then ModoCambios()

        End If
    End Sub

End Class
