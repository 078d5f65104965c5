' Supports the client form with bulk renewal notices by email, counting a client's calls, moving a
' client's cash-drawer record to another store, preparing a sale for printing, and opening related
' dialogs. Every query goes through the shared conectado connection, and the form's codigo field
' selects the current client, with 0 meaning none. Renewal sending reads today's unstamped rows,
' gets each client's type from ObtenerTipoCliente, lets descripcionCorreos pick the sender
' mailbox, sends the notice and then stamps the row. Two timers slide the statistics panel up or
' down 20 pixels per tick.
Imports System.ServiceModel
Imports System.Data.OleDb

Imports ConexionBD
Imports Utilidades
Imports ImpresionVentas.ImpresionVentas
Imports EnvioEmail.EnviarCorreo
Imports System.Threading


Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed through to AbreVentaTPV when a point-of-sale sale is opened.
    ''' </summary>
    Private usuarios As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' When True, recovering a client also raises its stored call count.
    ''' </summary>
    Private forzarActualizacion As Boolean
    Private conectado As ConexionBD.ConexionBD

    ''' <summary>
    ''' Prints nothing itself; it only copies the sale row into FacturaImprimir, and only when both
    ''' the sale and its client are found.
    ''' </summary>
    Public Sub ImprimirContratoConfi(ByVal conexionInformes As OleDbConnection, ByVal codigo As Long)
        Dim tipoFactImprimir As String = "LISTADO USADO"
        Dim sqlFactura As String = "SELECT * FROM ventas WHERE codigo= " & codigo
        Dim tbFactura As DataTableReader = conectado.ConsultaBD_DataTableReader(sqlFactura)

        If tbFactura.Read Then
            Dim sqlCliente As String = "SELECT * FROM clientes WHERE codigo=" & tbFactura("CodCliente")
            Dim tbCliente As DataTableReader = conectado.ConsultaBD_DataTableReader(sqlCliente)

            If tbCliente.Read Then
                ' The report connection is opened only if closed, so a caller's open connection is
                ' reused as it is.
                If conexionInformes.State = ConnectionState.Closed Then
                    conexionInformes.Open()
                End If
                Dim informesAccess As New ConexionBD.ConexionBD(conexionInformes, 55004064903, "EDUARDO")
                ' The table is dropped first because the SELECT INTO further down creates
                ' FacturaImprimir and fails if it already exists.
                informesAccess.GrabacionBD("DROP TABLE FacturaImprimir")

                Dim empresa As String = ""

                Dim sqlGrabarFactura As String = ""

                If IsDBNull(tbCliente("Empresa")) = False Then
                    ' A company name of four characters keeps the "LISTADO USADO" type, while one
                    ' of five or more switches it to "FRAY".
                    If tbCliente("Empresa").ToString.Length > 4 Then
                        empresa = "EMPRESA"
                        sqlGrabarFactura = "VALUES ('" & tbCliente("Empresa") & "'"
                        tipoFactImprimir = "FRAY"
                    End If
                End If

                sqlFactura = "SELECT * INTO FacturaImprimir FROM ventas WHERE codigo=" & codigo
                informesAccess.GrabacionBD(sqlFactura)
            End If
            tbCliente.Close()

        End If
        ' The sale reader is closed whether or not the sale was found; the client reader is closed
        ' only inside that branch.
        tbFactura.Close()
    End Sub
    Private Sub btnLimpiarBD_Click(sender As Object, e As EventArgs) Handles btnLimpiarBD.Click
        ' Launches the batch file from the program folder and returns without waiting for it.
        Dim emailer As Process = Process.Start(Application.StartupPath & "\LimpiarBases.bat")
    End Sub

    ''' <summary>
    ''' The same handler serves both the picture box and Button14.
    ''' </summary>
    Private Sub PictureBox1_Click_1(sender As Object, e As EventArgs) Handles PictureBox1.Click, Button14.Click
        ' CInt raises OverflowException if codigo is outside the Int32 range.
        Dim factEnvioSMS As New EnvioMensajes.frmMensaje(conectado, utilidad, CInt(codigo), "")

        factEnvioSMS.ShowDialog()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        txtWhatsapp.Text = txtMovil.Text
    End Sub

    Private Sub btnEnviarRenovaciones_Click(sender As Object, e As EventArgs) Handles btnEnviarRenovaciones.Click

        ' Only a Yes answer sends anything.
        If MsgBox("Se van a enviar las renovaciones a las personas que cumplan 16 dias!", MsgBoxStyle.YesNo) = vbYes Then
            btnEnviarRenovaciones.BackColor = Color.Yellow
            Dim buclear As Boolean = True

            ' Only renewals dated today and not yet stamped are read, at most 50 per press, so a
            ' larger batch needs more presses.
            Dim sqlRenovaciones As String = "Select TOP(50) * from renovaciones where CONVERT(DATE,'" & DateTime.Now.ToString(FORMATO_FECHA) & "')= fechaRenovacion AND renovado IS NULL"
            Dim tbRenovaciones As DataTableReader = conectado.ConsultaBD_DataTableReader(sqlRenovaciones)
            Dim emailSoft, tipoCliente, nombreContacto As String
            Dim codCliente As Long
            Dim codRenove As Long
            While tbRenovaciones.Read
                codRenove = tbRenovaciones.Item("CodigoRenove")
                ' A null contact or email becomes "", and a null client code becomes 0.
                nombreContacto = IIf(IsDBNull(tbRenovaciones("Contacto")), "", tbRenovaciones("Contacto"))
                emailSoft = IIf(IsDBNull(tbRenovaciones("EmailSoft")), "", tbRenovaciones("EmailSoft"))
                codCliente = IIf(IsDBNull(tbRenovaciones("codCliente")), 0, tbRenovaciones("codCliente"))

                ' A type of zero or one character leaves both sender values empty, since
                ' descripcionCorreos then assigns nothing.
                tipoCliente = ObtenerTipoCliente(codCliente)
                Dim emailDenuncia As String = ""
                Dim passDenuncia As String = ""
                descripcionCorreos(tipoCliente, emailDenuncia, passDenuncia)
                ' A new mail sender is built for each renewal row.
                Dim sendMails As New EnvioEmail.EnviarCorreo(conectado, utilidad, False)
                sendMails.EnviarMensajeNotificacionLicAnual(emailSoft, tipoCliente, nombreContacto, passDenuncia, emailDenuncia)

                ' Stamping renovado with the current time removes the row from the "renovado IS
                ' NULL" filter, so each further press moves on to the next 50 rows of the day.
                conectado.Update_BD_Local("Renovaciones", "renovado='" & DateTime.Now & "'", "CodigoRenove=" & codRenove)

                buclear = True
            End While
            tbRenovaciones.Close()
            If buclear Then
                Dim eliminado As Integer = conectado.Delete_BD_Local("Renovaciones", "codCliente=47")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Checks run in order: "abogado" is matched case-sensitively first, then "PERSONAS" without
    ''' regard to case, otherwise the default mailbox. For example, "Abogado" fails the first test
    ''' and has no "PERSONAS", so it gets the default, while "personas fisicas" gets the second
    ''' mailbox.
    ''' </summary>
    Private Sub descripcionCorreos(ByVal tipoCliente As String, ByRef emailDenuncia As String, ByRef passDenuncia As String)
        If tipoCliente.Length > 1 Then
            If tipoCliente.Contains("abogado") Then
                emailDenuncia = "denuncias@correo.example"
                passDenuncia = "PASSWORD"
            ElseIf UCase(tipoCliente).Contains("PERSONAS") Then
                emailDenuncia = "notificatrabajo@correo.example"
                passDenuncia = "PASSWORD"
            Else
                emailDenuncia = "avisos@correo.example"
                passDenuncia = "PASSWORD"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns the type from the first matching row, or "" when there is no row or the value is
    ''' null.
    ''' </summary>
    Public Function ObtenerTipoCliente(ByVal CodCliente As Long) As String
        Dim tipoCliente As String = ""
        Dim sqlTipoCliente As String = "SELECT * FROM tipoCliente WHERE codCliente=" & CodCliente
        Dim tbTipoCliente As DataTableReader = conectado.ConsultaBD_DataTableReader(sqlTipoCliente)

        If tbTipoCliente.Read Then
            tipoCliente = IIf(IsDBNull(tbTipoCliente("TipoCliente")), "", tbTipoCliente("TipoCliente"))
        End If
        Return tipoCliente
    End Function

    Private Sub btnGuardarBoteAct_Click(sender As Object, e As EventArgs) Handles btnGuardarBoteAct.Click

        ' The update runs only if a cash-drawer row exists, so a missing client is reported and
        ' not silently skipped.
        If existeCliente(codigo) Then
            ' The store code comes from the button's Tag and is placed into the SQL text as it is.
            conectado.GrabacionBD("UPDATE cajondinero SET codTienda=" & btnGuardarBoteAct.Tag & " WHERE codCliente=" & codigo)
            Dim msg As MsgBoxResult = MsgBox("Cambiada la tienda del cliente", MsgBoxStyle.OkOnly)
        Else
            MsgBox("No existe el cliente en cajonDinero", MsgBoxStyle.OkOnly)
        End If
    End Sub
    ''' <summary>
    ''' Returns True as soon as at least one cashDinero row exists, with 0 and 1 converted to
    ''' Boolean.
    ''' </summary>
    Private Function existeCliente(ByVal codCliente As Long) As Boolean
        Dim existe As Boolean = 0
        Dim sqlComprobar As String = "SELECT * FROM cajonDinero WHERE codCliente=" & codCliente
        Dim tbComprobar As DataTableReader = conectado.ConsultaBD_DataTableReader(sqlComprobar)

        If tbComprobar.Read Then existe = 1
        tbComprobar.Close()

        Return existe
    End Function

    Private Sub btnEnviarActualizaciones_Click(sender As Object, e As EventArgs) Handles btnEnviarActualizaciones.Click
        Dim ventanaProgramas As New frmSelPrograma(conectado, utilidad)

        If ventanaProgramas.ShowDialog() = DialogResult.OK Then
            Dim ventanaComprobar As New frmClientesActualizacion(conectado, utilidad, CInt(ventanaProgramas.codPrograma))
            ventanaComprobar.ShowDialog()
        End If
    End Sub

    Public Function ObtenerNumLlamadas() As Long
        Dim llamadas As Long = 0
        Dim sqlLlamar As String = "SELECT COUNT(*) FROM llamadasAutomaticas "

        ' With no client selected it counts today's automatic calls for all clients; otherwise it
        ' counts every call ever logged for this client.
        If codigo = 0 Then
            sqlLlamar &= " WHERE fechaLlamada=CONVERT(DATE,GETDATE())"
        Else
            sqlLlamar &= " WHERE codCliente=" & codigo
        End If

        Dim tbLlamadas As DataTableReader = conectado.ConsultaBD_DataTableReader(sqlLlamar)

        If tbLlamadas.Read Then
            ' A null count becomes 0, goes through a string, and is converted back to Long on
            ' assignment.
            Dim dato As String = IIf(IsDBNull(tbLlamadas.Item(0)), 0, tbLlamadas.Item(0))
            If dato.Length = 0 Then
                llamadas = 0
            Else
                llamadas = dato
            End If

        End If
        tbLlamadas.Close()

        Return llamadas
    End Function

    ''' <summary>
    ''' Stores the count plus one, for example 3 logged calls gives NumLlamadas=4, and updates the
    ''' label only if a client row was changed.
    ''' </summary>
    Public Sub ActualizarNumLLamadas()
        Dim llamadas As Long = ObtenerNumLlamadas()
        llamadas += 1
        Dim sqlActualizar As String = "NumLlamadas=" & llamadas & ""
        If conectado.Update_BD_Local("clientes", sqlActualizar, "codigo=" & codigo) > 0 Then
            lblNumLlamadas.Text = llamadas
        End If
    End Sub

    Private Sub cmdTpv_Click(sender As Object, e As EventArgs) Handles cmdTpv.Click
        ' TopMost is turned off so the point-of-sale window can come to the front.
        Me.TopMost = False
        Try
            Dim abrir_venta As New Clientes_Ventas.AbrirVentas

            abrir_venta.AbreVentaTPV(conectado, utilidad, usuarios, Application.StartupPath, codigo)
        Catch ex As Exception

        End Try
        cambiarDiasPruebas()
    End Sub

    Private Sub cmdRecuperar_Click(sender As Object, e As EventArgs) Handles cmdRecuperar.Click
        Dim recuperar As New frmRecuperarCliente(conectado, utilidad)

        If recuperar.ShowDialog() = DialogResult.OK Then
            codigo = recuperar.codigoRecuperado

            mostrarDatosCliente()
            If forzarActualizacion = True Then
                ActualizarNumLLamadas()
            End If
        End If
    End Sub

    Private Sub cmdComprobarAlbaranes_Click(sender As Object, e As EventArgs) Handles cmdComprobarAlbaranes.Click
        Dim comprobarBorrados As New frmAlbaranesBorrados(conectado, utilidad)
        comprobarBorrados.ShowDialog()
    End Sub

    Private Sub cmdComprobarRenovaciones_Click(sender As Object, e As EventArgs) Handles cmdComprobarRenovaciones.Click
        Dim ventanaRenovaciones As New frmComprobarRenoVaciones(conectado, utilidad)
        Dim resultado As DialogResult = ventanaRenovaciones.ShowDialog()
    End Sub

    Private Sub cmdEnviarPromos_Click(sender As Object, e As EventArgs) Handles cmdEnviarPromos.Click
        ' The email management screen comes from its Instance method and is shown non-modal.
        Dim pantallaGestionEmails As ServicioCorreos.frmServiciosEmailGestion = ServicioCorreos.frmServiciosEmailGestion.Instance(conectado, utilidad)
        pantallaGestionEmails.Show()
    End Sub

    Private Sub tmrTop_Tick(sender As Object, e As EventArgs) Handles tmrTop.Tick
        ' "A > B <> True" means A is not above B; for example, with a target of 100 the top goes
        ' from 135 to 115 to 95, then snaps to 100 and the timer stops.
        If frVerEstadisticas.Top > (Panel3.Top + cmdMasDatos.Top) <> True Then
            tmrTop.Enabled = False
            frVerEstadisticas.Top = (Panel3.Top + cmdMasDatos.Top)
        Else
            frVerEstadisticas.Top = frVerEstadisticas.Top - 20
        End If
    End Sub

    Private Sub tmrTopBaja_Tick(sender As Object, e As EventArgs) Handles tmrTopBaja.Tick
        ' Moves down until the top reaches Panel3.Height + gridVentas.Top, then hides the panel
        ' and stops.
        If frVerEstadisticas.Top < Panel3.Height + gridVentas.Top <> True Then
            tmrTopBaja.Enabled = False
            frVerEstadisticas.Visible = False
        Else
            frVerEstadisticas.Top = frVerEstadisticas.Top + 20
        End If
    End Sub

    Private Sub cmdCerrarEstadistica_Click(sender As Object, e As EventArgs) Handles cmdCerrarEstadistica.Click
        ' Only starts the slide-down; tmrTopBaja hides the panel when it reaches its end point.
        tmrTopBaja.Enabled = True
    End Sub

End Class
