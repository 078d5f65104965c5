' Event handlers for a client form's module panel. Most handlers open another module's window and
' pass it the shared connection c, and most also pass util and permisosUsuario. Several first
' check tienePermiso against the clicked control's Tag. When a dialog or overlay hands back a
' client, the handler sets codigo and calls llenarDatosCliente to reload the form. Queries here
' add restrictions from c.idCliente and c.tienda only when those are positive. One timer slides
' two button strips, and another hides the payment gateway frame.
Imports Utilidades.Utilidades1
Imports System.Drawing.Imaging
Imports ConexionBD.ConexionBD
Imports System
Imports Comprobaciones.Comprobaciones
Imports ImpresionVentas
Imports Incidencias.Incidencias
Imports Avisos
Imports Clientes_Ventas
Imports Agenda.Agenda

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Permission set passed to every module that takes it; tienePermiso checks for the sender's
    ''' Tag elsewhere in the class.
    ''' </summary>
    Dim permisosUsuario As PermisosEmpleado.PermisosEmpleado
    Dim tipoFichero As String
    ''' <summary>
    ''' Admins have frBotonera hidden when a registry closes; also passed to the card terminal info
    ''' dialog.
    ''' </summary>
    Dim esAdministrador As Boolean
    ''' <summary>
    ''' Shared database connection given to every opened module; its idCliente and tienda also scope
    ''' queries here.
    ''' </summary>
    Dim c As ConexionBD.ConexionBD
    Dim _privincia As String
    ''' <summary>
    ''' While true, toggling the distributor or foreign checkboxes calls ModoCambios.
    ''' </summary>
    Dim _modoEdicion As Boolean
    ''' <summary>
    ''' Holds "LEFT" or "RIGHT", set by the radio buttons and read on each tmrMovBotonera tick.
    ''' </summary>
    Dim sentidoMovBotonera As String


    ''' <summary>
    ''' Each linked control carries its permission key in Tag, so one handler serves all three; the
    ''' window comes from its Instance factory and is shown modally.
    ''' </summary>
    Private Sub AbrirContactBusiness(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label76.Click, Label77.Click, btnTablonNotas.Click
        If tienePermiso(CStr(sender.Tag)) Then
            Dim _frContactBusiness As ContactBusiness.frmPrincipal = ContactBusiness.frmPrincipal.Instance(c, util, permisosUsuario)
            _frContactBusiness.ShowDialog()
        End If
    End Sub


    Private Sub AbrirVentas(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoVentaTPV.Click
        ' Releasing TopMost lets the sale window appear above this form.
        Me.TopMost = False

        Dim av As New Clientes_Ventas.AbrirVentas
        av.AbreVentaTPV(c, util, permisosUsuario, _privincia, codigo)
        ' Runs after AbreVentaTPV returns, so the score reflects the sale just made.
        actualizaScoreCliente()

    End Sub


    Private Sub MostrarInfoDatafono(sender As System.Object, e As System.EventArgs)
        Dim _frMostrar As New frmInfoDatafono(c, esAdministrador)
        Dim resp As DialogResult = _frMostrar.ShowDialog

    End Sub


    Private Sub PictureBox3_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox3.Click
        Dim _tipo As String = ""
        ' The fields are cleared before querying, so they stay blank when no row comes back.
        If frPasarelaCobros.Tag = "" Then
            _tipo = ""
            frPasarelaCobros.Tag = ""
        Else
            _tipo = ""
            frPasarelaCobros.Tag = ""
        End If
        Label73.Text = frPasarelaCobros.Tag
        txtIDPasarela.Text = ""
        txtPWPasarela.Text = ""
        Dim sSQL As String = "" & _tipo & ""
        Dim sFiltro As String = ""
        ' The client filter applies only when the connection has a positive idCliente, and the
        ' store filter is added only inside that case.
        If c.idCliente > 0 Then
            sFiltro = sFiltro & "" & c.idCliente
            If c.tienda > 0 Then sFiltro = sFiltro & " and ventas.tienda=" & c.tienda
        End If
        sSQL = sSQL & sFiltro
        Dim dt As DataTableReader = c.ConsultaBD_DataTableReader(sSQL)
        ' Only the first row is read; a DBNull becomes an empty text box.
        If dt.Read Then
            txtIDPasarela.Text = IIf(IsDBNull(dt.Item("")), "", dt.Item(""))
            txtPWPasarela.Text = IIf(IsDBNull(dt.Item("")), "", dt.Item(""))
        End If
        dt.Close()
    End Sub


    Private Sub Label87_Click(sender As System.Object, e As System.EventArgs) Handles Label87.Click
        Dim _filtro As String = ""
        ' A nonzero Tag means the label currently shows distribution info, so its text is used as
        ' the filter.
        If lblInfoDistribucion.Tag <> 0 Then _filtro = lblInfoDistribucion.Text.Replace("", "")
        Dim _frDistribucion As New frmDistribucion(c, codigo, txtNombre.Text, chkDistribuidor.Checked, _filtro)
        If _frDistribucion.ShowDialog = DialogResult.OK Then
            ' A client switch happens only when the dialog returns OK and asks to open a record.
            If _frDistribucion.AbrirFicha Then codigo = _frDistribucion.codigoClienteMostrar
        End If
        ' Reloads whether or not the dialog was accepted.
        llenarDatosCliente()
    End Sub


    ''' <summary>
    ''' Returns the first row's value, or "" when there is no row or the value is DBNull.
    ''' </summary>
    Private Function getDatoCliente(ByVal _codigo As Long) As String
        Dim _valor As String = ""
        Dim dt As DataTableReader = c.ConsultaBD_DataTableReader("" & _codigo)
        If dt.Read Then _valor = IIf(IsDBNull(dt.Item("")), "", dt.Item(""))
        dt.Close()
        Return _valor
    End Function


    Private Sub Label80_Click(sender As System.Object, e As System.EventArgs) Handles Label80.Click
        Dim _sobre As New ImpresionVentas.MostrarSobre(c, codigo)
    End Sub


    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        ' Shown modeless, so this form stays usable while the email window is open.
        Dim _frEnvios As New EnvioEmail.frmEnviosGarraVio(c, util, permisosUsuario, codigo)
        _frEnvios.Show()
    End Sub



    Private Sub tmrDatafono_Tick(sender As System.Object, e As System.EventArgs) Handles tmrDatafono.Tick
        ' One-shot: the timer disables itself on its first tick, then hides the gateway frame.
        tmrDatafono.Enabled = False
        Me.frPasarelaCobros.Visible = False

    End Sub


    ''' <summary>
    ''' Reapplied on every paint, so these labels always draw transparent with black text.
    ''' </summary>
    Private Sub Label76_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label76.Paint, Label81.Paint, Label79.Paint, Label78.Paint, Label75.Paint, Label82.Paint, Label85.Paint
        sender.BackColor = Color.Transparent
        sender.ForeColor = Color.Black
    End Sub


    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Only sets the direction; the timer tick does the movement.
        sentidoMovBotonera = "RIGHT"
        tmrMovBotonera.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves the two button strips together by 1 pixel per tick. "LEFT" raises Left until Botonera1
    ''' reaches 0, then parks Botonera2 one pixel to its right. For example, with Width 500 and Left
    ''' -3, three ticks give 0, then Botonera2.Left = 501. "RIGHT" lowers Left until Botonera2
    ''' reaches 0, then parks Botonera1 at -Width-1, which is -501.
    ''' </summary>
    Private Sub tmrMovBotonera_Tick(sender As System.Object, e As System.EventArgs) Handles tmrMovBotonera.Tick
        If sentidoMovBotonera = "LEFT" Then
            ' Also catches a strip that has passed 0; it is snapped back to exactly 0 before
            ' stopping.
            If (Botonera1.Left < 0) = False Then
                tmrMovBotonera.Enabled = False
                Botonera1.Left = 0
                Botonera2.Left = Botonera1.Left + Botonera1.Width + 1
            Else
                Botonera1.Left = Botonera1.Left + 1
                Botonera2.Left = Botonera2.Left + 1
            End If
        Else
            If (Botonera2.Left > 0) = False Then
                tmrMovBotonera.Enabled = False
                Botonera2.Left = 0
                Botonera1.Left = Botonera2.Left - Botonera1.Width - 1
            Else
                Botonera1.Left = Botonera1.Left - 1
                Botonera2.Left = Botonera2.Left - 1
            End If
        End If
    End Sub


    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Mirror of RadioButton2: sets the direction and starts the slide.
        sentidoMovBotonera = "LEFT"
        tmrMovBotonera.Enabled = True


    End Sub


    Private Sub Label82_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label82.DoubleClick


    End Sub


    ''' <summary>
    ''' A single click on Label82 opens the card terminal info dialog modally.
    ''' </summary>
    Private Sub lblTPV_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label82.MouseClick

        Dim _frMostrar As New frmInfoDatafono(c, esAdministrador)
        Dim resp As DialogResult = _frMostrar.ShowDialog


    End Sub


    Private Sub cmdEstadisticas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label88.Click, btnEstadisticas.Click
        If tienePermiso(CStr(sender.Tag)) Then
            ' Unlike the other statistics windows, this one gets only util.disco_num and util.proc
            ' instead of util and permissions.
            Dim _frEstadistica As Estadisticas.frmPrincipal = Estadisticas.frmPrincipal.Instance(c, util.disco_num, util.proc)
            _frEstadistica.Show()
        End If
    End Sub

    Private Sub btnVentasAnuales_Click(sender As System.Object, e As System.EventArgs) Handles Label81.Click, btnVentasAnuales.Click
        If tienePermiso(CStr(sender.Tag)) Then
            Dim _frVentasAnuales As Estadisticas.fmVentasAnuales = Estadisticas.fmVentasAnuales.Instance(c, util, permisosUsuario)
            _frVentasAnuales.Show()
        End If

    End Sub

    Private Sub btnEstadisticaXProducto_Click(sender As System.Object, e As System.EventArgs) Handles Label90.Click, btnEstadisticaXProducto.Click
        If tienePermiso(CStr(sender.Tag)) Then
            Dim _frEstadisticaXProducto As Estadisticas.frmEstadXProducto = Estadisticas.frmEstadXProducto.Instance(c, util, permisosUsuario)
            _frEstadisticaXProducto.Show()
        End If
    End Sub
    Private Sub btnEstadisticaXHoras_Click(sender As System.Object, e As System.EventArgs) Handles Label91.Click, btnVentasDiarias.Click
        If tienePermiso(CStr(sender.Tag)) Then
            ' The final True is passed to the daily sales window's factory alongside the
            ' connection, util and permissions.
            Dim _frEstadisticaXHoras As Estadisticas.frmVentasDia = Estadisticas.frmVentasDia.Instance(c, util, permisosUsuario, True)
            If _frEstadisticaXHoras.ShowDialog = DialogResult.OK Then
                ' Zero or less means no client was picked, so the current one stays loaded.
                If _frEstadisticaXHoras.codClienteSeleccionado > 0 Then
                    codigo = _frEstadisticaXHoras.codClienteSeleccionado
                    llenarDatosCliente()
                End If

            End If
            ' Repaints after the dialog closes, whatever its result.
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same response as the other registry's close event: admins lose the button panel, then the
    ''' registry list is reloaded.
    ''' </summary>
    Private Sub RegistroModificado() Handles regSM.CierraRegistro
        If (esAdministrador) Then frBotonera.Visible = False
        cargaRegistros()

    End Sub

    Private Sub RegistroAzureModificado() Handles regAz.CierraRegistro
        If (esAdministrador) Then frBotonera.Visible = False
        cargaRegistros()

    End Sub

    Private Sub RegistroAzureAbierto() Handles regAz.AbrirRegistroAnterior
    End Sub


    Private Sub Radio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDistribuidor.CheckedChanged, chkEsExtranjero.CheckedChanged
        ' Ignored outside edit mode, so loading a client's values into the checkboxes does not
        ' flag changes.
        If (_modoEdicion) Then Me.ModoCambios()
    End Sub

    ''' <summary>
    ''' Despite the parameter name, the value is matched against idventa. The result is 0 when no
    ''' row matches and 1 when the column is DBNull.
    ''' </summary>
    Private Function getCodTermPago(ByVal _idCliente As Long) As Long
        Dim _cod As Long = 0
        Dim sSQL As String = "select codterminopag from ventas inner join ventaclientes on ventas.id=ventaclientes.id where idventa=" & _idCliente
        ' With idCliente 0 the query is unrestricted; with idCliente 5 and tienda 2, both
        ' conditions are appended.
        If c.idCliente > 0 Then
            sSQL = sSQL & " and ventas.idcliente=" & c.idCliente
            If c.tienda > 0 Then sSQL = sSQL & " and ventas.tienda=" & c.tienda
        End If
        Dim dt As DataTableReader = c.ConsultaBD_DataTableReader(sSQL)
        If dt.Read Then _cod = IIf(IsDBNull(dt.Item("codterminopag")), 1, dt.Item("codterminopag"))
        dt.Close()
        Return _cod
    End Function

    Private Sub AbrirEnlace(sender As System.Object, e As System.EventArgs)
        If tipoFichero = "" Then
            Dim _proceso As System.Diagnostics.Process = System.Diagnostics.Process.Start("")
        Else
            System.Diagnostics.Process.Start("")
        End If

    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        ' The overlay takes the billing frame's colour and the form's full width at the top-left
        ' corner. The button panel is hidden until CierraBote fires.
        bote.BackColor = frDirFact.BackColor
        bote.Width = Me.Width
        bote.Location = New Point(0, 0)
        ' The overlay runs its own queries through the form's connection.
        bote.c = c
        bote.Visible = True
        frBotonera.Visible = False
    End Sub

    Private Sub bote_CierraBote() Handles bote.CierraBote
        frBotonera.Visible = True

    End Sub
    Private Sub bote_ClickCliente() Handles bote.ClickCliente
        ' A positive code from the overlay loads that client into this form.
        If bote.CodClienteSeleccionado > 0 Then
            codigo = bote.CodClienteSeleccionado
            llenarDatosCliente()
        End If
    End Sub

    Private Sub cmdVisorAzure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVisorAzure.Click
        ' Opened modeless with only the connection.
        Dim vr As New VisorAzure.frmVisor(c)
        vr.Show()

    End Sub

    Private Sub cmdVersionAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVersionAnterior.Click
        ' Process.Start with a URL hands it to the system's default handler, usually the browser.
        System.Diagnostics.Process.Start("http://descargas.example/gestionptsanterior/Gestion32.zip")

    End Sub

    Private Sub cmdAnalytics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalytics.Click
        System.Diagnostics.Process.Start("https://analytics.zoho.com")

    End Sub

    Private Sub cmdMySQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMySQL.Click
        System.Diagnostics.Process.Start("http://203.0.113.24/phpmyadmin")

    End Sub

    Private Sub lblInfoDistribucion_Click(sender As System.Object, e As System.EventArgs) Handles lblInfoDistribucion.Click
        ' The label's Tag holds a client code, so clicking jumps to that client.
        codigo = lblInfoDistribucion.Tag
        llenarDatosCliente()

    End Sub

End Class
