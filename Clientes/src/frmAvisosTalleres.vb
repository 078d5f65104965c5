' Lists the revisions due in a chosen date range, joined with their customers, and lets the user
' notify each customer by email, WhatsApp or SMS from the grid. CargarGridAlertas binds the
' revisions query to the grid. It then looks up each row in the notices table to fill three
' counters, one per channel. A click on a send column passes that row's values to EnvioEmail,
' EnvioWhatsapp or EnvioSMS. Each of these calls its EnviarNotificacion function and, only on
' success, raises the matching counter (inserting the notices row on the first send) and reloads
' the grid. A shared field keeps a single open instance, handed out by Instance and released in
' FormClosing.
Imports ConexionBD
Imports Utilidades
Imports Redimensionar
Imports EnvioMensajes

Public Class frmAvisosTalleres
    Inherits System.Windows.Forms.Form
#Region "declaraciones"
    ''' <summary>
    ''' Connection used for every query, update and insert here, and passed on to the mail, WhatsApp
    ''' and SMS senders.
    ''' </summary>
    Private bd As ConexionBD.ConexionBD
    Private ut As Utilidades.Utilidades1
    ''' <summary>
    ''' Employee whose name is given as sender name for emails; stays Nothing when the parameterless
    ''' constructor is used.
    ''' </summary>
    Private empleadoAcceso As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' The one open form returned by Instance; FormClosing sets it back to Nothing so the next
    ''' request builds a new form.
    ''' </summary>
    Shared f As frmAvisosTalleres
    ''' <summary>
    ''' Set only by the parameterless constructor, from the saved setting.
    ''' </summary>
    Public codVehiculo As Integer
    ''' <summary>
    ''' Starts as the Access driver resource; the constructors may switch it to a SQL driver
    ''' depending on the connection string.
    ''' </summary>
    Private driver As String = My.Resources.Driver_Access
    ''' <summary>
    ''' Format for the date literals of the revisions query, which wraps them in # as Access date
    ''' syntax expects.
    ''' </summary>
    Private formatoFecha As String = My.Resources.formato_fechaAccess
    ''' <summary>
    ''' When the setting is nonzero, changing either date picker reloads the grid at once; otherwise
    ''' a new range shows only at the next explicit CargarGridAlertas call.
    ''' </summary>
    Private activarRefresco As Boolean = My.Settings.activarRefresco <> 0
#End Region
#Region "New y propiedades"
    ''' <summary>
    ''' Takes the caller's connection, utilities and employee permissions instead of opening its
    ''' own.
    ''' </summary>
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado)

        Me.bd = _bd
        Me.ut = _ut
        Me.empleadoAcceso = _empleadoAcceso

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim [redim] As New Redimensionar.Redimensionar()

        ' Scales the form from its designed size to the primary screen's working area; it runs
        ' after InitializeComponent so the controls already exist.
        [redim].CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        Dim coloreador As New Colorear(bd.conexion, ut.disco_num, ut.proc)
        coloreador.ColorearFormulario(Me)
        ' Matching is done on the upper-cased connection string, so only resource text in upper
        ' case can match; Azure is tested first and wins if both names appear.
        If UCase(bd.conexion.ConnectionString).Contains(My.Resources.ServidorAzure) Then
            driver = My.Resources.Driver_SQL
        ElseIf UCase(bd.conexion.ConnectionString).Contains(My.Resources.ServidorLocal) Then
            driver = My.Resources.Driver_SQL_Server
        End If
    End Sub
    ''' <summary>
    ''' Standalone use: opens its own connection, builds utilities from resource paths and reads the
    ''' vehicle code from settings; only the Azure server switches the driver here.
    ''' </summary>
    Public Sub New()

        Me.bd = ConexionBD.ConexionBD.AbrirConexion
        Me.ut = New Utilidades.Utilidades1(bd.conexion, My.Resources.discoAplicaciones, My.Resources.procesador, "", Application.StartupPath)
        codVehiculo = My.Settings.codvehiculo

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim [redim] As New Redimensionar.Redimensionar()

        [redim].CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        Dim coloreador As New Colorear(bd.conexion, ut.disco_num, ut.proc)
        coloreador.ColorearFormulario(Me)
        If UCase(bd.conexion.ConnectionString).Contains(My.Resources.ServidorAzure) Then
            driver = My.Resources.Driver_SQL
        End If
    End Sub

    ''' <summary>
    ''' Returns the open form, bringing it to front and ignoring the arguments, or builds a new one
    ''' with them; it does not show a new form.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado) As frmAvisosTalleres
        Get
            If f Is Nothing Then
                f = New frmAvisosTalleres(_bd, _ut, _empleadoAcceso)
            Else
                f.Activate()
            End If

            Return f
        End Get
    End Property
#End Region
#Region "configuracion del formulario"
    Private Sub frmAvisosTalleres_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setting the pickers below raises their ValueChanged handlers, which already reload the
        ' grid when this flag is on, before the explicit load that follows.
        activarRefresco = My.Settings.activarRefresco <> 0
        dtpDesde.Value = DateTime.Now
        ' Default range runs from now to five days ahead, e.g. opened on day 1 it ends on day 6.
        dtpHasta.Value = DateTime.Now.AddDays(5)
        Call CargarGridAlertas()
        activarRefresco = My.Settings.activarRefresco <> 0
        ' Stacks Panel3 just under Panel1 and Panel2 under Panel3, one pixel apart, using the
        ' heights left after resizing.
        Panel3.Top = Panel1.Height + 1
        Panel2.Top = Panel1.Height + Panel3.Height + 1
    End Sub
#End Region
#Region "metodos publicos"
    ''' <summary>
    ''' Rebuilds the whole grid. It binds the revisions found between the two picker dates, fills
    ''' the three counter columns row by row and reapplies the column order. It runs on load, on
    ''' picker changes when enabled, and after each successful send.
    ''' </summary>
    Public Sub CargarGridAlertas()
        ' Between includes both end dates; the inner join keeps only revisions with a matching
        ' customer, and rows come out by revision date, earliest first.
        Dim sSQL As String = "SELECT nomcliente, matricula, codrevision, nomrevision, codcliente, codtiporevision, email, movil" _
             & " FROM[Clientes] INNER JOIN [Refrevisiones] " _
             & " ON Clientes.[codcliente] = Refrevisiones.[codcliente] " _
             & " WHERE fecharevision Between #" + Format(dtpDesde.Value, formatoFecha) _
             & "# AND #" + Format(dtpHasta.Value, formatoFecha) + "#" _
             & " ORDER BY Refrevisiones.[fecharevision]"
        Dim dtLineas As DataTable = bd.ConsultaBD_DataTable(sSQL)
        gridAlertas.DataSource = dtLineas

        ' One lookup per row in the notices table, keyed by revision, customer and revision type;
        ' the type is text, so single quotes are doubled (O'B becomes 'O''B') to keep the literal
        ' closed.
        For Each row As DataGridViewRow In gridAlertas.Rows
            sSQL = My.Resources.sSelect + "*" + My.Resources.sFrom + My.Resources.nombreTablaAvisos & My.Resources.sWhere + "codrevision" & My.Resources.sIgual & row.Cells("codrevision").Value & My.Resources.YCampo + "codcliente" & My.Resources.sIgual & row.Cells("codcliente").Value & " and " & "codtiporevision" & "='" & Replace(Convert.ToString(row.Cells("codtiporevision").Value), "'", "''") & "'"
            Dim drAv As DataTableReader = bd.ConsultaBD_DataTableReader(sSQL)
            ' No notices row means nothing was sent yet, so all three counters show 0; a null
            ' counter also shows 0.
            If drAv.Read Then
                row.Cells("fechaenviosms").Value = IIf(IsDBNull(drAv.Item("fechaenviosms")), 0, drAv.Item("fechaenviosms"))
                row.Cells("fechaenvioemail").Value = IIf(IsDBNull(drAv.Item("fechaenvioemail")), 0, drAv.Item("fechaenvioemail"))
                row.Cells("fechaenviowhatsapp").Value = IIf(IsDBNull(drAv.Item("fechaenviowhatsapp")), 0, drAv.Item("fechaenviowhatsapp"))
            Else
                row.Cells("fechaenviosms").Value = 0
                row.Cells("fechaenvioemail").Value = 0
                row.Cells("fechaenviowhatsapp").Value = 0
            End If
            drAv.Close()
            ' Rows whose revision name equals the expired-service resource get a yellow
            ' background.
            If row.Cells("nomrevision").Value = My.Resources.ServicioExpirado Then
                row.DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next row
        ' Fixes the visible order after binding: customer, plate and revision, then the three send
        ' columns, then the email, WhatsApp and SMS counters.
        gridAlertas.Columns("nomcliente").DisplayIndex = 2
        gridAlertas.Columns("Matricula").DisplayIndex = 3
        gridAlertas.Columns("nomrevision").DisplayIndex = 4
        gridAlertas.Columns("enviaremail").DisplayIndex = 5
        gridAlertas.Columns("enviarwa").DisplayIndex = 6
        gridAlertas.Columns("enviarsms").DisplayIndex = 7
        gridAlertas.Columns("fechaenvioemail").DisplayIndex = 8
        gridAlertas.Columns("fechaenviowhatsapp").DisplayIndex = 9
        gridAlertas.Columns("fechaenviosms").DisplayIndex = 10
    End Sub


#End Region

    Private Sub gridAlertas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridAlertas.CellClick
        ' RowIndex -1 is the header row, so header clicks do nothing.
        If (e.RowIndex > -1) Then
            Dim fila As Long
            Dim nomcliente As String
            Dim correo As String
            Dim codrevision As Long
            Dim destinoWhatsapp As String
            Dim telefonoMovil As String
            Dim nomrevision As String
            Dim tipoRevision As String
            Dim codcliente As String
            fila = e.RowIndex
            nomrevision = ""
            tipoRevision = ""
            ' All values are copied out before dispatch, so the send methods get plain values and
            ' not the row itself.
            Dim row As DataGridViewRow = gridAlertas.Rows(fila)
            nomcliente = row.Cells("nomcliente").Value
            codcliente = row.Cells("codcliente").Value
            correo = row.Cells("email").Value
            codrevision = row.Cells("codrevision").Value
            destinoWhatsapp = row.Cells("fechaenviowhatsapp").Value
            telefonoMovil = row.Cells("Movil").Value
            nomrevision = row.Cells("nomrevision").Value
            tipoRevision = row.Cells("codtiporevision").Value
            row = Nothing
            ' VB accepts non-constant Case values; the send column indexes are looked up at click
            ' time, and clicks on any other column do nothing.
            Select Case e.ColumnIndex
                Case gridAlertas.Columns("enviaremail").Index
                    EnvioEmail(CLng(codcliente), nomcliente, correo, codrevision, nomrevision, tipoRevision)
                Case gridAlertas.Columns("enviarwa").Index
                    EnvioWhatsapp(CLng(codcliente), nomcliente, destinoWhatsapp, codrevision, nomrevision, tipoRevision)
                Case gridAlertas.Columns("enviarsms").Index
                    EnvioSMS(CLng(codcliente), nomcliente, telefonoMovil, codrevision, nomrevision, tipoRevision)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Reloads only while activarRefresco is on.
    ''' </summary>
    Private Sub dtpDesde_ValueChanged(sender As Object, e As EventArgs) Handles dtpDesde.ValueChanged
        If activarRefresco Then
            CargarGridAlertas()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the start picker.
    ''' </summary>
    Private Sub dtpHasta_ValueChanged(sender As Object, e As EventArgs) Handles dtpHasta.ValueChanged
        If activarRefresco Then
            CargarGridAlertas()
        End If
    End Sub

    ''' <summary>
    ''' Builds the text from the two message resources around the customer and revision names, sends
    ''' it, and on success records the send for this revision.
    ''' </summary>
    Public Sub EnvioEmail(codcliente As Long, nomCliente As String, email As String, codrevision As Long, nomRevision As String, codtiporevision As String)
        Dim mensaje As String = ""
        mensaje = My.Resources.msgEnvio + nomCliente + My.Resources.msgEnvio2 + nomRevision
        Dim enviado As Boolean = EnviarNotificacionEmail(bd, ut, email, mensaje)
        If enviado Then
            ' Same key as the grid lookup: revision, customer and the quoted revision type.
            Dim sSQL As String = My.Resources.sSelect + "*" + My.Resources.sFrom + My.Resources.nombreTablaAvisos & My.Resources.sWhere + "codrevision" & My.Resources.sIgual + CStr(codrevision) + My.Resources.YCampo + "codcliente" & My.Resources.sIgual + CStr(codcliente) & My.Resources.YCampo + "codtiporevision=" & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'"
            Dim drav As DataTableReader = bd.ConsultaBD_DataTableReader(sSQL)
            If drav.Read Then
                ' Raises the stored email counter by one, counting null as 0; e.g. a stored 2 is
                ' written as '3'.
                sSQL = "fechaenvioemail = " & My.Resources.comillaSimple & (IIf(IsDBNull(drav.Item("fechaenvioemail")), 0, drav.Item("fechaenvioemail")) + 1) & "'"
                ' The date and time stamp is shared by all three channels, so it always holds the
                ' latest send on any of them.
                sSQL = sSQL + My.Resources.sComa + "fechaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortDateString + "'"
                sSQL = sSQL + My.Resources.sComa + "horaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortTimeString + "'"
                bd.Update_BD_Local(My.Resources.nombreTablaAvisos, sSQL, My.Resources.sWhere + "codrevision" & My.Resources.sIgual + CStr(codrevision) + My.Resources.YCampo + "codcliente" & My.Resources.sIgual + CStr(codcliente) + My.Resources.YCampo + "codtiporevision=" & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'")
            Else
                ' First send for this key creates the row with the email counter at 1 and the
                ' other two at 0.
                Dim sSQLInsert As String = ""
                sSQLInsert = "codcliente = " & My.Resources.comillaSimple & CStr(codcliente) & "'"
                sSQLInsert &= My.Resources.sComa
                sSQLInsert = sSQLInsert & "codrevision = " & My.Resources.comillaSimple & CStr(codrevision) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa
                sSQLInsert = sSQLInsert & "fechaenvioemail = " & My.Resources.comillaSimple & CStr(1) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviosms = " & My.Resources.comillaSimple & CStr(0) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviowhatsapp = " & My.Resources.comillaSimple & CStr(0) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortDateString & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "horaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortTimeString & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "codtiporevision = " & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'"
                bd.Insert_BD_Local(My.Resources.nombreTablaAvisos, sSQLInsert, "")
            End If
            drav.Close()
            ' The reader is closed before the reload, and the reload makes the grid show the new
            ' count.
            Call CargarGridAlertas()
        End If
    End Sub

    ''' <summary>
    ''' SMS form of EnvioEmail; the third argument receives the mobile number from the grid, and
    ''' only the SMS counter changes.
    ''' </summary>
    Public Sub EnvioSMS(codcliente As Long, nomCliente As String, email As String, codrevision As Long, nomRevision As String, codtiporevision As String)
        Dim mensaje As String = ""
        mensaje = My.Resources.msgEnvio + nomCliente + My.Resources.msgEnvio2 + nomRevision
        Dim enviado As Boolean = EnviarNotificacionSMS(bd, ut, email, codcliente, mensaje)
        If enviado Then
            Dim sSQL As String = My.Resources.sSelect + "*" + My.Resources.sFrom + My.Resources.nombreTablaAvisos & My.Resources.sWhere + "codrevision" & My.Resources.sIgual + CStr(codrevision) + My.Resources.YCampo + "codcliente" & My.Resources.sIgual + CStr(codcliente) & My.Resources.YCampo + "codtiporevision=" & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'"
            Dim drav As DataTableReader = bd.ConsultaBD_DataTableReader(sSQL)
            If drav.Read Then
                ' Raises the stored SMS counter by one, null counted as 0, and restamps the shared
                ' date and time.
                sSQL = "fechaenviosms = " & My.Resources.comillaSimple & (IIf(IsDBNull(drav.Item("fechaenviosms")), 0, drav.Item("fechaenviosms")) + 1) & "'"
                sSQL = sSQL + My.Resources.sComa + "fechaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortDateString + "'"
                sSQL = sSQL + My.Resources.sComa + "horaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortTimeString + "'"
                bd.Update_BD_Local(My.Resources.nombreTablaAvisos, sSQL, My.Resources.sWhere + "codrevision" & My.Resources.sIgual + CStr(codrevision) + My.Resources.YCampo + "codcliente" & My.Resources.sIgual + CStr(codcliente) + My.Resources.YCampo + "codtiporevision=" & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'")
            Else
                ' First SMS for this key: the row starts with the SMS counter at 1 and the others
                ' at 0.
                Dim sSQLInsert As String = ""
                sSQLInsert = "codcliente = " & My.Resources.comillaSimple & CStr(codcliente) & "'"
                sSQLInsert &= My.Resources.sComa
                sSQLInsert = sSQLInsert & "codrevision = " & My.Resources.comillaSimple & CStr(codrevision) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa
                sSQLInsert = sSQLInsert & "fechaenvioemail = " & My.Resources.comillaSimple & CStr(0) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviosms = " & My.Resources.comillaSimple & CStr(1) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviowhatsapp = " & My.Resources.comillaSimple & CStr(0) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortDateString & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "horaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortTimeString & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "codtiporevision = " & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'"
                bd.Insert_BD_Local(My.Resources.nombreTablaAvisos, sSQLInsert, "")
            End If
            drav.Close()
            Call CargarGridAlertas()
        End If
    End Sub
    ''' <summary>
    ''' WhatsApp form of EnvioEmail: the same update-or-insert, changing only the WhatsApp counter.
    ''' </summary>
    Public Sub EnvioWhatsapp(codcliente As Long, nomCliente As String, email As String, codrevision As Long, nomRevision As String, codtiporevision As String)
        Dim mensaje As String = ""
        mensaje = My.Resources.msgEnvio + nomCliente + My.Resources.msgEnvio2 + nomRevision
        Dim enviado As Boolean = EnviarNotificacionWhatsApp(bd, ut, email, codcliente, mensaje)
        If enviado Then
            Dim sSQL As String = My.Resources.sSelect + "*" + My.Resources.sFrom + My.Resources.nombreTablaAvisos & My.Resources.sWhere + "codrevision" & My.Resources.sIgual + CStr(codrevision) + My.Resources.YCampo + "codcliente" & My.Resources.sIgual + CStr(codcliente) & My.Resources.YCampo + "codtiporevision=" & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'"
            Dim drav As DataTableReader = bd.ConsultaBD_DataTableReader(sSQL)
            If drav.Read Then
                ' Raises the stored WhatsApp counter by one, null counted as 0, and restamps the
                ' shared date and time.
                sSQL = "fechaenviowhatsapp = " & My.Resources.comillaSimple & (IIf(IsDBNull(drav.Item("fechaenviowhatsapp")), 0, drav.Item("fechaenviowhatsapp")) + 1) & "'"
                sSQL = sSQL + My.Resources.sComa + "fechaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortDateString + "'"
                sSQL = sSQL + My.Resources.sComa + "horaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortTimeString + "'"
                bd.Update_BD_Local(My.Resources.nombreTablaAvisos, sSQL, My.Resources.sWhere + "codrevision" & My.Resources.sIgual + CStr(codrevision) + My.Resources.YCampo + "codcliente" & My.Resources.sIgual + CStr(codcliente) + My.Resources.YCampo + "codtiporevision=" & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'")
            Else
                ' First WhatsApp send for this key: the row starts with the WhatsApp counter at 1
                ' and the others at 0.
                Dim sSQLInsert As String = ""
                sSQLInsert = "codcliente = " & My.Resources.comillaSimple & CStr(codcliente) & "'"
                sSQLInsert &= My.Resources.sComa
                sSQLInsert = sSQLInsert & "codrevision = " & My.Resources.comillaSimple & CStr(codrevision) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa
                sSQLInsert = sSQLInsert & "fechaenvioemail = " & My.Resources.comillaSimple & CStr(0) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviosms = " & My.Resources.comillaSimple & CStr(0) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviowhatsapp = " & My.Resources.comillaSimple & CStr(1) & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "fechaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortDateString & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "horaenviovto = " & My.Resources.comillaSimple & DateTime.Now.ToShortTimeString & "'"
                sSQLInsert = sSQLInsert & My.Resources.sComa + "codtiporevision = " & My.Resources.comillaSimple & Replace(codtiporevision, "'", "''") & "'"
                bd.Insert_BD_Local(My.Resources.nombreTablaAvisos, sSQLInsert, "")
            End If
            drav.Close()
            Call CargarGridAlertas()
        End If
    End Sub
    ''' <summary>
    ''' Returns True as soon as a non-empty address is handed to a mail service, whatever that
    ''' service does with it. The anymail setting chooses which sender class is used; both get the
    ''' same subject, text and sender name.
    ''' </summary>
    Public Function EnviarNotificacionEmail(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal email As String, ByVal mensaje As String) As Boolean
        Dim enviado As Boolean = 0
        If email.Length > 0 Then
            If My.Settings.anymail = True Then
                Dim servicio As New ServicioCorreos.EnviarCorreo(bd, ut)
                servicio.EnviarMensajeSimple(email, My.Resources.msgAsuntoEmail, mensaje, If(empleadoAcceso IsNot Nothing, empleadoAcceso.nombre, ""))
                enviado = 1
            Else
                Dim servicio As New Global.EnvioEmail.EnviarCorreo(bd, ut)
                servicio.EnviarMensajeSimple(email, My.Resources.msgAsuntoEmail, mensaje, If(empleadoAcceso IsNot Nothing, empleadoAcceso.nombre, ""))
                enviado = 1
            End If
        Else
            ' An empty address shows a warning and returns False, so the caller records nothing.
            MsgBox(My.Resources.errorEmail, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Resources.tituloAdvertencia)
        End If
        Return enviado
    End Function
    ''' <summary>
    ''' Opens a modal message form for the customer with the prepared text; it counts as sent only
    ''' if that form closes with OK. The result is read before Dispose.
    ''' </summary>
    Public Function EnviarNotificacionWhatsApp(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal email As String, ByVal codCliente As Long, ByVal mensaje As String) As Boolean
        Dim enviado As Boolean = 0
        If email.Length > 0 Then
            Dim frmMsg As New EnvioMensajes.frmMensaje(bd, ut, codCliente, mensaje)
            Dim loadResult As Integer = frmMsg.ShowDialog
            frmMsg.Dispose()
            If loadResult = DialogResult.OK Then

                enviado = 1
            End If

        Else
            MsgBox(My.Resources.errorEmail, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Resources.tituloAdvertencia)
        End If
        Return enviado
    End Function

    ''' <summary>
    ''' Opens a modal single-send form at the screen origin, sized to the whole working area. It
    ''' counts as sent only on OK; an empty number shows the mobile error and returns False.
    ''' </summary>
    Public Function EnviarNotificacionSMS(ByVal bd As ConexionBD.ConexionBD, ByVal ut As Utilidades.Utilidades1, ByVal email As String, ByVal codCliente As Long, ByVal mensaje As String) As Boolean
        Dim enviado As Boolean = 0
        If email.Length > 0 Then
            Dim frmMsg As New Global.SMS.frmEnvioIndividual(bd, ut, New Point(0, 0), New Size(Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height), codCliente, mensaje)
            Dim loadResult As Integer = frmMsg.ShowDialog
            frmMsg.Dispose()
            If loadResult = DialogResult.OK Then

                enviado = 1
            End If

        Else
            MsgBox(My.Resources.errorMovil, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Resources.tituloAdvertencia)
        End If
        Return enviado
    End Function

    ''' <summary>
    ''' Closing raises FormClosing, which frees the shared instance.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Releases the shared instance so Instance builds a fresh form next time.
    ''' </summary>
    Private Sub frmAvisosTalleres_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        f = Nothing
    End Sub
End Class
