' The layout of frmPrincipal, which none of the pieces holds: its controls are declared in the three
' designer pieces; here they are made, placed and added.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub Poner(ByVal control As Control, ByVal contenedor As Control, ByVal x As Integer, ByVal y As Integer, ByVal ancho As Integer, ByVal alto As Integer, Optional ByVal texto As String = Nothing)
        control.SetBounds(x, y, ancho, alto)
        If texto IsNot Nothing Then control.Text = texto
        contenedor.Controls.Add(control)
    End Sub

    Private Function Columna(ByVal nombre As String, ByVal titulo As String, ByVal visible As Boolean) As DataGridViewTextBoxColumn
        Dim c As New DataGridViewTextBoxColumn
        c.Name = nombre
        c.DataPropertyName = nombre
        c.HeaderText = titulo
        c.Visible = visible
        Return c
    End Function

    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container()

        Panel1 = New Panel : lblTitulo = New Label : PictureBox1 = New PictureBox
        Panel2 = New Panel : Panel3 = New Panel : Panel4 = New Panel : Panel5 = New Panel : Panel6 = New Panel
        Label1 = New Label : Label2 = New Label : Label3 = New Label : Label4 = New Label : Label5 = New Label
        Label6 = New Label : Label7 = New Label : Label8 = New Label : Label9 = New Label : Label10 = New Label
        Label11 = New Label : Label12 = New Label : Label13 = New Label : Label14 = New Label : Label15 = New Label
        Label16 = New Label : Label17 = New Label : Label18 = New Label : Label23 = New Label : Label27 = New Label
        Label28 = New Label : Label29 = New Label : Label30 = New Label : Label31 = New Label : Label32 = New Label
        Label33 = New Label : Label34 = New Label : Label35 = New Label : Label36 = New Label : Label38 = New Label
        Label46 = New Label : Label54 = New Label : lblInfo = New Label : lblDescripcion = New Label
        lblEjemploColor = New Label : lblnomEmp = New Label
        txtNombre = New TextBox : txtApellidos = New TextBox : txtDNI = New TextBox : txtTelefono = New TextBox
        txtMovil = New TextBox : txtEmail = New TextBox : txtDireccion = New TextBox : txtPoblacion = New TextBox
        txtProvincia = New TextBox : txtCP = New TextBox : txtClave = New TextBox : txtFechaAlta = New TextBox
        txtObservaciones = New TextBox : txtBuscaNombre = New TextBox : txtBuscaCIF = New TextBox
        txtNomBanco = New TextBox : txtIBAN = New TextBox : txtSwift = New TextBox : txtCuenta = New MaskedTextBox
        txtRiesgoMaximo = New TextBox : txtRiesgoCurso = New TextBox
        cbTransportista = New ComboBox : cbPortes = New ComboBox : cbVencimientos = New ComboBox : cbFPago = New ComboBox
        chkAgenda = New CheckBox : chkActivo = New CheckBox : chkNivelAcceso = New CheckBox : chkControlHorario = New CheckBox
        GroupBox1 = New GroupBox : GroupBox2 = New GroupBox : GroupBox3 = New GroupBox : GroupBox4 = New GroupBox
        picFoto = New PictureBox : picColor = New PictureBox : picCalcular = New PictureBox : picClientesEmpleado = New PictureBox
        cmdNuevo = New Button : cmdEliminar = New Button : cmdSalir = New Button : cmdYoutube = New Button
        cmdGuardar = New Button : cmdCancelar = New Button : cmdEliminarProveedor = New Button : cmdCancelarEliminar = New Button
        cmdMasDatos = New Button : cmdMenosDatos = New Button : cmdQuitarImagen = New Button : cmdQuitarColor = New Button
        Button1 = New Button
        frEliminar = New Panel : frMasDatos = New Panel : frOkCancel = New Panel : frListaClientes = New Panel
        gridEmpleados = New DataGridView : gridClientes = New DataGridView
        tmrMasDatos = New Timer(_components) : tmrMenosDatos = New Timer(_components)

        codigo_emp = Columna("codigo_emp", "Código", True) : nombre = Columna("nombre", "Nombre", True)
        Apellidos = Columna("Apellidos", "Apellidos", True) : dni = Columna("dni", "DNI", True)
        telefono = Columna("telefono", "Teléfono", True) : email = Columna("email", "Email", False)
        movil = Columna("movil", "Móvil", False) : direccion = Columna("direccion", "Dirección", False)
        localidad = Columna("localidad", "Localidad", False) : provincia = Columna("provincia", "Provincia", False)
        colorColumna = Columna("color", "Color", False) : imagen = Columna("imagen", "Imagen", False)
        clave = Columna("clave", "Clave", False) : mostrar_agenda = Columna("mostrar_agenda", "Agenda", False)
        fecha_alta = Columna("fecha_alta", "Fecha alta", False) : posicion = Columna("posicion", "Posición", False)
        cp = Columna("cp", "C.P.", False) : observaciones = Columna("observaciones", "Observaciones", False)
        nombanco = Columna("nombanco", "Banco", False) : iban = Columna("iban", "IBAN", False)
        swift = Columna("swift", "SWIFT", False) : cuentabancaria = Columna("cuentabancaria", "Cuenta", False)
        Activo = Columna("Activo", "Activo", True) : Mostrar_NivelesAcceso = Columna("Mostrar_NivelesAcceso", "Niveles de acceso", False)
        Mostrar_ControlHorario = Columna("Mostrar_ControlHorario", "Control horario", False)
        codigo_cli = Columna("CIF", "CIF", True) : DataGridViewTextBoxColumn1 = Columna("Nombre", "Nombre", True)

        SuspendLayout()

        ' Title
        Poner(Panel1, Me, 0, 0, 1000, 60)
        Poner(PictureBox1, Panel1, 10, 5, 50, 50)
        Poner(lblTitulo, Panel1, 70, 15, 600, 30, "EMPLEADOS")
        lblTitulo.Font = New Font(Font.FontFamily, 16, FontStyle.Bold)

        ' Fields and list
        Poner(Panel3, Me, 0, 72, 1000, 520)
        Poner(Panel5, Panel3, 10, 10, 430, 500)
        Poner(Label10, Panel5, 0, 10, 70, 20, "Nombre")
        Poner(txtBuscaNombre, Panel5, 75, 8, 220, 22)
        Poner(Label11, Panel5, 0, 38, 70, 20, "CIF / DNI")
        Poner(txtBuscaCIF, Panel5, 75, 36, 220, 22)
        Poner(gridEmpleados, Panel5, 0, 66, 430, 434)
        gridEmpleados.AutoGenerateColumns = False
        gridEmpleados.AllowUserToAddRows = False
        gridEmpleados.AllowUserToDeleteRows = False
        gridEmpleados.ReadOnly = True
        gridEmpleados.MultiSelect = False
        gridEmpleados.RowHeadersVisible = False
        gridEmpleados.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        gridEmpleados.Columns.AddRange(New DataGridViewColumn() {codigo_emp, nombre, Apellidos, dni, telefono, email, movil, direccion, localidad, provincia, colorColumna, imagen, clave, mostrar_agenda, fecha_alta, posicion, cp, observaciones, nombanco, iban, swift, cuentabancaria, Activo, Mostrar_NivelesAcceso, Mostrar_ControlHorario})

        Dim etiquetas() As Label = {Label2, Label1, Label12, Label14, Label15, Label18, Label6, Label7, Label13, Label16, Label32}
        Dim textos() As String = {"Nombre", "Apellidos", "DNI", "Teléfono", "Móvil", "Email", "Dirección", "Población", "Provincia", "C.P.", "Fecha alta"}
        Dim cajas() As TextBox = {txtNombre, txtApellidos, txtDNI, txtTelefono, txtMovil, txtEmail, txtDireccion, txtPoblacion, txtProvincia, txtCP, txtFechaAlta}
        For i As Integer = 0 To cajas.Length - 1
            Poner(etiquetas(i), Panel3, 460, 12 + 28 * i, 95, 20, textos(i))
            Poner(cajas(i), Panel3, 560, 10 + 28 * i, 220, 22)
            cajas(i).TabIndex = i
        Next
        Poner(Label4, Panel3, 460, 322, 95, 20, "Observaciones")
        Poner(txtObservaciones, Panel3, 560, 318, 220, 60)
        txtObservaciones.Multiline = True
        Poner(chkAgenda, Panel3, 460, 384, 150, 22, "Mostrar en agenda")
        Poner(chkActivo, Panel3, 620, 384, 150, 22, "Activo")
        Poner(GroupBox1, Panel3, 460, 410, 320, 100, "Acceso")
        Poner(Label3, GroupBox1, 10, 24, 85, 20, "Clave")
        Poner(txtClave, GroupBox1, 100, 22, 200, 22)
        txtClave.PasswordChar = "*"c
        Poner(chkNivelAcceso, GroupBox1, 10, 50, 290, 20, "Mostrar niveles de acceso")
        Poner(chkControlHorario, GroupBox1, 10, 72, 290, 20, "Mostrar control horario")

        Poner(Panel6, Panel3, 800, 10, 190, 330)
        Poner(Label9, Panel6, 10, 5, 170, 18, "Foto")
        Poner(picFoto, Panel6, 10, 25, 170, 130)
        picFoto.SizeMode = PictureBoxSizeMode.Zoom
        picFoto.BorderStyle = BorderStyle.FixedSingle
        Poner(cmdQuitarImagen, Panel6, 10, 160, 170, 24, "Quitar imagen")
        Poner(Label17, Panel6, 10, 192, 170, 18, "Color")
        Poner(picColor, Panel6, 10, 212, 40, 30)
        picColor.BorderStyle = BorderStyle.FixedSingle
        Poner(lblEjemploColor, Panel6, 60, 212, 120, 30, "Ejemplo")
        lblEjemploColor.TextAlign = ContentAlignment.MiddleCenter
        Poner(cmdQuitarColor, Panel6, 10, 248, 170, 24, "Quitar color")
        Poner(Label8, Panel6, 10, 280, 170, 40, "Pulse la foto o el color para cambiarlos.")
        Poner(picClientesEmpleado, Panel3, 800, 350, 40, 40)
        picClientesEmpleado.BorderStyle = BorderStyle.FixedSingle
        Poner(Label54, Panel3, 845, 360, 150, 20, "Clientes del empleado")
        Poner(cmdMasDatos, Panel3, 800, 470, 190, 30, "Más datos")

        ' "More data" panel, slid open by its timers
        Poner(frMasDatos, Panel3, 460, 10, 530, 272)
        frMasDatos.Visible = False
        frMasDatos.BorderStyle = BorderStyle.FixedSingle
        Poner(Label5, frMasDatos, 10, 4, 300, 18, "Más datos del empleado")
        Poner(GroupBox4, frMasDatos, 10, 25, 250, 170, "Datos bancarios")
        Poner(Label30, GroupBox4, 8, 24, 60, 20, "Banco") : Poner(txtNomBanco, GroupBox4, 70, 22, 170, 22)
        Poner(Label29, GroupBox4, 8, 56, 60, 20, "IBAN") : Poner(txtIBAN, GroupBox4, 70, 54, 170, 22)
        Poner(Label28, GroupBox4, 8, 88, 60, 20, "SWIFT") : Poner(txtSwift, GroupBox4, 70, 86, 170, 22)
        Poner(Label27, GroupBox4, 8, 120, 60, 20, "Cuenta") : Poner(txtCuenta, GroupBox4, 70, 118, 170, 22)
        Poner(GroupBox2, frMasDatos, 270, 25, 250, 130, "Condiciones")
        Poner(Label31, GroupBox2, 8, 22, 90, 20, "Transportista") : Poner(cbTransportista, GroupBox2, 100, 20, 140, 22)
        Poner(Label33, GroupBox2, 8, 48, 90, 20, "Portes") : Poner(cbPortes, GroupBox2, 100, 46, 140, 22)
        Poner(Label34, GroupBox2, 8, 74, 90, 20, "Vencimientos") : Poner(cbVencimientos, GroupBox2, 100, 72, 140, 22)
        Poner(Label35, GroupBox2, 8, 100, 90, 20, "Forma de pago") : Poner(cbFPago, GroupBox2, 100, 98, 140, 22)
        Poner(GroupBox3, frMasDatos, 270, 160, 250, 75, "Riesgo")
        Poner(Label36, GroupBox3, 8, 22, 90, 20, "Máximo") : Poner(txtRiesgoMaximo, GroupBox3, 100, 20, 100, 22)
        Poner(Label38, GroupBox3, 8, 48, 90, 20, "En curso") : Poner(txtRiesgoCurso, GroupBox3, 100, 46, 100, 22)
        Poner(picCalcular, GroupBox3, 208, 30, 32, 32)
        Poner(cmdMenosDatos, frMasDatos, 10, 230, 120, 26, "Menos datos")
        tmrMasDatos.Interval = 10
        tmrMenosDatos.Interval = 10

        ' Customers of the employee
        Poner(frListaClientes, Panel3, 10, 10, 430, 500)
        frListaClientes.Visible = False
        frListaClientes.BorderStyle = BorderStyle.FixedSingle
        Poner(Label46, frListaClientes, 10, 8, 130, 20, "Clientes asignados a")
        Poner(lblnomEmp, frListaClientes, 145, 8, 270, 20)
        Poner(gridClientes, frListaClientes, 10, 34, 410, 420)
        gridClientes.AllowUserToAddRows = False
        gridClientes.ReadOnly = True
        gridClientes.RowHeadersVisible = False
        gridClientes.Columns.AddRange(New DataGridViewColumn() {codigo_cli, DataGridViewTextBoxColumn1})
        Poner(Button1, frListaClientes, 330, 462, 90, 26, "Cerrar")

        ' Buttons
        Poner(Panel2, Me, 0, 608, 1000, 60)
        Poner(cmdNuevo, Panel2, 10, 12, 120, 36, "Nuevo")
        Poner(cmdEliminar, Panel2, 140, 12, 120, 36, "Eliminar")
        Poner(cmdYoutube, Panel2, 270, 12, 120, 36, "Ayuda")
        Poner(cmdSalir, Panel2, 870, 12, 120, 36, "Salir")
        Poner(frOkCancel, Panel2, 0, 12, 1000, 40)
        frOkCancel.Visible = False
        Poner(cmdGuardar, frOkCancel, 740, 0, 120, 36, "Guardar")
        Poner(cmdCancelar, frOkCancel, 870, 0, 120, 36, "Cancelar")

        ' Delete confirmation
        Poner(frEliminar, Me, 144, 263, 700, 200)
        frEliminar.Visible = False
        frEliminar.BorderStyle = BorderStyle.FixedSingle
        Poner(Panel4, frEliminar, 0, 0, 700, 34)
        Poner(Label23, Panel4, 10, 8, 400, 20, "Eliminar empleado")
        Poner(lblInfo, frEliminar, 20, 50, 660, 20, "¿Desea eliminar este empleado?")
        Poner(lblDescripcion, frEliminar, 20, 80, 660, 20)
        Poner(cmdEliminarProveedor, frEliminar, 440, 130, 120, 36, "Eliminar")
        Poner(cmdCancelarEliminar, frEliminar, 570, 130, 120, 36, "Cancelar")
        frEliminar.BringToFront()

        ClientSize = New Size(1000, 680)
        Name = "frmPrincipal"
        Text = "Empleados"
        StartPosition = FormStartPosition.CenterScreen
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
