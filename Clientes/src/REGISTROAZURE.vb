''' <summary>
''' Issues a software licence for a store. The user picks a program from a touch-panel list or by
''' typing a licence id, picks a licence type and an expiry date, and a remote IService1 call
''' returns a registration number. A second service call records that licence with the company data
''' held in the Friend fields; on success, an email is sent and logged. lblPrograma is the shared
''' selection: its Text holds the program description and its Tag holds the program id sent to the
''' service. tipoLicencia is set by the type buttons before each GenerarRegistro call and is reused
''' when saving or cancelling. Callers must set conexionBD, util, permisos and the company fields
''' before showing the form.
''' </summary>
Public Class RegistroAzure

    ''' <summary>
    ''' Last expiry date processed by calFechaCaducidad_DateChanged, compared by day so repeated
    ''' DateChanged events for the same day do nothing.
    ''' </summary>
    Private fechaLlamada As DateTime
    ''' <summary>
    ''' 1 for the basic/annual buttons, 2 for complete/maintenance, 3 for definitive; stays 0 until
    ''' a type button is clicked.
    ''' </summary>
    Private tipoLicencia As Integer = 0
    ''' <summary>
    ''' Pending program choice (description and id as text), filled by the panel click handler or
    ''' txtId and applied to lblPrograma only by cmdAceptarProg_Click.
    ''' </summary>
    Private descripcionNueva As String
    Private valorNuevo As String
    Friend idTienda As Long = 0

    Friend emailEmpresa As String = ""
    Friend nombreEmpresa As String = ""
    Friend direccionEmpresa As String = ""
    Friend cpEmpresa As String = ""
    Friend poblacionEmpresa As String = ""
    Friend conexionBD As ConexionBD.ConexionBD
    Friend util As Utilidades.Utilidades1
    Friend permisos As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' Set True once the service accepts a licence; from then on, closing the form asks whether to
    ''' record a cancellation.
    ''' </summary>
    Private ocultarTienda As Boolean = False


    Public Event CierraRegistro()
    Public Event AbrirRegistroAnterior()

    ''' <summary>
    ''' Holds only the last button built by MostrarlistaProgramas; each button keeps its own
    ''' ClickBoton handler.
    ''' </summary>
    Friend WithEvents objpanel_Programa As PanelTactil.ObjetoPanel

    ''' <summary>
    ''' Whatever the answer to the question, the form is hidden and CierraRegistro is raised; only
    ''' Yes writes the cancellation record.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If OcultarTienda = True Then
            Dim r = MsgBox("Desea cancelar el actual proceso de registro ?", MsgBoxStyle.YesNo, "Atención")
            If r = MsgBoxResult.Yes Then
                QuitarProgramaTienda()
            End If
        End If

        Me.Visible = False
        RaiseEvent CierraRegistro()
    End Sub

    Private Sub cmdCambiarPrograma_Click(sender As Object, e As EventArgs) Handles cmdCambiarPrograma.Click
        MostrarlistaProgramas()
        frProgramas.Visible = True
    End Sub
    ''' <summary>
    ''' Rebuilt on every press of cmdCambiarPrograma. Rows come from programs marked 'Altas', sorted
    ''' by description. Descriptions containing EJEMPLO get green buttons and all others white, all
    ''' at 12 pt and sharing one click handler.
    ''' </summary>
    Private Sub MostrarlistaProgramas()
        Dim ListaObjetos As New List(Of Object)
        Dim consulta = "SELECT * FROM Programas WHERE Registrar = 'Altas' ORDER BY Descripcion"
        Dim tabla As DataTable = conexionBD.ConsultaBD_DataTable(consulta)

        For Each fila As DataRow In tabla.Rows
            Dim colorBoton As Color = Color.White
            If fila("Descripcion").ToString.Contains("EJEMPLO") Then
                colorBoton = Color.LightGreen
            End If
            objpanel_Programa = New PanelTactil.ObjetoPanel
            objpanel_Programa = CrearObjetoPanel(colorBoton, fila("idPrograma"), fila("Descripcion").ToString, 12)
            AddHandler objpanel_Programa.ClickBoton, AddressOf objpanel_Clientes_ClickBoton
            ListaObjetos.Add(objpanel_Programa)
        Next
        panelProgramas.MostrarLista(ListaObjetos)
    End Sub

    ''' <summary>
    ''' Valor carries the program id that the click handler later reads back; image and label are
    ''' hidden so only the button text shows.
    ''' </summary>
    Public Function CrearObjetoPanel(ByVal colorBoton As Color, ByVal valor As Long, ByVal descripcion As String, ByVal tamLetra As Integer) As PanelTactil.ObjetoPanel
        Dim objPanel As New PanelTactil.ObjetoPanel
        objPanel = New PanelTactil.ObjetoPanel
        objPanel.ColorBoton = colorBoton
        objPanel.ColorMarcoBoton = Color.Silver
        objPanel.MostrarImagen = False
        objPanel.VisibleLabel = False
        objPanel.AlineacionTextoLabel = ContentAlignment.MiddleCenter
        objPanel.ColorLetraLabel = Color.Black
        objPanel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.CenterImage
        objPanel.FuenteTextoBoton = New Font("Microsoft Sans Serif", tamLetra, FontStyle.Bold)
        objPanel.TextoBoton = descripcion
        objPanel.Anchor = AnchorStyles.Left
        objPanel.Padding = New Padding(0, 0, 0, 0)
        objPanel.Valor = valor
        Return objPanel
    End Function


    ''' <summary>
    ''' e is the clicked panel object; its text and id become the pending choice, and buttons
    ''' without a Valor are ignored.
    ''' </summary>
    Private Sub objpanel_Clientes_ClickBoton(sender As Object, e As Object)
        Dim objPanel As New PanelTactil.ObjetoPanel
        objPanel = e
        If objPanel.Valor Is Nothing Then
        Else
            descripcionNueva = objPanel.TextoBoton
            valorNuevo = objPanel.Valor
        End If
    End Sub

    ''' <summary>
    ''' frSolver is laid exactly over fr123 so lblPrograma_TextChanged can show one in the same
    ''' place; the program list fills the form from lblPrograma down.
    ''' </summary>
    Private Sub RegistroAzure_Load(sender As Object, e As EventArgs) Handles Me.Load
        frSolver.Location = fr123.Location
        frSolver.Width = fr123.Width

        frProgramas.Top = lblPrograma.Top
        frProgramas.Left = 0
        frProgramas.Width = Me.Width
        frProgramas.Height = Me.Height - frProgramas.Top
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Visible = False
        RaiseEvent AbrirRegistroAnterior()
    End Sub

    Private Sub lblPrograma_TextChanged(sender As Object, e As EventArgs) Handles lblPrograma.TextChanged
        frSolver.Visible = False
        fr123.Visible = False
        If lblPrograma.Text.Contains("EJEMPLO") Then
            fr123.Visible = True
        Else
            frSolver.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Opens a basic HTTP channel, checks EstaActivo, then requests a number for the chosen expiry
    ''' date, program id and tipoLicencia. Any exception is swallowed, so on failure lblNumRegistro
    ''' keeps its previous value. A non-empty number is what lets Button3 save and date changes
    ''' regenerate.
    ''' </summary>
    Private Sub GenerarRegistro()
        Try
            Dim binding As New ServiceModel.BasicHttpBinding
            Dim endpoint As New ServiceModel.EndpointAddress("")
            Dim myChannelFactory = New ServiceModel.ChannelFactory(Of ServiceReference1.IService1)(binding, endpoint)
            Dim c = myChannelFactory.CreateChannel()
            If c.EstaActivo Then
                Dim numeroRegistro = c.GenerarLicencia(0, calFechaCaducidad.SelectionEnd, lblPrograma.Tag, tipoLicencia)
                lblNumRegistro.Text = numeroRegistro
            End If
            Dim proxy As System.ServiceModel.IClientChannel = c
            proxy.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both buttons share type 1; the clicked button's Tag text is shown in lblTipo.
    ''' </summary>
    Private Sub cmdBasica_Click(sender As Object, e As EventArgs) Handles cmdBasica.Click, cmdAnual.Click
        tipoLicencia = 1
        lblTipo.Text = sender.tag
        GenerarRegistro()
    End Sub

    Private Sub cmdCompleta_Click(sender As Object, e As EventArgs) Handles cmdCompleta.Click, cmdMantenimiento.Click
        tipoLicencia = 2
        lblTipo.Text = sender.tag
        GenerarRegistro()
    End Sub

    Private Sub cmdDefinitivo_Click(sender As Object, e As EventArgs) Handles cmdDefinitivo.Click
        tipoLicencia = 3
        lblTipo.Text = sender.tag
        GenerarRegistro()
    End Sub

    ''' <summary>
    ''' Runs only with a company email and a registration number. registroGenerado stays False if
    ''' the service is inactive or any call throws, which leads to the information message instead
    ''' of the email.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If emailEmpresa.Length > 0 And lblNumRegistro.Text.Length > 0 Then
            Dim registroGenerado As Boolean = False
            Try
                Dim binding As New ServiceModel.BasicHttpBinding
                Dim endpoint As New ServiceModel.EndpointAddress("")
                Dim myChannelFactory = New ServiceModel.ChannelFactory(Of ServiceReference1.IService1)(binding, endpoint)
                Dim c = myChannelFactory.CreateChannel()
                If c.EstaActivo Then
                    registroGenerado = c.GenerarNuevaLicencia(lblNumRegistro.Text, calFechaCaducidad.SelectionEnd, lblPrograma.Tag, tipoLicencia, nombreEmpresa, direccionEmpresa, emailEmpresa, cpEmpresa, poblacionEmpresa, Trim(txtId.Text))
                End If
                Dim proxy As System.ServiceModel.IClientChannel = c
                proxy.Close()
            Catch ex As Exception

            End Try

            If registroGenerado = True Then
                Me.OcultarTienda = True
                'Envio Email Licencia
                Dim cabPrograma = ""
                Dim textoPrograma = ""
                If lblPrograma.Text.Length > 0 Then
                    If lblPrograma.Text.Contains("EJEMPLO") Then
                        cabPrograma = ""
                        textoPrograma = ""
                    End If
                End If
                Dim numRegistro = lblNumRegistro.Text


                Dim enviar As New EnvioEmail.EnviarCorreo(conexionBD, util)
                ' A temporary licence id in txtId selects the email variant for temporary
                ' licences; both branches log the subject, built from the program name and number,
                ' under idTienda and the employee code.
                If Trim(txtId.Text).Length > 0 Then
                    enviar.EnviarMensajeRegistroLicencia_ConLicTemporal(emailEmpresa, lblPrograma.Text, nombreEmpresa, textoPrograma, cabPrograma, numRegistro)
                    Dim asuntoEmail = "" + lblPrograma.Text + "" + numRegistro
                    enviar.GuardarHistoricoEnvios(idTienda, "", emailEmpresa, asuntoEmail, permisos.codigo)
                Else
                    enviar.EnviarMensajeRegistroLicencia(emailEmpresa, lblPrograma.Text, nombreEmpresa, textoPrograma, cabPrograma, numRegistro)
                    Dim asuntoEmail = "" + lblPrograma.Text + "" + numRegistro
                    enviar.GuardarHistoricoEnvios(idTienda, "", emailEmpresa, asuntoEmail, permisos.codigo)
                End If
            Else
                Dim r = MsgBox("", MsgBoxStyle.Information)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fires on both showing and hiding. It resets the expiry to one year ahead and clears id, type
    ''' and number, so a registration number never carries over to the next use.
    ''' </summary>
    Private Sub RegistroAzure_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        calFechaCaducidad.SelectionEnd = DateTime.Now.AddYears(1)
        ' Start equals end so a single day is selected.
        calFechaCaducidad.SelectionStart = calFechaCaducidad.SelectionEnd
        lblFecha.Text = calFechaCaducidad.SelectionEnd.ToShortDateString
        txtId.Text = ""
        lblTipo.Text = ""
        lblNumRegistro.Text = ""
        lblEmail.Text = emailEmpresa
    End Sub

    ''' <summary>
    ''' fechaLlamada is updated before the range check, so a rejected date is not rechecked for the
    ''' same day. For example, now plus 13 months only shows the message and lblFecha is unchanged.
    ''' Now plus 6 months while visible updates lblFecha and, if a number exists, regenerates it
    ''' with the new date.
    ''' </summary>
    Private Sub calFechaCaducidad_DateChanged(sender As Object, e As DateRangeEventArgs) Handles calFechaCaducidad.DateChanged
        If fechaLlamada.Date <> calFechaCaducidad.SelectionEnd.Date Then
            fechaLlamada = calFechaCaducidad.SelectionEnd
            If calFechaCaducidad.SelectionEnd > DateTime.Now.AddMonths(12) Then
                MsgBox("", MsgBoxStyle.Information)
            Else
                If Me.Visible = True Then
                    lblFecha.Text = calFechaCaducidad.SelectionEnd.ToShortDateString
                    If lblNumRegistro.Text.Length > 0 Then
                        GenerarRegistro()
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds a quoted value list with store id, registration number, current time, expiry date,
    ''' type label plus program name, program id and employee code. Single quotes in the number and
    ''' label are doubled so they stay valid inside SQL literals.
    ''' </summary>
    Private Sub QuitarProgramaTienda()
        Dim TipoLib = ""
        If tipoLicencia = 1 Then
            TipoLib = ""
        ElseIf tipoLicencia = 2 Then
            TipoLib = ""
        ElseIf tipoLicencia = 3 Then
            TipoLib = ""
        End If

        TipoLib += lblPrograma.Text

        Dim sql = "" & idTienda & "','"
        sql &= ""
        sql &= ""
        sql &= ""
        sql = sql & "" & lblNumRegistro.Text.Replace("'", "''") & "','"
        sql &= "" & DateTime.Now.ToString("") & "','"

        If tipoLicencia = 3 Then
            sql += "" & calFechaCaducidad.SelectionEnd.ToString("") & "','"
        Else
            sql += "" & calFechaCaducidad.SelectionEnd.ToString("") & "','"
        End If

        sql += "" & TipoLib.Replace("'", "''") & "','"
        sql += ""
        sql += ""
        sql += ""
        sql = sql & "" & lblPrograma.Tag & "','"
        sql += "" & permisos.codigo & "','"
        sql += ""

        conexionBD.Insert_BD_Local("", sql, "")
    End Sub


    ''' <summary>
    ''' Also called by cmdAceptarProg_Click to close the list after applying a choice.
    ''' </summary>
    Private Sub cmdCancelarProg_Click(sender As Object, e As EventArgs) Handles cmdCancelarProg.Click
        descripcionNueva = ""
        valorNuevo = 0

        frProgramas.Visible = False
    End Sub

    Private Sub cmdAceptarProg_Click(sender As Object, e As EventArgs) Handles cmdAceptarProg.Click
        ' Before any click valorNuevo is Nothing, which CDbl turns into 0, so nothing is applied.
        ' Setting lblPrograma.Text also switches the visible frame.
        If CDbl(valorNuevo) > 0 Then
            lblPrograma.Text = descripcionNueva
            lblPrograma.Tag = valorNuevo
            cmdCancelarProg_Click(cmdCancelarProg, e)
        End If
    End Sub

    ''' <summary>
    ''' Once three or more characters are typed, the first three are read as a program id; if it
    ''' differs from lblPrograma.Tag, the selection switches to that program. For example, typing
    ''' "045" while Tag is 12 looks up program 45. A non-numeric prefix or Tag throws inside the Try
    ''' and leaves the selection unchanged.
    ''' </summary>
    Private Sub txtId_TextChanged(sender As Object, e As EventArgs) Handles txtId.TextChanged
        If txtId.Text.Length > 2 Then
            Try
                Dim idPrograma = txtId.Text.Substring(0, 3)
                If (Integer.Parse(lblPrograma.Tag) = Integer.Parse(idPrograma)) = False Then
                    descripcionNueva = quitarNombreProgramaTienda(Integer.Parse(idPrograma))
                    Dim textoMsg() As String = {"", descripcionNueva, "", lblPrograma.Text, ""}
                    Dim r = MsgBox(String.Concat(textoMsg), MsgBoxStyle.YesNo, "")
                    If LCase(descripcionNueva).Contains("") Then
                        cmdDefinitivo.Visible = False
                    End If
                    valorNuevo = idPrograma

                    lblPrograma.Text = descripcionNueva
                    lblPrograma.Tag = valorNuevo
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads Descripcion from the first row only; with no row or a null value the result stays
    ''' empty. The reader is closed before returning.
    ''' </summary>
    Private Function quitarNombreProgramaTienda(ByVal idPrograma As Integer) As String
        Dim resto = ""
        Dim sql = "" & idPrograma
        Dim dr = conexionBD.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            If IsDBNull(dr("Descripcion")) = False Then
                resto = dr("Descripcion")
            End If
        End If
        dr.Close()
        Return resto
    End Function

    ''' <summary>
    ''' Uppercases the input and appends each character's alphabet position (Asc minus 64) with no
    ''' separator. For example, "ab" gives 1 then 2, shown as "12"; a digit such as "0" gives -16.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim id = InputBox("", "")
        If id.Length > 0 Then
            id = UCase(id)
            Dim suma = ""
            For Each c In id
                suma = suma & Asc(c) - 64
            Next
            MsgBox("" & suma, MsgBoxStyle.Information, "")
        End If
    End Sub
End Class
