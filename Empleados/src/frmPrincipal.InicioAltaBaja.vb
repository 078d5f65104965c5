' Manages employee records in a form: it loads the employee list into a grid, fills the detail
' fields from the selected row, and gates creation and deletion behind licence and permission
' checks. Both constructors set the same defaults and differ only in where the database and
' utilities objects come from. On load, the form clears the fields, loads the employees, then
' loads permissions, so later checks can consult _permissions. The codigo field holds the current
' employee's key; ClearFields and CancelAndClose reset it to 0, and ConfirmDelete uses it to
' choose the row to delete.
Imports ConexionBD
Imports PermisosEmpleado
Imports EmbeddedResources

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the caller's open database and utilities objects instead of opening its own, so the
    ''' form works on the same connection as its caller.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, Optional ByVal _vieneDeGastos As Boolean = False)

        _isEditing = False
        _employeeBindingSource = New BindingSource
        codigo = 0
        _lastSearch = ""
        _canModify = False
        _desdeGastos = False
        _isNew = False
        _servidor = ResourceStringReader.ReadString(8559)
        _database = _bd
        _utilities = _ut

        ' Set after the defaults above, so the caller's argument decides _desdeGastos.
        _desdeGastos = _vieneDeGastos

        ApplyLayoutAndColors()

    End Sub

    ''' <summary>
    ''' Opens its own connection and builds the utilities object from that connection, three
    ''' resource strings and the application folder, so the form can run without a caller supplying
    ''' them.
    ''' </summary>
    Public Sub New()

        _isEditing = False
        _employeeBindingSource = New BindingSource
        codigo = 0
        _lastSearch = ""
        _canModify = False
        _desdeGastos = False
        _isNew = False
        _servidor = ResourceStringReader.ReadString(8559)
        _database = ConexionBD.ConexionBD.AbrirConexion()
        _utilities = New Utilidades.Utilidades1(_database.conexion,
                                               ResourceStringReader.ReadString(8584),
                                               ResourceStringReader.ReadString(8605),
                                               ResourceStringReader.ReadString(8626),
                                               Application.StartupPath
                                               )


        ApplyLayoutAndColors()

    End Sub

    ''' <summary>
    ''' Clearing _instance when the form closes means the stored reference never points at a
    ''' disposed form.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _instance = Nothing
    End Sub

    ''' <summary>
    ''' Leaves codigo at 0 together with a Cancel dialog result, so the form closes with no employee
    ''' chosen.
    ''' </summary>
    Private Sub CancelAndClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        codigo = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' The order matters. Fields are cleared before the list loads, and rellenarCampos runs after
    ''' LoadEmployees so the grid already has rows to read. LoadPermissions must run before
    ''' _permissions is used, because _permissions stays Nothing until it does.
    ''' </summary>
    Private Sub InitializeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.BackColor = _colorizer.ObtenerColor_Barras

        _lastSearch = Application.StartupPath & ResourceStringReader.ReadString(53)
        If _isNew Then
            _lastSearch = Application.StartupPath & ResourceStringReader.ReadString(53)
        End If

        ' The panel shows only when the stored integer is non-zero, and its height is fixed at 272
        ' pixels.
        frMasDatos.Visible = ResourceBlobReader.ReadInt32(8) <> 0
        frMasDatos.Height = 272
        frMasDatos.BackColor = Panel6.BackColor

        colorcarPaneles()


        ClearFields()

        LoadEmployees()

        rellenarCampos()

        ' Stacks the panels below Panel1 using its current height, with gaps of 12 and 16 pixels.
        Panel3.Top = Panel1.Height + 12
        Panel2.Top = Panel1.Height + Panel3.Height + 16

        LoadPermissions()

        _canModify = _permissions.ObtenerRestriccionModificar(_database, Me.Name, ResourceStringReader.ReadString(68))
        _permissions.ObtenerListaRestricciones(_database)


    End Sub

    ''' <summary>
    ''' Builds a query from the utilities values and narrows it by client, and by store only when a
    ''' client is set. It then creates _permissions from the first row's column. If that column is
    ''' null, or no row comes back, a stored default integer and a different name are used instead.
    ''' </summary>
    Private Sub LoadPermissions()

        Dim sql As String = ResourceStringReader.ReadString(87) & _utilities.disco_num & _utilities.proc & ResourceStringReader.ReadString(212)

        If _database.idCliente > 0 Then
            sql = sql & ResourceStringReader.ReadString(215) & CStr(_database.idCliente)
            If _database.tienda > 0 Then sql = sql & ResourceStringReader.ReadString(250) & CStr(_database.tienda)
        End If

        ' The reader is closed at the end of the method; only the first row is read.
        Dim dt As DataTableReader = _database.ConsultaBD_DataTableReader(sql)

        If dt.Read Then

            If IsDBNull(dt(ResourceStringReader.ReadString(279))) = False Then

                _permissions = New PermisosEmpleado.PermisosEmpleado(CStr(dt(ResourceStringReader.ReadString(279))), ResourceStringReader.ReadString(279))
            Else
                _permissions = New PermisosEmpleado.PermisosEmpleado(CStr(ResourceBlobReader.ReadInt32(36)), ResourceStringReader.ReadString(296))
            End If
        Else
            _permissions = New PermisosEmpleado.PermisosEmpleado(CStr(ResourceBlobReader.ReadInt32(40)), ResourceStringReader.ReadString(296))
        End If

        dt.Close()

    End Sub

    ''' <summary>
    ''' Returns True when the action is denied, so callers go ahead only on False. With no
    ''' permissions object or no restriction list it returns False. A match also shows a denial
    ''' dialog, whose default-values flag depends on the connection string containing either of two
    ''' resource strings.
    ''' </summary>
    Private Function CheckPermission(cualControl As String) As Boolean
        Dim devolver As Boolean = False

        If (_permissions Is Nothing) = False Then

            If (_permissions.ListaRestricciones Is Nothing) = False Then

                Dim rest As New PermisosEmpleado.Permisos(ResourceStringReader.ReadString(68), ResourceStringReader.ReadString(313), cualControl)

                If _permissions.ListaRestricciones.Contains(rest) Then
                    Dim cogerValoresDefecto As Boolean = False
                    If _database.conexion.ConnectionString.Contains(ResourceStringReader.ReadString(338)) Or _database.conexion.ConnectionString.Contains(ResourceStringReader.ReadString(367)) Then cogerValoresDefecto = True
                    Dim fmPermisoDenegado As New Avisos.frmPermisoDenegado(cogerValoresDefecto)
                    fmPermisoDenegado.ShowDialog()
                    devolver = True
                End If
            End If
        End If
        CheckPermission = devolver
    End Function

    ''' <summary>
    ''' Positions the OK/cancel strip at the delete button's height across the full client width. It
    ''' also hides the client list, and shows cmdYoutube only when _servidor equals one resource
    ''' string.
    ''' </summary>
    Public Sub colorcarPaneles()

        frOkCancel.Top = cmdEliminar.Top
        frOkCancel.Left = 0
        frOkCancel.Width = Me.ClientSize.Width
        frListaClientes.Top = txtNombre.Top
        frListaClientes.Left = Panel5.Left
        frListaClientes.Visible = False

        cmdYoutube.Visible = False

        If _servidor = ResourceStringReader.ReadString(338) Then cmdYoutube.Visible = True

    End Sub

    Private Sub ClearFields()

        txtNombre.Text = ""
        txtApellidos.Text = ""
        txtDNI.Text = ""
        txtTelefono.Text = ""
        txtMovil.Text = ""
        txtDireccion.Text = ""
        txtPoblacion.Text = ""
        txtProvincia.Text = ""
        txtCP.Text = ""
        txtClave.Text = ""
        ' The hire-date field is not left blank; it is reset to today's date in the short date
        ' format.
        txtFechaAlta.Text = DateTime.Now.ToShortDateString()
        txtNomBanco.Text = ""
        txtIBAN.Text = ""
        txtSwift.Text = ""
        txtCuenta.Text = ""
        txtObservaciones.Text = ""

        picFoto.Image = Nothing
        picFoto.Tag = ""
        picColor.BackColor = Color.Transparent
        picColor.Tag = ""
        lblEjemploColor.Visible = False

        chkAgenda.Checked = False

        frListaClientes.Visible = False

        txtBuscaNombre.Text = ""
        txtBuscaCIF.Text = ""
        txtEmail.Text = ""
        chkActivo.Checked = False

        chkControlHorario.Checked = False
        chkNivelAcceso.Checked = False

        ' A codigo of 0 marks that no stored employee is loaded, which the delete path relies on
        ' when building its condition.
        codigo = 0

    End Sub

    ''' <summary>
    ''' The same DataTable is bound to the grid and to _employeeBindingSource, so both see the same
    ''' rows after each reload.
    ''' </summary>
    Private Sub LoadEmployees()

        Dim consulta As String = ResourceStringReader.ReadString(386)


        ' With idCliente at 0, no client or store condition is appended and the base query runs as
        ' it stands; the store condition needs a store too, as in LoadPermissions.
        If _database.idCliente > 0 Then
            consulta = consulta & ResourceStringReader.ReadString(1232) & CStr(_database.idCliente)
            If _database.tienda > 0 Then
                consulta = consulta & ResourceStringReader.ReadString(250) & CStr(_database.tienda)
            End If
        End If

        Dim dt As DataTable = _database.ConsultaBD_DataTable(consulta)


        gridEmpleados.DataSource = dt

        _employeeBindingSource.DataSource = dt


    End Sub

    Private Sub SetYellowBackground(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.GotFocus, txtBuscaCIF.GotFocus, txtBuscaNombre.GotFocus, txtTelefono.GotFocus, txtDNI.GotFocus, txtCP.GotFocus, txtProvincia.GotFocus, txtPoblacion.GotFocus, txtDireccion.GotFocus, txtApellidos.GotFocus, txtClave.GotFocus, txtMovil.GotFocus, txtSwift.GotFocus, txtCuenta.GotFocus, txtIBAN.GotFocus, txtNomBanco.GotFocus, txtEmail.GotFocus

        ' The handler sets BackColor on an untyped sender, which relies on late binding; every
        ' control listed in Handles is a text box.
        sender.BackColor = Color.Yellow

    End Sub

    '---------------------------------------------------------
    '   Quitar color de fondo al salir del control
    '---------------------------------------------------------
    Private Sub SetWhiteBackground(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNombre.LostFocus, txtBuscaCIF.LostFocus, txtBuscaNombre.LostFocus, txtTelefono.LostFocus, txtDNI.LostFocus, txtCP.LostFocus, txtProvincia.LostFocus, txtPoblacion.LostFocus, txtDireccion.LostFocus, txtApellidos.LostFocus, txtClave.LostFocus, txtSwift.LostFocus, txtCuenta.LostFocus, txtIBAN.LostFocus, txtNomBanco.LostFocus, txtEmail.LostFocus

        sender.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' For example, clicking row 3 of a five-row grid selects that row's key cell, refreshes the
    ''' grid and refills the detail fields from it.
    ''' </summary>
    Private Sub SelectGridRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridEmpleados.CellClick

        Dim nuevacelda As Long = e.RowIndex

        ' A header click (negative index) or an index past the last row is ignored; any row,
        ' the first one too, moves the current cell and refills the fields.
        If nuevacelda < 0 Or (nuevacelda < gridEmpleados.Rows.Count) = False Then nuevacelda = -1

        If nuevacelda > -1 Then
            gridEmpleados.ClearSelection()
            ' Setting CurrentCell to the key column cell makes that row current, which is what
            ' rellenarCampos reads from.
            gridEmpleados.CurrentCell = gridEmpleados.Rows(nuevacelda).Cells(ResourceStringReader.ReadString(1324))
            gridEmpleados.Refresh()
            rellenarCampos()
        End If

    End Sub


    ''' <summary>
    ''' Returns one more than the value read from the first row, so a value of 41 gives 42. A null
    ''' value gives 1, and no row at all gives 0. When tienda is above zero, a condition with
    ''' idCliente is appended to the query.
    ''' </summary>
    Private Function GetNextId() As Long

        GetNextId = 0
        Dim sql As String = ResourceStringReader.ReadString(1741)

        If _database.tienda > 0 Then sql = sql & ResourceStringReader.ReadString(1232) & CStr(_database.idCliente)

        Dim dt As DataTableReader = _database.ConsultaBD_DataTableReader(sql)

        If dt.Read Then
            GetNextId = CLng(IIf(IsDBNull(dt(ResourceStringReader.ReadString(1828))), 0, dt(ResourceStringReader.ReadString(1828))))
            GetNextId += 1
        End If

    End Function

    ''' <summary>
    ''' Requires both name and surname. The name is checked first, so with both empty only the name
    ''' warning appears and focus goes to txtNombre.
    ''' </summary>
    Private Function ValidateRequiredFields() As Boolean
        Dim devolver As Boolean = False

        If txtNombre.Text.Length > 0 Then
            If txtApellidos.Text.Length > 0 Then
                devolver = True
            Else
                MsgBox(ResourceStringReader.ReadString(2410), CType(ResourceBlobReader.ReadInt32(720), MsgBoxStyle), ResourceStringReader.ReadString(2475))
                txtApellidos.Focus()
            End If
        Else
            MsgBox(ResourceStringReader.ReadString(2542), CType(ResourceBlobReader.ReadInt32(724), MsgBoxStyle), ResourceStringReader.ReadString(2475))
            txtNombre.Focus()
        End If

        ValidateRequiredFields = devolver
    End Function

    ''' <summary>
    ''' The item limit is checked before the permission check, so an over-limit licence shows only
    ''' the limit notice. Once both checks pass, _canModify is set True and the fields are cleared
    ''' so a new record can be entered.
    ''' </summary>
    Private Sub HandleNewClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click

        If _utilities.ComprobarLimiteItems(ResourceStringReader.ReadString(2599)) = True Then

            If CheckPermission(Me.cmdNuevo.Name) = False Then
                _canModify = True
                ClearFields()
                txtNombre.Focus()
                SetOkCancelVisible(False)
            End If
        Else
            Dim fmLimiteLicType As New Avisos.frmAvisoLimite(ResourceStringReader.ReadString(2599))
            fmLimiteLicType.ShowDialog()
        End If

    End Sub

    Private Sub ShowDeleteConfirmation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click

        ' One licence type blocks deletion outright with a notice, and the permission check is
        ' skipped for it.
        If _utilities.ObtenerTipoLic() = ResourceStringReader.ReadString(2618) Then
            Dim fmModCaducado As New Avisos.frmModCaducado
            fmModCaducado.ShowDialog()
        Else
            If CheckPermission(Me.cmdEliminar.Name) = False Then
                ' The confirmation panel sits at fixed coordinates (144, 263) and takes Panel3's
                ' size. Its label shows the name and surname of the record about to be deleted.
                frEliminar.Location = New Point(144, 263)
                frEliminar.Size = Panel3.Size
                frEliminar.Visible = True
                lblDescripcion.Text = txtNombre.Text & ResourceStringReader.ReadString(2407) & txtApellidos.Text
            End If
        End If

    End Sub

    Private Sub HideDeletePanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelarEliminar.Click

        frEliminar.Visible = False

    End Sub

    ''' <summary>
    ''' The delete uses codigo, and the incidence text uses the name fields, before ClearFields
    ''' runs. Clearing first would reset codigo to 0 and empty those fields.
    ''' </summary>
    Private Sub ConfirmDelete(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminarProveedor.Click

        frEliminar.Visible = False

        _database.Delete_BD_Local(ResourceStringReader.ReadString(2324), ResourceStringReader.ReadString(2621) & CStr(codigo))

        Dim id As Long = GetNextCode()

        _database.GenerarIncidencia(ResourceStringReader.ReadString(2324), "", "", "", ResourceStringReader.ReadString(2640), id, ResourceStringReader.ReadString(2645) & txtNombre.Text & ResourceStringReader.ReadString(2407) & txtApellidos.Text)

        ClearFields()
        ' Reloading the list and refilling the fields leaves the form showing the remaining
        ' employees once the deleted row is gone.
        LoadEmployees()
        rellenarCampos()

        SetOkCancelVisible(False)

    End Sub

End Class
