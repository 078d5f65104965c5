<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuTalleres
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuTalleres))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.frReimprimir = New System.Windows.Forms.Panel()
        Me.cmdReimprimirAlbaranes = New System.Windows.Forms.Button()
        Me.cmdCierra = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmdReimpresionAbonos = New System.Windows.Forms.Button()
        Me.cmdReimpresionRecepcion = New System.Windows.Forms.Button()
        Me.cmdReimpresionFacturas = New System.Windows.Forms.Button()
        Me.cmdReimpresionOT = New System.Windows.Forms.Button()
        Me.cmdReimpresionPresupuestos = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdHistoricoAlbaranes = New System.Windows.Forms.Button()
        Me.cmdHistAbono = New System.Windows.Forms.Button()
        Me.cmdHistRecepcion = New System.Windows.Forms.Button()
        Me.cmdHistOTrabajo = New System.Windows.Forms.Button()
        Me.cmdHistFacturas = New System.Windows.Forms.Button()
        Me.cmHistPresu = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdAlbaranes = New System.Windows.Forms.Button()
        Me.cmdReimprimir = New System.Windows.Forms.Button()
        Me.cmdAbonos = New System.Windows.Forms.Button()
        Me.cmdRecogidas = New System.Windows.Forms.Button()
        Me.cmdOrdenesTrabajo = New System.Windows.Forms.Button()
        Me.cmdFactura = New System.Windows.Forms.Button()
        Me.cmdPresupuesto = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Bandera = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        Me.frReimprimir.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Panel3.Controls.Add(Me.frReimprimir)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Location = New System.Drawing.Point(0, 80)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1024, 560)
        Me.Panel3.TabIndex = 0
        '
        'frReimprimir
        '
        Me.frReimprimir.BackColor = System.Drawing.Color.White
        Me.frReimprimir.Controls.Add(Me.cmdReimprimirAlbaranes)
        Me.frReimprimir.Controls.Add(Me.cmdCierra)
        Me.frReimprimir.Controls.Add(Me.Label27)
        Me.frReimprimir.Controls.Add(Me.cmdReimpresionAbonos)
        Me.frReimprimir.Controls.Add(Me.cmdReimpresionRecepcion)
        Me.frReimprimir.Controls.Add(Me.cmdReimpresionFacturas)
        Me.frReimprimir.Controls.Add(Me.cmdReimpresionOT)
        Me.frReimprimir.Controls.Add(Me.cmdReimpresionPresupuestos)
        Me.frReimprimir.Controls.Add(Me.Label26)
        Me.frReimprimir.Location = New System.Drawing.Point(20, 10)
        Me.frReimprimir.Name = "frReimprimir"
        Me.frReimprimir.Size = New System.Drawing.Size(980, 530)
        Me.frReimprimir.TabIndex = 2
        Me.frReimprimir.Visible = False
        '
        'cmdReimprimirAlbaranes
        '
        Me.cmdReimprimirAlbaranes.BackColor = System.Drawing.Color.White
        Me.cmdReimprimirAlbaranes.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdReimprimirAlbaranes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReimprimirAlbaranes.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReimprimirAlbaranes.ForeColor = System.Drawing.Color.Black
        Me.cmdReimprimirAlbaranes.Image = CType(resources.GetObject("cmdReimprimirAlbaranes.Image"), System.Drawing.Image)
        Me.cmdReimprimirAlbaranes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReimprimirAlbaranes.Location = New System.Drawing.Point(20, 360)
        Me.cmdReimprimirAlbaranes.Name = "cmdReimprimirAlbaranes"
        Me.cmdReimprimirAlbaranes.Size = New System.Drawing.Size(440, 65)
        Me.cmdReimprimirAlbaranes.TabIndex = 5
        Me.cmdReimprimirAlbaranes.Text = ""
        Me.cmdReimprimirAlbaranes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdReimprimirAlbaranes.UseVisualStyleBackColor = False
        '
        'cmdCierra
        '
        Me.cmdCierra.BackColor = System.Drawing.Color.White
        Me.cmdCierra.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCierra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCierra.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCierra.ForeColor = System.Drawing.Color.Black
        Me.cmdCierra.Image = CType(resources.GetObject("cmdCierra.Image"), System.Drawing.Image)
        Me.cmdCierra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCierra.Location = New System.Drawing.Point(520, 435)
        Me.cmdCierra.Name = "cmdCierra"
        Me.cmdCierra.Size = New System.Drawing.Size(440, 65)
        Me.cmdCierra.TabIndex = 7
        Me.cmdCierra.Text = ""
        Me.cmdCierra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdCierra.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCierra.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(520, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(0, 13)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = ""
        Me.Label27.Visible = False
        '
        'cmdReimpresionAbonos
        '
        Me.cmdReimpresionAbonos.BackColor = System.Drawing.Color.White
        Me.cmdReimpresionAbonos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdReimpresionAbonos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReimpresionAbonos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReimpresionAbonos.ForeColor = System.Drawing.Color.Black
        Me.cmdReimpresionAbonos.Image = CType(resources.GetObject("cmdReimpresionAbonos.Image"), System.Drawing.Image)
        Me.cmdReimpresionAbonos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReimpresionAbonos.Location = New System.Drawing.Point(20, 435)
        Me.cmdReimpresionAbonos.Name = "cmdReimpresionAbonos"
        Me.cmdReimpresionAbonos.Size = New System.Drawing.Size(440, 65)
        Me.cmdReimpresionAbonos.TabIndex = 6
        Me.cmdReimpresionAbonos.Text = ""
        Me.cmdReimpresionAbonos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdReimpresionAbonos.UseVisualStyleBackColor = False
        '
        'cmdReimpresionRecepcion
        '
        Me.cmdReimpresionRecepcion.BackColor = System.Drawing.Color.White
        Me.cmdReimpresionRecepcion.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdReimpresionRecepcion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReimpresionRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReimpresionRecepcion.ForeColor = System.Drawing.Color.Black
        Me.cmdReimpresionRecepcion.Image = CType(resources.GetObject("cmdReimpresionRecepcion.Image"), System.Drawing.Image)
        Me.cmdReimpresionRecepcion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReimpresionRecepcion.Location = New System.Drawing.Point(20, 135)
        Me.cmdReimpresionRecepcion.Name = "cmdReimpresionRecepcion"
        Me.cmdReimpresionRecepcion.Size = New System.Drawing.Size(440, 65)
        Me.cmdReimpresionRecepcion.TabIndex = 2
        Me.cmdReimpresionRecepcion.Text = ""
        Me.cmdReimpresionRecepcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdReimpresionRecepcion.UseVisualStyleBackColor = False
        '
        'cmdReimpresionFacturas
        '
        Me.cmdReimpresionFacturas.BackColor = System.Drawing.Color.White
        Me.cmdReimpresionFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdReimpresionFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReimpresionFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReimpresionFacturas.ForeColor = System.Drawing.Color.Black
        Me.cmdReimpresionFacturas.Image = CType(resources.GetObject("cmdReimpresionFacturas.Image"), System.Drawing.Image)
        Me.cmdReimpresionFacturas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReimpresionFacturas.Location = New System.Drawing.Point(20, 285)
        Me.cmdReimpresionFacturas.Name = "cmdReimpresionFacturas"
        Me.cmdReimpresionFacturas.Size = New System.Drawing.Size(440, 65)
        Me.cmdReimpresionFacturas.TabIndex = 4
        Me.cmdReimpresionFacturas.Text = ""
        Me.cmdReimpresionFacturas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdReimpresionFacturas.UseVisualStyleBackColor = False
        '
        'cmdReimpresionOT
        '
        Me.cmdReimpresionOT.BackColor = System.Drawing.Color.White
        Me.cmdReimpresionOT.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdReimpresionOT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReimpresionOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReimpresionOT.ForeColor = System.Drawing.Color.Black
        Me.cmdReimpresionOT.Image = CType(resources.GetObject("cmdReimpresionOT.Image"), System.Drawing.Image)
        Me.cmdReimpresionOT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReimpresionOT.Location = New System.Drawing.Point(20, 210)
        Me.cmdReimpresionOT.Name = "cmdReimpresionOT"
        Me.cmdReimpresionOT.Size = New System.Drawing.Size(440, 65)
        Me.cmdReimpresionOT.TabIndex = 3
        Me.cmdReimpresionOT.Text = ""
        Me.cmdReimpresionOT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdReimpresionOT.UseVisualStyleBackColor = False
        '
        'cmdReimpresionPresupuestos
        '
        Me.cmdReimpresionPresupuestos.BackColor = System.Drawing.Color.White
        Me.cmdReimpresionPresupuestos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdReimpresionPresupuestos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReimpresionPresupuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReimpresionPresupuestos.ForeColor = System.Drawing.Color.Black
        Me.cmdReimpresionPresupuestos.Image = CType(resources.GetObject("cmdReimpresionPresupuestos.Image"), System.Drawing.Image)
        Me.cmdReimpresionPresupuestos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReimpresionPresupuestos.Location = New System.Drawing.Point(20, 60)
        Me.cmdReimpresionPresupuestos.Name = "cmdReimpresionPresupuestos"
        Me.cmdReimpresionPresupuestos.Size = New System.Drawing.Size(440, 65)
        Me.cmdReimpresionPresupuestos.TabIndex = 1
        Me.cmdReimpresionPresupuestos.Text = ""
        Me.cmdReimpresionPresupuestos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdReimpresionPresupuestos.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.Label26.Location = New System.Drawing.Point(20, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(940, 35)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = ""
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdHistoricoAlbaranes)
        Me.GroupBox2.Controls.Add(Me.cmdHistAbono)
        Me.GroupBox2.Controls.Add(Me.cmdHistRecepcion)
        Me.GroupBox2.Controls.Add(Me.cmdHistOTrabajo)
        Me.GroupBox2.Controls.Add(Me.cmdHistFacturas)
        Me.GroupBox2.Controls.Add(Me.cmHistPresu)
        Me.GroupBox2.Location = New System.Drawing.Point(520, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 530)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'cmdHistoricoAlbaranes
        '
        Me.cmdHistoricoAlbaranes.BackColor = System.Drawing.Color.White
        Me.cmdHistoricoAlbaranes.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdHistoricoAlbaranes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHistoricoAlbaranes.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistoricoAlbaranes.ForeColor = System.Drawing.Color.Black
        Me.cmdHistoricoAlbaranes.Image = CType(resources.GetObject("cmdHistoricoAlbaranes.Image"), System.Drawing.Image)
        Me.cmdHistoricoAlbaranes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHistoricoAlbaranes.Location = New System.Drawing.Point(20, 308)
        Me.cmdHistoricoAlbaranes.Name = "cmdHistoricoAlbaranes"
        Me.cmdHistoricoAlbaranes.Size = New System.Drawing.Size(440, 65)
        Me.cmdHistoricoAlbaranes.TabIndex = 4
        Me.cmdHistoricoAlbaranes.Text = ""
        Me.cmdHistoricoAlbaranes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdHistoricoAlbaranes.UseVisualStyleBackColor = False
        '
        'cmdHistAbono
        '
        Me.cmdHistAbono.BackColor = System.Drawing.Color.White
        Me.cmdHistAbono.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdHistAbono.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHistAbono.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistAbono.ForeColor = System.Drawing.Color.Black
        Me.cmdHistAbono.Image = CType(resources.GetObject("cmdHistAbono.Image"), System.Drawing.Image)
        Me.cmdHistAbono.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHistAbono.Location = New System.Drawing.Point(20, 380)
        Me.cmdHistAbono.Name = "cmdHistAbono"
        Me.cmdHistAbono.Size = New System.Drawing.Size(440, 65)
        Me.cmdHistAbono.TabIndex = 5
        Me.cmdHistAbono.Text = ""
        Me.cmdHistAbono.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdHistAbono.UseVisualStyleBackColor = False
        '
        'cmdHistRecepcion
        '
        Me.cmdHistRecepcion.BackColor = System.Drawing.Color.White
        Me.cmdHistRecepcion.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdHistRecepcion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHistRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistRecepcion.ForeColor = System.Drawing.Color.Black
        Me.cmdHistRecepcion.Image = CType(resources.GetObject("cmdHistRecepcion.Image"), System.Drawing.Image)
        Me.cmdHistRecepcion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHistRecepcion.Location = New System.Drawing.Point(20, 92)
        Me.cmdHistRecepcion.Name = "cmdHistRecepcion"
        Me.cmdHistRecepcion.Size = New System.Drawing.Size(440, 65)
        Me.cmdHistRecepcion.TabIndex = 1
        Me.cmdHistRecepcion.Text = ""
        Me.cmdHistRecepcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdHistRecepcion.UseVisualStyleBackColor = False
        '
        'cmdHistOTrabajo
        '
        Me.cmdHistOTrabajo.BackColor = System.Drawing.Color.White
        Me.cmdHistOTrabajo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdHistOTrabajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHistOTrabajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistOTrabajo.ForeColor = System.Drawing.Color.Black
        Me.cmdHistOTrabajo.Image = CType(resources.GetObject("cmdHistOTrabajo.Image"), System.Drawing.Image)
        Me.cmdHistOTrabajo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHistOTrabajo.Location = New System.Drawing.Point(20, 164)
        Me.cmdHistOTrabajo.Name = "cmdHistOTrabajo"
        Me.cmdHistOTrabajo.Size = New System.Drawing.Size(440, 65)
        Me.cmdHistOTrabajo.TabIndex = 2
        Me.cmdHistOTrabajo.Text = ""
        Me.cmdHistOTrabajo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdHistOTrabajo.UseVisualStyleBackColor = False
        '
        'cmdHistFacturas
        '
        Me.cmdHistFacturas.BackColor = System.Drawing.Color.White
        Me.cmdHistFacturas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdHistFacturas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHistFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistFacturas.ForeColor = System.Drawing.Color.Black
        Me.cmdHistFacturas.Image = CType(resources.GetObject("cmdHistFacturas.Image"), System.Drawing.Image)
        Me.cmdHistFacturas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHistFacturas.Location = New System.Drawing.Point(20, 236)
        Me.cmdHistFacturas.Name = "cmdHistFacturas"
        Me.cmdHistFacturas.Size = New System.Drawing.Size(440, 65)
        Me.cmdHistFacturas.TabIndex = 3
        Me.cmdHistFacturas.Text = ""
        Me.cmdHistFacturas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdHistFacturas.UseVisualStyleBackColor = False
        '
        'cmHistPresu
        '
        Me.cmHistPresu.BackColor = System.Drawing.Color.White
        Me.cmHistPresu.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmHistPresu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmHistPresu.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmHistPresu.ForeColor = System.Drawing.Color.Black
        Me.cmHistPresu.Image = CType(resources.GetObject("cmHistPresu.Image"), System.Drawing.Image)
        Me.cmHistPresu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmHistPresu.Location = New System.Drawing.Point(20, 20)
        Me.cmHistPresu.Name = "cmHistPresu"
        Me.cmHistPresu.Size = New System.Drawing.Size(440, 65)
        Me.cmHistPresu.TabIndex = 0
        Me.cmHistPresu.Text = ""
        Me.cmHistPresu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmHistPresu.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdAlbaranes)
        Me.GroupBox1.Controls.Add(Me.cmdReimprimir)
        Me.GroupBox1.Controls.Add(Me.cmdAbonos)
        Me.GroupBox1.Controls.Add(Me.cmdRecogidas)
        Me.GroupBox1.Controls.Add(Me.cmdOrdenesTrabajo)
        Me.GroupBox1.Controls.Add(Me.cmdFactura)
        Me.GroupBox1.Controls.Add(Me.cmdPresupuesto)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 530)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdAlbaranes
        '
        Me.cmdAlbaranes.BackColor = System.Drawing.Color.White
        Me.cmdAlbaranes.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAlbaranes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAlbaranes.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAlbaranes.ForeColor = System.Drawing.Color.Black
        Me.cmdAlbaranes.Image = CType(resources.GetObject("cmdAlbaranes.Image"), System.Drawing.Image)
        Me.cmdAlbaranes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAlbaranes.Location = New System.Drawing.Point(20, 308)
        Me.cmdAlbaranes.Name = "cmdAlbaranes"
        Me.cmdAlbaranes.Size = New System.Drawing.Size(440, 65)
        Me.cmdAlbaranes.TabIndex = 4
        Me.cmdAlbaranes.Text = ""
        Me.cmdAlbaranes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdAlbaranes.UseVisualStyleBackColor = False
        '
        'cmdReimprimir
        '
        Me.cmdReimprimir.BackColor = System.Drawing.Color.White
        Me.cmdReimprimir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdReimprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReimprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReimprimir.ForeColor = System.Drawing.Color.Black
        Me.cmdReimprimir.Image = CType(resources.GetObject("cmdReimprimir.Image"), System.Drawing.Image)
        Me.cmdReimprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReimprimir.Location = New System.Drawing.Point(20, 452)
        Me.cmdReimprimir.Name = "cmdReimprimir"
        Me.cmdReimprimir.Size = New System.Drawing.Size(440, 65)
        Me.cmdReimprimir.TabIndex = 6
        Me.cmdReimprimir.Text = ""
        Me.cmdReimprimir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdReimprimir.UseVisualStyleBackColor = False
        '
        'cmdAbonos
        '
        Me.cmdAbonos.BackColor = System.Drawing.Color.White
        Me.cmdAbonos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAbonos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAbonos.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbonos.ForeColor = System.Drawing.Color.Black
        Me.cmdAbonos.Image = CType(resources.GetObject("cmdAbonos.Image"), System.Drawing.Image)
        Me.cmdAbonos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAbonos.Location = New System.Drawing.Point(20, 380)
        Me.cmdAbonos.Name = "cmdAbonos"
        Me.cmdAbonos.Size = New System.Drawing.Size(440, 65)
        Me.cmdAbonos.TabIndex = 5
        Me.cmdAbonos.Text = ""
        Me.cmdAbonos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdAbonos.UseVisualStyleBackColor = False
        '
        'cmdRecogidas
        '
        Me.cmdRecogidas.BackColor = System.Drawing.Color.White
        Me.cmdRecogidas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRecogidas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRecogidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecogidas.ForeColor = System.Drawing.Color.Black
        Me.cmdRecogidas.Image = CType(resources.GetObject("cmdRecogidas.Image"), System.Drawing.Image)
        Me.cmdRecogidas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRecogidas.Location = New System.Drawing.Point(20, 92)
        Me.cmdRecogidas.Name = "cmdRecogidas"
        Me.cmdRecogidas.Size = New System.Drawing.Size(440, 65)
        Me.cmdRecogidas.TabIndex = 1
        Me.cmdRecogidas.Text = ""
        Me.cmdRecogidas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRecogidas.UseVisualStyleBackColor = False
        '
        'cmdOrdenesTrabajo
        '
        Me.cmdOrdenesTrabajo.BackColor = System.Drawing.Color.White
        Me.cmdOrdenesTrabajo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdOrdenesTrabajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOrdenesTrabajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOrdenesTrabajo.ForeColor = System.Drawing.Color.Black
        Me.cmdOrdenesTrabajo.Image = CType(resources.GetObject("cmdOrdenesTrabajo.Image"), System.Drawing.Image)
        Me.cmdOrdenesTrabajo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOrdenesTrabajo.Location = New System.Drawing.Point(20, 164)
        Me.cmdOrdenesTrabajo.Name = "cmdOrdenesTrabajo"
        Me.cmdOrdenesTrabajo.Size = New System.Drawing.Size(440, 65)
        Me.cmdOrdenesTrabajo.TabIndex = 2
        Me.cmdOrdenesTrabajo.Text = ""
        Me.cmdOrdenesTrabajo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdOrdenesTrabajo.UseVisualStyleBackColor = False
        '
        'cmdFactura
        '
        Me.cmdFactura.BackColor = System.Drawing.Color.White
        Me.cmdFactura.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdFactura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFactura.ForeColor = System.Drawing.Color.Black
        Me.cmdFactura.Image = CType(resources.GetObject("cmdFactura.Image"), System.Drawing.Image)
        Me.cmdFactura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFactura.Location = New System.Drawing.Point(20, 236)
        Me.cmdFactura.Name = "cmdFactura"
        Me.cmdFactura.Size = New System.Drawing.Size(440, 65)
        Me.cmdFactura.TabIndex = 3
        Me.cmdFactura.Text = ""
        Me.cmdFactura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdFactura.UseVisualStyleBackColor = False
        '
        'cmdPresupuesto
        '
        Me.cmdPresupuesto.BackColor = System.Drawing.Color.White
        Me.cmdPresupuesto.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdPresupuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPresupuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPresupuesto.ForeColor = System.Drawing.Color.Black
        Me.cmdPresupuesto.Image = CType(resources.GetObject("cmdPresupuesto.Image"), System.Drawing.Image)
        Me.cmdPresupuesto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPresupuesto.Location = New System.Drawing.Point(20, 20)
        Me.cmdPresupuesto.Name = "cmdPresupuesto"
        Me.cmdPresupuesto.Size = New System.Drawing.Size(440, 65)
        Me.cmdPresupuesto.TabIndex = 0
        Me.cmdPresupuesto.Text = ""
        Me.cmdPresupuesto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdPresupuesto.UseVisualStyleBackColor = False
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.ForeColor = System.Drawing.Color.Black
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.Location = New System.Drawing.Point(860, 8)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(150, 64)
        Me.cmdSalir.TabIndex = 0
        Me.cmdSalir.Text = ""
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Location = New System.Drawing.Point(0, 640)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 80)
        Me.Panel2.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(0, 64, 128)
        Me.Panel1.Controls.Add(Me.Bandera)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 80)
        Me.Panel1.TabIndex = 2
        '
        'Bandera
        '
        Me.Bandera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Bandera.Location = New System.Drawing.Point(12, 10)
        Me.Bandera.Name = "Bandera"
        Me.Bandera.Size = New System.Drawing.Size(80, 60)
        Me.Bandera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Bandera.TabIndex = 1
        Me.Bandera.TabStop = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.lblTitulo.Location = New System.Drawing.Point(100, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(900, 40)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = ""
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMenuTalleres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 720)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmMenuTalleres"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.Panel3.ResumeLayout(False)
        Me.frReimprimir.ResumeLayout(False)
        Me.frReimprimir.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.Bandera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents cmdRecogidas As System.Windows.Forms.Button
    Friend WithEvents cmdOrdenesTrabajo As System.Windows.Forms.Button
    Friend WithEvents cmdPresupuesto As System.Windows.Forms.Button
    Friend WithEvents cmdFactura As System.Windows.Forms.Button
    Friend WithEvents Bandera As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdHistRecepcion As System.Windows.Forms.Button
    Friend WithEvents cmdHistOTrabajo As System.Windows.Forms.Button
    Friend WithEvents cmdHistFacturas As System.Windows.Forms.Button
    Friend WithEvents cmHistPresu As System.Windows.Forms.Button
    Friend WithEvents cmdHistAbono As System.Windows.Forms.Button
    Friend WithEvents cmdAbonos As System.Windows.Forms.Button
    Friend WithEvents frReimprimir As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmdReimpresionAbonos As System.Windows.Forms.Button
    Friend WithEvents cmdReimpresionRecepcion As System.Windows.Forms.Button
    Friend WithEvents cmdReimpresionFacturas As System.Windows.Forms.Button
    Friend WithEvents cmdReimpresionOT As System.Windows.Forms.Button
    Friend WithEvents cmdReimpresionPresupuestos As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdCierra As System.Windows.Forms.Button
    Friend WithEvents cmdReimprimir As System.Windows.Forms.Button
    Friend WithEvents cmdHistoricoAlbaranes As System.Windows.Forms.Button
    Friend WithEvents cmdAlbaranes As System.Windows.Forms.Button
    Friend WithEvents cmdReimprimirAlbaranes As System.Windows.Forms.Button
End Class
