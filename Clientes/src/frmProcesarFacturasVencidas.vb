Partial Class frmProcesarFacturasVencidas

    ''' <summary>
    ''' dtDeuda holds the invoices shown in the grid. Verificar replaces it with the table returned
    ''' by GetFacturasCobrar. The DataSourceChanged totals and the check in Button1_Click both read
    ''' this field, not the grid's DataSource.
    ''' </summary>
    Friend dtDeuda As New DataTable
    ''' <summary>
    ''' dtCodigo holds the zone rows that the navigation buttons walk through using the form's
    ''' BindingContext. VerificarDatos swaps in a new table each time it reloads.
    ''' </summary>
    Dim dtCodigo As New DataTable
    ''' <summary>
    ''' When this flag is True, the next VerificarDatos call reloads the zones and then clears the
    ''' flag. Load and Cancelar set it, so only the first navigation after either of them queries
    ''' again.
    ''' </summary>
    Dim CargarDatos As Boolean = False
    ''' <summary>
    ''' This is created in Load after the first VerificarDatos call. That call must run while
    ''' CargarDatos is still False, because VerificarDatos, AsignarDataBinds and Verificar all call
    ''' through this object.
    ''' </summary>
    Dim SentClientes As SentClientes.Clientes
    Dim dtDescripcion As New DataTable
    ''' <summary>
    ''' Armarcondiciones rebuilds this SQL fragment from scratch. Every clause starts with AND, so
    ''' GetFacturasCobrar receives it ready to append.
    ''' </summary>
    Dim condiciones As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' An empty filter sums every row. The sum itself is the condition: any nonzero total shows
        ' the warning, and a zero total closes with Yes.
        If dtDeuda.Compute("SUM(IMPORTE_GUARANIES)", "") Then
            MsgBox("El total de las facturas supera al total del recibo, verifique...", MsgBoxStyle.Information)
        Else
            ' Setting DialogResult on a form shown modally closes it and hands Yes back to the
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        End If

    End Sub
    Private Sub cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Sub texto(ByVal lblFont As Font)
        ' Only controls placed directly on the form are visited, so TextBoxes inside panels or
        ' group boxes get no focus colouring. Each lambda captures its own loop variable, so every
        ' box recolours itself.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Then
                AddHandler ctrl.GotFocus, Sub() ctrl.BackColor = Color.LightCyan
                AddHandler ctrl.LostFocus, Sub() ctrl.BackColor = Color.White
            End If
        Next

        Me.Label1.Font = lblFont
        Me.Label2.Font = lblFont
        Me.lblPlanilla.Font = lblFont
        Me.lblPlanilla.ForeColor = Color.IndianRed
    End Sub
    ''' <summary>
    ''' Down moves focus Administrativa → Año → Mes → DesdeVendedor → HastaVendedor →
    ''' Administrativa. Up from txtAdministrativa goes to txtDesdeVendedor. Setting Handled keeps
    ''' the arrow key from reaching the box.
    ''' </summary>
    Private Sub txtAdministrativa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAdministrativa.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Me.txtDesdeVendedor.Focus()
                e.Handled = True
            Case Keys.Down
                Me.txtAno.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub txtAno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAno.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Me.txtAdministrativa.Focus()
                e.Handled = True
            Case Keys.Down
                Me.txtMes.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub txtMes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMes.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Me.txtAno.Focus()
                e.Handled = True
            Case Keys.Down
                Me.txtDesdeVendedor.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub txtDesdeVendedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesdeVendedor.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Me.txtMes.Focus()
                e.Handled = True
            Case Keys.Down
                Me.txtHastaVendedor.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub txtHastaVendedor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHastaVendedor.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Me.txtDesdeVendedor.Focus()
                e.Handled = True
            Case Keys.Down
                Me.txtAdministrativa.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub frmCargarOrdenPago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Limpiar()
        ' Label1's font is captured before texto runs, so Label2 and lblPlanilla end up with
        ' Label1's font.
        Dim lblFont As Font = Label1.Font
        Call AsignarEventos(Me)
        texto(lblFont)
        Configuraciones()
        HabilitarBotones()
        ' CargarDatos is still False here, so this call does not query. The zones are loaded on
        ' the first navigation after CargarDatos is set below.
        VerificarDatos()
        SentClientes = New SentClientes.Clientes
        ' Assigning DataSource raises DataSourceChanged. With dtDeuda still empty, both totals
        ' show 0.
        dgComprasOrdenPago.DataSource = New DataView(dtDeuda)
        Nuevo()
        CargarDatos = True

    End Sub
    ''' <summary>
    ''' Opens the window maximized when ElriVo.xml says so under the form's name ("1").
    ''' </summary>
    Private Sub Configuraciones()
        Dim xmldoc As New Xml.XmlDocument
        ' The file is looked up in the folder of the executing assembly, not in the working
        ' directory. Only the "add" children of configuration/Usuario are checked, with key
        ' matched against the form's Name.
        xmldoc.Load(IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "ElriVo.xml"))
        For Each Elemento As Xml.XmlNode In xmldoc.Item("configuration").Item("Usuario")
            If Elemento.Name = "add" AndAlso Elemento.Attributes.GetNamedItem("key").Value = Me.Name Then
                If Elemento.Attributes.GetNamedItem("value").Value = "1" Then Me.WindowState = FormWindowState.Maximized
            End If
        Next
    End Sub
    ''' <summary>
    ''' Browse mode. New, modify, delete, search and navigation are on, and save and cancel are off.
    ''' DeshabilitarBotones sets the exact opposite for edit mode.
    ''' </summary>
    Private Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True

    End Sub
    Private Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False

    End Sub
    ''' <summary>
    ''' Each Tag is reset to 0, and Eliminar reads a Tag of 0 as no record loaded.
    ''' </summary>
    Public Sub Limpiar()

        txtAdministrativa.Text = ""
        txtAdministrativa.Tag = 0
        lblAdministrativa.Text = ""
        txtDesdeVendedor.Text = ""
        txtDesdeVendedor.Tag = 0
        lblDesdeVendedor.Text = ""
        txtHastaVendedor.Text = ""
        txtHastaVendedor.Tag = 0
        lblHastaVendedor.Text = ""
        lblPlanilla.Text = ""
        txtAno.Text = ""
        txtMes.Text = ""

    End Sub
    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub
    ''' <summary>
    ''' Each failed check shows a message, returns focus to txtAdministrativa and leaves the method.
    ''' </summary>
    Public Sub Grabar()
        If txtAdministrativa.Text = "" Then
            Mensaje("Debe cargar una administrativa, Verifique...")
            Me.txtAdministrativa.Focus()
            Exit Sub
        End If

        'Validacion de estructura de cabeceras
        If dtDeuda.Rows.Count = 0 Then
            Mensaje("La planilla no tiene líneas de Detalle, Verifique...")
            Me.txtAdministrativa.Focus()
            Exit Sub
        End If

    End Sub
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub
    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Primero()
    End Sub
    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
    End Sub
    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
    End Sub
    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
    End Sub
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub
    ''' <summary>
    ''' Switching to edit mode, the year and month default to the current date. Armarcondiciones
    ''' later uses them as the period to query.
    ''' </summary>
    Private Sub Nuevo()
        Call DeshabilitarBotones()

        Limpiar()

        txtAno.Text = Now.Year
        txtMes.Text = Now.Month

        Me.txtAdministrativa.Focus()
    End Sub
    ''' <summary>
    ''' The changed cmdGrabar caption is the only mode marker. Cancelar compares against this exact
    ''' text to tell a modify from a new entry.
    ''' </summary>
    Private Sub Modificar()

        txtAdministrativa.ReadOnly = True

        Call DeshabilitarBotones()

        Me.cmdGrabar.Text = "&Grabar Mod."

        txtAno.Focus()

    End Sub
    Private Sub Cancelar()
        txtAdministrativa.ReadOnly = False

        Call HabilitarBotones()

        Me.cmdNuevo.Focus()

        ' Setting the flag here lets VerificarDatos in the Else branch, or the next navigation,
        ' reload the zones.
        CargarDatos = True
        ' After Modificar, only the caption is restored and the fields stay as they are. After
        ' Nuevo, the fields are cleared and the zones reloaded.
        If Me.cmdGrabar.Text = "&Grabar Mod." Then
            Me.cmdGrabar.Text = "&Grabar"
        Else
            Limpiar()
            VerificarDatos()
        End If
    End Sub
    Private Sub Eliminar()
        ' The prompt only appears when a code was loaded into the Tag. A Tag of 0 from Limpiar
        ' skips it.
        If Val(txtAdministrativa.Tag) <> 0 Then
            If MsgBox("¿Está seguro de eliminar este registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar") = MsgBoxResult.Yes Then
            End If
        End If
        Me.cmdNuevo.Focus()
    End Sub
    Private Sub Primero()
        ' Every navigation method first lets VerificarDatos reload if flagged. After a reload
        ' dtCodigo is a new object, so BindingContext hands back a fresh manager starting at
        ' position 0.
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position = 0
        AsignarDataBinds()
    End Sub
    Private Sub Anterior()
        VerificarDatos()
        ' The manager clamps Position to 0..Count-1. At row 0, -=1 stays at 0, and with 5 rows at
        ' position 4, Siguiente's +=1 stays at 4.
        Me.BindingContext(dtCodigo).Position -= 1
        AsignarDataBinds()
    End Sub
    Private Sub Siguiente()
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position += 1
        AsignarDataBinds()
    End Sub
    Private Sub Ultimo()
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position = Me.BindingContext(dtCodigo).Count - 1
        AsignarDataBinds()
    End Sub
    Private Sub VerificarDatos()
        If CargarDatos = True Then
            ' The old rows are cleared before the reference is replaced by the query result.
            dtCodigo.Rows.Clear()

            ' The company's zones, one sheet each (CODIGO is the zone's CODZONA).
            dtCodigo = SentClientes.Zona(EmpCodigo)
            ' The binding is rebuilt against the new table, so lblPlanilla.Tag picks up the
            ' current row's CODIGO.
            AsignarDataBinds()
            CargarDatos = False
        End If
    End Sub
    Private Sub Buscar()
        ' The search lists zones joined to their department, filtered by company, with department
        ' as an extra column. The chosen key comes back in Campo_clave_tablas, and 0 means nothing
        ' was picked.
        Buscar_Tabla("ZONA Z INNER JOIN DEPARTAMENTO C ON Z.CODDEPARTAMENTO = C.CODDEPARTAMENTO", "Z.DESZONA", "Z.CODZONA", "Z.NUMZONA", "Buscar Zona", "Z.CODEMPRESA = ", "", "", "C.DESDEPARTAMENTO", "Departamento", "", "", "", "", "", "", "")
        If Campo_clave_tablas <> 0 Then
            txtAdministrativa.Tag = Campo_clave_tablas
            AsignarDataBindsBuscar(Campo_clave_tablas)
        End If
    End Sub
    ''' <summary>
    ''' Clearing first is needed because adding a second binding for the same property of a control
    ''' throws.
    ''' </summary>
    Private Sub LimpiarDatabinds()
        Me.DataBindings.Clear()
        lblPlanilla.DataBindings.Clear()
    End Sub
    Private Sub AsignarDataBinds()
        'Limpiando los databinds
        LimpiarDatabinds()

        'NUMERO DE PLANILLA(CODZONA)_________________________________
        lblPlanilla.DataBindings.Add(New Binding("Tag", dtCodigo, "CODIGO"))
        'NUMERO DE PLANILLA(CODZONA)_________________________________

        dtDescripcion.Rows.Clear()
        ' Tag is read while the binding is live, so it holds the current row's CODIGO. After the
        ' clear that follows, Tag keeps this value but stops tracking position changes.
        dtDescripcion = SentClientes.DsRecorrerPlanillaAdministrativa(Val(lblPlanilla.Tag))

        'Limpiando los databinds
        LimpiarDatabinds()

    End Sub
    Private Sub AsignarDataBindsBuscar(ByVal parametro As Long)
        'Limpiando los databinds
        LimpiarDatabinds()

    End Sub
    ''' <summary>
    ''' This fires from Load and from Verificar. It reads dtDeuda, which is why Verificar assigns
    ''' dtDeuda before setting DataSource. Example: rows of 100000, 250000 and 50000 give a saldo of
    ''' 400000 and a count of 3.
    ''' </summary>
    Private Sub dgComprasOrdenPago_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgComprasOrdenPago.DataSourceChanged
        ' Setting DataSource to Nothing also raises the event, so the handler exits with nothing
        ' to total.
        If dgComprasOrdenPago.DataSource Is Nothing Then Exit Sub
        If dtDeuda.Rows.Count > 0 Then
            txtSaldoFacturas.TextoSQL(dtDeuda.Compute("sum(IMPORTE_GUARANIES)", ""))
            txtCantidadFacturas.TextoSQL(dtDeuda.Rows.Count)
        Else
            txtSaldoFacturas.TextoSQL(0)
            txtCantidadFacturas.TextoSQL(0)
        End If

    End Sub
    Sub Verificar()
        ' If the query returns Nothing, the form closes with Cancel and the grid is left
        ' unchanged.
        Dim dtFact As DataTable = SentClientes.GetFacturasCobrar(EmpCodigo, condiciones)

        If dtFact Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        dtDeuda = dtFact
        dgComprasOrdenPago.DataSource = dtFact

    End Sub
    Sub Armarcondiciones()
        condiciones = ""
        ' Doubling single quotes keeps a quote typed in a seller code from ending the SQL literal.
        Dim desdeVendedor As String = Replace(txtDesdeVendedor.Text, "'", "''")
        Dim hastaVendedor As String = Replace(txtHastaVendedor.Text, "'", "''")
        'vendedor
        If txtDesdeVendedor.Text <> "" And txtHastaVendedor.Text <> "" Then _
            condiciones &= "AND VE.NUMVENDEDOR >= CAST('" & desdeVendedor & "' AS VARCHAR(15)) AND VE.NUMVENDEDOR <= CAST('" & hastaVendedor & "' AS VARCHAR(15)) "
        ' The three If lines cover the seller range cases: both bounds, lower bound only, or upper
        ' bound only. With both boxes empty, no seller clause is added. The comparison is on
        ' VARCHAR, so it is textual and "10" sorts before "9".
        If txtDesdeVendedor.Text <> "" And txtHastaVendedor.Text = "" Then _
            condiciones &= "AND VE.NUMVENDEDOR >= CAST('" & desdeVendedor & "' AS VARCHAR(15)) "
        If txtDesdeVendedor.Text = "" And txtHastaVendedor.Text <> "" Then _
            condiciones &= "AND VE.NUMVENDEDOR <= CAST('" & hastaVendedor & "' AS VARCHAR(15)) "
        Dim fecha As String
        Dim fecha_desde As String
        Dim fecha_hasta As String
        ' The text is built day-first and parsed by CDate using the current culture, so that
        ' culture must read dd/MM/yyyy.
        fecha = "01/" & CStr(txtMes.Value).PadLeft(2, "0") & "/" & CStr(txtAno.Value)
        ' The start is 180 days before day 1 of the chosen month. For month 3, the end is day 1 of
        ' month 4 minus one day, which is the last day of month 3.
        fecha_desde = CDate(fecha).AddDays(-180).ToShortDateString
        ' Assigning the Date to a String gives the culture's short date form, because the time is
        ' midnight. Both bounds go into the SQL as quoted text.
        fecha_hasta = CDate(fecha).AddMonths(1).AddDays(-1)
        ' BETWEEN is inclusive, so invoices due on either boundary day are included.
        condiciones &= " AND (FECHAVCTO BETWEEN '" & fecha_desde & "' AND '" & fecha_hasta & "')"
    End Sub
    Function Validaciones() As Boolean
        ' This returns True, so cmdVerificar always goes on to build the conditions and query.
        Validaciones = True
    End Function

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerificar.Click
        If Validaciones() Then
            ' Armarcondiciones must run before Verificar, because Verificar passes the condiciones
            ' field to the query.
            Armarcondiciones()
            Verificar()
        End If
    End Sub

    Private Sub txtAdministrativa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdministrativa.Validated
        ' After focus leaves the box, the code is checked against the administrative commission
        ' table for the current company. The returned text is passed to Mensaje.
        Mensaje(funcion.validacion_codigo_tabla_dependiente(Me.cmdGrabar, txtAdministrativa, lblAdministrativa, "CODCOMISIONADMINISTRATIVA", _
                                                                                   "COMISIONADMINISTRATIVA", "DESCOMISIONADMINISTRATIVA", _
                                                                                   "NUMCOMISIONADMINISTRATIVA", EmpCodigo))
    End Sub
    Private Sub txtDesdeVendedor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesdeVendedor.Validated
        ' Both seller boxes are passed along with the vendor table and column names for the
        ' current company. The returned text is shown through Mensaje.
        Mensaje(funcion.crear_validated_codigo(Me.cmdGrabar, txtDesdeVendedor, txtHastaVendedor, "codvendedor", "VENDEDOR", "NUMVENDEDOR", EmpCodigo))
    End Sub

End Class
