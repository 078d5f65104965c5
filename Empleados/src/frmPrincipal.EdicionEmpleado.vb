' Employee-editing part of the main form: it filters the employee grid, edits the photo and
' colour, animates the "more data" panel, lists an employee's clients and builds the single form
' instance. Edit handlers return early unless _isEditing is set. Otherwise they call
' SetOkCancelVisible(True), which shows the confirm/cancel frame only when _canModify allows it.
' The photo path and the colour travel in the Tag of picFoto and picColor. Filtering works through
' the shared _employeeBindingSource, and data access goes through _database.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the highest existing codigo, or 999 when the table has no rows or the maximum is
    ''' NULL. The table name is built from the disk number and process prefix held in _utilities.
    ''' </summary>
    Private Function GetNextCode() As Long
        Dim sigempleado As Long = 999
        Dim dt As DataTableReader = _database.ConsultaBD_DataTableReader("select max(codigo) as maximo from " & _utilities.disco_num & _utilities.proc & "Empleado")
        If dt.Read Then
            ' IIf evaluates both branches, but the NULL check picks 999 before the column is used
            ' as a number.
            sigempleado = IIf(IsDBNull(dt("maximo")), 999, dt("maximo"))
        End If
        dt.Close()

        Return sigempleado
    End Function

    Private Sub OnFilterTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscaCIF.TextChanged, txtBuscaNombre.TextChanged
        Dim txt As TextBox = sender

        ' The comparison reads as (Name <> "txtBuscaCIF") = False, so it is true only for the CIF
        ' box. The CIF box filters on cif, and every other sender filters on nombre.
        If txt.Name <> "txtBuscaCIF" = False Then
            Filtrar_DataGridView(sender.Text, "cif", Me.gridEmpleados)
        Else
            Filtrar_DataGridView(sender.Text, "nombre", Me.gridEmpleados)
        End If
    End Sub

    ''' <summary>
    ''' Builds a RowFilter expression from the typed text and returns the number of rows it leaves
    ''' visible. It returns 0 when no data source is bound or when setting the filter throws.
    ''' </summary>
    Public Function Filtrar_DataGridView(ByVal texto As String, ByVal campo As String, ByVal DataGridView As DataGridView) As Integer
        If _employeeBindingSource.DataSource Is Nothing Then Return 0
        Try
            Dim sFiltro As String = String.Empty

            If texto.Length > 0 Then
                ' Doubling single quotes keeps the text inside the literal, so O'Neil becomes
                ' '%O''Neil%'.
                Dim textoFiltro As String = texto.Replace("'", "''")
                sFiltro = campo & " like '%" & textoFiltro & "%'"
                ' True only when campo is "nombre". The name search then also matches activo,
                ' giving "nombre like '%ana%' or activo like '%ana%'".
                If campo <> "nombre" = False Then
                    sFiltro = campo & " like '%" & textoFiltro & "%' or activo like '%" & textoFiltro & "%'"
                End If
            End If

            ' An empty string clears the filter, so an empty search box shows all rows again.
            _employeeBindingSource.Filter = sFiltro
            DataGridView.DataSource = _employeeBindingSource.DataSource
            Return _employeeBindingSource.Count
        Catch ex As Exception
        End Try
        Return 0
    End Function


    Private Sub OnColorPreviewChanged(sender As Object, e As EventArgs) Handles picColor.BackColorChanged
        lblEjemploColor.BackColor = picColor.BackColor
    End Sub

    Private Sub OnPickPhotoClick(sender As Object, e As EventArgs) Handles picFoto.Click
        If _isEditing = False Then
            Exit Sub
        End If

        Dim dialogoImagen As New OpenFileDialog
        dialogoImagen.Title = "Seleccione la imagen para el cliente"
        dialogoImagen.InitialDirectory = Application.StartupPath
        dialogoImagen.Filter = "Archivos de imagenes (*.bmp;*.jpg;*.gif)|*.bmp;*.jpg;*.gif"
        dialogoImagen.FilterIndex = 1
        dialogoImagen.RestoreDirectory = True
        If dialogoImagen.ShowDialog() = DialogResult.OK Then
            Dim rutaArchivo As String = dialogoImagen.FileName
            If rutaArchivo.Length > 0 Then
                If IsFileSizeValid(rutaArchivo) Then
                    ' The Tag keeps the chosen file path alongside the loaded image, so the save
                    ' logic can find the file.
                    picFoto.Tag = rutaArchivo
                    picFoto.Load(rutaArchivo)
                Else
                    ' Files over the size limit are accepted only after the user confirms with
                    ' Yes.
                    Dim respuesta As MsgBoxResult = MsgBox("El archivo seleccionado, modificará el tamaño de la impresión de los informes que usen esta imagen, es recomendable que la imagen tega un tamaño máximo de 200 píxeles" & vbNewLine & _
                                                        "¿Desea continuar?", vbYesNo, "Error al insertar imagen")
                    If respuesta = MsgBoxResult.Yes Then
                        picFoto.Tag = rutaArchivo
                        picFoto.Load(rutaArchivo)
                    End If
                End If
            End If
        Else
        End If

        ' Reached whether or not a file was chosen, so cancelling the dialog still shows the
        ' confirm frame.
        SetOkCancelVisible(True)
    End Sub

    Private Sub OnPickColorClick(sender As Object, e As EventArgs) Handles lblEjemploColor.Click, picColor.Click
        If _isEditing = False Then
            Exit Sub
        End If

        Dim dialogoColor As New ColorDialog
        If dialogoColor.ShowDialog() = DialogResult.OK Then
            ' The ARGB value is stored as its decimal text, which is what ends up in picColor.Tag.
            Dim colorElegido As String = dialogoColor.Color.ToArgb
            If colorElegido.Length > 0 Then
                picColor.Tag = colorElegido
                picColor.BackColor = dialogoColor.Color
                lblEjemploColor.BackColor = dialogoColor.Color
            End If
        Else
        End If

        SetOkCancelVisible(True)
    End Sub

    Private Function IsFileSizeValid(ByVal rutaArchivo As String) As Boolean
        Dim retorno As Boolean = False
        ' Valid means the size is at most 50 KB after rounding. For example, 51,200 bytes gives
        ' 50.00 (valid) and 51,300 bytes gives 50.1 (too big).
        If getTamFile(rutaArchivo) > 50 = False Then
            retorno = True
        End If
        Return retorno
    End Function

    ''' <summary>
    ''' Returns the file size in kilobytes, rounded to two decimals. A missing file gives 0, which
    ''' IsFileSizeValid treats as within the limit.
    ''' </summary>
    Public Function getTamFile(ByVal path As String) As Double
        Dim fil As IO.FileInfo
        fil = New IO.FileInfo(path)
        If fil.Exists = True Then
            Return Math.Round((fil.Length / 1024), 2)
        Else
            Return 0
        End If
    End Function

    '   ********************* FIN FOTO DE CLIENTES *********************************************

    '   ********************* APARECER MAS DATOS (NOMBRES DE LAS ETIQUETAS **********************
    Private Sub OnShowMoreDataClick(sender As Object, e As EventArgs) Handles cmdMasDatos.Click
        frMasDatos.Visible = True
        tmrMasDatos.Enabled = True
        cmdMasDatos.Visible = False
    End Sub

    Private Sub OnMoreDataTimerTick(sender As Object, e As EventArgs) Handles tmrMasDatos.Tick
        ' The panel grows 15 pixels per tick until its height passes the bottom of cmdMenosDatos
        ' plus 15. With Top 100 and Height 30, it stops once the height exceeds 145.
        If frMasDatos.Height > cmdMenosDatos.Top + cmdMenosDatos.Height + 15 = False Then
            frMasDatos.Height += 15
        Else
            tmrMasDatos.Enabled = False
        End If
    End Sub

    Private Sub OnLessDataButtonClick(sender As Object, e As EventArgs) Handles cmdMenosDatos.Click
        tmrMenosDatos.Enabled = True
    End Sub

    Private Sub OnLessDataTimerTick(sender As Object, e As EventArgs) Handles tmrMenosDatos.Tick
        ' Shrinks 15 pixels per tick. Once the height is 15 or less, the timer stops, the panel
        ' hides and the "more data" button reappears.
        If frMasDatos.Height > 15 = True Then
            frMasDatos.Height = frMasDatos.Height - 15
        Else
            tmrMenosDatos.Enabled = False
            frMasDatos.Visible = False
            cmdMasDatos.Visible = True
        End If
    End Sub
    '   ********************* FIN APARECER MAS DATOS (NOMBRES DE LAS ETIQUETAS *******************


    '   ********************* LISTA DE CLIENTES IMPUTADOS A UN EMPLEADO **************************
    Private Sub SetOkCancelVisible(ByVal b As Boolean)
        ' Does nothing without modify permission. Otherwise it hides the client list so it cannot
        ' overlap the confirm/cancel frame.
        If _canModify Then
            frListaClientes.Visible = False
            frOkCancel.Visible = b
        End If
    End Sub


    ''' <summary>
    ''' Visibility is set before the permission is reread, so SetOkCancelVisible(False) acts on
    ''' the previous _canModify value.
    ''' </summary>
    Private Sub OnCancelClick(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ClearFields()
        actualizarCampos()
        SetOkCancelVisible(False)
        _canModify = _permissions.ObtenerRestriccionModificar(_database, Name, Programa)
    End Sub

    Private Sub OnFieldTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtObservaciones.TextChanged, txtNombre.TextChanged, txtTelefono.TextChanged, txtDNI.TextChanged, txtCP.TextChanged, _
        txtProvincia.TextChanged, txtPoblacion.TextChanged, txtDireccion.TextChanged, txtApellidos.TextChanged, txtClave.TextChanged, _
        txtMovil.TextChanged, txtSwift.TextChanged, txtCuenta.TextChanged, txtIBAN.TextChanged, txtNomBanco.TextChanged, _
        txtEmail.TextChanged

        If _isEditing = False Then
            Exit Sub
        End If

        ' The permission is checked here and again inside SetOkCancelVisible, so text changes
        ' never show the frame without modify rights.
        If _canModify Then
            SetOkCancelVisible(True)
        End If
    End Sub

    Private Sub OnAgendaCheckedChanged(sender As Object, e As EventArgs) Handles chkAgenda.CheckedChanged
        If _isEditing = False Then
            Exit Sub
        End If
        SetOkCancelVisible(True)
    End Sub

    Private Sub OnShowClientListClick(sender As Object, e As EventArgs) Handles picClientesEmpleado.Click
        ' Exits when codigo still holds its default value, meaning no employee is loaded.
        If codigo = Nothing Then
            Exit Sub
        End If
        ' The employee name is copied to the panel header before the grid is filled.
        Me.lblnomEmp.Text = txtNombre.Text
        Me.frListaClientes.Visible = True
        LoadClientsGrid()
    End Sub

    Private Sub LoadClientsGrid()
        ' The code is appended as a number, then the subquery is closed.
        Dim sql As String = "select CIF, Nombre, Apellidos, Direccion,poblacion  from clientes Where IdCliente in (Select IdCliente from Empleados_Clientes where idEmpleado =" & codigo & ")"
        Dim dt As DataTable = _database.ConsultaBD_DataTable(sql)
        ' The grid binds directly to the query result, replacing any previous employee's list.
        Me.gridClientes.DataSource = dt
    End Sub

    Private Sub OnCloseClientListClick(sender As Object, e As EventArgs) Handles Button1.Click
        frListaClientes.Visible = False
    End Sub
    '   ********************* FIN LISTA DE CLIENTES IMPUTADOS A UN EMPLEADO **************************

    Private Sub OnHelpLinkClick(sender As Object, e As EventArgs) Handles cmdYoutube.Click
        Process.Start("https://www.youtube.com/watch?v=vUJ8gSrE0-Y")
    End Sub

    Private Sub OnActivoCheckedChanged(sender As Object, e As EventArgs) Handles chkActivo.CheckedChanged
        If _isEditing = False Then
            Exit Sub
        End If

        SetOkCancelVisible(True)
    End Sub

    Private Sub OnResetColorClick(sender As Object, e As EventArgs) Handles cmdQuitarColor.Click
        If _isEditing = False Then
            Exit Sub
        End If

        ' Restores picColor to a fixed preset background. The empty Tag marks that no custom
        ' colour is stored.
        Me.picColor.BackColor = Color.FromArgb(-4144960)
        Me.picColor.Tag = ""
        SetOkCancelVisible(True)
    End Sub

    Private Sub OnClearPhotoClick(sender As Object, e As EventArgs) Handles cmdQuitarImagen.Click
        If _isEditing = False Then
            Exit Sub
        End If

        Me.picFoto.Image = Nothing
        ' Clearing the Tag along with the image marks that no photo is stored.
        Me.picFoto.Tag = ""
        SetOkCancelVisible(True)
    End Sub

    Private Sub OnControlHorarioCheckedChanged(sender As Object, e As EventArgs) Handles chkControlHorario.CheckedChanged
        If _isEditing = False Then
            Exit Sub
        End If
        SetOkCancelVisible(True)
    End Sub

    Private Sub OnNivelAccesoCheckedChanged(sender As Object, e As EventArgs) Handles chkNivelAcceso.CheckedChanged
        If _isEditing = False Then
            Exit Sub
        End If
        SetOkCancelVisible(True)
    End Sub

    ''' <summary>
    ''' Creates the form on the first call only. Later calls bring the existing instance to front,
    ''' and their arguments, including vieneDeGastos, are ignored.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, Optional ByVal vieneDeGastos As Boolean = False) As frmPrincipal
        Get
            If _instance Is Nothing Then
                _instance = New frmPrincipal(_bd, _ut, vieneDeGastos)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' Builds the designer controls first, then scales them to the primary screen's working area
    ''' and colours them from the database. It must run before any control is used.
    ''' </summary>
    Private Sub ApplyLayoutAndColors()
        InitializeComponent()

        'Redimensiono en pixeles
        Dim resize As New Redimensionar.Redimensionar
        ' Scaling compares the form's design size with the working area, so the form fits the
        ' current screen.
        resize.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        _colorizer = New Redimensionar.Colorear(_database.conexion, _utilities.disco_num, _utilities.proc)
        _colorizer.ColorearFormulario(Me)

        ' _servidor is chosen from substrings of the connection string. If none match, it keeps
        ' its existing value.
        If UCase(_database.conexion.ConnectionString).Contains("RALVONO") Then
            _servidor = "RALVONO"
        ElseIf UCase(_database.conexion.ConnectionString).Contains("BRIRATOR") Then
            _servidor = "BriraTor"
        ElseIf (LCase(_database.conexion.ConnectionString).Contains("ralnelix") = True Or LCase(_database.conexion.ConnectionString).Contains("ixlatec") = True) Then
            ' Only the last branch sets _isNew, and it maps those connections to the same
            ' _servidor value as the first branch.
            _isNew = True
            _servidor = "RALVONO"
        End If
    End Sub
End Class
