Partial Class frmProcesarFacturasVencidas
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgComprasOrdenPago As System.Windows.Forms.DataGridView
    Friend WithEvents txtCantidadFacturas As TxtMoneda.TxtMoneda
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtSaldoFacturas As TxtMoneda.TxtMoneda
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Administrativa As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAdministrativa As System.Windows.Forms.TextBox
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmdVerificar As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHastaVendedor As System.Windows.Forms.TextBox
    Friend WithEvents txtDesdeVendedor As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblAdministrativa As System.Windows.Forms.Label
    Friend WithEvents lblDesdeVendedor As System.Windows.Forms.Label
    Friend WithEvents lblHastaVendedor As System.Windows.Forms.Label
    Friend WithEvents txtAno As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMes As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblPlanilla As System.Windows.Forms.Label
    Friend WithEvents codcliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigocliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nroDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vendedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nroFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cuota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importe_guaranies As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents moneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fcVto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nrocuota As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgComprasOrdenPago = New System.Windows.Forms.DataGridView
        Me.codcliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codigocliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nroDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nroFactura = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cuota = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.importe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Importe_guaranies = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.moneda = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fcVto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nrocuota = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtCantidadFacturas = New TxtMoneda.TxtMoneda(Me.components)
        Me.txtSaldoFacturas = New TxtMoneda.TxtMoneda(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Administrativa = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAdministrativa = New System.Windows.Forms.TextBox
        Me.cmdEliminar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdModificar = New System.Windows.Forms.Button
        Me.cmdNuevo = New System.Windows.Forms.Button
        Me.cmdGrabar = New System.Windows.Forms.Button
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.cmdUltimo = New System.Windows.Forms.Button
        Me.cmdSiguiente = New System.Windows.Forms.Button
        Me.cmdAnterior = New System.Windows.Forms.Button
        Me.cmdPrimero = New System.Windows.Forms.Button
        Me.cmdVerificar = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtHastaVendedor = New System.Windows.Forms.TextBox
        Me.txtDesdeVendedor = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblAdministrativa = New System.Windows.Forms.Label
        Me.lblDesdeVendedor = New System.Windows.Forms.Label
        Me.lblHastaVendedor = New System.Windows.Forms.Label
        Me.txtAno = New System.Windows.Forms.NumericUpDown
        Me.txtMes = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblPlanilla = New System.Windows.Forms.Label
        CType(Me.dgComprasOrdenPago, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgComprasOrdenPago
        '
        Me.dgComprasOrdenPago.AllowUserToAddRows = False
        Me.dgComprasOrdenPago.AllowUserToDeleteRows = False
        Me.dgComprasOrdenPago.AllowUserToOrderColumns = True
        Me.dgComprasOrdenPago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgComprasOrdenPago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codcliente, Me.codigocliente, Me.nroDocumento, Me.Vendedor, Me.nroFactura, Me.Cuota, Me.importe, Me.Importe_guaranies, Me.moneda, Me.fcVto, Me.nrocuota})
        Me.dgComprasOrdenPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgComprasOrdenPago.Location = New System.Drawing.Point(0, 200)
        Me.dgComprasOrdenPago.Name = "dgComprasOrdenPago"
        Me.dgComprasOrdenPago.ReadOnly = True
        Me.dgComprasOrdenPago.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.dgComprasOrdenPago.Size = New System.Drawing.Size(1149, 224)
        Me.dgComprasOrdenPago.TabIndex = 0
        '
        'codcliente
        '
        Me.codcliente.DataPropertyName = "codcliente"
        Me.codcliente.Frozen = True
        Me.codcliente.HeaderText = "codcliente"
        Me.codcliente.Name = "codcliente"
        Me.codcliente.ReadOnly = True
        Me.codcliente.Visible = False
        '
        'codigocliente
        '
        Me.codigocliente.DataPropertyName = "codigocliente"
        Me.codigocliente.Frozen = True
        Me.codigocliente.HeaderText = "Codigo Cliente"
        Me.codigocliente.Name = "codigocliente"
        Me.codigocliente.ReadOnly = True
        '
        'nroDocumento
        '
        Me.nroDocumento.DataPropertyName = "nroDocumento"
        Me.nroDocumento.Frozen = True
        Me.nroDocumento.HeaderText = "Cliente"
        Me.nroDocumento.Name = "nroDocumento"
        Me.nroDocumento.ReadOnly = True
        '
        'Vendedor
        '
        Me.Vendedor.DataPropertyName = "Vendedor"
        Me.Vendedor.Frozen = True
        Me.Vendedor.HeaderText = "Vendedor"
        Me.Vendedor.Name = "Vendedor"
        Me.Vendedor.ReadOnly = True
        '
        'nroFactura
        '
        Me.nroFactura.DataPropertyName = "nroFactura"
        Me.nroFactura.Frozen = True
        Me.nroFactura.HeaderText = "Nro. Factura"
        Me.nroFactura.Name = "nroFactura"
        Me.nroFactura.ReadOnly = True
        '
        'Cuota
        '
        Me.Cuota.DataPropertyName = "Cuota"
        Me.Cuota.Frozen = True
        Me.Cuota.HeaderText = "Cuota"
        Me.Cuota.Name = "Cuota"
        Me.Cuota.ReadOnly = True
        '
        'importe
        '
        Me.importe.DataPropertyName = "importe"
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = "0"
        Me.importe.DefaultCellStyle = DataGridViewCellStyle1
        Me.importe.Frozen = True
        Me.importe.HeaderText = "Importe"
        Me.importe.Name = "importe"
        Me.importe.ReadOnly = True
        '
        'Importe_guaranies
        '
        Me.Importe_guaranies.DataPropertyName = "Importe_guaranies"
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.Importe_guaranies.DefaultCellStyle = DataGridViewCellStyle2
        Me.Importe_guaranies.Frozen = True
        Me.Importe_guaranies.HeaderText = "Importe (Guaraníes)"
        Me.Importe_guaranies.Name = "Importe_guaranies"
        Me.Importe_guaranies.ReadOnly = True
        '
        'moneda
        '
        Me.moneda.DataPropertyName = "moneda"
        Me.moneda.Frozen = True
        Me.moneda.HeaderText = "Moneda"
        Me.moneda.Name = "moneda"
        Me.moneda.ReadOnly = True
        '
        'fcVto
        '
        Me.fcVto.DataPropertyName = "fechaVencimiento"
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.fcVto.DefaultCellStyle = DataGridViewCellStyle3
        Me.fcVto.Frozen = True
        Me.fcVto.HeaderText = "Fecha Vcto."
        Me.fcVto.Name = "fcVto"
        Me.fcVto.ReadOnly = True
        '
        'nrocuota
        '
        Me.nrocuota.DataPropertyName = "nrocuota"
        Me.nrocuota.Frozen = True
        Me.nrocuota.HeaderText = "nrocuota"
        Me.nrocuota.Name = "nrocuota"
        Me.nrocuota.ReadOnly = True
        Me.nrocuota.Visible = False
        '
        'txtCantidadFacturas
        '
        Me.txtCantidadFacturas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCantidadFacturas.Location = New System.Drawing.Point(1000, 443)
        Me.txtCantidadFacturas.Name = "txtCantidadFacturas"
        Me.txtCantidadFacturas.Size = New System.Drawing.Size(100, 20)
        Me.txtCantidadFacturas.TabIndex = 6
        Me.txtCantidadFacturas.TxtMonedaBase = "0"
        Me.txtCantidadFacturas.TxtMonedaDecimales = Nothing
        '
        'txtSaldoFacturas
        '
        Me.txtSaldoFacturas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaldoFacturas.Location = New System.Drawing.Point(1000, 477)
        Me.txtSaldoFacturas.Name = "txtSaldoFacturas"
        Me.txtSaldoFacturas.Size = New System.Drawing.Size(100, 20)
        Me.txtSaldoFacturas.TabIndex = 7
        Me.txtSaldoFacturas.TxtMonedaBase = "0"
        Me.txtSaldoFacturas.TxtMonedaDecimales = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(851, 447)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Cantidad Facturas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(832, 477)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Total Saldo Facturas"
        '
        'Administrativa
        '
        Me.Administrativa.BackColor = System.Drawing.Color.Transparent
        Me.Administrativa.Location = New System.Drawing.Point(86, 45)
        Me.Administrativa.Name = "Administrativa"
        Me.Administrativa.Size = New System.Drawing.Size(100, 23)
        Me.Administrativa.TabIndex = 13
        Me.Administrativa.Text = "Administrativa"
        Me.Administrativa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(86, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Año"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(86, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Mes"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAdministrativa
        '
        Me.txtAdministrativa.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdministrativa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdministrativa.Location = New System.Drawing.Point(192, 45)
        Me.txtAdministrativa.Name = "txtAdministrativa"
        Me.txtAdministrativa.Size = New System.Drawing.Size(100, 20)
        Me.txtAdministrativa.TabIndex = 11
        Me.txtAdministrativa.Text = "txtAdministrativa"
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEliminar.BackColor = System.Drawing.Color.Transparent
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdEliminar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdEliminar.Location = New System.Drawing.Point(888, 126)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(96, 23)
        Me.cmdEliminar.TabIndex = 23
        Me.cmdEliminar.Text = "&Eliminar"
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdCancelar.Location = New System.Drawing.Point(888, 102)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(96, 23)
        Me.cmdCancelar.TabIndex = 22
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdModificar
        '
        Me.cmdModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificar.BackColor = System.Drawing.Color.Transparent
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdModificar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdModificar.Location = New System.Drawing.Point(888, 54)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(96, 23)
        Me.cmdModificar.TabIndex = 20
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevo.BackColor = System.Drawing.Color.Transparent
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdNuevo.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdNuevo.Location = New System.Drawing.Point(888, 30)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(96, 23)
        Me.cmdNuevo.TabIndex = 19
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.BackColor = System.Drawing.Color.Transparent
        Me.cmdGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGrabar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdGrabar.Location = New System.Drawing.Point(888, 78)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(96, 23)
        Me.cmdGrabar.TabIndex = 21
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = False
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBuscar.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBuscar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdBuscar.Location = New System.Drawing.Point(983, 126)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(96, 23)
        Me.cmdBuscar.TabIndex = 28
        Me.cmdBuscar.Text = "&Buscar"
        Me.cmdBuscar.UseVisualStyleBackColor = False
        '
        'cmdUltimo
        '
        Me.cmdUltimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUltimo.BackColor = System.Drawing.Color.Transparent
        Me.cmdUltimo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdUltimo.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdUltimo.Location = New System.Drawing.Point(983, 102)
        Me.cmdUltimo.Name = "cmdUltimo"
        Me.cmdUltimo.Size = New System.Drawing.Size(96, 23)
        Me.cmdUltimo.TabIndex = 27
        Me.cmdUltimo.Text = "&Ultimo"
        Me.cmdUltimo.UseVisualStyleBackColor = False
        '
        'cmdSiguiente
        '
        Me.cmdSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSiguiente.BackColor = System.Drawing.Color.Transparent
        Me.cmdSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSiguiente.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdSiguiente.Location = New System.Drawing.Point(983, 78)
        Me.cmdSiguiente.Name = "cmdSiguiente"
        Me.cmdSiguiente.Size = New System.Drawing.Size(96, 23)
        Me.cmdSiguiente.TabIndex = 26
        Me.cmdSiguiente.Text = "&Siguiente"
        Me.cmdSiguiente.UseVisualStyleBackColor = False
        '
        'cmdAnterior
        '
        Me.cmdAnterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnterior.BackColor = System.Drawing.Color.Transparent
        Me.cmdAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAnterior.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdAnterior.Location = New System.Drawing.Point(983, 54)
        Me.cmdAnterior.Name = "cmdAnterior"
        Me.cmdAnterior.Size = New System.Drawing.Size(96, 23)
        Me.cmdAnterior.TabIndex = 25
        Me.cmdAnterior.Text = "&Anterior"
        Me.cmdAnterior.UseVisualStyleBackColor = False
        '
        'cmdPrimero
        '
        Me.cmdPrimero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrimero.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrimero.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdPrimero.Location = New System.Drawing.Point(983, 30)
        Me.cmdPrimero.Name = "cmdPrimero"
        Me.cmdPrimero.Size = New System.Drawing.Size(96, 23)
        Me.cmdPrimero.TabIndex = 24
        Me.cmdPrimero.Text = "&Primero"
        Me.cmdPrimero.UseVisualStyleBackColor = False
        '
        'cmdVerificar
        '
        Me.cmdVerificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVerificar.BackColor = System.Drawing.Color.Transparent
        Me.cmdVerificar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdVerificar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdVerificar.Location = New System.Drawing.Point(192, 171)
        Me.cmdVerificar.Name = "cmdVerificar"
        Me.cmdVerificar.Size = New System.Drawing.Size(96, 23)
        Me.cmdVerificar.TabIndex = 29
        Me.cmdVerificar.Text = "&Verificar"
        Me.cmdVerificar.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(86, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Hasta Vendedor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHastaVendedor
        '
        Me.txtHastaVendedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHastaVendedor.Location = New System.Drawing.Point(192, 149)
        Me.txtHastaVendedor.Name = "txtHastaVendedor"
        Me.txtHastaVendedor.Size = New System.Drawing.Size(100, 20)
        Me.txtHastaVendedor.TabIndex = 32
        Me.txtHastaVendedor.Text = "txtHastaVendedor"
        '
        'txtDesdeVendedor
        '
        Me.txtDesdeVendedor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesdeVendedor.Location = New System.Drawing.Point(192, 123)
        Me.txtDesdeVendedor.Name = "txtDesdeVendedor"
        Me.txtDesdeVendedor.Size = New System.Drawing.Size(100, 20)
        Me.txtDesdeVendedor.TabIndex = 31
        Me.txtDesdeVendedor.Text = "txtDesdeVendedor"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(86, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 23)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Desde Vendedor"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdministrativa
        '
        Me.lblAdministrativa.BackColor = System.Drawing.Color.Transparent
        Me.lblAdministrativa.Location = New System.Drawing.Point(298, 45)
        Me.lblAdministrativa.Name = "lblAdministrativa"
        Me.lblAdministrativa.Size = New System.Drawing.Size(241, 23)
        Me.lblAdministrativa.TabIndex = 34
        Me.lblAdministrativa.Text = "lblAdministrativa"
        Me.lblAdministrativa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDesdeVendedor
        '
        Me.lblDesdeVendedor.BackColor = System.Drawing.Color.Transparent
        Me.lblDesdeVendedor.Location = New System.Drawing.Point(298, 123)
        Me.lblDesdeVendedor.Name = "lblDesdeVendedor"
        Me.lblDesdeVendedor.Size = New System.Drawing.Size(369, 23)
        Me.lblDesdeVendedor.TabIndex = 35
        Me.lblDesdeVendedor.Text = "Desde Vendedor"
        Me.lblDesdeVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHastaVendedor
        '
        Me.lblHastaVendedor.BackColor = System.Drawing.Color.Transparent
        Me.lblHastaVendedor.Location = New System.Drawing.Point(298, 149)
        Me.lblHastaVendedor.Name = "lblHastaVendedor"
        Me.lblHastaVendedor.Size = New System.Drawing.Size(369, 23)
        Me.lblHastaVendedor.TabIndex = 36
        Me.lblHastaVendedor.Text = "Hasta Vendedor"
        Me.lblHastaVendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAno
        '
        Me.txtAno.Location = New System.Drawing.Point(192, 74)
        Me.txtAno.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.txtAno.Minimum = New Decimal(New Integer() {2024, 0, 0, 0})
        Me.txtAno.Name = "txtAno"
        Me.txtAno.Size = New System.Drawing.Size(100, 20)
        Me.txtAno.TabIndex = 37
        Me.txtAno.Value = New Decimal(New Integer() {2024, 0, 0, 0})
        '
        'txtMes
        '
        Me.txtMes.Location = New System.Drawing.Point(192, 97)
        Me.txtMes.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtMes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtMes.Name = "txtMes"
        Me.txtMes.Size = New System.Drawing.Size(100, 20)
        Me.txtMes.TabIndex = 38
        Me.txtMes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(3, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(183, 23)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Numero de Planilla"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPlanilla
        '
        Me.lblPlanilla.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPlanilla.ForeColor = System.Drawing.Color.IndianRed
        Me.lblPlanilla.Location = New System.Drawing.Point(192, 19)
        Me.lblPlanilla.Name = "lblPlanilla"
        Me.lblPlanilla.Size = New System.Drawing.Size(100, 23)
        Me.lblPlanilla.TabIndex = 41
        Me.lblPlanilla.Text = "lblPlanilla"
        Me.lblPlanilla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmProcesarFacturasVencidas
        '
        Me.ClientSize = New System.Drawing.Size(1149, 524)
        Me.Controls.Add(Me.lblPlanilla)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMes)
        Me.Controls.Add(Me.txtAno)
        Me.Controls.Add(Me.lblHastaVendedor)
        Me.Controls.Add(Me.lblDesdeVendedor)
        Me.Controls.Add(Me.lblAdministrativa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtHastaVendedor)
        Me.Controls.Add(Me.txtDesdeVendedor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdVerificar)
        Me.Controls.Add(Me.cmdEliminar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.cmdUltimo)
        Me.Controls.Add(Me.cmdSiguiente)
        Me.Controls.Add(Me.cmdAnterior)
        Me.Controls.Add(Me.cmdPrimero)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Administrativa)
        Me.Controls.Add(Me.txtAdministrativa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSaldoFacturas)
        Me.Controls.Add(Me.txtCantidadFacturas)
        Me.Controls.Add(Me.dgComprasOrdenPago)
        Me.Name = "frmProcesarFacturasVencidas"
        Me.Padding = New System.Windows.Forms.Padding(0, 200, 0, 100)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.dgComprasOrdenPago, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
