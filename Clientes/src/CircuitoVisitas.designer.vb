Partial Class CircuitoVisitas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TopLeftColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents BottomRightColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdbuscar As System.Windows.Forms.Button
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Linea1 As System.Windows.Forms.Label
    Friend WithEvents cmdGrilla As System.Windows.Forms.PictureBox
    Friend WithEvents cmdNuevoPre As System.Windows.Forms.PictureBox
    Friend WithEvents cmdGrabarPre As System.Windows.Forms.PictureBox
    Friend WithEvents cmdEliminarPre As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tool As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents dGCircuito As System.Windows.Forms.DataGrid
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CircuitoVisitas))
        Me.TopLeftColor = New LaMarvin.Windows.Forms.ColorPicker()
        Me.BottomRightColor = New LaMarvin.Windows.Forms.ColorPicker()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdbuscar = New System.Windows.Forms.Button()
        Me.cmdUltimo = New System.Windows.Forms.Button()
        Me.cmdSiguiente = New System.Windows.Forms.Button()
        Me.cmdAnterior = New System.Windows.Forms.Button()
        Me.cmdPrimero = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Linea1 = New System.Windows.Forms.Label()
        Me.dGCircuito = New System.Windows.Forms.DataGrid()
        Me.cmdGrilla = New System.Windows.Forms.PictureBox()
        Me.cmdNuevoPre = New System.Windows.Forms.PictureBox()
        Me.cmdGrabarPre = New System.Windows.Forms.PictureBox()
        Me.cmdEliminarPre = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tool = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        CType(Me.dGCircuito,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout()
'
'TopLeftColor
'
Me.TopLeftColor.Color = System.Drawing.Color.Moccasin
Me.TopLeftColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238,Byte))
Me.TopLeftColor.ForeColor = System.Drawing.Color.Cyan
Me.TopLeftColor.Location = New System.Drawing.Point(0, 0)
Me.TopLeftColor.Name = "TopLeftColor"
Me.TopLeftColor.Size = New System.Drawing.Size(12, 12)
Me.TopLeftColor.TabIndex = 0
Me.TopLeftColor.Text = "ColorPicker1"
Me.TopLeftColor.TextDisplayed = false
'
'BottomRightColor
'
Me.BottomRightColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.BottomRightColor.Color = System.Drawing.Color.LightCoral
Me.BottomRightColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238,Byte))
Me.BottomRightColor.ForeColor = System.Drawing.Color.Cyan
Me.BottomRightColor.Location = New System.Drawing.Point(732, 348)
Me.BottomRightColor.Name = "BottomRightColor"
Me.BottomRightColor.Size = New System.Drawing.Size(12, 12)
Me.BottomRightColor.TabIndex = 10
Me.BottomRightColor.Text = "ColorPicker1"
Me.BottomRightColor.TextDisplayed = false
'
'cmdEliminar
'
Me.cmdEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdEliminar.BackColor = System.Drawing.Color.Transparent
Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdEliminar.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdEliminar.Location = New System.Drawing.Point(537, 16)
Me.cmdEliminar.Name = "cmdEliminar"
Me.cmdEliminar.Size = New System.Drawing.Size(96, 23)
Me.cmdEliminar.TabIndex = 4
Me.cmdEliminar.Text = "Eliminar"
'
'cmdbuscar
'
Me.cmdbuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdbuscar.BackColor = System.Drawing.Color.Transparent
Me.cmdbuscar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdbuscar.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdbuscar.Location = New System.Drawing.Point(632, 112)
Me.cmdbuscar.Name = "cmdbuscar"
Me.cmdbuscar.Size = New System.Drawing.Size(96, 23)
Me.cmdbuscar.TabIndex = 9
Me.cmdbuscar.Text = "Buscar"
'
'cmdUltimo
'
Me.cmdUltimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdUltimo.BackColor = System.Drawing.Color.Transparent
Me.cmdUltimo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdUltimo.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdUltimo.Location = New System.Drawing.Point(632, 88)
Me.cmdUltimo.Name = "cmdUltimo"
Me.cmdUltimo.Size = New System.Drawing.Size(96, 23)
Me.cmdUltimo.TabIndex = 8
Me.cmdUltimo.Text = "&Ultimo"
'
'cmdSiguiente
'
Me.cmdSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdSiguiente.BackColor = System.Drawing.Color.Transparent
Me.cmdSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdSiguiente.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdSiguiente.Location = New System.Drawing.Point(632, 64)
Me.cmdSiguiente.Name = "cmdSiguiente"
Me.cmdSiguiente.Size = New System.Drawing.Size(96, 23)
Me.cmdSiguiente.TabIndex = 7
Me.cmdSiguiente.Text = "&Siguiente"
'
'cmdAnterior
'
Me.cmdAnterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdAnterior.BackColor = System.Drawing.Color.Transparent
Me.cmdAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdAnterior.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdAnterior.Location = New System.Drawing.Point(632, 40)
Me.cmdAnterior.Name = "cmdAnterior"
Me.cmdAnterior.Size = New System.Drawing.Size(96, 23)
Me.cmdAnterior.TabIndex = 6
Me.cmdAnterior.Text = "&Anterior"
'
'cmdPrimero
'
Me.cmdPrimero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdPrimero.BackColor = System.Drawing.Color.Transparent
Me.cmdPrimero.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdPrimero.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdPrimero.Location = New System.Drawing.Point(632, 16)
Me.cmdPrimero.Name = "cmdPrimero"
Me.cmdPrimero.Size = New System.Drawing.Size(96, 23)
Me.cmdPrimero.TabIndex = 5
Me.cmdPrimero.Text = "&Primero"
'
'TextBox3
'
Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.TextBox3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.TextBox3.Location = New System.Drawing.Point(168, 168)
Me.TextBox3.MaxLength = 5
Me.TextBox3.Name = "TextBox3"
Me.TextBox3.Size = New System.Drawing.Size(72, 20)
Me.TextBox3.TabIndex = 3
Me.TextBox3.Text = "TEXTBOX3"
'
'Label6
'
Me.Label6.BackColor = System.Drawing.Color.Transparent
Me.Label6.Location = New System.Drawing.Point(248, 168)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(296, 23)
Me.Label6.TabIndex = 547
Me.Label6.Text = "Label6"
Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.Transparent
Me.Label4.Location = New System.Drawing.Point(248, 16)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(384, 23)
Me.Label4.TabIndex = 546
Me.Label4.Text = "Label4"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'Label9
'
Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.Label9.BackColor = System.Drawing.Color.HotPink
Me.Label9.Location = New System.Drawing.Point(16, 344)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(710, 3)
Me.Label9.TabIndex = 545
'
'Label11
'
Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.Label11.BackColor = System.Drawing.Color.HotPink
Me.Label11.Location = New System.Drawing.Point(14, 144)
Me.Label11.Name = "Label11"
Me.Label11.Size = New System.Drawing.Size(710, 3)
Me.Label11.TabIndex = 541
'
'Label8
'
Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.Label8.BackColor = System.Drawing.Color.HotPink
Me.Label8.Location = New System.Drawing.Point(725, 144)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(3, 200)
Me.Label8.TabIndex = 540
'
'Linea1
'
Me.Linea1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
Me.Linea1.BackColor = System.Drawing.Color.HotPink
Me.Linea1.Location = New System.Drawing.Point(14, 146)
Me.Linea1.Name = "Linea1"
Me.Linea1.Size = New System.Drawing.Size(3, 198)
Me.Linea1.TabIndex = 539
'
'dGCircuito
'
Me.dGCircuito.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.dGCircuito.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.dGCircuito.CaptionBackColor = System.Drawing.Color.HotPink
Me.dGCircuito.DataMember = ""
Me.dGCircuito.FlatMode = true
Me.dGCircuito.HeaderForeColor = System.Drawing.SystemColors.ControlText
Me.dGCircuito.Location = New System.Drawing.Point(24, 200)
Me.dGCircuito.Name = "dGCircuito"
Me.dGCircuito.Size = New System.Drawing.Size(694, 136)
Me.dGCircuito.TabIndex = 532
'
'cmdGrilla
'
Me.cmdGrilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdGrilla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.cmdGrilla.Cursor = System.Windows.Forms.Cursors.Hand
Me.cmdGrilla.Image = CType(resources.GetObject("cmdGrilla.Image"),System.Drawing.Image)
Me.cmdGrilla.Location = New System.Drawing.Point(620, 152)
Me.cmdGrilla.Name = "cmdGrilla"
Me.cmdGrilla.Size = New System.Drawing.Size(25, 25)
Me.cmdGrilla.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
Me.cmdGrilla.TabIndex = 533
Me.cmdGrilla.TabStop = false
'
'cmdNuevoPre
'
Me.cmdNuevoPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdNuevoPre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.cmdNuevoPre.Cursor = System.Windows.Forms.Cursors.Hand
Me.cmdNuevoPre.Image = CType(resources.GetObject("cmdNuevoPre.Image"),System.Drawing.Image)
Me.cmdNuevoPre.Location = New System.Drawing.Point(644, 152)
Me.cmdNuevoPre.Name = "cmdNuevoPre"
Me.cmdNuevoPre.Size = New System.Drawing.Size(25, 25)
Me.cmdNuevoPre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
Me.cmdNuevoPre.TabIndex = 534
Me.cmdNuevoPre.TabStop = false
'
'cmdGrabarPre
'
Me.cmdGrabarPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdGrabarPre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.cmdGrabarPre.Cursor = System.Windows.Forms.Cursors.Hand
Me.cmdGrabarPre.Image = CType(resources.GetObject("cmdGrabarPre.Image"),System.Drawing.Image)
Me.cmdGrabarPre.Location = New System.Drawing.Point(668, 152)
Me.cmdGrabarPre.Name = "cmdGrabarPre"
Me.cmdGrabarPre.Size = New System.Drawing.Size(25, 25)
Me.cmdGrabarPre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
Me.cmdGrabarPre.TabIndex = 535
Me.cmdGrabarPre.TabStop = false
'
'cmdEliminarPre
'
Me.cmdEliminarPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdEliminarPre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.cmdEliminarPre.Cursor = System.Windows.Forms.Cursors.Hand
Me.cmdEliminarPre.Image = CType(resources.GetObject("cmdEliminarPre.Image"),System.Drawing.Image)
Me.cmdEliminarPre.Location = New System.Drawing.Point(692, 152)
Me.cmdEliminarPre.Name = "cmdEliminarPre"
Me.cmdEliminarPre.Size = New System.Drawing.Size(25, 25)
Me.cmdEliminarPre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
Me.cmdEliminarPre.TabIndex = 536
Me.cmdEliminarPre.TabStop = false
'
'Label3
'
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(24, 16)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(136, 23)
Me.Label3.TabIndex = 537
Me.Label3.Text = "Label3"
Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'Label5
'
Me.Label5.BackColor = System.Drawing.Color.Transparent
Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(24, 168)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(136, 23)
Me.Label5.TabIndex = 538
Me.Label5.Text = "Label5"
Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'TextBox2
'
Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.TextBox2.Location = New System.Drawing.Point(168, 16)
Me.TextBox2.MaxLength = 5
Me.TextBox2.Name = "TextBox2"
Me.TextBox2.Size = New System.Drawing.Size(72, 20)
Me.TextBox2.TabIndex = 2
Me.TextBox2.Text = "TEXTBOX2"
'
'cmdModificar
'
Me.cmdModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdModificar.BackColor = System.Drawing.Color.Transparent
Me.cmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdModificar.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdModificar.Location = New System.Drawing.Point(528, 272)
Me.cmdModificar.Name = "cmdModificar"
Me.cmdModificar.Size = New System.Drawing.Size(96, 23)
Me.cmdModificar.TabIndex = 549
Me.cmdModificar.Text = "Modificar"
'
'cmdNuevo
'
Me.cmdNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
Me.cmdNuevo.BackColor = System.Drawing.Color.Transparent
Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
Me.cmdNuevo.ForeColor = System.Drawing.Color.SteelBlue
Me.cmdNuevo.Location = New System.Drawing.Point(528, 248)
Me.cmdNuevo.Name = "cmdNuevo"
Me.cmdNuevo.Size = New System.Drawing.Size(96, 23)
Me.cmdNuevo.TabIndex = 548
Me.cmdNuevo.Text = "&Nuevo"
'
'CircuitoVisitas
'
Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
Me.ClientSize = New System.Drawing.Size(742, 358)
Me.Controls.Add(Me.TextBox2)
Me.Controls.Add(Me.TextBox3)
Me.Controls.Add(Me.Label6)
Me.Controls.Add(Me.Label9)
Me.Controls.Add(Me.Label11)
Me.Controls.Add(Me.Label8)
Me.Controls.Add(Me.Linea1)
Me.Controls.Add(Me.dGCircuito)
Me.Controls.Add(Me.cmdGrilla)
Me.Controls.Add(Me.cmdNuevoPre)
Me.Controls.Add(Me.cmdGrabarPre)
Me.Controls.Add(Me.cmdEliminarPre)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.cmdEliminar)
Me.Controls.Add(Me.cmdbuscar)
Me.Controls.Add(Me.cmdUltimo)
Me.Controls.Add(Me.cmdSiguiente)
Me.Controls.Add(Me.cmdAnterior)
Me.Controls.Add(Me.cmdPrimero)
Me.Controls.Add(Me.BottomRightColor)
Me.Controls.Add(Me.TopLeftColor)
Me.Controls.Add(Me.cmdModificar)
Me.Controls.Add(Me.cmdNuevo)
Me.Controls.Add(Me.Label4)
Me.KeyPreview = true
Me.Name = "CircuitoVisitas"
Me.ShowInTaskbar = false
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Circuito de Visitas"
CType(Me.dGCircuito,System.ComponentModel.ISupportInitialize).EndInit
Me.ResumeLayout(false)

End Sub
End Class
