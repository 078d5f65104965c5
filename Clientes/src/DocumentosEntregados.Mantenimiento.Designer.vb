Partial Public Class DocumentosEntregados
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DocumentosEntregados))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdEliminar = New System.Windows.Forms.Button
        Me.cmdNuevo = New System.Windows.Forms.Button
        Me.cmdPrimero = New System.Windows.Forms.Button
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdGrabar = New System.Windows.Forms.Button
        Me.cmdModificar = New System.Windows.Forms.Button
        Me.cmdUltimo = New System.Windows.Forms.Button
        Me.cmdSiguiente = New System.Windows.Forms.Button
        Me.cmdAnterior = New System.Windows.Forms.Button
        Me.TopLeftColor = New LaMarvin.Windows.Forms.ColorPicker
        Me.BottomRightColor = New LaMarvin.Windows.Forms.ColorPicker
        Me.WinPopup1 = New WinPopup.WinPopup
        Me.cmdAux = New System.Windows.Forms.Button
        Me.Tool = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.TxtMoneda3 = New TxtMoneda.TxtMoneda(Me.components)
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.cmdMostrar = New System.Windows.Forms.Button
        Me.dgDetalle = New System.Windows.Forms.DataGrid
        Me.CmdBorrar1 = New cmdBorrar.cmdBorrar(Me.components)
        Me.CmdNuevo1 = New cmdNuevo.cmdNuevo(Me.components)
        Me.CmdGrabar1 = New cmdGrabar.cmdGrabar(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Fecha1 = New Fecha.Fecha
        Me.Fecha2 = New Fecha.Fecha
        Me.Fecha3 = New Fecha.Fecha
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdrendicion = New System.Windows.Forms.Button
        Me.TxtMoneda1 = New TxtMoneda.TxtMoneda(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdPagare = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmdGenerar = New System.Windows.Forms.Button
        Me.TxtMoneda2 = New TxtMoneda.TxtMoneda(Me.components)
        Me.Label23 = New System.Windows.Forms.Label
        Me.Fecha4 = New Fecha.Fecha
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmdEliminar)
        Me.Panel2.Controls.Add(Me.cmdNuevo)
        Me.Panel2.Controls.Add(Me.cmdPrimero)
        Me.Panel2.Controls.Add(Me.cmdBuscar)
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdGrabar)
        Me.Panel2.Controls.Add(Me.cmdModificar)
        Me.Panel2.Controls.Add(Me.cmdUltimo)
        Me.Panel2.Controls.Add(Me.cmdSiguiente)
        Me.Panel2.Controls.Add(Me.cmdAnterior)
        Me.Panel2.Location = New System.Drawing.Point(688, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(72, 168)
        Me.Panel2.TabIndex = 34
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEliminar.BackColor = System.Drawing.Color.Transparent
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
        Me.cmdEliminar.Location = New System.Drawing.Point(3, 132)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(35, 35)
        Me.cmdEliminar.TabIndex = 38
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevo.BackColor = System.Drawing.Color.Transparent
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.Location = New System.Drawing.Point(3, 4)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(35, 35)
        Me.cmdNuevo.TabIndex = 34
        '
        'cmdPrimero
        '
        Me.cmdPrimero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrimero.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrimero.Location = New System.Drawing.Point(35, 4)
        Me.cmdPrimero.Name = "cmdPrimero"
        Me.cmdPrimero.Size = New System.Drawing.Size(35, 35)
        Me.cmdPrimero.TabIndex = 39
        Me.cmdPrimero.Text = "<<"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBuscar.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(35, 132)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(35, 35)
        Me.cmdBuscar.TabIndex = 43
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.Location = New System.Drawing.Point(3, 100)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(35, 35)
        Me.cmdCancelar.TabIndex = 37
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGrabar.BackColor = System.Drawing.Color.Transparent
        Me.cmdGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGrabar.Image = CType(resources.GetObject("cmdGrabar.Image"), System.Drawing.Image)
        Me.cmdGrabar.Location = New System.Drawing.Point(3, 68)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(35, 35)
        Me.cmdGrabar.TabIndex = 36
        Me.cmdGrabar.Tag = ""
        '
        'cmdModificar
        '
        Me.cmdModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificar.BackColor = System.Drawing.Color.Transparent
        Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdModificar.Image = CType(resources.GetObject("cmdModificar.Image"), System.Drawing.Image)
        Me.cmdModificar.Location = New System.Drawing.Point(3, 36)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(35, 35)
        Me.cmdModificar.TabIndex = 35
        '
        'cmdUltimo
        '
        Me.cmdUltimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUltimo.BackColor = System.Drawing.Color.Transparent
        Me.cmdUltimo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdUltimo.Location = New System.Drawing.Point(35, 100)
        Me.cmdUltimo.Name = "cmdUltimo"
        Me.cmdUltimo.Size = New System.Drawing.Size(35, 35)
        Me.cmdUltimo.TabIndex = 42
        Me.cmdUltimo.Text = ">>"
        '
        'cmdSiguiente
        '
        Me.cmdSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSiguiente.BackColor = System.Drawing.Color.Transparent
        Me.cmdSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSiguiente.Location = New System.Drawing.Point(35, 68)
        Me.cmdSiguiente.Name = "cmdSiguiente"
        Me.cmdSiguiente.Size = New System.Drawing.Size(35, 35)
        Me.cmdSiguiente.TabIndex = 41
        Me.cmdSiguiente.Text = ">"
        '
        'cmdAnterior
        '
        Me.cmdAnterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnterior.BackColor = System.Drawing.Color.Transparent
        Me.cmdAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAnterior.Location = New System.Drawing.Point(35, 36)
        Me.cmdAnterior.Name = "cmdAnterior"
        Me.cmdAnterior.Size = New System.Drawing.Size(35, 35)
        Me.cmdAnterior.TabIndex = 40
        Me.cmdAnterior.Text = "<"
        '
        'TopLeftColor
        '
        Me.TopLeftColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.TopLeftColor.Color = System.Drawing.SystemColors.Control
        Me.TopLeftColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TopLeftColor.ForeColor = System.Drawing.Color.Cyan
        Me.TopLeftColor.Location = New System.Drawing.Point(0, 0)
        Me.TopLeftColor.Name = "TopLeftColor"
        Me.TopLeftColor.Size = New System.Drawing.Size(12, 12)
        Me.TopLeftColor.TabIndex = 540
        Me.TopLeftColor.Text = "ColorPicker1"
        Me.TopLeftColor.TextDisplayed = False
        '
        'BottomRightColor
        '
        Me.BottomRightColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomRightColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.BottomRightColor.Color = System.Drawing.SystemColors.Control
        Me.BottomRightColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BottomRightColor.Location = New System.Drawing.Point(756, 514)
        Me.BottomRightColor.Name = "BottomRightColor"
        Me.BottomRightColor.Size = New System.Drawing.Size(12, 12)
        Me.BottomRightColor.TabIndex = 541
        Me.BottomRightColor.Text = "ColorPicker1"
        Me.BottomRightColor.TextDisplayed = False
        '
        'WinPopup1
        '
        Me.WinPopup1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WinPopup1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.WinPopup1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.WinPopup1.Location = New System.Drawing.Point(528, 416)
        Me.WinPopup1.Name = "WinPopup1"
        Me.WinPopup1.Size = New System.Drawing.Size(230, 100)
        Me.WinPopup1.TabIndex = 542
        Me.WinPopup1.WinPopupAutoHide = False
        Me.WinPopup1.WinPopupAutoShow = False
        Me.WinPopup1.WinPopupGosth = False
        Me.WinPopup1.WinPopupGosthSpeed = 25
        '
        'cmdAux
        '
        Me.cmdAux.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAux.BackColor = System.Drawing.Color.Transparent
        Me.cmdAux.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAux.Location = New System.Drawing.Point(736, 368)
        Me.cmdAux.Name = "cmdAux"
        Me.cmdAux.Size = New System.Drawing.Size(16, 16)
        Me.cmdAux.TabIndex = 44
        '
        'TextBox4
        '
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Location = New System.Drawing.Point(232, 88)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.TabIndex = 560
        Me.TextBox4.Text = "TextBox4"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(336, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(328, 24)
        Me.Label11.TabIndex = 564
        Me.Label11.Text = "Label11"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(48, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 16)
        Me.Label4.TabIndex = 561
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(48, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 555
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.Location = New System.Drawing.Point(232, 40)
        Me.TextBox2.MaxLength = 5
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 556
        Me.TextBox2.Text = "TEXTBOX2"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(48, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 16)
        Me.Label2.TabIndex = 557
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox3.Location = New System.Drawing.Point(232, 64)
        Me.TextBox3.MaxLength = 5
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TabIndex = 558
        Me.TextBox3.Text = "TEXTBOX3"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(352, 112)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(160, 20)
        Me.TextBox1.TabIndex = 554
        Me.TextBox1.Text = "TextBox1 --- RENDIDO"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(48, 264)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 16)
        Me.Label5.TabIndex = 538
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(48, 192)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(176, 16)
        Me.Label16.TabIndex = 536
        Me.Label16.Text = "Label16"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(48, 240)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(176, 16)
        Me.Label17.TabIndex = 537
        Me.Label17.Text = "Label17"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(48, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(176, 16)
        Me.Label15.TabIndex = 535
        Me.Label15.Text = "Label15"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(48, 288)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(176, 16)
        Me.Label18.TabIndex = 538
        Me.Label18.Text = "Label18"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(48, 312)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(176, 16)
        Me.Label19.TabIndex = 539
        Me.Label19.Text = "Label19"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(48, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 16)
        Me.Label3.TabIndex = 559
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TextBox8
        '
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Location = New System.Drawing.Point(232, 288)
        Me.TextBox8.MaxLength = 5
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.TabIndex = 553
        Me.TextBox8.Text = "TextBox8"
        '
        'TextBox7
        '
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox7.Location = New System.Drawing.Point(232, 240)
        Me.TextBox7.MaxLength = 5
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.TabIndex = 552
        Me.TextBox7.Text = "TextBox7"
        '
        'TextBox6
        '
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Location = New System.Drawing.Point(232, 192)
        Me.TextBox6.MaxLength = 0
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.TabIndex = 551
        Me.TextBox6.Text = "TextBox6"
        '
        'TextBox10
        '
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox10.Location = New System.Drawing.Point(232, 312)
        Me.TextBox10.MaxLength = 50
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(272, 20)
        Me.TextBox10.TabIndex = 30
        Me.TextBox10.Text = "TextBox10"
        '
        'TxtMoneda3
        '
        Me.TxtMoneda3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMoneda3.Location = New System.Drawing.Point(232, 264)
        Me.TxtMoneda3.Name = "TxtMoneda3"
        Me.TxtMoneda3.TabIndex = 27
        Me.TxtMoneda3.Text = "TxtMoneda3"
        Me.TxtMoneda3.TxtMonedaBase = "0"
        Me.TxtMoneda3.TxtMonedaDecimales = Nothing
        '
        'TextBox9
        '
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox9.Location = New System.Drawing.Point(232, 168)
        Me.TextBox9.MaxLength = 5
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.TabIndex = 26
        Me.TextBox9.Text = "TEXTBOX9"
        '
        'cmdMostrar
        '
        Me.cmdMostrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMostrar.BackColor = System.Drawing.Color.Transparent
        Me.cmdMostrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdMostrar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdMostrar.Location = New System.Drawing.Point(688, 200)
        Me.cmdMostrar.Name = "cmdMostrar"
        Me.cmdMostrar.Size = New System.Drawing.Size(72, 32)
        Me.cmdMostrar.TabIndex = 539
        Me.cmdMostrar.Text = "&Imprimir"
        '
        'dgDetalle
        '
        Me.dgDetalle.AlternatingBackColor = System.Drawing.Color.Honeydew
        Me.dgDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDetalle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgDetalle.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgDetalle.CaptionBackColor = System.Drawing.Color.DarkSeaGreen
        Me.dgDetalle.DataMember = ""
        Me.dgDetalle.FlatMode = True
        Me.dgDetalle.GridLineColor = System.Drawing.Color.Gainsboro
        Me.dgDetalle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDetalle.Location = New System.Drawing.Point(16, 360)
        Me.dgDetalle.Name = "dgDetalle"
        Me.dgDetalle.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.dgDetalle.Size = New System.Drawing.Size(720, 160)
        Me.dgDetalle.TabIndex = 25
        '
        'CmdBorrar1
        '
        Me.CmdBorrar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdBorrar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdBorrar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CmdBorrar1.Image = CType(resources.GetObject("CmdBorrar1.Image"), System.Drawing.Image)
        Me.CmdBorrar1.Location = New System.Drawing.Point(736, 408)
        Me.CmdBorrar1.Name = "CmdBorrar1"
        Me.CmdBorrar1.Size = New System.Drawing.Size(25, 25)
        Me.CmdBorrar1.TabIndex = 533
        Me.CmdBorrar1.TabStop = False
        '
        'CmdNuevo1
        '
        Me.CmdNuevo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdNuevo1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdNuevo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CmdNuevo1.Image = CType(resources.GetObject("CmdNuevo1.Image"), System.Drawing.Image)
        Me.CmdNuevo1.Location = New System.Drawing.Point(736, 384)
        Me.CmdNuevo1.Name = "CmdNuevo1"
        Me.CmdNuevo1.Size = New System.Drawing.Size(25, 25)
        Me.CmdNuevo1.TabIndex = 532
        Me.CmdNuevo1.TabStop = False
        '
        'CmdGrabar1
        '
        Me.CmdGrabar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdGrabar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdGrabar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CmdGrabar1.Image = CType(resources.GetObject("CmdGrabar1.Image"), System.Drawing.Image)
        Me.CmdGrabar1.Location = New System.Drawing.Point(736, 360)
        Me.CmdGrabar1.Name = "CmdGrabar1"
        Me.CmdGrabar1.Size = New System.Drawing.Size(25, 25)
        Me.CmdGrabar1.TabIndex = 531
        Me.CmdGrabar1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 2)
        Me.GroupBox1.TabIndex = 566
        Me.GroupBox1.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(48, 336)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 16)
        Me.Label13.TabIndex = 576
        Me.Label13.Text = "Label13"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox11
        '
        Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox11.Location = New System.Drawing.Point(232, 336)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(272, 20)
        Me.TextBox11.TabIndex = 577
        Me.TextBox11.Text = "TextBox11"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(336, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(328, 23)
        Me.Label7.TabIndex = 580
        Me.Label7.Text = "Label7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Location = New System.Drawing.Point(304, 8)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 581
        Me.RadioButton1.Text = "Cobrador"
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(192, 8)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 582
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Repartidor"
        '
        'Fecha1
        '
        Me.Fecha1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fecha1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Fecha1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Fecha1.FechaDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Fecha1.Location = New System.Drawing.Point(232, 112)
        Me.Fecha1.MaxLength = 10
        Me.Fecha1.Name = "Fecha1"
        Me.Fecha1.TabIndex = 583
        Me.Fecha1.Text = "FECHA1"
        '
        'Fecha2
        '
        Me.Fecha2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fecha2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Fecha2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Fecha2.FechaDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Fecha2.Location = New System.Drawing.Point(88, 24)
        Me.Fecha2.MaxLength = 10
        Me.Fecha2.Name = "Fecha2"
        Me.Fecha2.TabIndex = 584
        Me.Fecha2.Text = "FECHA1"
        '
        'Fecha3
        '
        Me.Fecha3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fecha3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Fecha3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Fecha3.FechaDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Fecha3.Location = New System.Drawing.Point(88, 48)
        Me.Fecha3.MaxLength = 10
        Me.Fecha3.Name = "Fecha3"
        Me.Fecha3.TabIndex = 585
        Me.Fecha3.Text = "FECHA1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Fecha2)
        Me.GroupBox2.Controls.Add(Me.Fecha3)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(448, 192)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 80)
        Me.GroupBox2.TabIndex = 586
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(32, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 588
        Me.Label9.Text = "Label9"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(32, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 587
        Me.Label8.Text = "Label8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdrendicion
        '
        Me.cmdrendicion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdrendicion.BackColor = System.Drawing.Color.Transparent
        Me.cmdrendicion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdrendicion.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdrendicion.Location = New System.Drawing.Point(688, 280)
        Me.cmdrendicion.Name = "cmdrendicion"
        Me.cmdrendicion.Size = New System.Drawing.Size(72, 48)
        Me.cmdrendicion.TabIndex = 587
        Me.cmdrendicion.Text = "Imprimir Planilla &Rendicion"
        '
        'TxtMoneda1
        '
        Me.TxtMoneda1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMoneda1.Location = New System.Drawing.Point(232, 136)
        Me.TxtMoneda1.Name = "TxtMoneda1"
        Me.TxtMoneda1.TabIndex = 588
        Me.TxtMoneda1.Text = "TxtMoneda1"
        Me.TxtMoneda1.TxtMonedaBase = "0"
        Me.TxtMoneda1.TxtMonedaDecimales = Nothing
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(48, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 16)
        Me.Label10.TabIndex = 589
        Me.Label10.Text = "Label10"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(336, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(328, 24)
        Me.Label12.TabIndex = 590
        Me.Label12.Text = "Label12"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Location = New System.Drawing.Point(232, 216)
        Me.TextBox5.MaxLength = 5
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabIndex = 592
        Me.TextBox5.Text = "TextBox5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(48, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 16)
        Me.Label6.TabIndex = 591
        Me.Label6.Text = "Label6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdPagare
        '
        Me.cmdPagare.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPagare.BackColor = System.Drawing.Color.Transparent
        Me.cmdPagare.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPagare.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdPagare.Location = New System.Drawing.Point(688, 240)
        Me.cmdPagare.Name = "cmdPagare"
        Me.cmdPagare.Size = New System.Drawing.Size(72, 32)
        Me.cmdPagare.TabIndex = 593
        Me.cmdPagare.Text = "Imprimir &Pagare"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.cmdGenerar)
        Me.Panel1.Controls.Add(Me.TxtMoneda2)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Fecha4)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.TextBox12)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Location = New System.Drawing.Point(88, 160)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(592, 200)
        Me.Panel1.TabIndex = 594
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Location = New System.Drawing.Point(144, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 20)
        Me.Label24.TabIndex = 593
        Me.Label24.Text = "Label24"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdGenerar
        '
        Me.cmdGenerar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGenerar.BackColor = System.Drawing.Color.Transparent
        Me.cmdGenerar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGenerar.ForeColor = System.Drawing.Color.SteelBlue
        Me.cmdGenerar.Location = New System.Drawing.Point(8, 136)
        Me.cmdGenerar.Name = "cmdGenerar"
        Me.cmdGenerar.Size = New System.Drawing.Size(576, 24)
        Me.cmdGenerar.TabIndex = 592
        Me.cmdGenerar.Text = "&Aceptar"
        '
        'TxtMoneda2
        '
        Me.TxtMoneda2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMoneda2.Location = New System.Drawing.Point(144, 98)
        Me.TxtMoneda2.Name = "TxtMoneda2"
        Me.TxtMoneda2.ReadOnly = True
        Me.TxtMoneda2.Size = New System.Drawing.Size(176, 20)
        Me.TxtMoneda2.TabIndex = 590
        Me.TxtMoneda2.Text = "TxtMoneda2"
        Me.TxtMoneda2.TxtMonedaBase = "0"
        Me.TxtMoneda2.TxtMonedaDecimales = Nothing
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(8, 98)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(128, 16)
        Me.Label23.TabIndex = 591
        Me.Label23.Text = "Label23"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Fecha4
        '
        Me.Fecha4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fecha4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Fecha4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Fecha4.FechaDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.Fecha4.Location = New System.Drawing.Point(144, 72)
        Me.Fecha4.MaxLength = 10
        Me.Fecha4.Name = "Fecha4"
        Me.Fecha4.ReadOnly = True
        Me.Fecha4.TabIndex = 587
        Me.Fecha4.Text = "FECHA4"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(8, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 16)
        Me.Label21.TabIndex = 586
        Me.Label21.Text = "21- fecha"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(8, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 584
        Me.Label22.Text = "22- Nro Pagare"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox12
        '
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox12.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox12.Location = New System.Drawing.Point(144, 16)
        Me.TextBox12.MaxLength = 5
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.TabIndex = 582
        Me.TextBox12.Text = "TEXTBOX12"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(248, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(312, 23)
        Me.Label14.TabIndex = 583
        Me.Label14.Text = "Label14"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(8, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 16)
        Me.Label20.TabIndex = 581
        Me.Label20.Text = "20 - Cliente"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(511, 334)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(248, 23)
        Me.Label25.TabIndex = 595
        Me.Label25.Text = "Label25"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DocumentosEntregados
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(768, 526)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cmdPagare)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TxtMoneda1)
        Me.Controls.Add(Me.Fecha1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TxtMoneda3)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.WinPopup1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BottomRightColor)
        Me.Controls.Add(Me.TopLeftColor)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.dgDetalle)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.CmdGrabar1)
        Me.Controls.Add(Me.cmdMostrar)
        Me.Controls.Add(Me.CmdNuevo1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CmdBorrar1)
        Me.Controls.Add(Me.cmdAux)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdrendicion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Name = "DocumentosEntregados"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
