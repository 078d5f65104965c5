' Provides a form for choosing a range of sellers and a range of clients and then showing a
' Crystal Reports report of clients grouped by seller. On load it styles the controls, clears the
' inputs, sets the captions and restores the window state and gradient colours from ElriVo.xml. In
' each range box, Enter moves focus along a chain, the arrow keys cycle through the boxes, and '*'
' opens a lookup that fills the number, the Tag and a description label. Mostrar first checks the
' range order, then rebuilds condiciones, then passes it to the report's data source. Closing
' writes the window state and colour names back to the same XML file.
Imports System.IO
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports VB = Microsoft.VisualBasic

Public Class RangoClientesVendedor
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Supplies the report's data table in ExtractoCuentasClientes.
    ''' </summary>
    Private SentInformes As New SentInformes.Informes
    ''' <summary>
    ''' Shared helper that builds the report condition and checks the range boxes when they are
    ''' validated.
    ''' </summary>
    Private sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' Accumulated filter text. ArmarCondicion rebuilds it from empty before each report, so no
    ''' condition carries over from an earlier click.
    ''' </summary>
    Private condiciones As String = ""
    Private orden As String = ""
    Private estado, titulo, cheque As Long
    Private canDecimales As Integer
    ''' <summary>
    ''' Colour names captured in ColorChanged and written to the config file by the Closing handler.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Repaints at once so the gradient shows the new colour.
        Me.Refresh()
        ' Color.Name gives the known name for a named colour, such as "Red", and otherwise the
        ' ARGB value in hex. That text is what gets saved and later read back through
        ' ColorDesdeNombre.
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Replaces the normal background fill with a diagonal gradient across the whole client area,
    ''' from TopLeftColor at the top left to BottomRightColor at the bottom right.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim mybrush As Drawing.Brush
        Try
            ' LinearGradientBrush throws ArgumentException on a rectangle with zero width or
            ' height, as when the form is minimised. The empty Catch lets painting skip the fill
            ' in that case instead of failing.
            mybrush = New Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(mybrush, Me.ClientRectangle)
        Catch
        Finally
            ' The brush is Nothing if the constructor threw, so it is disposed only when it was
            ' created.
            If Not mybrush Is Nothing Then
                mybrush.Dispose()
            End If
        End Try
    End Sub

    Private Sub RangoClientesVendedor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Forces a full repaint so the gradient is stretched over the new size rather than only
        ' the newly exposed strip.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads ElriVo.xml from the folder of the executing assembly, under configuration/Usuario. A
    ''' missing file, section or key/value attribute throws here. A value of "1" maximises the form,
    ''' and any other value restores it to Normal.
    ''' </summary>
    Public Sub Configuraciones()
        Dim ensamblado As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
        Dim ArchConfig As String = ensamblado.Location
        ArchConfig = Path.GetDirectoryName(ArchConfig)
        Dim file As New System.IO.FileInfo(ArchConfig & "\ElriVo.xml")
        Dim xmldoc As New XmlDocument
        xmldoc.Load(file.FullName)
        Dim Elemento As XmlNode
        For Each Elemento In xmldoc.Item("configuration").Item("Usuario")
            If (Elemento.Name = "add") Then
                If Elemento.Attributes.GetNamedItem("key").Value = "RangoClientesVendedor" Then
                    If Elemento.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If Elemento.Attributes.GetNamedItem("key").Value = "RangoClientesVendedorColor1" Then
                    TopLeftColor.Color = ColorDesdeNombre(Elemento.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If Elemento.Attributes.GetNamedItem("key").Value = "RangoClientesVendedorColor2" Then
                    BottomRightColor.Color = ColorDesdeNombre(Elemento.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the current state back only into add elements whose key already exists in the Usuario
    ''' section; no new keys are created. The same file is read and overwritten, so a missing file
    ''' or section throws here just as in Configuraciones.
    ''' </summary>
    Private Sub RangoClientesVendedor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim ensamblado As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
        Dim ArchConfig As String = ensamblado.Location
        ArchConfig = Path.GetDirectoryName(ArchConfig)
        Dim file As New System.IO.FileInfo(ArchConfig & "\ElriVo.xml")
        Dim xmldoc As New XmlDocument
        xmldoc.Load(file.FullName)
        Dim Elemento As XmlNode
        For Each Elemento In xmldoc.Item("configuration").Item("Usuario")
            If (Elemento.Name = "add") Then
                If Elemento.Attributes.GetNamedItem("key").Value = "RangoClientesVendedor" Then
                    ' Any state other than Maximized, including Minimized, is stored as "0", which
                    ' Configuraciones restores as Normal.
                    If Me.WindowState = FormWindowState.Maximized Then
                        Elemento.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        Elemento.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If Elemento.Attributes.GetNamedItem("key").Value = "RangoClientesVendedorColor1" Then
                    Elemento.Attributes.GetNamedItem("value").Value = Color1
                End If
                If Elemento.Attributes.GetNamedItem("key").Value = "RangoClientesVendedorColor2" Then
                    Elemento.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' Overwrites ElriVo.xml in place with the edited document.
        xmldoc.Save(file.FullName)
    End Sub

    ''' <summary>
    ''' Walks only the direct children of elControl and does not recurse, so controls nested inside
    ''' a GroupBox or panel are not restyled and get no Escape handler. Controls are matched on the
    ''' exact runtime type name, so a subclass with another name is skipped.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim objFunciones As New Funcion.Funcion
        ' Each control group gets its configured base size plus a quarter point.
        Dim TamanoControles1 As Single = TAMANO1 + 0.25
        Dim TamanoControles2 As Single = TAMANO2 + 0.25
        Dim TamanoControles3 As Single = TAMANO3 + 0.25
        Dim TamanoControles4 As Single = TAMANO4 + 0.25
        Dim Control2 As Control
        For Each Control2 In elControl.Controls
            ' Every direct child gets the Escape handler, so Escape closes the form from any of
            ' them.
            AddHandler Control2.KeyPress, AddressOf Salir
            If Control2.GetType.Name = "TextBox" Or Control2.GetType.Name = "RadioButton" Or Control2.GetType.Name = "TxtConta" Or Control2.GetType.Name = "ComboBox" Or _
            Control2.GetType.Name = "TxtMoneda" Then
                Control2.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoControles1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ' Each colour channel goes through CByte, which throws OverflowException if a
                ' helper returns a value outside 0 to 255.
                Control2.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR1)), CByte(objFunciones.ColorGreen(CONCOLOR1)), CByte(objFunciones.ColorBlue(CONCOLOR1)))
            End If
            If Control2.GetType.Name = "Label" Or Control2.GetType.Name = "GroupBox" Then
                Control2.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoControles2, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Control2.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR2)), CByte(objFunciones.ColorGreen(CONCOLOR2)), CByte(objFunciones.ColorBlue(CONCOLOR2)))
            End If
            If Control2.GetType.Name = "CheckBox" Then
                Control2.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoControles1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Control2.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR4)), CByte(objFunciones.ColorGreen(CONCOLOR4)), CByte(objFunciones.ColorBlue(CONCOLOR4)))
            End If
            If Control2.GetType.Name = "Button" Then
                Control2.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoControles3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Control2.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR3)), CByte(objFunciones.ColorGreen(CONCOLOR3)), CByte(objFunciones.ColorBlue(CONCOLOR3)))
            End If
            ' TxtMoneda also matches the first block. This later block runs after it and overrides
            ' that block's font and colour with the button size and CONCOLOR3.
            If Control2.GetType.Name = "TxtMoneda" Then
                Control2.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoControles3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Control2.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR3)), CByte(objFunciones.ColorGreen(CONCOLOR3)), CByte(objFunciones.ColorBlue(CONCOLOR3)))
            End If
        Next
    End Sub

    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' 27 is Escape. Closing the form raises Closing, which saves the window settings.
        If Keyascii = 27 Then
            Me.Close()
        End If
    End Sub

    'Funcion para presentar diferentes alertas cuando el usuario ingresa información a la forma 
    'y esta no es válida
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        '----- Por si el mensaje viene vacio
        If mensaje_desplegar = "0" Then
            ' Callers such as the Validated handlers pass their helper's result straight through,
            ' so "0" is read as nothing to report and no popup is shown.
            Exit Sub
        End If
        '------------------------------------------------------------------------
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub

    ''' <summary>
    ''' Clears the four range boxes and their description labels. It also resets the shared
    ''' Campo_clave_tablas to 0 so that a result from an earlier lookup is not taken as a new
    ''' selection. Focus returns to the first client box.
    ''' </summary>
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox4.Text = ""
        TextBox6.Text = ""
        Label6.Text = ""
        Label7.Text = ""
        Label11.Text = ""
        Label10.Text = ""
        Campo_clave_tablas = 0
        TextBox1.Focus()
    End Sub

    Public Sub texto()
        Me.Label1.Text = "Desde Cliente"
        Me.Label2.Text = "Hasta Cliente"
        Me.Label12.Text = "Desde Vendedor"
        Me.Label4.Text = "Hasta Vendedor"
        Me.cmdMostrar.Text = "&Mostrar"
        Me.cmdLimpiar.Text = "&Limpiar"
        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub

    ''' <summary>
    ''' Order matters here. Styling runs first, then clearing and captions. Configuraciones runs
    ''' last so the saved window state and colours override the designer values.
    ''' </summary>
    Private Sub RangoExtractoCuentaClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        Configuraciones()
    End Sub

    ''' <summary>
    ''' Passes the table and field names to the lookup form through the shared variables CodigoBus,
    ''' NumCodigoBus, NombretablaBus and DescripcionBus, which are set before ShowDialog.
    ''' Campo_clave_tablas is reset first, so a cancelled dialog leaves it at 0 and the caller sees
    ''' no selection.
    ''' </summary>
    Public Sub BuscarCodigo(ByVal nombre_tabla As String, ByVal nombre_campo_descripcion As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String, Optional ByVal ordenbusqueda As Long = 0)
        Dim FormBuscarCodigo As New BuscarCodigo
        Campo_clave_tablas = 0
        CodigoBus = nombre_campo_codigo
        NumCodigoBus = nombre_campo_numcodigo
        NombretablaBus = nombre_tabla
        DescripcionBus = nombre_campo_descripcion
        FormBuscarCodigo.Text = nombre_tabla
        FormBuscarCodigo.ShowDialog()
        If FormBuscarCodigo.DialogResult = DialogResult.OK Then
            Dim fila As Parametros
            fila = FormBuscarCodigo.ResultadoBusqueda
            Campo_clave_tablas = fila.CodBuscar
        End If
        ' A form shown with ShowDialog is not disposed when it closes. It is released here, after
        ' ResultadoBusqueda has been read.
        FormBuscarCodigo.Dispose()
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Enter moves focus along the chain TextBox4, TextBox6, TextBox1, TextBox2 and then the
        ' Mostrar button.
        If KeyAscii = 13 Then
            TextBox6.Focus()
        End If
        ' 42 is '*'. It opens the seller lookup instead of being typed, because e.Handled is set
        ' afterwards.
        If KeyAscii = 42 Then
            Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            ' A key other than "0" means a row was picked. Tag keeps the numeric key, Text gets
            ' the visible number and the label gets the description.
            If Campo_clave_tablas <> "0" Then
                TextBox4.Tag = Val(Campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label11.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        ' Key code 0 is swallowed so it never reaches the text.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox1.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox6.Tag = Val(Campo_clave_tablas)
                TextBox6.Text = Campo_numero_tablas
                Label10.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox2.Focus()
        End If
        If KeyAscii = 42 Then
            ' Client lookups use Buscar_Tabla_Complejo. The description is the trimmed surname and
            ' first name joined by a space, and the RUC and NUMCEDULA columns are offered as extra
            ' fields.
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label6.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            ' The last range box sends Enter to the Mostrar button, so a second Enter runs the
            ' report.
            cmdMostrar.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The arrow keys move through a ring of boxes. Down goes TextBox1, TextBox2, TextBox4,
    ''' TextBox6 and back to TextBox1, and Up goes the other way. This order differs from the Enter
    ''' chain.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox1.Focus()
        End Select
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
            Case Keys.Down
                TextBox2.Focus()
        End Select
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub

    ''' <summary>
    ''' The report opens only when the ranges pass Validaciones. The condition is rebuilt right
    ''' before the data is requested, so the report always reflects the boxes as they are at the
    ''' click.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Me.Validaciones Then
            ArmarCondicion()
            ExtractoCuentasClientes()
        End If
    End Sub

    Private Sub ArmarCondicion()
        condiciones = ""
        ' Each call receives the condition built so far and returns it with that range added. The
        ' seller range goes in first, then the client range.
        Me.condiciones = sentFuncion.armar_condiciones_informe(condiciones, "V.NUMVENDEDOR", TextBox4, TextBox6, 10, 0)
        Me.condiciones = sentFuncion.armar_condiciones_informe(condiciones, "CL.NUMCLIENTE", TextBox1, TextBox2, 10, 0)
    End Sub

    ''' <summary>
    ''' Checks a range only when both ends are filled in; a single-ended range is not checked. The
    ''' comparison is on text, character by character, not on numeric value. For example, "10"
    ''' counts as lower than "9" because '1' sorts before '9'.
    ''' </summary>
    Public Function Validaciones() As Boolean
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            If TextBox1.Text > TextBox2.Text Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox2.Focus()
                Return False
            End If
        End If
        If TextBox4.Text.Trim.Length <> 0 And TextBox6.Text.Trim.Length <> 0 Then
            If TextBox4.Text > TextBox6.Text Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                ' A reversed seller range focuses its from box, whereas a reversed client range
                ' focuses its to box. Both show the same message.
                TextBox4.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        ' When focus leaves a range box, the helper fills the matching description label. Whatever
        ' text it returns goes to Mensaje, where "0" produces no popup.
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox4, Label11, "NUMVENDEDOR", "VENDEDOR", "DESVENDEDOR", EmpCodigo))
    End Sub

    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox6, Label10, "NUMVENDEDOR", "VENDEDOR", "DESVENDEDOR", EmpCodigo))
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox1, Label6, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    Private Sub TextBoX2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox2, Label7, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    '-----INFORME CLIENTES POR VENDEDOR-----

    ''' <summary>
    ''' Hands the report the clients of the seller and client ranges that condiciones selects and
    ''' shows it in a new viewer window.
    ''' </summary>
    Public Sub ExtractoCuentasClientes()
        Dim CrystalReportLibro As New Reportes.infExtractoCuentasClientes
        Dim verDialog As New VerInformes
        ' condiciones must already be built by ArmarCondicion. The company code and description
        ' are passed along with it to the data query.
        CrystalReportLibro.SetDataSource(SentInformes.InfClientesVendedor(EmpCodigo, EmpDescripcion, condiciones))
        verDialog.MyCrystalReportViewer1.DisplayGroupTree = False
        verDialog.MyCrystalReportViewer1.ReportSource = CrystalReportLibro
        verDialog.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' The viewer is opened with Show rather than ShowDialog, so this form stays usable and
        ' several reports can be open at once.
        verDialog.Show()
    End Sub
End Class
