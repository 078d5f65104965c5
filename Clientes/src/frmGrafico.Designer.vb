<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrafico
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents InformesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents InformesDataSet As Clientes.InformesDataSet
    Friend WithEvents InformesTableAdapter As Clientes.InformesDataSetTableAdapters.InformesTableAdapter
    Friend WithEvents SubInformesTableAdapter As Clientes.InformesDataSetTableAdapters.SubInformesTableAdapter
    Friend WithEvents SubInformes2TableAdapter As Clientes.InformesDataSetTableAdapters.SubInformes2TableAdapter
    Friend WithEvents SubInformesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SubInformes2BindingSource As System.Windows.Forms.BindingSource

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGrafico))
        Me.InformesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.InformesDataSet = New Clientes.InformesDataSet()
        Me.SubInformesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SubInformes2BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.InformesTableAdapter = New Clientes.InformesDataSetTableAdapters.InformesTableAdapter()
        Me.SubInformesTableAdapter = New Clientes.InformesDataSetTableAdapters.SubInformesTableAdapter()
        Me.SubInformes2TableAdapter = New Clientes.InformesDataSetTableAdapters.SubInformes2TableAdapter()
        CType(Me.InformesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InformesDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubInformesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubInformes2BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InformesBindingSource
        '
        Me.InformesBindingSource.DataMember = "Informes"
        Me.InformesBindingSource.DataSource = Me.InformesDataSet
        '
        'InformesDataSet
        '
        Me.InformesDataSet.DataSetName = "InformesDataSet"
        Me.InformesDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SubInformesBindingSource
        '
        Me.SubInformesBindingSource.DataMember = "SubInformes"
        Me.SubInformesBindingSource.DataSource = Me.InformesDataSet
        '
        'SubInformes2BindingSource
        '
        Me.SubInformes2BindingSource.DataMember = "SubInformes2"
        Me.SubInformes2BindingSource.DataSource = Me.InformesDataSet
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "Clientes.InformesGraf.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(784, 562)
        Me.ReportViewer1.TabIndex = 0
        '
        'InformesTableAdapter
        '
        Me.InformesTableAdapter.ClearBeforeFill = True
        '
        'SubInformesTableAdapter
        '
        Me.SubInformesTableAdapter.ClearBeforeFill = True
        '
        'SubInformes2TableAdapter
        '
        Me.SubInformes2TableAdapter.ClearBeforeFill = True
        '
        'frmGrafico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "frmGrafico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grafica Agenda"
        Me.TopMost = True
        CType(Me.InformesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InformesDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubInformesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubInformes2BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
