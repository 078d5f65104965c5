' Edits the stored mail-sending settings: port, host, credential, password, sender address, CC and
' BCC. On load the text boxes are cleared and then filled from the first row that objConfiguracion
' returns, if there is one. Saving checks the four required fields, counts the rows in
' CONFIGURACION_EMAIL to choose between update and insert, reports the result and closes the form.
' The key handlers move focus through the fields: Enter goes forward, Up goes back and Down goes
' forward.
Imports Funcion
Public Class frmConfiguracionEmail
    Dim objFuncion As Funcion.Funcion = New Funcion.Funcion
    ''' <summary>
    ''' One instance, kept for the form's lifetime, is used both to read the settings on load and to
    ''' insert or update them on save.
    ''' </summary>
    Dim objConfiguracion As New SentConfiguracion.Configuracion


    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Grabar()
    End Sub
    ''' <summary>
    ''' The required fields are checked in a fixed order: credential, password, host, port. The
    ''' first empty one shows a message, takes focus and ends the save. Because of Trim, a field
    ''' holding only spaces counts as empty, but the untrimmed text is what gets saved. Sender
    ''' address, CC and BCC are optional and are not checked.
    ''' </summary>
    Private Sub Grabar()
        If txtCredencial.Text.Trim = "" Then
            mensaje("Debe cargar Credencial")
            txtCredencial.Focus()

            Exit Sub
        End If
        If txtCredencialPassw.Text.Trim = "" Then
            mensaje("Debe cargar la contraseña")
            txtCredencialPassw.Focus()

            Exit Sub
        End If
        If txtHost.Text.Trim = "" Then
            mensaje("Debe cargar Host")
            txtHost.Focus()

            Exit Sub
        End If
        If txtPuerto.Text.Trim = "" Then
            mensaje("Debe cargar Puerto")
            txtPuerto.Focus()

            Exit Sub
        End If

        Try

            ' Any existing row, even more than one, sends the values to
            ' ModificarConfiguracionMail. A count of 0 sends them to InsertarConfiguracionMail, so
            ' the first save creates the row and later saves update it.
            If objFuncion.ExecuteScalar("SELECT COUNT(*) FROM CONFIGURACION_EMAIL") > 0 Then

                If objConfiguracion.ModificarConfiguracionMail(txtPuerto.Text, txtHost.Text, txtCredencial.Text, txtCredencialPassw.Text, txtCorreoDeEnvio.Text, txtCC.Text, txtBCC.Text) Then
                    mensaje("Registro guardado")
                Else
                    mensaje("Registro no se ha guardado")
                End If
            Else
                If objConfiguracion.InsertarConfiguracionMail(txtPuerto.Text, txtHost.Text, txtCredencial.Text, txtCredencialPassw.Text, txtCorreoDeEnvio.Text, txtCC.Text, txtBCC.Text) Then
                    mensaje("Registro guardado")
                Else
                    mensaje("Registro no se ha guardado")
                End If
            End If


            ' The form closes after either message, including when the call returned False. Only
            ' an exception skips this line and leaves the form open with the entered values.
            Me.Close()
        Catch ex As Exception
            mensaje("Registro no se ha guardado")
        End Try


    End Sub

    ''' <summary>
    ''' Up from the port box goes to the sender-address box, and Down goes to the host box. Each
    ''' field's KeyDown handler follows the same pattern with its own neighbours.
    ''' </summary>
    Private Sub txtPuerto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPuerto.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                txtCorreoDeEnvio.Focus()
            Case Keys.Down
                txtHost.Focus()
        End Select
    End Sub

    Private Sub txtPuerto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPuerto.KeyPress

        ' Character code 13 is the carriage return that Enter produces, so Enter moves focus
        ' forward, the same way Down does.
        Select Case Asc(e.KeyChar)
            Case 13
                txtHost.Focus()

        End Select
        ' A null character (code 0) is marked as handled, so it is never inserted into the text.
        ' The same check is repeated in every KeyPress handler.
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If

    End Sub


    Private Sub txthost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHost.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                txtPuerto.Focus()
            Case Keys.Down
                txtCredencial.Focus()
        End Select
    End Sub

    Private Sub txtHost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHost.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                txtCredencial.Focus()

        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCredencial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCredencial.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                txtHost.Focus()
            Case Keys.Down
                txtCredencialPassw.Focus()
        End Select
    End Sub

    Private Sub txtCredencial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredencial.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                txtCredencialPassw.Focus()
        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCredencialPassw_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCredencialPassw.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                txtCredencial.Focus()
            Case Keys.Down
                txtCorreoDeEnvio.Focus()
        End Select
    End Sub

    Private Sub txtCredencialPassw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredencialPassw.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                txtCorreoDeEnvio.Focus()
        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCorreoDeEnvio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCorreoDeEnvio.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                txtCredencialPassw.Focus()
            Case Keys.Down
                txtCC.Focus()
        End Select
    End Sub

    Private Sub txtCorreoDeEnvio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorreoDeEnvio.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                txtCC.Focus()
        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCC.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                txtCorreoDeEnvio.Focus()
            Case Keys.Down
                txtBCC.Focus()
        End Select
    End Sub

    Private Sub txtCC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCC.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                txtBCC.Focus()
        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtbCc_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBCC.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                txtCC.Focus()
            Case Keys.Down
                ' Down from the last field wraps around to the port box, which closes the Down
                ' cycle.
                txtPuerto.Focus()
        End Select
    End Sub

    Private Sub txtBCC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBCC.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                ' Enter on the last field moves focus to the save button instead of to another
                ' field, so the next Enter can activate it.
                btnGrabar.Focus()

        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The form is disposed and a garbage collection is forced before Close. Any exception from
    ''' those steps is swallowed, so Close is still reached.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Try
            Me.Dispose()
            System.GC.Collect()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets all seven boxes to blank, so that if no stored row exists the form shows empty
    ''' fields.
    ''' </summary>
    Private Sub Limpiar()
        txtCredencial.Text = ""
        txtCredencialPassw.Text = ""
        txtHost.Text = ""
        txtPuerto.Text = ""
        txtBCC.Text = ""
        txtCC.Text = ""
        txtCorreoDeEnvio.Text = ""
    End Sub

    Private Sub frmConfiguracionEmail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Principal.AsignarEventos(Me)
        ' Clearing runs before loading so that fields stay blank when the query returns no rows.
        Limpiar()
        AsignarDataBindings()
    End Sub

    Private Sub AsignarDataBindings()
        ' Only the first row is used. An empty table leaves the cleared fields as they are.
        Dim tabla = objConfiguracion.DsRecuperarConfiguracionMail()
        If tabla.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim fila As DataRow = tabla.Rows(0)
        ' Each column is assigned to Text through an implicit conversion, so every column read
        ' here needs a non-null value. Converting DBNull to String raises an exception, and this
        ' method does not catch it.
        txtPuerto.Text = fila("PUERTO")
        txtCredencial.Text = fila("CREDENCIALMAIL")
        txtHost.Text = fila("HOST")
        txtCredencialPassw.Text = fila("CREDENCIALPASSW")
        txtCorreoDeEnvio.Text = fila("CorreoDeEnvio")
        txtCC.Text = fila("CC")
        txtBCC.Text = fila("BCC")

    End Sub


End Class
