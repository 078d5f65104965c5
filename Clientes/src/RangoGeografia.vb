' Shows a borderless pop-up form for picking a country, department and city, and opens Crystal
' Reports listings of departments or cities for that choice. The combos form a cascade: loading
' finishes by filling countries, and each committed choice enables and fills the next level from
' the database. The gradient background is drawn from two colour pickers whose colour names are
' read from ElriVo.xml in Configuraciones during Load and written back when the form closes. The
' report path, company and branch codes come from Direccion and from globals that the reports
' receive together with the selected combo values.
Imports Funcion.Funcion
Imports Funcion.Sistema
Imports BD.BD
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Chooses country, department and city for a geographic report, over a gradient skin whose colours
''' persist in ElriVo.xml.
''' </summary>
Public Class RangoGeografia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colour names last recorded by ColorChanged from the top-left and bottom-right pickers; the
    ''' Closing handler writes exactly these strings to ElriVo.xml.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String
    Dim sentFuncion As New Funcion.Funcion
    Dim sentPais As New SentPais.Pais
    Dim sentDepartamento As New SentDepartamento.Departamento
    Dim sentCiudad As New SentCiudad.Ciudad
    Dim sentZona As New SentZona.Zona
    Dim ImagenEncabezado = New PictureBox
    Dim btnMaximizar1 = New PictureBox
    Dim btnCerrar = New PictureBox
    Dim btnMinimizar = New PictureBox
    Dim btnMaximizar2 = New PictureBox
    Dim PanBtn = New Panel
    Dim lblNombre = New Label
    Dim PictureBox6 = New PictureBox
    Dim Linea1 = New Label
    Dim Linea2 = New Label
    Dim Linea3 = New Label
    Dim sentInformes As New SentInformes.Informes
    ''' <summary>
    ''' Schema path built in Load and passed only to InformeDepartamento; the Closing handler and
    ''' Configuraciones declare their own local Direccion, which hides this field inside them.
    ''' </summary>
    Dim Direccion As String
    Private sentSistema As New Funcion.Sistema
    Dim frm As New VerInformes
    Private items As Integer = 0
    Private encontrado As Boolean
    Dim drpais, drDepto As SqlDataReader
    Dim param_pais As String
    Dim param_departamento As String

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
        Skin()
    End Sub

#End Region

    ''' <summary>
    ''' Builds the custom title bar, border lines and colour pickers in code after
    ''' InitializeComponent. Positions and lengths come from Me.Size at the moment of the call, so
    ''' the designer size decides where the close button, the right and bottom lines and the
    ''' bottom-right picker start; their anchors then keep them at the edges when the form is
    ''' resized.
    ''' </summary>
    Public Sub Skin()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Madre))
        PanBtn.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImagenEncabezado
        '
        ImagenEncabezado.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        ImagenEncabezado.Cursor = System.Windows.Forms.Cursors.Default
        ImagenEncabezado.Image = CType(resources.GetObject("ImagenEncabezado.Image"), System.Drawing.Image)
        ImagenEncabezado.Location = New System.Drawing.Point(0, 0)
        ImagenEncabezado.Name = "ImagenEncabezado"
        ' The header strip spans the full form width and is 19 pixels tall; the top-left picker is
        ' placed at y 19 so it sits just below it.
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
        btnCerrar.Location = New System.Drawing.Point(Me.Size.Width - 20, 0)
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
        PanBtn.Location = New System.Drawing.Point(Me.Size.Width - 19, 0)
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
        lblNombre.Size = New System.Drawing.Size(180, 16)
        lblNombre.TabIndex = 16
        lblNombre.Text = "Elrivo Geografia"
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
        Linea1.Size = New System.Drawing.Size(2, Me.Size.Height)
        Linea1.TabIndex = 272
        '
        'Linea2
        '
        Linea2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Linea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Linea2.Cursor = System.Windows.Forms.Cursors.SizeWE
        ' The right and bottom lines are 2 pixels thick and placed at width minus 2 and height
        ' minus 2, so they cover the last two pixels of the form.
        Linea2.Location = New System.Drawing.Point(Me.Size.Width - 2, 0)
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
        Linea3.Location = New System.Drawing.Point(0, Me.Size.Height - 2)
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
        Me.BottomRightColor.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.BottomRightColor.Color = System.Drawing.Color.PapayaWhip
        Me.BottomRightColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ' Offset by 13 so the 12 pixel picker leaves a 1 pixel gap to the right and bottom edges.
        Me.BottomRightColor.Location = New System.Drawing.Point(Me.Size.Width - 13, Me.Size.Height - 13)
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
        Me.cmdCerrar.BackColor = System.Drawing.Color.Transparent
        Me.cmdCerrar.Location = New System.Drawing.Point(Me.Size.Width - 20, 0)
        Me.cmdCerrar.Size = New System.Drawing.Size(20, 19)
        Me.cmdCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.cmdCerrar.TabStop = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        ' Reassigning the client size from the outer size, with FormBorderStyle set to None a few
        ' lines below, leaves the form the same outer size once it has no frame.
        Me.ClientSize = New System.Drawing.Size(Me.Size.Width, Me.Size.Height)
        Me.Controls.Add(Linea3)
        Me.Controls.Add(Linea2)
        Me.Controls.Add(Linea1)
        Me.Controls.Add(Me.TopLeftColor)
        Me.Controls.Add(Me.BottomRightColor)
        Me.Controls.Add(lblNombre)
        Me.Controls.Add(ImagenEncabezado)
        Me.Controls.Add(btnCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Text = "Rango de Geografía"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Refresh repaints the gradient over the new client area, since OnPaintBackground fills
    ''' ClientRectangle only once per paint. A maximize is undone at once, so the form can only be
    ''' in the normal or the minimized state.
    ''' </summary>
    Private Sub RangoGeografia_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Refresh()
        If Me.WindowState = FormWindowState.Maximized Then

            Me.WindowState = FormWindowState.Normal
        End If
    End Sub
    ''' <summary>
    ''' Writes the current colour names back to ElriVo.xml next to the executing assembly. The file
    ''' must exist with a configuration/Usuario section, or Load throws while the form is closing.
    ''' </summary>
    Private Sub RangoGeografia_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Asm As System.Reflection.Assembly
        Asm = System.Reflection.Assembly.GetExecutingAssembly
        Dim Direccion As String = Asm.Location
        Dim DirTmp As String = Direccion
        DirTmp = System.IO.Path.GetDirectoryName(Direccion)
        Dim Archivo As New System.IO.FileInfo(DirTmp & "\ElriVo.xml")
        Dim Documento As New System.Xml.XmlDocument
        Documento.XmlResolver = Nothing
        Documento.Load(Archivo.FullName)
        Dim Nodo As System.Xml.XmlNode
        'Recorre el XmlFile y busca el valor key a configurar o consultar
        For Each Nodo In Documento.Item("configuration").Item("Usuario")
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoGeografiaColor1" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoGeografiaColor2" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' The whole document is saved even when no key matched, so the file is rewritten on every
        ' close.
        Documento.Save(Archivo.FullName)
    End Sub

    ''' <summary>
    ''' Used by Cargar_Departamento and Cargar_Ciudad to report an empty list; the title is fixed
    ''' and only the message text changes between calls.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub

    ''' <summary>
    ''' Builds day, month and four-digit year joined by slashes, each zero-padded to two digits
    ''' except the year; day 5 of month 3 gives "05/03/" followed by the year.
    ''' </summary>
    Private Function funFecha() As String
        Dim strFecha As String = Format(Now, "dd")
        strFecha = strFecha & "/" & Format(Now, "MM")
        strFecha = strFecha & "/" & Format(Now, "yyyy")
        Return strFecha
    End Function

    ''' <summary>
    ''' Shared by both pickers. The repaint redraws the gradient with the new colour, and Color.Name
    ''' yields a known name such as SteelBlue or, for a custom colour, its ARGB hex string, which is
    ''' the form Configuraciones reads back.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, _
                             ByVal e As EventArgs) Handles BottomRightColor.ColorChanged, _
                                                    TopLeftColor.ColorChanged
        Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Fills the whole client area with a diagonal gradient from the top-left picker colour to the
    ''' bottom-right one, without calling the base painter.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground( _
                               ByVal e As PaintEventArgs)
        Dim LGBrush As Brush
        ' A zero-width or zero-height client area makes the LinearGradientBrush constructor throw;
        ' the empty Catch drops that, and the background is then left unpainted.
        Try
            LGBrush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                                   ClientRectangle, TopLeftColor.Color, _
                                   BottomRightColor.Color, _
                                   Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(LGBrush, ClientRectangle)
        Catch
        Finally
            If Not (LGBrush Is Nothing) Then
                LGBrush.Dispose()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Styles and hooks only the direct children of elControl, not controls nested inside a
    ''' GroupBox or panel, so those get neither the font nor the Escape handler. Controls are
    ''' matched by exact type name, so a subclass with another name is skipped.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim objFunciones As Funcion.Funcion = New Funcion.Funcion
        ' Each configured size is raised by 0.25 points; a TAMANO1 of 8 gives an 8.25 point font
        ' for text boxes, radio buttons, combos, checked lists and check boxes.
        Dim Tam1 As Single = CDbl(TAMANO1) + 0.25
        Dim Tam2 As Single = CDbl(TAMANO2) + 0.25
        Dim Tam3 As Single = CDbl(TAMANO3) + 0.25
        Dim Tam4 As Single = CDbl(TAMANO4) + 0.25

        Dim ctl As Control

        For Each ctl In elControl.Controls
            ' Every direct child gets the Escape handler, whatever its type, before any styling is
            ' applied.
            AddHandler ctl.KeyPress, AddressOf Salir

            If ctl.GetType().Name = "TextBox" Or ctl.GetType().Name = "RadioButton" Or ctl.GetType().Name = "TxtConta" Or ctl.GetType().Name = "ComboBox" Or ctl.GetType().Name = "CheckedListBox" Then
                ctl.Font = New Font("Microsoft Sans Serif", Tam1, FontStyle.Regular, GraphicsUnit.Point, 0)
                ' The colour global is split into red, green and blue by the Funcion helpers; each
                ' component is cast to Byte, so a value outside 0 to 255 throws.
                ctl.ForeColor = System.Drawing.Color.FromArgb(CType(objFunciones.ColorRed(CONCOLOR1), Byte), CType(objFunciones.ColorGreen(CONCOLOR1), Byte), CType(objFunciones.ColorBlue(CONCOLOR1), Byte))
            End If

            If ctl.GetType().Name = "Label" Or ctl.GetType().Name = "GroupBox" Then
                ctl.Font = New Font("Microsoft Sans Serif", Tam2, FontStyle.Regular, GraphicsUnit.Point, 0)
                ctl.ForeColor = System.Drawing.Color.FromArgb(CType(objFunciones.ColorRed(CONCOLOR2), Byte), CType(objFunciones.ColorGreen(CONCOLOR2), Byte), CType(objFunciones.ColorBlue(CONCOLOR2), Byte))
            End If

            If ctl.GetType().Name = "CheckBox" Then
                ctl.Font = New Font("Microsoft Sans Serif", Tam1, FontStyle.Regular, GraphicsUnit.Point, 0)
                ctl.ForeColor = System.Drawing.Color.FromArgb(CType(objFunciones.ColorRed(CONCOLOR4), Byte), CType(objFunciones.ColorGreen(CONCOLOR4), Byte), CType(objFunciones.ColorBlue(CONCOLOR4), Byte))
            End If


            If ctl.GetType().Name = "Button" Then
                ctl.Font = New Font("Microsoft Sans Serif", Tam3, FontStyle.Regular, GraphicsUnit.Point, 0)
                ctl.ForeColor = System.Drawing.Color.FromArgb(CType(objFunciones.ColorRed(CONCOLOR3), Byte), CType(objFunciones.ColorGreen(CONCOLOR3), Byte), CType(objFunciones.ColorBlue(CONCOLOR3), Byte))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closing here runs the Closing handler, so pressing Escape also saves the colours. Only keys
    ''' reaching a child hooked in AsignarEventos are seen.
    ''' </summary>
    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim ch As Short
        ch = Asc(e.KeyChar)
        Select Case ch
            Case 27 ' ESC
                Me.Close()
        End Select
    End Sub

    Public Sub Texto()
        cmdRango.Text = "Mostrar"
        Label1.Text = "Pais"
        Label2.Text = "Departamento"
        Label3.Text = "Ciudad"

    End Sub

    Private Sub RangoGeografia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Path processing: a trailing "bin" is removed together with the separator before it
        ' (length minus 4), so "X\bin" becomes "X", and then DsBalance.xsd is appended. Any
        ' exception, such as a path shorter than three characters, is ignored and the Finally
        ' still appends the file name.
        Direccion = sentSistema.AppPath(False)
        Try
            Dim Cadena As String = Direccion.Substring(Direccion.Length - 3, 3)

            If Cadena = "bin" Then
                Direccion = Direccion.Substring(0, Direccion.Length - 4)

            End If
        Catch ex As Exception

        Finally
            Direccion = Direccion & "\DsBalance.xsd"
        End Try

        ' Styling runs before Texto and Configuraciones, so the captions and the saved colours are
        ' applied to controls that already have their fonts.
        AsignarEventos(Me)
        Texto()
        Configuraciones()

        ComboBox1.Visible = True
        ComboBox2.Visible = True
        ' Department and city stay disabled until a country, then a department, has been committed
        ' by the user; cmdRango_Click uses these Enabled flags to decide which reports to open.
        ComboBox2.Enabled = False
        ComboBox3.Visible = True
        ComboBox3.Enabled = False
        CheckBox2.Visible = True
        CheckBox2.Checked = True
        CheckBox3.Visible = True
        ' With CheckBox3 checked by default, the city report asks for every city of the department
        ' unless the user clears it.
        CheckBox3.Checked = True
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        Cargar_Pais()
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so departments are
    ''' not loaded until the user commits a country. An empty country table makes SelectedIndex = 0
    ''' throw.
    ''' </summary>
    Sub Cargar_Pais()
        ComboBox1.DataBindings.Clear()
        ComboBox1.DataSource = sentPais.CargarPais(EmpCodigo).Tables("Table")
        ' The combos show the "Table" table of the returned set (a DataSet source with "Table."
        ' member paths gives no values under Mono).
        ComboBox1.DisplayMember = "DESPAIS"
        ComboBox1.ValueMember = "CODPAIS"
        ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Binding a non-empty table selects its first row, so a SelectedIndex below zero after binding
    ''' means the query returned no departments for the chosen country code.
    ''' </summary>
    Sub Cargar_Departamento()
        ComboBox2.DataBindings.Clear()
        ComboBox2.DataSource = sentDepartamento.CargarDepartamento(EmpCodigo, ComboBox1.SelectedValue).Tables("Table")
        ComboBox2.DisplayMember = "DESDEPARTAMENTO"
        ComboBox2.ValueMember = "CODDEPARTAMENTO"
        If ComboBox2.SelectedIndex < 0 Then
            Mensaje("No existen departamentos cargados para este pais")
            ComboBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Filtered by both the country and the department currently selected; an empty result is
    ''' reported and focus goes back to the department combo so another can be chosen.
    ''' </summary>
    Sub Cargar_Ciudad()
        ComboBox3.DataBindings.Clear()
        ComboBox3.DataSource = sentCiudad.CargarCiudad(EmpCodigo, ComboBox1.SelectedValue, ComboBox2.SelectedValue).Tables("Table")
        ComboBox3.DisplayMember = "DESCIUDAD"
        ComboBox3.ValueMember = "CODCIUDAD"
        If ComboBox3.SelectedIndex < 0 Then
            Mensaje("No existen ciudades cargadas para este departamento")
            ComboBox2.Focus()
        End If


    End Sub
    ''' <summary>
    ''' Reads the same ElriVo.xml that the Closing handler writes, next to the executing assembly; a
    ''' missing file or a missing configuration/Usuario section throws during Load.
    ''' </summary>
    Sub Configuraciones()
        'Se capturan los colores del último encabezado seleccionado en las configuraciones
        Dim Asm As System.Reflection.Assembly
        Asm = System.Reflection.Assembly.GetExecutingAssembly
        Dim Direccion As String = Asm.Location
        Dim DirTmp As String = Direccion
        DirTmp = System.IO.Path.GetDirectoryName(Direccion)
        Dim Archivo As New System.IO.FileInfo(DirTmp & "\ElriVo.xml")
        Dim Documento As New System.Xml.XmlDocument
        Documento.XmlResolver = Nothing
        Documento.Load(Archivo.FullName)
        Dim Nodo As System.Xml.XmlNode
        'Recorre el XmlFile y busca el valor key a configurar o consultar
        For Each Nodo In Documento.Item("configuration").Item("Usuario")
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoGeografiaColor1" Then
                    ' Color.FromName recognises known colour names; a custom colour is saved as its
                    ' ARGB hex name and is read back from that.
                    Me.TopLeftColor.Color = ColorDesdeNombre(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoGeografiaColor2" Then
                    Me.BottomRightColor.Color = ColorDesdeNombre(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
    'Muestra los Informes 
    Private Sub cmdRango_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRango.Click
        ' The checks are independent: once a department has been committed, both combos are
        ' enabled, so the department report and the city report both open, each in its own viewer.
        If ComboBox2.Enabled = True Then
            InformeDepartamento()
        End If
        If ComboBox3.Enabled = True Then
            InformeCiudad()
        End If

    End Sub
    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' A new country disables the city combo again, so the city report stays off until a department
    ''' of the new country is committed.
    ''' </summary>
    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        ComboBox2.Enabled = True
        ComboBox3.Enabled = False
        Cargar_Departamento()

    End Sub
    ''' <summary>
    ''' Enables cities and reloads them for the newly committed department; the country combo stays
    ''' as it was.
    ''' </summary>
    Private Sub ComboBox2_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectionChangeCommitted
        ComboBox3.Enabled = True
        Cargar_Ciudad()
    End Sub

    '-----INFORMES DE GEOGRAFIA-----

    ''' <summary>
    ''' The departments of the country chosen in ComboBox1, in the layout of Direccion.
    ''' </summary>
    Private Sub InformeDepartamento()
        Dim rpt As New Reportes.infRangoDepartamento
        Dim ver As New VerInformes
        ' The report receives the schema path built in Load, the company and branch globals, the
        ' selected country code and a fixed False.
        rpt.SetDataSource(sentInformes.InfDepartamento(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, ComboBox1.SelectedValue, False))
        ver.MyCrystalReportViewer1.DisplayGroupTree = False
        ver.MyCrystalReportViewer1.ReportSource = rpt
        ' Each call creates a new viewer shown modeless and maximized, so repeated clicks open
        ' several report windows.
        ver.WindowState = FormWindowState.Maximized
        ver.Show()
    End Sub

    ''' <summary>
    ''' The cities of the department chosen in ComboBox2: all of them with CheckBox3 ("Todos")
    ''' checked, else the one chosen in ComboBox3.
    ''' </summary>
    Private Sub InformeCiudad()
        Dim rpt As New Reportes.infRangoCiudad
        Dim ver As New VerInformes
        ' Unlike the department report, neither Direccion nor the branch values are passed; when
        ' the city list is empty, ComboBox3.SelectedValue is Nothing.
        rpt.SetDataSource(sentInformes.InfCiudad(EmpCodigo, EmpDescripcion, ComboBox2.SelectedValue, ComboBox3.SelectedValue, CheckBox3.Checked))
        ver.MyCrystalReportViewer1.DisplayGroupTree = False
        ver.MyCrystalReportViewer1.ReportSource = rpt
        ver.WindowState = FormWindowState.Maximized
        ver.Show()
    End Sub
End Class
