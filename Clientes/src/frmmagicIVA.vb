' Builds a list of IVA lines in the DataTable mIva and shows it in DataGrid1, where each line
' holds a code, description, amount and computed tax. The user moves through TextBox1, TextBox2,
' TxtMoneda1 and TxtMoneda3 with Enter or the arrow keys. Validating the code loads its rate and
' coefficient. Committing a line through MakeDataSet either appends a row, adds to the row with
' the same code, or replaces that row when a grid row was loaded for editing (Estado 2).
' CalcularTotal then recomputes the public totals, which a caller reads with the table through
' ImporteTotal. The form also draws its own borderless chrome and a diagonal gradient whose two
' colours are read from and saved to ElriVo.xml beside the executing assembly.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Reflection
Public Class frmmagicIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These chrome controls are declared As Object, so every property set on them in Skin is
    ''' late-bound and resolved only at run time.
    ''' </summary>
    Dim ImagenEncabezado As Object = New System.Windows.Forms.PictureBox
    Dim btnMaximizar1 As Object = New System.Windows.Forms.PictureBox
    Dim btnCerrar As Object = New System.Windows.Forms.PictureBox
    Dim btnMinimizar As Object = New System.Windows.Forms.PictureBox
    Dim btnMaximizar2 As Object = New System.Windows.Forms.PictureBox
    Dim PanBtn As Object = New System.Windows.Forms.Panel
    Dim lblNombre As Object = New System.Windows.Forms.Label
    Dim PictureBox6 As Object = New System.Windows.Forms.PictureBox
    Dim Linea1 As Object = New System.Windows.Forms.Label
    Dim Linea2 As Object = New System.Windows.Forms.Label
    Dim Linea3 As Object = New System.Windows.Forms.Label
    ''' <summary>
    ''' color1 and color2 hold the colour names recorded by ColorChanged, and the Closing handler
    ''' writes them back to ElriVo.xml, so they reflect only colours set through a ColorChanged
    ''' event.
    ''' </summary>
    Dim color1 As String
    Dim color2 As String
    Dim sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' The three totals are rebuilt from scratch by CalcularTotal over every row of mIva; they are
    ''' public so the calling form can read them directly or through ImporteTotal.
    ''' </summary>
    Public TotalImporte As Decimal
    Public TotalImpuesto As Decimal
    Public TotalGrabada As Decimal
    ''' <summary>
    ''' One-based index into mIva.Rows of the row picked with the mouse, 0 meaning none; set in
    ''' DataGrid1_MouseUp and cleared after a delete or after an edited line is committed.
    ''' </summary>
    Dim Linea As Integer
    ''' <summary>
    ''' Selects how MakeDataSet treats a code already in the table: 1 adds the new amounts to that
    ''' row, 2 (set by CargarLinea) overwrites them; Limpiar puts it back to 1.
    ''' </summary>
    Dim Estado As Integer = 1
    ''' <summary>
    ''' Public so a caller can hand in a filled table before Load; MakeTable keeps it as long as it
    ''' already has columns.
    ''' </summary>
    Public mIva As New DataTable
    ''' <summary>
    ''' Skin must run after InitializeComponent because it reads Me.Size and configures
    ''' TopLeftColor, BottomRightColor and cmdCerrar, which InitializeComponent creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Skin()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Builds the window chrome at run time: a header image and title across the top, a close box
    ''' at the right, two-pixel dark lines down both sides and along the bottom, and the two
    ''' ColorPickers in opposite corners. Positions are computed from Me.Size at the moment of the
    ''' call, and anchors keep each piece on its edge when the form is resized; for a 400 by 300
    ''' form, btnCerrar starts at x 380 and Linea3 at y 298.
    ''' </summary>
    Public Sub Skin()
        ' Images come from the resources of Madre, so every key passed to GetObject must exist
        ' there; ResourceManager.GetObject returns Nothing for a missing key, which leaves that
        ' control without an image.
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Madre))

        ' Layout is suspended while the many properties are set so they do not each trigger a
        ' layout pass.
        PanBtn.SuspendLayout()
        Me.SuspendLayout()
        ImagenEncabezado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ImagenEncabezado.Cursor = System.Windows.Forms.Cursors.Default
        ImagenEncabezado.Image = CType(resources.GetObject("ImagenEncabezado.Image"), System.Drawing.Image)
        ImagenEncabezado.Location = New System.Drawing.Point(0, 0)
        ImagenEncabezado.Name = "ImagenEncabezado"
        ImagenEncabezado.Size = New System.Drawing.Size(Me.Size.Width, 19)
        ImagenEncabezado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ImagenEncabezado.TabIndex = 5
        ImagenEncabezado.TabStop = False
        '
        'btnMaximizar1
        '
        btnMaximizar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnMaximizar1.Cursor = System.Windows.Forms.Cursors.Default
        btnMaximizar1.Image = CType(resources.GetObject("btnMaximizar1.Image"), System.Drawing.Image)
        btnMaximizar1.Location = New System.Drawing.Point(18, 0)
        btnMaximizar1.Name = "btnMaximizar1"
        btnMaximizar1.Size = New System.Drawing.Size(19, 19)
        btnMaximizar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        btnMaximizar1.TabIndex = 13
        btnMaximizar1.TabStop = False
        '
        'btnCerrar
        '
        btnCerrar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnCerrar.Cursor = System.Windows.Forms.Cursors.Default
        btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), System.Drawing.Image)
        btnCerrar.Location = New System.Drawing.Point((Me.Size.Width - 20), 0)
        btnCerrar.Name = "btnCerrar"
        btnCerrar.Size = New System.Drawing.Size(20, 19)
        btnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        btnCerrar.TabIndex = 12
        btnCerrar.TabStop = False
        '
        'btnMinimizar
        '
        btnMinimizar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnMinimizar.Cursor = System.Windows.Forms.Cursors.Arrow
        btnMinimizar.Image = CType(resources.GetObject("btnMinimizar.Image"), System.Drawing.Image)
        btnMinimizar.Location = New System.Drawing.Point(0, 0)
        btnMinimizar.Name = "btnMinimizar"
        btnMinimizar.Size = New System.Drawing.Size(19, 19)
        btnMinimizar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        btnMinimizar.TabIndex = 10
        btnMinimizar.TabStop = False
        '
        'btnMaximizar2
        '
        btnMaximizar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        btnMaximizar2.Cursor = System.Windows.Forms.Cursors.Default
        btnMaximizar2.Image = CType(resources.GetObject("btnMaximizar2.Image"), System.Drawing.Image)
        btnMaximizar2.Location = New System.Drawing.Point(18, 0)
        btnMaximizar2.Name = "btnMaximizar2"
        btnMaximizar2.Size = New System.Drawing.Size(19, 19)
        btnMaximizar2.TabIndex = 9
        btnMaximizar2.TabStop = False
        btnMaximizar2.Visible = False
        '
        'PanBtn
        '
        PanBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        PanBtn.Cursor = System.Windows.Forms.Cursors.Default
        PanBtn.Location = New System.Drawing.Point((Me.Size.Width - 19), 0)
        PanBtn.Name = "PanBtn"
        PanBtn.Size = New System.Drawing.Size(19, 19)
        PanBtn.TabIndex = 14
        '
        'lblNombre
        '
        lblNombre.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblNombre.ForeColor = System.Drawing.Color.White
        lblNombre.Image = CType(resources.GetObject("lblNombre.Image"), System.Drawing.Image)
        lblNombre.Location = New System.Drawing.Point(20, 1)
        lblNombre.Name = "lblNombre"
        lblNombre.Size = New System.Drawing.Size(180, 18)
        lblNombre.TabIndex = 16
        lblNombre.Text = "Magic-IVA"
        '
        'PictureBox6
        '
        PictureBox6.BackColor = System.Drawing.Color.Transparent
        PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PictureBox6.Cursor = System.Windows.Forms.Cursors.Default
        PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        PictureBox6.Location = New System.Drawing.Point(0, 0)
        PictureBox6.Name = "PictureBox6"
        PictureBox6.Size = New System.Drawing.Size(19, 19)
        PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox6.TabIndex = 15
        PictureBox6.TabStop = False
        '
        'Linea1
        '
        Linea1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Linea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Linea1.Cursor = System.Windows.Forms.Cursors.Default
        Linea1.Location = New System.Drawing.Point(0, 0)
        Linea1.Name = "Linea1"
        ' The border lines take their length from the current form size, and their Top/Bottom or
        ' Left/Right anchors stretch them as the form grows.
        Linea1.Size = New System.Drawing.Size(2, Me.Size.Height)
        Linea1.TabIndex = 272
        '
        'Linea2
        '
        Linea2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Linea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Linea2.Cursor = System.Windows.Forms.Cursors.SizeWE
        Linea2.Location = New System.Drawing.Point((Me.Size.Width - 2), 0)
        Linea2.Name = "Linea2"
        Linea2.Size = New System.Drawing.Size(2, Me.Size.Height)
        Linea2.TabIndex = 273
        '
        'Linea3
        '
        Linea3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Linea3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Linea3.Cursor = System.Windows.Forms.Cursors.SizeNS
        Linea3.Location = New System.Drawing.Point(0, (Me.Size.Height - 2))
        Linea3.Name = "Linea3"
        Linea3.Size = New System.Drawing.Size(Me.Size.Width, 2)
        Linea3.TabIndex = 274
        '
        'TopLeftColor
        '
        Me.TopLeftColor.Color = System.Drawing.Color.SteelBlue
        Me.TopLeftColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TopLeftColor.ForeColor = System.Drawing.Color.Cyan
        Me.TopLeftColor.Location = New System.Drawing.Point(0, 19)
        Me.TopLeftColor.Name = "TopLeftColor"
        Me.TopLeftColor.Size = New System.Drawing.Size(12, 12)
        Me.TopLeftColor.TabIndex = 277
        Me.TopLeftColor.Text = "ColorPicker1"
        Me.TopLeftColor.TextDisplayed = False
        '
        'BottomRightColor
        '
        Me.BottomRightColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomRightColor.Color = System.Drawing.Color.PapayaWhip
        Me.BottomRightColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.BottomRightColor.Location = New System.Drawing.Point((Me.Size.Width - 13), (Me.Size.Height - 13))
        Me.BottomRightColor.Name = "BottomRightColor"
        Me.BottomRightColor.Size = New System.Drawing.Size(12, 12)
        Me.BottomRightColor.TabIndex = 278
        Me.BottomRightColor.Text = "ColorPicker1"
        Me.BottomRightColor.TextDisplayed = False
        '
        'PanBtn
        '
        PanBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'cmdCerrar
        '
        cmdCerrar.BackColor = System.Drawing.Color.Transparent
        ' cmdCerrar covers the top-right corner like btnCerrar, and its Click handler closes the
        ' form.
        cmdCerrar.Location = New System.Drawing.Point((Me.Size.Width - 20), 0)
        cmdCerrar.Size = New System.Drawing.Size(20, 19)
        cmdCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        cmdCerrar.TabStop = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(Me.Size.Width, Me.Size.Height)
        Me.Controls.Add(Linea3)
        Me.Controls.Add(Linea2)
        Me.Controls.Add(Linea1)
        Me.Controls.Add(Me.TopLeftColor)
        Me.Controls.Add(Me.BottomRightColor)
        Me.Controls.Add(lblNombre)
        Me.Controls.Add(ImagenEncabezado)
        Me.Controls.Add(btnCerrar)
        ' Controls added later sit lower in the z-order, so the picker and the left border line
        ' are raised to draw over the full-width header image added after them.
        Me.TopLeftColor.BringToFront()
        Linea1.BringToFront()
        ' Without the standard border the form has no system title bar, so Escape (through Salir)
        ' and cmdCerrar are the ways this code closes it.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ResumeLayout(False)
    End Sub
    ''' <summary>
    ''' Configures WinPopup1 with a fixed title and the given text and enables its auto show, fade
    ''' and auto hide; every warning in this form goes through here.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_a_desplegar As String)
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_a_desplegar
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupGosth = True
        WinPopup1.WinPopupAutoHide = True
    End Sub
    ''' <summary>
    ''' Replaces the default solid BackColor fill with a diagonal gradient from TopLeftColor at the
    ''' top left to BottomRightColor at the bottom right, covering the whole client area.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground( _
            ByVal e As PaintEventArgs)

        Dim backBrush As System.Drawing.Brush

        ' The empty Catch skips painting when the brush cannot be built; LinearGradientBrush
        ' throws for a rectangle with zero width or height, as with a minimized form.
        Try
            ' Use TopLeftColor for the upper left
            ' and BottomRightColor for the lower right.
            backBrush = New LinearGradientBrush( _
                Me.ClientRectangle, _
                TopLeftColor.Color, _
                BottomRightColor.Color, _
                LinearGradientMode.ForwardDiagonal)

            ' Fill the background.
            e.Graphics.FillRectangle( _
                backBrush, _
                Me.ClientRectangle)
        Catch
        Finally
            ' Return the brush resource to Windows.
            If Not backBrush Is Nothing Then
                backBrush.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A full Refresh is needed because the gradient is stretched across ClientRectangle; after a
    ''' resize, repainting only the newly exposed strip would leave bands that no longer line up
    ''' with the rest.
    ''' </summary>
    Private Sub BuscarCuenta_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        Me.Refresh()
    End Sub

    Private Sub BuscarCuenta_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Besides repainting, this records both colour names so the Closing handler can persist them;
    ''' Color.Name gives the name that Configuraciones later passes to Color.FromName.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Redraw the control when one of the ColorPickers changes.
        Me.Refresh()
        color1 = Me.TopLeftColor.Color.Name.ToString
        color2 = Me.BottomRightColor.Color.Name.ToString
    End Sub
    ''' <summary>
    ''' Walks only the direct children of elControl, with no recursion, so controls nested inside a
    ''' GroupBox or panel get neither the Escape handler nor the styling. Types are matched by exact
    ''' GetType.Name, so a subclass with another name is left as designed. Font sizes are the TAMANO
    ''' values plus 0.25 point, and colours are split into red, green and blue by Funcion.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim Funcion As New Funcion.Funcion
        Dim tam1 As Single = (TAMANO1 + 0.25)
        Dim tam2 As Single = (TAMANO2 + 0.25)
        Dim tam3 As Single = (TAMANO3 + 0.25)
        Dim tam4 As Single = (Principal.TAMANO4 + 0.25)
        For Each ctr As Control In elControl.Controls
            AddHandler ctr.KeyPress, AddressOf Salir
            ' Text-entry types (TextBox, RadioButton, TxtConta, ComboBox, TxtMoneda) share tam1
            ' and CONCOLOR1. Labels and GroupBoxes use tam2 with CONCOLOR2, CheckBoxes tam1 with
            ' CONCOLOR4, and Buttons tam3 with CONCOLOR3.
            If ctr.GetType.Name = "TextBox" Or ctr.GetType.Name = "RadioButton" Or ctr.GetType.Name = "TxtConta" Or ctr.GetType.Name = "ComboBox" Or ctr.GetType.Name = "TxtMoneda" Then
                ctr.Font = New System.Drawing.Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctr.ForeColor = Color.FromArgb((Funcion.ColorRed(CONCOLOR1)), (Funcion.ColorGreen(CONCOLOR1)), (Funcion.ColorBlue(CONCOLOR1)))
            End If
            If ctr.GetType.Name = "Label" Or ctr.GetType.Name = "GroupBox" Then
                ctr.Font = New System.Drawing.Font("Microsoft Sans Serif", tam2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctr.ForeColor = Color.FromArgb((Funcion.ColorRed(CONCOLOR2)), (Funcion.ColorGreen(CONCOLOR2)), (Funcion.ColorBlue(CONCOLOR2)))
            End If
            If ctr.GetType.Name = "CheckBox" Then
                ctr.Font = New System.Drawing.Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctr.ForeColor = Color.FromArgb((Funcion.ColorRed(CONCOLOR4)), (Funcion.ColorGreen(CONCOLOR4)), (Funcion.ColorBlue(CONCOLOR4)))
            End If
            If ctr.GetType.Name = "Button" Then
                ctr.Font = New System.Drawing.Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctr.ForeColor = Color.FromArgb((Funcion.ColorRed(CONCOLOR3)), (Funcion.ColorGreen(CONCOLOR3)), (Funcion.ColorBlue(CONCOLOR3)))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Escape (character 27) on any top-level control closes the form, which raises Closing and so
    ''' rewrites ElriVo.xml and sets DialogResult to OK.
    ''' </summary>
    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Applies only the two colour keys from the file to the pickers; the frmMensajeEstado value
    ''' written on close is not read back here. Load calls this after AsignarEventos.
    ''' </summary>
    Public Sub Configuraciones()
        'Para traer la ubicacion del ejecutable
        Dim oExe As [Assembly] = System.Reflection.Assembly.GetExecutingAssembly()
        ' The path comes from the assembly that contains this form, so ElriVo.xml is looked up
        ' beside that DLL or EXE rather than in the working directory.
        Dim Ruta As String = oExe.Location

        Dim cadena As String = Ruta
        cadena = IO.Path.GetDirectoryName(Ruta)
        Dim Archivo As New System.IO.FileInfo(cadena & "\ElriVo.xml")
        'Carga el archivo de configuracion 

        Dim Xml As New System.Xml.XmlDocument
        Xml.Load(Archivo.FullName)

        ' ElriVo.xml must sit next to the executing assembly and contain configuration/Usuario,
        ' or this loop fails. Only "add" nodes with a key attribute and a value attribute are
        ' read.
        For Each MiNodo As System.Xml.XmlNode In Xml("configuration")("Usuario")
            If MiNodo.Name = "add" Then
                If MiNodo.Attributes.GetNamedItem("key").Value = "frmMensajeColor1" Then
                    Me.TopLeftColor.Color = Color.FromName(MiNodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If MiNodo.Attributes.GetNamedItem("key").Value = "frmMensajeColor2" Then
                    Me.BottomRightColor.Color = Color.FromName(MiNodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Every close rewrites ElriVo.xml with the window state and the two colours. The result is
    ''' always DialogResult.OK, including a close with Escape or with cmdCerrar.
    ''' </summary>
    Private Sub frmMensaje_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        'Para traer la ubicacion del ejecutable
        Dim oExe As [Assembly] = System.Reflection.Assembly.GetExecutingAssembly()
        Dim Ruta As String = oExe.Location

        Dim cadena As String = Ruta
        cadena = IO.Path.GetDirectoryName(Ruta)
        Dim Archivo As New System.IO.FileInfo(cadena & "\ElriVo.xml")
        'Carga el archivo de configuracion para cambiar el estado de la ventana
        Dim Xml As New System.Xml.XmlDocument
        Xml.Load(Archivo.FullName)

        ' Only add nodes already present are changed, and a missing key is not created, so the
        ' save keeps the structure the file already had.
        For Each MiNodo As System.Xml.XmlNode In Xml("configuration")("Usuario")
            If MiNodo.Name = "add" Then
                If MiNodo.Attributes.GetNamedItem("key").Value = "frmMensajeEstado" Then
                    ' A maximized window is stored as "1"; a normal or minimized one is stored as
                    ' "0".
                    If Me.WindowState = FormWindowState.Maximized Then
                        MiNodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        MiNodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If MiNodo.Attributes.GetNamedItem("key").Value = "frmMensajeColor1" Then
                    ' The colours written are those last recorded by ColorChanged, not read from
                    ' the pickers at close time.
                    MiNodo.Attributes.GetNamedItem("value").Value = color1
                End If
                If MiNodo.Attributes.GetNamedItem("key").Value = "frmMensajeColor2" Then
                    MiNodo.Attributes.GetNamedItem("value").Value = color2
                End If
            End If
        Next
        ' The file is written back to the same path on every close, even when no value changed.
        Xml.Save(Archivo.FullName)
        DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Draws a focus frame around control a with six line controls, using late-bound Location,
    ''' Width and Height. For a at (100,50) sized 80 by 20: LineaV1 runs down x 98 from y 25 to 70,
    ''' LineaV2 runs along y 69 from x 98 to 182, and LineaV3 runs down the right side at x 179 from
    ''' y 48. LineaV4 and LineaV5 step up at x 162 to 179 to reach y 25, and LineaV6 runs across y
    ''' 25 from x 98 to 162. Together they form a tab-shaped outline rising 25 pixels above the left
    ''' part of the field.
    ''' </summary>
    Public Sub MoverLinea(ByVal a As Object, ByVal Mostrar As Boolean)
        ' The lines are raised first so they draw over neighbouring controls they overlap; bounds
        ' are updated whether showing or hiding.
        LineaV1.BringToFront()
        LineaV2.BringToFront()
        LineaV3.BringToFront()
        LineaV4.BringToFront()
        LineaV5.BringToFront()
        LineaV6.BringToFront()
        LineaV1.Visible = Mostrar
        LineaV2.Visible = Mostrar
        LineaV3.Visible = Mostrar
        LineaV4.Visible = Mostrar
        LineaV5.Visible = Mostrar
        LineaV6.Visible = Mostrar
        LineaV1.SetBounds(a.Location.X - 2, a.Location.Y - 25, 3, 45)
        LineaV2.SetBounds(a.Location.X - 2, a.Location.Y + 19, a.Width + 4, 3)
        LineaV3.SetBounds(a.Location.X + a.Width - 1, a.Location.Y - 2, 3, a.Height + 2)
        LineaV4.SetBounds(a.Location.X + a.Width - 16, a.Location.Y - 2, 15, 3)
        LineaV5.SetBounds(a.Location.X + a.Width - 18, a.Location.Y - 25, 3, 25)
        LineaV6.SetBounds(a.Location.X - 2, a.Location.Y - 25, a.Width - 16, 3)
    End Sub

    ''' <summary>
    ''' The GotFocus and LostFocus handlers of the four entry fields all route to MoverLinea, so the
    ''' frame follows focus among TextBox1, TextBox2, TxtMoneda1 and TxtMoneda3.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        MoverLinea(sender, True)
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        MoverLinea(sender, True)
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TxtMoneda1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda1.GotFocus
        MoverLinea(sender, True)
    End Sub

    Private Sub TxtMoneda1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda1.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TxtMoneda3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda3.GotFocus
        MoverLinea(sender, True)
    End Sub

    Private Sub TxtMoneda3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda3.LostFocus
        MoverLinea(sender, False)
    End Sub
    ''' <summary>
    ''' Resets the entry area for a new line and restores tab order 1 to 4. TxtMoneda5 and
    ''' TxtMoneda6 (rate and coefficient) go to 0, so until TextBox1_Validated reloads them,
    ''' dividing by TxtMoneda6 throws and the callers' empty Catch blocks drop the result. Linea and
    ''' the grid selection are left untouched.
    ''' </summary>
    Public Sub Limpiar()
        TxtMoneda5.Text = 0
        TxtMoneda6.Text = 0
        ' A Tag of 0 means no validated code, which every commit check refuses.
        TextBox1.Tag = 0
        Estado = 1
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TxtMoneda1.Text = ""
        Me.TxtMoneda3.Text = ""
        Me.TextBox1.TabIndex = 1
        Me.TextBox2.TabIndex = 2
        Me.TxtMoneda1.TabIndex = 3
        Me.TxtMoneda3.TabIndex = 4
    End Sub
    ''' <summary>
    ''' Sets the field captions and gives all six amount boxes the same number of decimals,
    ''' CANDECIMALESIMPORTE.
    ''' </summary>
    Private Sub Texto()
        Label1.Text = "Código"
        Label2.Text = "Descripción"
        Label3.Text = "Sub-Total"
        Label9.Text = "Impuesto"

        TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        TxtMoneda2.TxtMonedaDecimales = CANDECIMALESIMPORTE
        TxtMoneda3.TxtMonedaDecimales = CANDECIMALESIMPORTE
        TxtMoneda4.TxtMonedaDecimales = CANDECIMALESIMPORTE
        TxtMoneda5.TxtMonedaDecimales = CANDECIMALESIMPORTE
        TxtMoneda6.TxtMonedaDecimales = CANDECIMALESIMPORTE
    End Sub
    ''' <summary>
    ''' Order matters here: MakeTable may replace mIva with a new instance, so it must run before
    ''' the grid is bound to mIva. MakeDataStyle depends on the table name "IVA". CalcularTotal runs
    ''' last so that a table handed in by the caller shows its totals at once.
    ''' </summary>
    Private Sub frmmagicIVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        Texto()
        ' TxtMoneda2 shows the running total and is not reset by Limpiar; it is cleared once here
        ' and then rewritten by each CalcularTotal.
        TxtMoneda2.Text = ""
        AsignarEventos(Me)
        Configuraciones()
        MakeTable()
        MakeDataStyle()
        DataGrid1.DataSource = mIva
        TextBox1.Focus()
        CalcularTotal()
    End Sub

    ''' <summary>
    ''' Discards the entry in progress and returns Estado to 1; Linea is kept, so the delete button
    ''' still targets the row last picked.
    ''' </summary>
    Private Sub CmdNuevo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNuevo1.Click
        Limpiar()
        TextBox1.Focus()
    End Sub

    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only characters found in Cadena pass. Enter moves on to TextBox2, and "*" opens the IVA
    ''' search dialog in place of typing.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena As Object = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZ0123456789" + Chr(8) + Chr(13) + "*"

        ' InStr returns 0 when the character is absent; KeyAscii 0 then marks it as rejected, and
        ' the last line sets e.Handled so it is not inserted.
        If InStr(Cadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox2.Focus()
            End If
            If KeyAscii = 42 Then
                Dim frmBuscar As New Buscar
                Dim Funcion As New Funcion.Funcion
                frmBuscar.Text = "Iva"
                ' The search list is the CODIVA, NUMIVA and DESIVA columns of IVA for EmpCodigo,
                ' as built by Funcion.Buscar.
                frmBuscar.Cargar_Datos(Funcion.Buscar("CODIVA", "NUMIVA", "DESIVA", "IVA", EmpCodigo, 0))
                frmBuscar.ShowDialog()
                If frmBuscar.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim frmParametros As Parametros = frmBuscar.ResultadoBusqueda
                    ' The chosen code goes into Tag at once, but the rate and coefficient are
                    ' loaded only by TextBox1_Validated when focus leaves TextBox1.
                    TextBox1.Tag = frmParametros.CodBuscar
                    Try
                        Dim SentIva As New SentIva.Iva
                        Dim Ds As New DataSet
                        Ds = SentIva.DsRecorrerDescripcion(frmParametros.CodBuscar, EmpCodigo)
                        TextBox1.DataBindings.Clear()
                        TextBox2.DataBindings.Clear()
                        ' Adding and then clearing the bindings copies the first row's NUMIVA and
                        ' DESIVA into the boxes once and leaves them unbound, free to be edited.
                        TextBox1.DataBindings.Add(New Binding("Text", Ds, "Table.NUMIVA"))
                        TextBox2.DataBindings.Add(New Binding("Text", Ds, "Table.DESIVA"))
                        TextBox1.DataBindings.Clear()
                        TextBox2.DataBindings.Clear()
                    Catch
                    Finally
                        ' Because this sits in Finally, the message also appears when the lookup
                        ' threw and left TextBox1 empty.
                        If TextBox1.Text = "" Then
                            Mensaje("No existe un IVA Predeterminado, por favor ingrese uno")
                        End If
                    End Try
                End If
                frmBuscar.Dispose()
                ' Marking "*" as handled keeps the asterisk out of the text box.
                e.Handled = True
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' An empty code is skipped. Validar_Tabla returns 0 for an unknown NUMIVA, which keeps focus
    ''' here. Otherwise the description, the rate (TxtMoneda5) and the coefficient (TxtMoneda6) that
    ''' the tax formula needs are loaded.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Length = 0 Then Exit Sub
        TextBox2.Text = ""
        TextBox1.Tag = sentFuncion.Validar_Tabla("CODIVA", "IVA", "NUMIVA", TextBox1.Text, EmpCodigo)
        If TextBox1.Tag = 0 Then
            Mensaje("Código no existe...Verifique!!!")
            TextBox1.Focus()
        Else
            TextBox2.Text = sentFuncion.Descripcion_Tabla("DESIVA", "IVA", "NUMIVA", TextBox1.Text, EmpCodigo)
            TxtMoneda5.TextoSQL(sentFuncion.Descripcion_Tabla("PORCENTAJEIVA", "IVA", "NUMIVA", TextBox1.Text, EmpCodigo))
            TxtMoneda6.TextoSQL(sentFuncion.Descripcion_Tabla("COHEFICIENTE", "IVA", "NUMIVA", TextBox1.Text, EmpCodigo))
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes through StringCadena the same way TextBox1 does, and Enter moves on to
    ''' the amount.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena As Object = StringCadena
        If InStr(Cadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtMoneda1.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Enter continues to the tax field only when a validated code, its text, a description and a
    ''' non-zero amount are all present; otherwise it warns and sends the user back to TextBox1.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena As Object = StringCadena
        If InStr(Cadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                If TextBox1.Tag = 0 Or TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Or TxtMoneda1.TxtMonedaBase = 0 Then
                    Mensaje("Debe completar todos los datos")
                    TextBox1.Focus()
                    Exit Sub
                End If
                TxtMoneda3.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Enter here commits the current line to mIva, once the same fields as TxtMoneda1 are complete
    ''' and a non-zero tax is present.
    ''' </summary>
    Private Sub TxtMoneda3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena As Object = StringCadena
        If InStr(Cadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                ' OrElse stops the checks at the first failure, so Convert.ToDecimal never sees an
                ' empty TxtMoneda3. The typed tax only has to be non-zero, because MakeDataSet
                ' recomputes the stored Impuesto from amount, rate and coefficient.
                If TextBox1.Tag = 0 OrElse TextBox1.Text.Trim = "" OrElse TextBox2.Text.Trim = "" OrElse TxtMoneda1.TxtMonedaBase = 0 OrElse TxtMoneda3.Text.Trim = "" OrElse Convert.ToDecimal(TxtMoneda3.Text) = 0 Then
                    Mensaje("Debe completar todos los datos")
                    TextBox1.Focus()
                    Exit Sub
                End If

                ' MakeDataSet must read the fields before Limpiar clears them, and CalcularTotal
                ' reads the updated table.
                MakeDataSet()
                CalcularTotal()
                Limpiar()
                TextBox1.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' An existing table with any columns is kept; otherwise, including when reading the columns
    ''' throws, a new table named "IVA" is built so that it matches the grid style's MappingName.
    ''' </summary>
    Private Sub MakeTable()
        Dim NuevaTabla As Boolean
        Try
            If mIva.Columns.Count > 0 Then
                NuevaTabla = False
            Else
                NuevaTabla = True
            End If
        Catch ex As Exception
            NuevaTabla = True
        End Try
        If NuevaTabla Then
            mIva = New DataTable("IVA")
            'Colección de Datos
            Dim Codigo As New DataColumn("Codigo", GetType(Integer))
            mIva.Columns.Add(Codigo)
            Dim NumIva As New DataColumn("NumIVA", GetType(String))
            mIva.Columns.Add(NumIva)
            Dim Descripcion As New DataColumn("Descripcion", GetType(String))
            mIva.Columns.Add(Descripcion)
            Dim Importe As New DataColumn("Importe", GetType(Decimal))
            mIva.Columns.Add(Importe)
            Dim Impuesto As New DataColumn("Impuesto", GetType(Decimal))
            mIva.Columns.Add(Impuesto)
        End If

    End Sub
    ''' <summary>
    ''' Packs the totals as of the last CalcularTotal together with mIva into a Parametros for the
    ''' calling form.
    ''' </summary>
    Public ReadOnly Property ImporteTotal() As Parametros
        Get
            Dim Registro As New Parametros
            Registro.TotalImporte = TotalImporte
            Registro.TotalGrabada = TotalGrabada
            Registro.TotalImpuesto = TotalImpuesto
            Registro.MagicIVATable = mIva
            Return Registro
        End Get
    End Property
    ''' <summary>
    ''' Three cases are decided by BuscarIVAIgual and Estado: a code not yet in the table appends a
    ''' row, Estado 2 overwrites the matching row, and otherwise the amounts are added to it. Any
    ''' exception, such as a division by a zero coefficient, is swallowed, leaving the row as far as
    ''' it had been written.
    ''' </summary>
    Private Sub MakeDataSet()
        Try
            Dim Linea2 As Decimal
            Dim Renglon As DataRow
            Linea2 = BuscarIVAIgual(TextBox1.Tag)
            ' When TxtMonedaBase is below zero, the text is multiplied by -1, so the amount is
            ' stored with its sign flipped.
            If TxtMoneda1.TxtMonedaBase < 0 Then TxtMoneda1.Text = TxtMoneda1.Text * -1
            If TxtMoneda3.TxtMonedaBase < 0 Then TxtMoneda3.Text = TxtMoneda3.Text * -1
            Dim TotalIva As Decimal

            If Linea2 = -1 Then
                TotalIva = 0
                ' Tax equals amount divided by coefficient, times rate, over 100; for amount 121,
                ' coefficient 1.21 and rate 21 this gives 121 / 1.21 = 100, times 21 = 2100, over
                ' 100 = 21.
                TotalIva = (((Convert.ToDecimal(TxtMoneda1.Text) / (Convert.ToDecimal(TxtMoneda6.Text))) * (Convert.ToDecimal(TxtMoneda5.Text))) / 100)
                ' The row count taken before the Add is the index the new row receives; with 2
                ' rows present, the new row is row 2.
                Linea2 = mIva.Rows.Count
                Renglon = mIva.NewRow
                mIva.Rows.Add(Renglon)
                mIva.Rows(Linea2).Item("Importe") = TxtMoneda1.Text
                ' The tax is rounded to the number of decimals held in the form's Tag.
                mIva.Rows(Linea2).Item("Impuesto") = Math.Round(TotalIva, CInt(Val(Me.Tag)))
            Else
                ' The row overwritten is the one whose Codigo matches TextBox1.Tag. If the code
                ' was changed while editing, that other row is replaced, or a new row is appended
                ' when the code is absent, and the row originally loaded stays as it was.
                If Estado = 2 Then
                    TotalIva = 0
                    TotalIva = (((Convert.ToDecimal(TxtMoneda1.Text) / (Convert.ToDecimal(TxtMoneda6.Text))) * (Convert.ToDecimal(TxtMoneda5.Text))) / 100)
                    Estado = 1
                    ' Linea is one-based, so Linea - 1 is the row picked (the grid row highlighted
                    ' unless the grid is sorted); it is 0 once a delete of that row was refused.
                    If Linea > 0 Then Me.DataGrid1.UnSelect(Me.Linea - 1)
                    Linea = 0
                    mIva.Rows(Linea2).Item("Importe") = TxtMoneda1.Text
                    mIva.Rows(Linea2).Item("Impuesto") = Math.Round(TotalIva, CInt(Val(Me.Tag)))
                Else
                    TotalIva = 0
                    ' Accumulation example: a row holding Importe 121 and Impuesto 21, plus an
                    ' amount of 242 at coefficient 1.21 and rate 21, becomes Importe 363 and
                    ' Impuesto 21 + 42 = 63.
                    TotalIva = (mIva.Rows(Linea2).Item("Impuesto")) + (((Convert.ToDecimal(TxtMoneda1.Text) / (Convert.ToDecimal(TxtMoneda6.Text))) * (Convert.ToDecimal(TxtMoneda5.Text))) / 100)
                    ' The stored Decimal plus the amount text is evaluated late-bound as a numeric
                    ' addition, not as string concatenation.
                    mIva.Rows(Linea2).Item("Importe") = mIva.Rows(Linea2).Item("Importe") + TxtMoneda1.Text
                    mIva.Rows(Linea2).Item("Impuesto") = Math.Round(TotalIva, CInt(Val(Me.Tag)))
                End If
            End If
            ' The identifying columns are written in all three cases, with the description
            ' trimmed.
            mIva.Rows(Linea2).Item("Codigo") = TextBox1.Tag
            mIva.Rows(Linea2).Item("NumIVA") = TextBox1.Text
            mIva.Rows(Linea2).Item("Descripcion") = TextBox2.Text.Trim
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Linear scan that returns the index of the first row whose Codigo equals the argument, or -1
    ''' when none does, including when the table is empty.
    ''' </summary>
    Private Function BuscarIVAIgual(ByVal Codigo_Del_IVA As Integer) As Integer
        Dim Fila As Decimal
        Dim TotalFilas As Decimal = (mIva.Rows.Count - 1)
        For Fila = 0 To TotalFilas
            If mIva.Rows(Fila).Item("Codigo") = Codigo_Del_IVA Then
                Return Fila
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Sums every row, where TotalGrabada is amount minus tax per row; a row with 121 and 21
    ''' contributes 121, 21 and 100. Only the amount and tax totals are displayed, while
    ''' TotalGrabada reaches the caller through ImporteTotal.
    ''' </summary>
    Private Sub CalcularTotal()
        ' This local shadows the field Linea, so the loop leaves the picked grid row untouched.
        Dim Linea As Integer
        TotalImporte = 0
        TotalImpuesto = 0
        TotalGrabada = 0
        For Linea = 0 To mIva.Rows.Count - 1
            TotalImporte = TotalImporte + mIva.Rows(Linea).Item("Importe")
            TotalImpuesto = TotalImpuesto + mIva.Rows(Linea).Item("Impuesto")
            TotalGrabada = TotalGrabada + (mIva.Rows(Linea).Item("Importe") - mIva.Rows(Linea).Item("Impuesto"))
        Next
        TxtMoneda2.TextoSQL(TotalImporte)
        TxtMoneda4.TextoSQL(TotalImpuesto)

    End Sub

    ''' <summary>
    ''' The style applies only while mIva.TableName is "IVA". Codigo is not mapped, so the grid
    ''' shows four columns, and read-only mode forces all changes through the entry fields.
    ''' </summary>
    Private Sub MakeDataStyle()
        Dim DataGridStyle As New DataGridTableStyle
        Dim columnTB As DataGridTextBoxColumn
        DataGridStyle.MappingName = "IVA"
        DataGridStyle.AlternatingBackColor = Color.LightGray
        ' Crear Estilo para las columnas del DataGrid
        columnTB = New DataGridTextBoxColumn
        columnTB.MappingName = "NumIVA"
        columnTB.HeaderText = "NumIVA"
        columnTB.Width = 64
        DataGridStyle.GridColumnStyles.Add(columnTB)
        columnTB = New DataGridTextBoxColumn
        columnTB.MappingName = "Descripcion"
        columnTB.HeaderText = "Descripcion"
        columnTB.Width = 225
        DataGridStyle.GridColumnStyles.Add(columnTB)
        columnTB = New DataGridTextBoxColumn
        columnTB.MappingName = "Importe"
        columnTB.HeaderText = "Importe"
        columnTB.Width = 105
        DataGridStyle.GridColumnStyles.Add(columnTB)
        columnTB = New DataGridTextBoxColumn
        columnTB.MappingName = "Impuesto"
        columnTB.HeaderText = "Impuesto"
        columnTB.Width = 105
        DataGridStyle.GridColumnStyles.Add(columnTB)
        DataGridStyle.SelectionBackColor = Color.PaleTurquoise
        DataGrid1.ReadOnly = True 'solo lectura
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(DataGridStyle)
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the entry fields for editing; any failure, such as a click
    ''' outside the rows, is swallowed by the empty Catch.
    ''' </summary>
    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        Try
            Dim Grid As DataGrid = CType(sender, DataGrid)
            ' get info about the spot where a click just occurred
            Dim hti As DataGrid.HitTestInfo = Grid.HitTest(e.X, e.Y)
            Linea = hti.Row + 1
            ' HitTest gives -1 for Row outside any row, which leaves Linea at 0. Otherwise the
            ' view row is mapped back to its index in mIva.Rows so that a sorted grid still edits
            ' the right row; with an unsorted view, clicking the third row gives Linea 3.
            If Linea > 0 Then Linea = mIva.Rows.IndexOf(mIva.DefaultView(hti.Row).Row) + 1
            Me.DataGrid1.Select(hti.Row)
            CargarLinea()
        Catch
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Limpiar runs first because it resets Estado, which is then set to 2 so the next commit
    ''' overwrites. TxtMoneda5 and TxtMoneda6 stay 0 until TextBox1 is validated, which happens when
    ''' focus leaves it.
    ''' </summary>
    Private Sub CargarLinea()
        Limpiar()
        TextBox1.Tag = mIva.Rows(Linea - 1).Item("Codigo")
        TextBox1.Text = mIva.Rows(Linea - 1).Item("NumIVA")
        TextBox2.Text = mIva.Rows(Linea - 1).Item("Descripcion")
        TxtMoneda1.TextoText(mIva.Rows(Linea - 1).Item("Importe"))
        TxtMoneda3.TextoText(mIva.Rows(Linea - 1).Item("Impuesto"))
        Estado = 2
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Commits the line like Enter in TxtMoneda3 does, but without requiring a tax value in
    ''' TxtMoneda3.
    ''' </summary>
    Private Sub CmdDeshacer1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDeshacer1.Click
        If TextBox1.Tag = 0 Or TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Or TxtMoneda1.TxtMonedaBase = 0 Then
            Mensaje("Debe completar todos los datos")
            TextBox1.Focus()
            Exit Sub
        End If
        MakeDataSet()
        CalcularTotal()
        Limpiar()
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Clears the entry and runs the same IVA search as typing "*" in TextBox1, filling the code,
    ''' its Tag and the description from the chosen row.
    ''' </summary>
    Private Sub CmdBuscar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBuscar1.Click
        TextBox1.Focus()
        Limpiar()
        Dim frmBuscar As New Buscar
        Dim Funcion As New Funcion.Funcion
        frmBuscar.Text = "Iva"
        frmBuscar.Cargar_Datos(Funcion.Buscar("CODIVA", "NUMIVA", "DESIVA", "IVA", EmpCodigo, 0))
        frmBuscar.ShowDialog()
        If frmBuscar.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim frmParametros As Parametros = frmBuscar.ResultadoBusqueda
            TextBox1.Tag = frmParametros.CodBuscar
            Try
                Dim SentIva As New SentIva.Iva
                Dim Ds As New DataSet
                Ds = SentIva.DsRecorrerDescripcion(frmParametros.CodBuscar, EmpCodigo)
                TextBox1.DataBindings.Clear()
                TextBox2.DataBindings.Clear()
                TextBox1.DataBindings.Add(New Binding("Text", Ds, "Table.NUMIVA"))
                TextBox2.DataBindings.Add(New Binding("Text", Ds, "Table.DESIVA"))
                TextBox1.DataBindings.Clear()
                TextBox2.DataBindings.Clear()
            Catch
            Finally
                If TextBox1.Text = "" Then
                    Mensaje("No existe un IVA Predeterminado, por favor ingrese uno")
                End If
            End Try
        End If
        frmBuscar.Dispose()
    End Sub

    Private Sub CmdBorrar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBorrar1.Click
        EliminarDetalle()
    End Sub
    ''' <summary>
    ''' Works only on a row picked with the mouse and asks for confirmation first. Delete removes a
    ''' row added in this session outright and only marks a previously accepted row as deleted.
    ''' Linea is reset whether or not the user confirms, but Estado is reset only on Yes.
    ''' </summary>
    Private Sub EliminarDetalle()
        If Linea <> 0 Then
            Try
                Dim Formulario As New frmMensaje
                Formulario.lblMensaje.Text = "Desea eliminar el detalle del IVA " & Me.TextBox2.Text.Trim & "? "
                Formulario.ShowDialog()
                If Formulario.DialogResult = Windows.Forms.DialogResult.Yes Then
                    mIva.Rows(Linea - 1).Delete()
                    Estado = 1
                End If
                Formulario.Dispose()
                Linea = 0
                CalcularTotal()
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The arrow-key handlers form a ring, TextBox1 to TextBox2 to TxtMoneda1 to TxtMoneda3 and
    ''' back, with Down moving forward and Up moving back.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Down Then
            TextBox2.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda3.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Down Then
            TxtMoneda1.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        If e.KeyCode = Keys.Down Then
            TxtMoneda3.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TxtMoneda3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda3.KeyDown
        If e.KeyCode = Keys.Down Then
            TextBox1.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Previews the tax in TxtMoneda3 as soon as the amount is left, using the same formula and
    ''' rounding as MakeDataSet; a failed conversion or a zero coefficient leaves TxtMoneda3
    ''' unchanged.
    ''' </summary>
    Private Sub TxtMoneda1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda1.Validated
        Try
            Dim TotalIva As Decimal
            TotalIva = (((Convert.ToDecimal(TxtMoneda1.Text) / (Convert.ToDecimal(TxtMoneda6.Text))) * (Convert.ToDecimal(TxtMoneda5.Text))) / 100)
            TxtMoneda3.Text = Math.Round(TotalIva, CInt(Val(Me.Tag)))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TxtMoneda1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoneda1.TextChanged

    End Sub
End Class
