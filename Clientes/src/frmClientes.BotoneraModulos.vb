' Handles the clicks on the client form's button panel. Each handler opens another module's window
' for the client whose code is held in codigo, passing on the shared user, connection and employee
' objects. Several handlers read settings from the database through NuestroUsuario and narrow the
' query by the user's client and store when those are set. Two radio buttons set a direction in
' sentidoMovBotonera and then start a timer that slides two button strips. When a child dialog
' hands back another client code, codigo is updated before the preview is reloaded.
Imports ConexionBD.Utilidades

Imports System.ServiceModel
Imports GestionConocimiento
Imports FacturacionElectronicaPV
Imports VisorAzure
Imports Ventas


Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form


    Private Sub Label79_Click(sender As Object, e As EventArgs) Handles Label79.Click
        ' The last argument is True only when the user holds consult permission on the CRM screen.
        Dim frm As Incidencias.frmPrincipal = Incidencias.frmPrincipal.Instance(NuestroUsuario, NuestraConexion, NuestroEmpleado, codigo, IIf(NuestrosPermisosXML.TienePermiso(ID_PermPantalla_PantallaCRM, eTipoPermiso.Consultar), True, False))
        frm.ShowDialog()
    End Sub

    Private Sub Label76_Click(sender As Object, e As EventArgs) Handles btnTablonNotas.Click, Label77.Click, Label76.Click

        ' The contacts window opens only when AbrirFPRM returns True for this form name.
        If AbrirFPRM("fClientesVerContactos") = True Then

            Dim frm As ContactBusiness.frmPrincipal = ContactBusiness.frmPrincipal.Instance(NuestroUsuario, NuestraConexion, NuestroEmpleado)

            Dim resul As DialogResult = frm.ShowDialog()

        End If

    End Sub

    'Llamada externa al crear nueva venta
    Private Sub cmdNuevoVentaTPV_Click(sender As Object, e As EventArgs) Handles cmdNuevoVentaTPV.Click


        ' The form is put above other windows before the sale is opened, and this handler does not
        ' set it back.
        Me.TopMost = True

        Dim AbrirVenta As New Clientes_Ventas.AbrirVentas

        AbrirVenta.AbreVentaTPV(NuestroUsuario, NuestraConexion, NuestroEmpleado, Agnc_Rec_Str, codigo)


        ' Reloads the client record after AbreVentaTPV returns, so that whatever the sale changed
        ' is shown.
        RefrescarFicha()
    End Sub

    Private Sub lblInfoDatafono_Click(sender As Object, e As EventArgs)
        Dim x As New frmInfoDatafono(NuestroUsuario, EsPDA)
        x.ShowDialog()
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        Dim Titulo As String = FormIdiomaCRM(99641)
        ' Each click flips the gateway frame between two modes stored in its Tag. If the Tag holds
        ' text 48480, the title becomes text 99674 and the Tag becomes text 99711. Any other Tag
        ' gives title 99641 and sets the Tag back to text 48480, so repeated clicks alternate.
        If frPasarelaCobros.Tag = FormIdiomaCRM(48480) Then
            Titulo = FormIdiomaCRM(99674)
            frPasarelaCobros.Tag = FormIdiomaCRM(99711)
        Else
            Titulo = FormIdiomaCRM(99641)
            frPasarelaCobros.Tag = FormIdiomaCRM(48480)
        End If
        Label73.Text = frPasarelaCobros.Tag
        ' Both boxes are cleared before the query, so they stay empty when no row matches instead
        ' of keeping the previous mode's values.
        txtIDPasarela.Text = ""
        txtPWPasarela.Text = ""


        Dim Sql As String = FormIdiomaCRM(99714) & Titulo & FormIdiomaCRM(50507)

        Dim sqlWhereTienda As String = ""

        ' The client filter is added only when the user's client id is above ValorNuloClaveAjena.
        ' The store filter is nested inside it, so a store is never filtered without its client.
        If NuestroUsuario.idCliente > ValorNuloClaveAjena Then
            sqlWhereTienda &= FormIdiomaCRM(49205) & CStr(NuestroUsuario.idCliente)

            If NuestroUsuario.tienda > ValorNuloClaveAjena Then
                sqlWhereTienda &= FormIdiomaCRM(49240) & CStr(NuestroUsuario.tienda)
            End If

        End If
        Sql &= sqlWhereTienda

        Dim dr As DataTableReader = NuestroUsuario.ConsultaBD_DataTableReader(Sql)
        ' Only the first row is read, and null columns become empty strings.
        If dr.Read Then
            txtIDPasarela.Text = IIf(IsDBNull(dr(FormIdiomaCRM(99731))) = True, "", dr(FormIdiomaCRM(99731)))
            txtPWPasarela.Text = IIf(IsDBNull(dr(FormIdiomaCRM(99742))) = True, "", dr(FormIdiomaCRM(99742)))
        End If
        dr.Close()

    End Sub


    Private Sub btnDistribuidor_Click(sender As Object, e As EventArgs) Handles Button19.Click, Label87.Click

        Dim Dist As String = ""
        ' A nonzero Tag marks an assigned distributor. Its name is the label text with the text
        ' for 96091 removed.
        If lblInfoDistribucion.Tag <> 0 Then
            Dist = lblInfoDistribucion.Text.Replace(FormIdiomaCRM(96091), "")
        End If

        Dim c As New frmDistribucion(NuestroUsuario, codigo, txtNombre.Text, chkDistribuidor.Checked, Dist)
        Dim res As DialogResult = c.ShowDialog
        If res = DialogResult.OK Then
            ' codigo changes only when the dialog returns OK and asks to open the record.
            ' FormularioVistaPrevia runs in every case, either for the same client or for the new
            ' one.
            If c.AbrirFicha = True Then
                codigo = c.codigoClienteMostrar
            End If
        End If
        FormularioVistaPrevia()
    End Sub

    ''' <summary>
    ''' Looks up the form code of a data panel by its id. The result is an empty string when there
    ''' is no row or the column is null.
    ''' </summary>
    Private Function GetCodForm_PanelDatos(idPanelDatos As Long) As String
        Dim cod As String = ""
        Dim dr As DataTableReader
        dr = NuestroUsuario.ConsultaBD_DataTableReader(FormIdiomaCRM(81447) & CStr(idPanelDatos))
        If dr.Read Then
            cod = IIf(IsDBNull(dr(FormIdiomaCRM(45609))) = True, "", dr(FormIdiomaCRM(45609)))
        End If
        dr.Close()
        Return cod
    End Function

    Private Sub btnImprimirSobre_Click(sender As Object, e As EventArgs) Handles btnImprimirSobre.Click, Label80.Click

        ' Constructing the envelope object with the user and client code is the whole action here;
        ' no further call is made.
        Dim sobre As New ImpresionVentas.MostrarSobre(NuestroUsuario, codigo)

    End Sub


    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        Dim frm As New EnvioEmail.frmEnviosGarraVio(NuestroUsuario, NuestraConexion, NuestroEmpleado, codigo)
        ' Show rather than ShowDialog, so the email window is modeless and this handler returns at
        ' once.
        frm.Show


    End Sub


    Private Sub tmrDatafono_Tick(sender As Object, e As EventArgs) Handles tmrDatafono.Tick

        ' On each tick the timer's own state is reset from All_Datafonos_Enable, and the gateway
        ' frame is hidden. When the flag is False, the timer stops after this tick.
        tmrDatafono.Enabled = All_Datafonos_Enable
        frPasarelaCobros.Visible = False

    End Sub

    Private Sub Label75_Paint(sender As Object, e As PaintEventArgs) Handles Label75.Paint, Label76.Paint, Label78.Paint, Label79.Paint, Label81.Paint, Label82.Paint, Label85.Paint

        ' sender is used late-bound, so this one handler keeps every listed label transparent with
        ' black text whenever it paints.
        sender.BackColor = Color.Transparent
        sender.ForeColor = Color.Black

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged

        ' The direction is set before the timer starts, because each tick reads it. Unchecking the
        ' button stops the timer.
        sentidoMovBotonera = FormIdiomaCRM(99785)
        tmrMovBotonera.Enabled = IIf(RadioButton2.Checked = True, True, False)

    End Sub

    Private Sub tmrMovBotonera_Tick(sender As Object, e As EventArgs) Handles tmrMovBotonera.Tick

        ' Compares the direction with the value that RadioButton1 sets.
        If sentidoMovBotonera = FormIdiomaCRM(99933) = True Then

            ' Both strips move 6 pixels right per tick until Botonera1.Left is no longer negative.
            ' Then Botonera1 snaps to 0 and Botonera2 is placed 150 pixels past its right edge.
            ' For example, a Left of -2 becomes 4, and the next tick snaps it to 0.
            If (Botonera1.Left < 0) = False Then
                tmrMovBotonera.Enabled = False
                Botonera1.Left = 0
                Botonera2.Left = Botonera1.Left + Botonera1.Width + 150
            Else
                Botonera1.Left = Botonera1.Left + 6
                Botonera2.Left = Botonera2.Left + 6
            End If

        Else

            ' The mirror case: both strips move 6 pixels left per tick until Botonera2.Left is no
            ' longer positive. Then Botonera2 snaps to 0 and Botonera1's right edge is parked 100
            ' pixels to its left.
            If (Botonera2.Left > 0) = False Then
                tmrMovBotonera.Enabled = False
                Botonera2.Left = 0
                Botonera1.Left = Botonera2.Left - Botonera1.Width - 100
            Else
                Botonera1.Left = Botonera1.Left - 6
                Botonera2.Left = Botonera2.Left - 6
            End If

        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

        ' Same as RadioButton2, but with the direction value that the timer tests first.
        sentidoMovBotonera = FormIdiomaCRM(99933)
        tmrMovBotonera.Enabled = IIf(RadioButton1.Checked = True, True, False)

    End Sub

    Private Sub Label82_DoubleClick(sender As Object, e As EventArgs) Handles Label82.DoubleClick

    End Sub

    Private Sub Label82_MouseClick(sender As Object, e As MouseEventArgs) Handles Label82.MouseClick

        Dim frm As New frmInfoDatafono(NuestroUsuario, EsPDA)
        frm.ShowDialog()

    End Sub

    Private Sub btnEstadisticas_Click(sender As Object, e As EventArgs) Handles btnEstadisticas.Click, Label88.Click

        If AbrirFPRM("fEstadisticasPrincipal") = True Then
            ' The statistics window receives the connection's disk number and proc instead of the
            ' connection object, and it opens modeless.
            Dim frm As Estadisticas.frmPrincipal = Estadisticas.frmPrincipal.Instance(NuestroUsuario, NuestraConexion.disco_num, NuestraConexion.proc)
            frm.Show()
        End If
    End Sub

    Private Sub btnVentasAnuales_Click(sender As Object, e As EventArgs) Handles Label81.Click, btnVentasAnuales.Click

        If AbrirFPRM("fEstadisticasVentasAnuales") = True Then
            Dim frm As Estadisticas.fmVentasAnuales = Estadisticas.fmVentasAnuales.Instance(NuestroUsuario, NuestraConexion, NuestroEmpleado)
            frm.Show()
        End If

    End Sub

    Private Sub btnEstadisticaXProducto_Click(sender As Object, e As EventArgs) Handles btnEstadisticaXProducto.Click, Label90.Click

        If AbrirFPRM("fEstadXProductoDOM") = True Then
            Dim frm As Estadisticas.frmEstadXProducto = Estadisticas.frmEstadXProducto.Instance(NuestroUsuario, NuestraConexion, NuestroEmpleado)
            frm.Show()
        End If
    End Sub

    Private Sub btnVentasDiarias_Click(sender As Object, e As EventArgs) Handles btnVentasDiarias.Click, Label91.Click

        If AbrirFPRM("fEstadVentasDia") = True Then
            ' A modal dialog. Only an OK result with a positive selected client code switches
            ' codigo and reloads the preview. Refresh repaints the form whenever the dialog
            ' closes.
            Dim frm As Estadisticas.frmVentasDia = Estadisticas.frmVentasDia.Instance(NuestroUsuario, NuestraConexion, NuestroEmpleado, False)
            Dim r As DialogResult = frm.ShowDialog()
            If r = Windows.Forms.DialogResult.OK Then
                If frm.codClienteSeleccionado > 0 Then
                    codigo = frm.codClienteSeleccionado
                    FormularioVistaPrevia()
                End If
            End If
            Me.Refresh()
        End If

    End Sub


    Private Sub regAz_CierraRegistro() Handles regAz.CierraRegistro
        ' On a PDA the button panel is shown again when the registration panel closes. The
        ' technical data is then reloaded on every device.
        If EsPDA Then
            frBotonera.Visible = True
        End If

        CargarDatosTecnicosCliente()

    End Sub

    Private Sub regSM_CierraRegistro() Handles regSM.CierraRegistro
        ' Same closing behaviour as regAz.
        If EsPDA Then
            frBotonera.Visible = True
        End If

        CargarDatosTecnicosCliente()

    End Sub

    Private Sub regAz_AbrirRegistroAnterior() Handles regAz.AbrirRegistroAnterior
        ' Copies the loaded client's data and the session objects into regSM at the position of
        ' cmdDirFact. It then shows regSM in place of regAz.
        regSM.BackColor = frDirFact.BackColor

        regSM.Location = cmdDirFact.Location
        regSM.lblPrograma.Text = cbTipoCliente.Text
        regSM.lblPrograma.Tag = cbTipoCliente.SelectedValue
        regSM.idCliente = codigo
        regSM.NomCliente = txtNombre.Text
        regSM.email = txtEmail.Text
        regSM.Poblacion_Cliente = txtPobFact.Text
        regSM.Pais_Cliente = cbPais_Fact.Text
        regSM.TelefonoMovil = txtTelefono.Text
        regSM.permisos = NuestroEmpleado
        regSM.conexion = NuestroUsuario
        regSM.util = NuestraConexion

        regSM.Visible = True
        regAz.Visible = False


    End Sub

    Private Sub chkDistribuidor_CheckedChanged(sender As Object, e As EventArgs) Handles chkDistribuidor.CheckedChanged, chkGenerico.CheckedChanged, chkEsExtranjero.CheckedChanged

        ' Checkbox changes switch the form into edit mode only once a client is loaded; changes
        ' made before that are ignored.
        If ClienteCargado Then ModoCambios()

    End Sub

    '  VISOR AZURE VISOR AZURE VISOR AZURE VISOR AZURE VISOR AZURE VISOR AZURE 
#Region "VISOR AZURE"


    ''' <summary>
    ''' Returns a Long column for one client, or 0 when no row matches or the value is null. The
    ''' user and store filter is applied the same way as in the gateway query.
    ''' </summary>
    Private Function ConsultaValorCliente(codigoCliente As Long) As Long

        Dim valor As Long = 0

        Dim Sql As String = FormIdiomaCRM(99943) & CStr(codigoCliente)
        If NuestroUsuario.idCliente > ValorNuloClaveAjena Then
            Sql = Sql & FormIdiomaCRM(49205) & CStr(NuestroUsuario.idCliente)
            If NuestroUsuario.tienda > ValorNuloClaveAjena Then
                Sql = Sql & FormIdiomaCRM(49240) & CStr(NuestroUsuario.tienda)
            End If
        End If


        Dim dr As DataTableReader
        dr = NuestroUsuario.ConsultaBD_DataTableReader(Sql)
        If dr.Read Then
            valor = IIf(IsDBNull(dr(FormIdiomaCRM(25296))) = True, 0, dr(FormIdiomaCRM(25296)))
        End If
        dr.Close()

        Return valor

    End Function

#End Region


    Private Sub cmdYoutube_Click(sender As Object, e As EventArgs) Handles cmdYoutube.Click

        ' When valorDesplegable matches this text, a process is started from a stored string.
        ' Otherwise a fixed YouTube channel address is opened.
        If valorDesplegable = FormIdiomaCRM(77538) Then
            Dim p As Process = Process.Start(FormIdiomaCRM(98284))
        Else

            Dim l As String = "https://www.youtube.com/channel/CANAL_EJEMPLO/featured?sub_confirmation=1"
            Process.Start(l)
        End If


    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        ' Sets up the bote panel at full form width, 1000 pixels down, with the user, utilities
        ' and employee code. It then shows the panel and the button panel together.
        bote.BackColor = frDirFact.BackColor
        bote.Width = Me.Width
        bote.Location = New Point(0, 1000)
        bote.conLocal = NuestroUsuario
        bote.objUtilidades = NuestraConexion
        bote.codEmpleado = NuestroEmpleado.codigo
        bote.Visible = True

        frBotonera.Visible = True

    End Sub

End Class
