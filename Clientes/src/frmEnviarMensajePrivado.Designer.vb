<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnviarMensajePrivado
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnviarMensajePrivado))
        Me.cbEmpleados = New System.Windows.Forms.ComboBox()
        Me.lblCaracteres = New System.Windows.Forms.Label()
        Me.cmdCancelarEmail = New System.Windows.Forms.Button()
        Me.cmdEnviarEmail = New System.Windows.Forms.Button()
        Me.txtMensajeCorreo = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbEmpleados
        '
        Me.cbEmpleados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbEmpleados.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.cbEmpleados.FormattingEnabled = True
        Me.cbEmpleados.Items.AddRange(New Object() {"", "", "", "", "", "", ""})
        Me.cbEmpleados.Location = New System.Drawing.Point(15, 80)
        Me.cbEmpleados.Name = "cbEmpleados"
        Me.cbEmpleados.Size = New System.Drawing.Size(570, 33)
        Me.cbEmpleados.TabIndex = 0
        '
        'lblCaracteres
        '
        Me.lblCaracteres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaracteres.ForeColor = System.Drawing.Color.Black
        Me.lblCaracteres.Location = New System.Drawing.Point(385, 315)
        Me.lblCaracteres.Name = "lblCaracteres"
        Me.lblCaracteres.Size = New System.Drawing.Size(200, 20)
        Me.lblCaracteres.TabIndex = 9
        Me.lblCaracteres.Text = ""
        Me.lblCaracteres.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancelarEmail
        '
        Me.cmdCancelarEmail.BackColor = System.Drawing.Color.White
        Me.cmdCancelarEmail.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelarEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarEmail.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelarEmail.Image = CType(resources.GetObject("cmdCancelarEmail.Image"), System.Drawing.Image)
        Me.cmdCancelarEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelarEmail.Location = New System.Drawing.Point(15, 350)
        Me.cmdCancelarEmail.Name = "cmdCancelarEmail"
        Me.cmdCancelarEmail.Size = New System.Drawing.Size(160, 50)
        Me.cmdCancelarEmail.TabIndex = 3
        Me.cmdCancelarEmail.Text = ""
        Me.cmdCancelarEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelarEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarEmail.UseVisualStyleBackColor = False
        '
        'cmdEnviarEmail
        '
        Me.cmdEnviarEmail.BackColor = System.Drawing.Color.White
        Me.cmdEnviarEmail.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviarEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviarEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnviarEmail.ForeColor = System.Drawing.Color.Black
        Me.cmdEnviarEmail.Image = CType(resources.GetObject("cmdEnviarEmail.Image"), System.Drawing.Image)
        Me.cmdEnviarEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEnviarEmail.Location = New System.Drawing.Point(425, 350)
        Me.cmdEnviarEmail.Name = "cmdEnviarEmail"
        Me.cmdEnviarEmail.Size = New System.Drawing.Size(160, 50)
        Me.cmdEnviarEmail.TabIndex = 2
        Me.cmdEnviarEmail.Text = ""
        Me.cmdEnviarEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEnviarEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEnviarEmail.UseVisualStyleBackColor = False
        '
        'txtMensajeCorreo
        '
        Me.txtMensajeCorreo.BackColor = System.Drawing.Color.White
        Me.txtMensajeCorreo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMensajeCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMensajeCorreo.ForeColor = System.Drawing.Color.Black
        Me.txtMensajeCorreo.Location = New System.Drawing.Point(15, 150)
        Me.txtMensajeCorreo.MaxLength = 500
        Me.txtMensajeCorreo.Multiline = True
        Me.txtMensajeCorreo.Name = "txtMensajeCorreo"
        Me.txtMensajeCorreo.Size = New System.Drawing.Size(570, 160)
        Me.txtMensajeCorreo.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(15, 315)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(150, 20)
        Me.Label55.TabIndex = 8
        Me.Label55.Text = ""
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(15, 340)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(570, 8)
        Me.Label58.TabIndex = 7
        Me.Label58.Text = ""
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(15, 55)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(90, 20)
        Me.Label56.TabIndex = 4
        Me.Label56.Text = ""
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(15, 125)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(75, 20)
        Me.Label59.TabIndex = 5
        Me.Label59.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(620, 430)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblCaracteres)
        Me.Panel2.Controls.Add(Me.cbEmpleados)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.cmdCancelarEmail)
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Controls.Add(Me.cmdEnviarEmail)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.txtMensajeCorreo)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(10, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(600, 410)
        Me.Panel2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(15, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(570, 8)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(15, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = ""
        '
        'frmEnviarMensajePrivado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 430)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEnviarMensajePrivado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmEnviarMensajePrivado"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCaracteres As System.Windows.Forms.Label
    Friend WithEvents cmdCancelarEmail As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarEmail As System.Windows.Forms.Button
    Friend WithEvents txtMensajeCorreo As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbEmpleados As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As Label
End Class
