<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelPrograma
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.panelProgramas = New PanelTactil.PanelTactil()
        Me.SuspendLayout()
        '
        'lblEstado
        '
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Maroon
        Me.lblEstado.Location = New System.Drawing.Point(0, 0)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(749, 30)
        Me.lblEstado.TabIndex = 154
        Me.lblEstado.Tag = ""
        Me.lblEstado.Text = "SELECCIONAR PROGRAMA"
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelProgramas
        '
        Me.panelProgramas.ColorActivado = True
        Me.panelProgramas.ColorPanel_1 = System.Drawing.Color.Transparent
        Me.panelProgramas.ColorPanel_2 = System.Drawing.Color.Transparent
        Me.panelProgramas.ColorPanel_3 = System.Drawing.Color.Transparent
        Me.panelProgramas.ColorVisible = True
        Me.panelProgramas.FlechaDerVisible = True
        Me.panelProgramas.FlechaIzqVisible = True
        Me.panelProgramas.Location = New System.Drawing.Point(4, 33)
        Me.panelProgramas.MovimientoActivado = True
        Me.panelProgramas.MovimientoVisible = True
        Me.panelProgramas.Name = "panelProgramas"
        Me.panelProgramas.NumColumnasPanelInterno = 3
        Me.panelProgramas.NumFilasPanelInterno = 3
        Me.panelProgramas.Size = New System.Drawing.Size(745, 413)
        Me.panelProgramas.TabIndex = 174
        '
        'frmSelPrograma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 452)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.panelProgramas)
        Me.Name = "frmSelPrograma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents panelProgramas As PanelTactil.PanelTactil
End Class
