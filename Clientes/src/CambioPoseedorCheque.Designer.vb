<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CambioPoseedorCheque
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CambioPoseedorCheque))
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Columna3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_totalcheque = New MetroFormCustomControls.CustomControl1()
        Me.TxtMoneda4 = New TxtMoneda.TxtMoneda(Me.components)
        Me.lbl_NombrePoseedor = New MetroFormCustomControls.CustomControl1()
        Me.txtNombrePoseedor = New MetroFramework.Controls.MetroTextBox()
        Me.cmdLimpiar = New System.Windows.Forms.Button()
        Me.TopLeftColor = New LaMarvin.Windows.Forms.ColorPicker()
        Me.ColorPicker1 = New LaMarvin.Windows.Forms.ColorPicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgCheques = New System.Windows.Forms.DataGridView()
        Me.NroCheque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Librador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Monto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaVen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Convertir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CodBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgCheques, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(457, 9)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(75, 23)
        Me.cmdModificar.TabIndex = 1
        Me.cmdModificar.Text = "Modificar"
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Nro Cheque"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        Me.Column2.HeaderText = "Cliente"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 150
        '
        'Columna3
        '
        Me.Columna3.DataPropertyName = "Monto"
        Me.Columna3.HeaderText = "Monto"
        Me.Columna3.Name = "Columna3"
        Me.Columna3.ReadOnly = True
        Me.Columna3.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "Banco"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 150
        '
        'Column4
        '
        Me.Column4.HeaderText = "Fecha Vencimiento"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 150
        '
        'Column5
        '
        Me.Column5.HeaderText = "Marcas"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 50
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_totalcheque)
        Me.GroupBox1.Controls.Add(Me.TxtMoneda4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 316)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(646, 46)
        Me.GroupBox1.TabIndex = 487
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TOTALES"
        '
        'lbl_totalcheque
        '
        Me.lbl_totalcheque.AutoSize = True
        Me.lbl_totalcheque.BorderColor = System.Drawing.Color.Empty
        Me.lbl_totalcheque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_totalcheque.Font = New System.Drawing.Font("Yu Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_totalcheque.ForeColor = System.Drawing.Color.Black
        Me.lbl_totalcheque.Location = New System.Drawing.Point(379, 16)
        Me.lbl_totalcheque.Name = "lbl_totalcheque"
        Me.lbl_totalcheque.Size = New System.Drawing.Size(95, 18)
        Me.lbl_totalcheque.TabIndex = 494
        Me.lbl_totalcheque.Text = "Total Cheque"
        '
        'TxtMoneda4
        '
        Me.TxtMoneda4.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMoneda4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMoneda4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMoneda4.Location = New System.Drawing.Point(482, 16)
        Me.TxtMoneda4.Name = "TxtMoneda4"
        Me.TxtMoneda4.ReadOnly = True
        Me.TxtMoneda4.Size = New System.Drawing.Size(134, 20)
        Me.TxtMoneda4.TabIndex = 470
        Me.TxtMoneda4.Text = "TxtMoneda4"
        Me.TxtMoneda4.TxtMonedaBase = "0"
        Me.TxtMoneda4.TxtMonedaDecimales = Nothing
        '
        'lbl_NombrePoseedor
        '
        Me.lbl_NombrePoseedor.AutoSize = True
        Me.lbl_NombrePoseedor.BorderColor = System.Drawing.Color.Empty
        Me.lbl_NombrePoseedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NombrePoseedor.Font = New System.Drawing.Font("Yu Gothic", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NombrePoseedor.ForeColor = System.Drawing.Color.Black
        Me.lbl_NombrePoseedor.Location = New System.Drawing.Point(53, 14)
        Me.lbl_NombrePoseedor.Name = "lbl_NombrePoseedor"
        Me.lbl_NombrePoseedor.Size = New System.Drawing.Size(54, 18)
        Me.lbl_NombrePoseedor.TabIndex = 488
        Me.lbl_NombrePoseedor.Text = "Codigo"
        '
        'txtNombrePoseedor
        '
        '
        '
        '
        Me.txtNombrePoseedor.CustomButton.Image = Nothing
        Me.txtNombrePoseedor.CustomButton.Location = New System.Drawing.Point(65, 1)
        Me.txtNombrePoseedor.CustomButton.Name = ""
        Me.txtNombrePoseedor.CustomButton.Size = New System.Drawing.Size(21, 21)
        Me.txtNombrePoseedor.CustomButton.Style = MetroFramework.MetroColorStyle.Blue
        Me.txtNombrePoseedor.CustomButton.TabIndex = 1
        Me.txtNombrePoseedor.CustomButton.Theme = MetroFramework.MetroThemeStyle.Light
        Me.txtNombrePoseedor.CustomButton.UseSelectable = True
        Me.txtNombrePoseedor.CustomButton.Visible = False
        Me.txtNombrePoseedor.Lines = New String() {"TextBox1"}
        Me.txtNombrePoseedor.Location = New System.Drawing.Point(124, 14)
        Me.txtNombrePoseedor.MaxLength = 32767
        Me.txtNombrePoseedor.Name = "txtNombrePoseedor"
        Me.txtNombrePoseedor.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombrePoseedor.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtNombrePoseedor.SelectedText = ""
        Me.txtNombrePoseedor.SelectionLength = 0
        Me.txtNombrePoseedor.SelectionStart = 0
        Me.txtNombrePoseedor.ShortcutsEnabled = True
        Me.txtNombrePoseedor.Size = New System.Drawing.Size(87, 23)
        Me.txtNombrePoseedor.TabIndex = 490
        Me.txtNombrePoseedor.Text = "TextBox1"
        Me.txtNombrePoseedor.UseSelectable = True
        Me.txtNombrePoseedor.WaterMarkColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.txtNombrePoseedor.WaterMarkFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Pixel)
        '
        'cmdLimpiar
        '
        Me.cmdLimpiar.Location = New System.Drawing.Point(457, 38)
        Me.cmdLimpiar.Name = "cmdLimpiar"
        Me.cmdLimpiar.Size = New System.Drawing.Size(75, 23)
        Me.cmdLimpiar.TabIndex = 492
        Me.cmdLimpiar.Text = "Limpiar"
        Me.cmdLimpiar.UseVisualStyleBackColor = True
        '
        'TopLeftColor
        '
        Me.TopLeftColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.TopLeftColor.Color = System.Drawing.SystemColors.Control
        Me.TopLeftColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TopLeftColor.ForeColor = System.Drawing.Color.Cyan
        Me.TopLeftColor.Location = New System.Drawing.Point(1, 0)
        Me.TopLeftColor.Name = "TopLeftColor"
        Me.TopLeftColor.Size = New System.Drawing.Size(12, 12)
        Me.TopLeftColor.TabIndex = 494
        Me.TopLeftColor.Text = "ColorPicker1"
        Me.TopLeftColor.TextDisplayed = False
        '
        'ColorPicker1
        '
        Me.ColorPicker1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ColorPicker1.Color = System.Drawing.SystemColors.Control
        Me.ColorPicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ColorPicker1.ForeColor = System.Drawing.Color.Cyan
        Me.ColorPicker1.Location = New System.Drawing.Point(772, 433)
        Me.ColorPicker1.Name = "ColorPicker1"
        Me.ColorPicker1.Size = New System.Drawing.Size(12, 12)
        Me.ColorPicker1.TabIndex = 495
        Me.ColorPicker1.Text = "ColorPicker1"
        Me.ColorPicker1.TextDisplayed = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(217, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 496
        Me.Label1.Text = "Label1"
        '
        'dgCheques
        '
        Me.dgCheques.AllowUserToAddRows = False
        Me.dgCheques.AllowUserToDeleteRows = False
        Me.dgCheques.AllowUserToOrderColumns = True
        Me.dgCheques.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCheques.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgCheques.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgCheques.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCheques.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NroCheque, Me.Librador, Me.Monto, Me.Banco, Me.FechaVen, Me.Convertir, Me.CodBanco})
        Me.dgCheques.Location = New System.Drawing.Point(12, 67)
        Me.dgCheques.Name = "dgCheques"
        Me.dgCheques.Size = New System.Drawing.Size(646, 243)
        Me.dgCheques.TabIndex = 497
        '
        'NroCheque
        '
        Me.NroCheque.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.NroCheque.DataPropertyName = "NroCheque"
        Me.NroCheque.HeaderText = "Nro. Cheque"
        Me.NroCheque.Name = "NroCheque"
        Me.NroCheque.Width = 92
        '
        'Librador
        '
        Me.Librador.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Librador.DataPropertyName = "Librador"
        Me.Librador.HeaderText = "Librador"
        Me.Librador.Name = "Librador"
        Me.Librador.Width = 70
        '
        'Monto
        '
        Me.Monto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Monto.DataPropertyName = "Monto"
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Monto.DefaultCellStyle = DataGridViewCellStyle1
        Me.Monto.HeaderText = "Monto"
        Me.Monto.Name = "Monto"
        Me.Monto.Width = 62
        '
        'Banco
        '
        Me.Banco.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Banco.DataPropertyName = "Banco"
        Me.Banco.HeaderText = "Banco"
        Me.Banco.Name = "Banco"
        Me.Banco.Width = 63
        '
        'FechaVen
        '
        Me.FechaVen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.FechaVen.DataPropertyName = "FechaVen"
        Me.FechaVen.HeaderText = "Fecha Ven."
        Me.FechaVen.Name = "FechaVen"
        Me.FechaVen.Width = 87
        '
        'Convertir
        '
        Me.Convertir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Convertir.DataPropertyName = "Convertir"
        Me.Convertir.HeaderText = "Marcar"
        Me.Convertir.Name = "Convertir"
        Me.Convertir.Width = 46
        '
        'CodBanco
        '
        Me.CodBanco.DataPropertyName = "CodBanco"
        Me.CodBanco.HeaderText = "CodBanco"
        Me.CodBanco.Name = "CodBanco"
        Me.CodBanco.Visible = False
        Me.CodBanco.Width = 82
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Location = New System.Drawing.Point(538, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 39)
        Me.GroupBox2.TabIndex = 583
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Marcar Todos"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(9, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(34, 17)
        Me.RadioButton1.TabIndex = 580
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Si"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(82, 16)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton2.TabIndex = 581
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "No"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'CambioPoseedorCheque
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(666, 366)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dgCheques)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ColorPicker1)
        Me.Controls.Add(Me.TopLeftColor)
        Me.Controls.Add(Me.cmdLimpiar)
        Me.Controls.Add(Me.txtNombrePoseedor)
        Me.Controls.Add(Me.lbl_NombrePoseedor)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdModificar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "CambioPoseedorCheque"
        Me.Padding = New System.Windows.Forms.Padding(15, 30, 10, 10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambio Poseedor Cheque"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgCheques, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgCheques As System.Windows.Forms.DataGridView
    Private dtCheques As DataTable
    Private color1 As String
    Private color2 As String
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents NroCheque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Librador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Monto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Banco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FechaVen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Convertir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CodBanco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMoneda4 As TxtMoneda.TxtMoneda
    Friend WithEvents lbl_NombrePoseedor As MetroFormCustomControls.CustomControl1
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Columna3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtNombrePoseedor As MetroFramework.Controls.MetroTextBox
    Friend WithEvents cmdLimpiar As System.Windows.Forms.Button
    Friend WithEvents lbl_totalcheque As MetroFormCustomControls.CustomControl1
    Friend WithEvents TopLeftColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents ColorPicker1 As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
