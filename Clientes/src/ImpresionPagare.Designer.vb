Partial Class ImpresionPagare
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.TopLeftColor = New LaMarvin.Windows.Forms.ColorPicker()
		Me.BottomRightColor = New LaMarvin.Windows.Forms.ColorPicker()
		Me.WinPopup1 = New WinPopup.WinPopup()
		Me.cmdLimpiar = New System.Windows.Forms.Button()
		Me.cmdImprimir = New System.Windows.Forms.Button()
		Me.Tool = New System.Windows.Forms.ToolTip(Me.components)
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.TextBox4 = New System.Windows.Forms.TextBox()
		Me.TxtMoneda1 = New TxtMoneda.TxtMoneda(Me.components)
		Me.Label4 = New System.Windows.Forms.Label()
		Me.TxtMoneda3 = New TxtMoneda.TxtMoneda(Me.components)
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.TextBox13 = New System.Windows.Forms.TextBox()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
		Me.CheckedListBox3 = New System.Windows.Forms.CheckedListBox()
		Me.CheckedListBox2 = New System.Windows.Forms.CheckedListBox()
		Me.cmdCodeudores = New System.Windows.Forms.Button()
		Me.cmdCuotas = New System.Windows.Forms.Button()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Borrar2 = New System.Windows.Forms.Button()
		Me.Acepta2 = New System.Windows.Forms.Button()
		Me.TxtMoneda5 = New TxtMoneda.TxtMoneda(Me.components)
		Me.DgCuotas = New System.Windows.Forms.DataGrid()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.TextBox9 = New System.Windows.Forms.TextBox()
		Me.TextBox10 = New System.Windows.Forms.TextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.TextBox3 = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.TextBox15 = New System.Windows.Forms.TextBox()
		Me.TextBox14 = New System.Windows.Forms.TextBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Borrar3 = New System.Windows.Forms.Button()
		Me.Acepta3 = New System.Windows.Forms.Button()
		Me.DgCodeudor = New System.Windows.Forms.DataGrid()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.TextBox12 = New System.Windows.Forms.TextBox()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.TextBox11 = New System.Windows.Forms.TextBox()
		Me.cmdConyuges = New System.Windows.Forms.Button()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.TextBox7 = New System.Windows.Forms.TextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.TextBox6 = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Borrar4 = New System.Windows.Forms.Button()
		Me.Acepta4 = New System.Windows.Forms.Button()
		Me.dgConyuges = New System.Windows.Forms.DataGrid()
		Me.TextBox8 = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.CheckBox1 = New vbWindowsUI.FlatCheckBox()
		Me.CheckedListBox4 = New System.Windows.Forms.CheckedListBox()
		Me.TextBox16 = New System.Windows.Forms.TextBox()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel2.SuspendLayout()
		CType(Me.DgCuotas, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel3.SuspendLayout()
		CType(Me.DgCodeudor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel4.SuspendLayout()
		CType(Me.dgConyuges, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'TopLeftColor
		'
		Me.TopLeftColor.Color = System.Drawing.SystemColors.Control
		Me.TopLeftColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.TopLeftColor.ForeColor = System.Drawing.Color.Cyan
		Me.TopLeftColor.Location = New System.Drawing.Point(0, 0)
		Me.TopLeftColor.Name = "TopLeftColor"
		Me.TopLeftColor.Size = New System.Drawing.Size(12, 12)
		Me.TopLeftColor.TabIndex = 38
		Me.TopLeftColor.Text = "ColorPicker1"
		Me.TopLeftColor.TextDisplayed = False
		'
		'BottomRightColor
		'
		Me.BottomRightColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BottomRightColor.Color = System.Drawing.SystemColors.Control
		Me.BottomRightColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.BottomRightColor.Location = New System.Drawing.Point(749, 555)
		Me.BottomRightColor.Name = "BottomRightColor"
		Me.BottomRightColor.Size = New System.Drawing.Size(12, 12)
		Me.BottomRightColor.TabIndex = 37
		Me.BottomRightColor.Text = "ColorPicker1"
		Me.BottomRightColor.TextDisplayed = False
		'
		'WinPopup1
		'
		Me.WinPopup1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.WinPopup1.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.WinPopup1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.WinPopup1.Location = New System.Drawing.Point(520, 456)
		Me.WinPopup1.Name = "WinPopup1"
		Me.WinPopup1.Size = New System.Drawing.Size(230, 100)
		Me.WinPopup1.TabIndex = 84
		Me.WinPopup1.Visible = False
		Me.WinPopup1.WinPopupAutoHide = False
		Me.WinPopup1.WinPopupAutoShow = False
		Me.WinPopup1.WinPopupGosth = False
		Me.WinPopup1.WinPopupGosthSpeed = 25
		'
		'cmdLimpiar
		'
		Me.cmdLimpiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdLimpiar.BackColor = System.Drawing.Color.Transparent
		Me.cmdLimpiar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdLimpiar.ForeColor = System.Drawing.Color.SteelBlue
		Me.cmdLimpiar.Location = New System.Drawing.Point(664, 39)
		Me.cmdLimpiar.Name = "cmdLimpiar"
		Me.cmdLimpiar.Size = New System.Drawing.Size(88, 24)
		Me.cmdLimpiar.TabIndex = 36
		Me.cmdLimpiar.Text = "&Limpiar"
		'
		'cmdImprimir
		'
		Me.cmdImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdImprimir.BackColor = System.Drawing.Color.Transparent
		Me.cmdImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdImprimir.ForeColor = System.Drawing.Color.SteelBlue
		Me.cmdImprimir.Location = New System.Drawing.Point(664, 16)
		Me.cmdImprimir.Name = "cmdImprimir"
		Me.cmdImprimir.Size = New System.Drawing.Size(88, 24)
		Me.cmdImprimir.TabIndex = 35
		Me.cmdImprimir.Text = "&Imprimir"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Location = New System.Drawing.Point(264, 176)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(232, 20)
		Me.Label7.TabIndex = 89
		Me.Label7.Text = "Label7"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Location = New System.Drawing.Point(0, 176)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(152, 20)
		Me.Label3.TabIndex = 87
		Me.Label3.Text = "Moneda"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TextBox4
		'
		Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox4.Location = New System.Drawing.Point(160, 176)
		Me.TextBox4.MaxLength = 5
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.TabIndex = 3
		Me.TextBox4.Text = "TEXTBOX4"
		'
		'TxtMoneda1
		'
		Me.TxtMoneda1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtMoneda1.Location = New System.Drawing.Point(160, 200)
		Me.TxtMoneda1.MaxLength = 9
		Me.TxtMoneda1.Name = "TxtMoneda1"
		Me.TxtMoneda1.TabIndex = 4
		Me.TxtMoneda1.Text = "TxtMoneda1"
		Me.TxtMoneda1.TxtMonedaBase = "0"
		Me.TxtMoneda1.TxtMonedaDecimales = Nothing
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Location = New System.Drawing.Point(0, 200)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(152, 20)
		Me.Label4.TabIndex = 90
		Me.Label4.Text = "Cotizacion"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TxtMoneda3
		'
		Me.TxtMoneda3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtMoneda3.Location = New System.Drawing.Point(160, 224)
		Me.TxtMoneda3.MaxLength = 9
		Me.TxtMoneda3.Name = "TxtMoneda3"
		Me.TxtMoneda3.TabIndex = 5
		Me.TxtMoneda3.Text = "TxtMoneda3"
		Me.TxtMoneda3.TxtMonedaBase = "0"
		Me.TxtMoneda3.TxtMonedaDecimales = Nothing
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Location = New System.Drawing.Point(0, 224)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(152, 20)
		Me.Label8.TabIndex = 93
		Me.Label8.Text = "Importe"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Location = New System.Drawing.Point(0, 248)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(152, 20)
		Me.Label15.TabIndex = 468
		Me.Label15.Text = "Primer Vencimiento"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TextBox13
		'
		Me.TextBox13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox13.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox13.Location = New System.Drawing.Point(160, 128)
		Me.TextBox13.MaxLength = 5
		Me.TextBox13.Name = "TextBox13"
		Me.TextBox13.TabIndex = 1
		Me.TextBox13.Text = "TEXTBOX13"
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Location = New System.Drawing.Point(0, 128)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(152, 20)
		Me.Label25.TabIndex = 484
		Me.Label25.Text = "Tipo Comprobante"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TextBox2
		'
		Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox2.Location = New System.Drawing.Point(160, 104)
		Me.TextBox2.MaxLength = 30
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.TabIndex = 0
		Me.TextBox2.Text = "TEXTBOX2"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Location = New System.Drawing.Point(0, 104)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(152, 20)
		Me.Label1.TabIndex = 478
		Me.Label1.Text = "Cliente"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Location = New System.Drawing.Point(264, 104)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(488, 20)
		Me.Label6.TabIndex = 483
		Me.Label6.Text = "Label6"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.Color.Transparent
		Me.Label26.Location = New System.Drawing.Point(264, 128)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(488, 20)
		Me.Label26.TabIndex = 485
		Me.Label26.Text = "Label26"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Location = New System.Drawing.Point(272, 248)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(128, 20)
		Me.Label14.TabIndex = 487
		Me.Label14.Text = "Cuotas"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'NumericUpDown1
		'
		Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NumericUpDown1.Location = New System.Drawing.Point(408, 248)
		Me.NumericUpDown1.Name = "NumericUpDown1"
		Me.NumericUpDown1.Size = New System.Drawing.Size(40, 20)
		Me.NumericUpDown1.TabIndex = 7
		'
		'CheckedListBox3
		'
		Me.CheckedListBox3.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.CheckedListBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CheckedListBox3.Items.AddRange(New Object() {"Un Pagaré por el Total", "Varios Pagaré por el Total"})
		Me.CheckedListBox3.Location = New System.Drawing.Point(8, 16)
		Me.CheckedListBox3.Name = "CheckedListBox3"
		Me.CheckedListBox3.Size = New System.Drawing.Size(224, 77)
		Me.CheckedListBox3.TabIndex = 489
		Me.CheckedListBox3.TabStop = False
		'
		'CheckedListBox2
		'
		Me.CheckedListBox2.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.CheckedListBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CheckedListBox2.Items.AddRange(New Object() {"Sola Firma", "Codeudores"})
		Me.CheckedListBox2.Location = New System.Drawing.Point(235, 16)
		Me.CheckedListBox2.Name = "CheckedListBox2"
		Me.CheckedListBox2.Size = New System.Drawing.Size(128, 77)
		Me.CheckedListBox2.TabIndex = 488
		Me.CheckedListBox2.TabStop = False
		'
		'cmdCodeudores
		'
		Me.cmdCodeudores.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdCodeudores.Location = New System.Drawing.Point(296, 280)
		Me.cmdCodeudores.Name = "cmdCodeudores"
		Me.cmdCodeudores.Size = New System.Drawing.Size(224, 23)
		Me.cmdCodeudores.TabIndex = 16
		Me.cmdCodeudores.Text = "Co&deudores"
		'
		'cmdCuotas
		'
		Me.cmdCuotas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdCuotas.Location = New System.Drawing.Point(8, 280)
		Me.cmdCuotas.Name = "cmdCuotas"
		Me.cmdCuotas.Size = New System.Drawing.Size(288, 23)
		Me.cmdCuotas.TabIndex = 8
		Me.cmdCuotas.Text = "Cu&otas"
		'
		'Panel2
		'
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel2.Controls.Add(Me.Borrar2)
		Me.Panel2.Controls.Add(Me.Acepta2)
		Me.Panel2.Controls.Add(Me.TxtMoneda5)
		Me.Panel2.Controls.Add(Me.DgCuotas)
		Me.Panel2.Controls.Add(Me.Label16)
		Me.Panel2.Controls.Add(Me.TextBox9)
		Me.Panel2.Controls.Add(Me.TextBox10)
		Me.Panel2.Controls.Add(Me.Label17)
		Me.Panel2.Controls.Add(Me.Label18)
		Me.Panel2.Location = New System.Drawing.Point(8, 304)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(744, 248)
		Me.Panel2.TabIndex = 9
		Me.Panel2.TabStop = True
		'
		'Borrar2
		'
		Me.Borrar2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Borrar2.ForeColor = System.Drawing.Color.SteelBlue
		Me.Borrar2.Location = New System.Drawing.Point(640, 32)
		Me.Borrar2.Name = "Borrar2"
		Me.Borrar2.Size = New System.Drawing.Size(96, 23)
		Me.Borrar2.TabIndex = 15
		Me.Borrar2.Text = "&Modificar"
		'
		'Acepta2
		'
		Me.Acepta2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Acepta2.ForeColor = System.Drawing.Color.SteelBlue
		Me.Acepta2.Location = New System.Drawing.Point(640, 8)
		Me.Acepta2.Name = "Acepta2"
		Me.Acepta2.Size = New System.Drawing.Size(96, 23)
		Me.Acepta2.TabIndex = 14
		Me.Acepta2.Text = "&Aceptar"
		'
		'TxtMoneda5
		'
		Me.TxtMoneda5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtMoneda5.Location = New System.Drawing.Point(152, 56)
		Me.TxtMoneda5.Name = "TxtMoneda5"
		Me.TxtMoneda5.Size = New System.Drawing.Size(96, 20)
		Me.TxtMoneda5.TabIndex = 12
		Me.TxtMoneda5.Text = "TxtMoneda5"
		Me.TxtMoneda5.TxtMonedaBase = "0"
		Me.TxtMoneda5.TxtMonedaDecimales = Nothing
		'
		'DgCuotas
		'
		Me.DgCuotas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.DgCuotas.DataMember = ""
		Me.DgCuotas.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.DgCuotas.Location = New System.Drawing.Point(8, 88)
		Me.DgCuotas.Name = "DgCuotas"
		Me.DgCuotas.Size = New System.Drawing.Size(376, 152)
		Me.DgCuotas.TabIndex = 13
		Me.DgCuotas.TabStop = False
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Location = New System.Drawing.Point(16, 8)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(128, 23)
		Me.Label16.TabIndex = 2
		Me.Label16.Text = "Label16"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TextBox9
		'
		Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox9.Location = New System.Drawing.Point(152, 8)
		Me.TextBox9.Name = "TextBox9"
		Me.TextBox9.ReadOnly = True
		Me.TextBox9.Size = New System.Drawing.Size(96, 20)
		Me.TextBox9.TabIndex = 10
		Me.TextBox9.Text = "TextBox9"
		'
		'TextBox10
		'
		Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox10.Location = New System.Drawing.Point(152, 32)
		Me.TextBox10.MaxLength = 10
		Me.TextBox10.Name = "TextBox10"
		Me.TextBox10.Size = New System.Drawing.Size(96, 20)
		Me.TextBox10.TabIndex = 11
		Me.TextBox10.Text = "TextBox10"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Location = New System.Drawing.Point(16, 32)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(128, 23)
		Me.Label17.TabIndex = 0
		Me.Label17.Text = "Label17"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Location = New System.Drawing.Point(16, 56)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(128, 23)
		Me.Label18.TabIndex = 2
		Me.Label18.Text = "Label18"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TextBox3
		'
		Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox3.Location = New System.Drawing.Point(160, 152)
		Me.TextBox3.MaxLength = 10
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.TabIndex = 2
		Me.TextBox3.Text = "TextBox3"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Location = New System.Drawing.Point(0, 152)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(152, 20)
		Me.Label2.TabIndex = 495
		Me.Label2.Text = "Fecha"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Panel3
		'
		Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel3.Controls.Add(Me.TextBox15)
		Me.Panel3.Controls.Add(Me.TextBox14)
		Me.Panel3.Controls.Add(Me.Label22)
		Me.Panel3.Controls.Add(Me.Label23)
		Me.Panel3.Controls.Add(Me.Label24)
		Me.Panel3.Controls.Add(Me.Label20)
		Me.Panel3.Controls.Add(Me.Borrar3)
		Me.Panel3.Controls.Add(Me.Acepta3)
		Me.Panel3.Controls.Add(Me.DgCodeudor)
		Me.Panel3.Controls.Add(Me.Label19)
		Me.Panel3.Controls.Add(Me.TextBox12)
		Me.Panel3.Controls.Add(Me.Label21)
		Me.Panel3.Controls.Add(Me.TextBox11)
		Me.Panel3.Location = New System.Drawing.Point(8, 304)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(744, 248)
		Me.Panel3.TabIndex = 17
		Me.Panel3.TabStop = True
		'
		'TextBox15
		'
		Me.TextBox15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox15.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox15.Location = New System.Drawing.Point(104, 32)
		Me.TextBox15.MaxLength = 80
		Me.TextBox15.Name = "TextBox15"
		Me.TextBox15.ReadOnly = True
		Me.TextBox15.Size = New System.Drawing.Size(336, 20)
		Me.TextBox15.TabIndex = 19
		Me.TextBox15.Text = "TEXTBOX15"
		'
		'TextBox14
		'
		Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox14.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox14.Location = New System.Drawing.Point(104, 56)
		Me.TextBox14.MaxLength = 80
		Me.TextBox14.Name = "TextBox14"
		Me.TextBox14.Size = New System.Drawing.Size(336, 20)
		Me.TextBox14.TabIndex = 20
		Me.TextBox14.Text = "TEXTBOX14"
		'
		'Label22
		'
		Me.Label22.Location = New System.Drawing.Point(16, 80)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(80, 20)
		Me.Label22.TabIndex = 54
		Me.Label22.Text = "Ciudad"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label23
		'
		Me.Label23.Location = New System.Drawing.Point(16, 56)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(80, 20)
		Me.Label23.TabIndex = 53
		Me.Label23.Text = "Barrio"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label24
		'
		Me.Label24.Location = New System.Drawing.Point(16, 32)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(80, 20)
		Me.Label24.TabIndex = 52
		Me.Label24.Text = "Domicilio"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label20
		'
		Me.Label20.Location = New System.Drawing.Point(16, 8)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(80, 20)
		Me.Label20.TabIndex = 7
		Me.Label20.Text = "Cedula"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Borrar3
		'
		Me.Borrar3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Borrar3.ForeColor = System.Drawing.Color.SteelBlue
		Me.Borrar3.Location = New System.Drawing.Point(640, 32)
		Me.Borrar3.Name = "Borrar3"
		Me.Borrar3.Size = New System.Drawing.Size(96, 23)
		Me.Borrar3.TabIndex = 24
		Me.Borrar3.Text = "&Eliminar"
		'
		'Acepta3
		'
		Me.Acepta3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Acepta3.ForeColor = System.Drawing.Color.SteelBlue
		Me.Acepta3.Location = New System.Drawing.Point(640, 8)
		Me.Acepta3.Name = "Acepta3"
		Me.Acepta3.Size = New System.Drawing.Size(96, 23)
		Me.Acepta3.TabIndex = 23
		Me.Acepta3.Text = "&Aceptar"
		'
		'DgCodeudor
		'
		Me.DgCodeudor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.DgCodeudor.DataMember = ""
		Me.DgCodeudor.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.DgCodeudor.Location = New System.Drawing.Point(8, 112)
		Me.DgCodeudor.Name = "DgCodeudor"
		Me.DgCodeudor.Size = New System.Drawing.Size(728, 128)
		Me.DgCodeudor.TabIndex = 22
		Me.DgCodeudor.TabStop = False
		'
		'Label19
		'
		Me.Label19.Location = New System.Drawing.Point(208, 80)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(232, 20)
		Me.Label19.TabIndex = 55
		Me.Label19.Text = "Label19"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox12
		'
		Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox12.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox12.Location = New System.Drawing.Point(104, 80)
		Me.TextBox12.MaxLength = 5
		Me.TextBox12.Name = "TextBox12"
		Me.TextBox12.Size = New System.Drawing.Size(96, 20)
		Me.TextBox12.TabIndex = 21
		Me.TextBox12.Text = "TEXTBOX12"
		'
		'Label21
		'
		Me.Label21.Location = New System.Drawing.Point(208, 8)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(424, 20)
		Me.Label21.TabIndex = 9
		Me.Label21.Text = "Label21"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox11
		'
		Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox11.Location = New System.Drawing.Point(104, 8)
		Me.TextBox11.MaxLength = 30
		Me.TextBox11.Name = "TextBox11"
		Me.TextBox11.Size = New System.Drawing.Size(96, 20)
		Me.TextBox11.TabIndex = 18
		Me.TextBox11.Text = "TEXTBOX11"
		'
		'cmdConyuges
		'
		Me.cmdConyuges.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdConyuges.Location = New System.Drawing.Point(520, 280)
		Me.cmdConyuges.Name = "cmdConyuges"
		Me.cmdConyuges.Size = New System.Drawing.Size(232, 23)
		Me.cmdConyuges.TabIndex = 25
		Me.cmdConyuges.Text = "Cón&yuges"
		'
		'Panel4
		'
		Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel4.Controls.Add(Me.Label27)
		Me.Panel4.Controls.Add(Me.TextBox7)
		Me.Panel4.Controls.Add(Me.Label12)
		Me.Panel4.Controls.Add(Me.Label11)
		Me.Panel4.Controls.Add(Me.TextBox6)
		Me.Panel4.Controls.Add(Me.Label10)
		Me.Panel4.Controls.Add(Me.Label9)
		Me.Panel4.Controls.Add(Me.Borrar4)
		Me.Panel4.Controls.Add(Me.Acepta4)
		Me.Panel4.Controls.Add(Me.dgConyuges)
		Me.Panel4.Controls.Add(Me.TextBox8)
		Me.Panel4.Controls.Add(Me.Label13)
		Me.Panel4.Controls.Add(Me.TextBox1)
		Me.Panel4.Controls.Add(Me.CheckBox1)
		Me.Panel4.Location = New System.Drawing.Point(8, 304)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(744, 248)
		Me.Panel4.TabIndex = 26
		Me.Panel4.TabStop = True
		'
		'Label27
		'
		Me.Label27.Location = New System.Drawing.Point(208, 8)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(424, 20)
		Me.Label27.TabIndex = 49
		Me.Label27.Text = "Label27"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox7
		'
		Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox7.Location = New System.Drawing.Point(104, 56)
		Me.TextBox7.MaxLength = 80
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Size = New System.Drawing.Size(336, 20)
		Me.TextBox7.TabIndex = 30
		Me.TextBox7.Text = "TEXTBOX7"
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(16, 80)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(80, 20)
		Me.Label12.TabIndex = 47
		Me.Label12.Text = "Ciudad"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(16, 56)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(80, 20)
		Me.Label11.TabIndex = 38
		Me.Label11.Text = "Barrio"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TextBox6
		'
		Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox6.Location = New System.Drawing.Point(104, 32)
		Me.TextBox6.MaxLength = 80
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.ReadOnly = True
		Me.TextBox6.Size = New System.Drawing.Size(336, 20)
		Me.TextBox6.TabIndex = 29
		Me.TextBox6.Text = "TEXTBOX6"
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(16, 32)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(80, 20)
		Me.Label10.TabIndex = 36
		Me.Label10.Text = "Domicilio"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(16, 8)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(80, 20)
		Me.Label9.TabIndex = 7
		Me.Label9.Text = "Cedula"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Borrar4
		'
		Me.Borrar4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Borrar4.ForeColor = System.Drawing.Color.SteelBlue
		Me.Borrar4.Location = New System.Drawing.Point(640, 32)
		Me.Borrar4.Name = "Borrar4"
		Me.Borrar4.Size = New System.Drawing.Size(96, 23)
		Me.Borrar4.TabIndex = 34
		Me.Borrar4.Text = "&Eliminar"
		'
		'Acepta4
		'
		Me.Acepta4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Acepta4.ForeColor = System.Drawing.Color.SteelBlue
		Me.Acepta4.Location = New System.Drawing.Point(640, 8)
		Me.Acepta4.Name = "Acepta4"
		Me.Acepta4.Size = New System.Drawing.Size(96, 23)
		Me.Acepta4.TabIndex = 33
		Me.Acepta4.Text = "&Aceptar"
		'
		'dgConyuges
		'
		Me.dgConyuges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.dgConyuges.DataMember = ""
		Me.dgConyuges.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.dgConyuges.Location = New System.Drawing.Point(8, 112)
		Me.dgConyuges.Name = "dgConyuges"
		Me.dgConyuges.Size = New System.Drawing.Size(728, 128)
		Me.dgConyuges.TabIndex = 32
		Me.dgConyuges.TabStop = False
		'
		'TextBox8
		'
		Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox8.Location = New System.Drawing.Point(104, 80)
		Me.TextBox8.MaxLength = 5
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Size = New System.Drawing.Size(96, 20)
		Me.TextBox8.TabIndex = 31
		Me.TextBox8.Text = "TEXTBOX8"
		'
		'Label13
		'
		Me.Label13.Location = New System.Drawing.Point(208, 80)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(232, 20)
		Me.Label13.TabIndex = 48
		Me.Label13.Text = "Label13"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox1
		'
		Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextBox1.Location = New System.Drawing.Point(104, 8)
		Me.TextBox1.MaxLength = 30
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(96, 20)
		Me.TextBox1.TabIndex = 27
		Me.TextBox1.Text = "TEXTBOX1"
		'
		'CheckBox1
		'
		Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
		Me.CheckBox1.BorderColor = System.Drawing.Color.Transparent
		Me.CheckBox1.Location = New System.Drawing.Point(648, 64)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(88, 20)
		Me.CheckBox1.TabIndex = 45
		Me.CheckBox1.TabStop = False
		Me.CheckBox1.Text = "Deudor"
		'
		'CheckedListBox4
		'
		Me.CheckedListBox4.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.CheckedListBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CheckedListBox4.CheckOnClick = True
		Me.CheckedListBox4.Items.AddRange(New Object() {"Sin Cónyuges", "Cónyuges"})
		Me.CheckedListBox4.Location = New System.Drawing.Point(368, 16)
		Me.CheckedListBox4.Name = "CheckedListBox4"
		Me.CheckedListBox4.Size = New System.Drawing.Size(128, 77)
		Me.CheckedListBox4.TabIndex = 498
		Me.CheckedListBox4.TabStop = False
		'
		'TextBox16
		'
		Me.TextBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox16.Location = New System.Drawing.Point(160, 248)
		Me.TextBox16.MaxLength = 10
		Me.TextBox16.Name = "TextBox16"
		Me.TextBox16.TabIndex = 6
		Me.TextBox16.Text = "TextBox16"
		'
		'ImpresionPagare
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(760, 566)
		Me.Controls.Add(Me.TextBox16)
		Me.Controls.Add(Me.WinPopup1)
		Me.Controls.Add(Me.CheckedListBox4)
		Me.Controls.Add(Me.cmdConyuges)
		Me.Controls.Add(Me.TextBox3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.cmdCodeudores)
		Me.Controls.Add(Me.cmdCuotas)
		Me.Controls.Add(Me.CheckedListBox3)
		Me.Controls.Add(Me.CheckedListBox2)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.NumericUpDown1)
		Me.Controls.Add(Me.cmdLimpiar)
		Me.Controls.Add(Me.cmdImprimir)
		Me.Controls.Add(Me.TextBox13)
		Me.Controls.Add(Me.Label25)
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label26)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.TxtMoneda3)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.TxtMoneda1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.TextBox4)
		Me.Controls.Add(Me.BottomRightColor)
		Me.Controls.Add(Me.TopLeftColor)
		Me.Controls.Add(Me.Panel4)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.Panel2)
		Me.KeyPreview = True
		Me.Name = "ImpresionPagare"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Impresión de Pagaré"
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel2.ResumeLayout(False)
		CType(Me.DgCuotas, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel3.ResumeLayout(False)
		CType(Me.DgCodeudor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel4.ResumeLayout(False)
		CType(Me.dgConyuges, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TopLeftColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents BottomRightColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents WinPopup1 As WinPopup.WinPopup
    Friend WithEvents cmdLimpiar As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents Tool As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMoneda1 As TxtMoneda.TxtMoneda
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda3 As TxtMoneda.TxtMoneda
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckedListBox3 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckedListBox2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdCodeudores As System.Windows.Forms.Button
    Friend WithEvents cmdCuotas As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Borrar2 As System.Windows.Forms.Button
    Friend WithEvents Acepta2 As System.Windows.Forms.Button
    Friend WithEvents TxtMoneda5 As TxtMoneda.TxtMoneda
    Friend WithEvents DgCuotas As System.Windows.Forms.DataGrid
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Borrar3 As System.Windows.Forms.Button
    Friend WithEvents Acepta3 As System.Windows.Forms.Button
    Friend WithEvents DgCodeudor As System.Windows.Forms.DataGrid
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents cmdConyuges As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Borrar4 As System.Windows.Forms.Button
    Friend WithEvents Acepta4 As System.Windows.Forms.Button
    Friend WithEvents dgConyuges As System.Windows.Forms.DataGrid
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As vbWindowsUI.FlatCheckBox
    Friend WithEvents CheckedListBox4 As System.Windows.Forms.CheckedListBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
