' Collects an optional client-number range and an optional date range, turns them into an SQL
' condition string and opens the tinting report in a separate maximized viewer. Load sets captions
' and the Esc handler, clears the fields and then applies the saved window state and gradient
' colours read from ElriVo.xml next to the executing assembly. Closing writes the window state and
' the colour names held in Color1 and Color2 back to the matching entries of that file. The Show
' button runs Validaciones, then ArmarCondicion, which fills the shared condicion field, then
' infRangoTinto, which passes that field to the report.
Imports System.IO
Imports System.Xml

''' <summary>
''' Filter screen for the tinting records report. A blank bound is left open, and the window state
''' and gradient colours are kept in ElriVo.xml beside the assembly.
''' </summary>
Public Class ReporteTintometrico
    Inherits System.Windows.Forms.Form
    Dim SentSucursal As New SentSucursal.Sucursal
    Dim SentCliente As New SentClientes.Clientes

    Dim dtZona As DataTable
    Dim DtZona2 As DataTable

    Dim newRow1 As DataRow

    Dim i As Integer
    Dim tipo As Integer
    Dim condicion, orden As String
    Dim Color1, Color2 As String

    ''' <summary>
    ''' Repaints with the new gradient and records both colour names so that _Closing can store them
    ''' in the XML file.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BottomRightColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints a diagonal gradient from TopLeftColor to BottomRightColor over the client area. The
    ''' Try keeps painting from failing when the brush cannot be built, for example when a minimized
    ''' window has an empty client rectangle.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            Using b As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
                e.Graphics.FillRectangle(b, Me.ClientRectangle)
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A full repaint is needed because the gradient is stretched over the whole client area, so
    ''' its colours shift at every pixel when the size changes.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Reads the add entries under configuration/Usuario and picks those whose key is the form name
    ''' or the form name plus "Color1" or "Color2". With a form named ReporteTintometrico, value "1"
    ''' under key ReporteTintometrico maximizes the window and any other value restores it. The
    ''' colour keys are read with Color.FromName. XmlDocument.Load throws if the file is missing,
    ''' and the loop throws if configuration/Usuario is absent.
    ''' </summary>
    Private Sub Configuraciones()
        Dim Assembly As System.Reflection.Assembly
        Assembly = Assembly.GetExecutingAssembly

        Dim pth As String
        pth = Assembly.Location
        Dim rta As String

        rta = pth
        ' Only the folder of the assembly is kept, because the settings file sits beside the
        ' assembly.
        rta = System.IO.Path.GetDirectoryName(pth)

        Dim path As New FileInfo(rta.ToString + "\ElriVo.xml")
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(path.FullName)

        Dim Activo As XmlNode

        For Each Activo In xmlDoc("configuration")("Usuario")
            If Activo.Name = "add" Then
                ' An entry without a key attribute makes GetNamedItem return Nothing, so every add
                ' entry must carry both a key and a value attribute.
                If Activo.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    If Activo.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    Else
                        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                    End If
                End If
                If Activo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color1" Then
                    TopLeftColor.Color = Color.FromName(Activo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If Activo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color2" Then
                    BottomRightColor.Color = Color.FromName(Activo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Mirrors Configuraciones: it only rewrites entries that already exist in the file, and adds
    ''' none. Maximized is stored as "1" and every other window state as "0".
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Assembly As System.Reflection.Assembly
        Assembly = Assembly.GetExecutingAssembly

        Dim pth As String
        pth = Assembly.Location
        Dim rta As String

        rta = pth
        rta = System.IO.Path.GetDirectoryName(pth)

        Dim path As New FileInfo(rta.ToString + "\ElriVo.xml")
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(path.FullName)

        Dim Activo As XmlNode


        For Each Activo In xmlDoc("configuration")("Usuario")
            If Activo.Name = "add" Then
                If Activo.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
                        Activo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        Activo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If Activo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color1" Then
                    Activo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If Activo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color2" Then
                    Activo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next

        ' The whole document is written back, so any other entries in the file are kept as they
        ' were loaded.
        xmlDoc.Save(path.FullName)
    End Sub
    ''' <summary>
    ''' Attached in Texto to the form's KeyPress event. Character 27 is Esc, so pressing Esc closes
    ''' the form, which also runs _Closing.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Clears both client boxes, the name labels and both dates. Blank fields mean an open bound in
    ''' ArmarCondicion.
    ''' </summary>
    Private Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        Label6.Text = ""
        Label10.Text = ""
        Fecha1.ResetText()
        Fecha2.ResetText()
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Sets the captions and tooltips at run time and wires the Esc handler.
    ''' </summary>
    Private Sub Texto()

        dtZona = New DataTable("ZONA")
        DtZona2 = New DataTable("ZONA")

        Label1.Text = "Desde Cliente"
        Label14.Text = "Hasta Cliente"
        Label5.Text = "Desde Fecha"
        Label23.Text = "Hasta Fecha"

        cmdMostrar.Text = "&Mostrar"
        cmdLimpiar.Text = "Li&mpiar"

        Tool1.SetToolTip(cmdMostrar, "Muestra el Informe en Formato de Impresion")
        Tool1.SetToolTip(cmdLimpiar, "Limpia la pantalla")

        AddHandler Me.KeyPress, AddressOf Salir
    End Sub

    ''' <summary>
    ''' Configuraciones runs last, so the saved window state and colours override the settings made
    ''' earlier in the load.
    ''' </summary>
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Texto()
        Limpiar()
        AsignarEventos(Me)
        Configuraciones()
    End Sub
    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Validaciones() = True Then
            ArmarCondicion()
            infRangoTinto()
        End If
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Characters that are not in StringCadena are cancelled. The '*' test below runs after
        ' this filter, so '*' opens the lookup only if StringCadena contains it.
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            ' Enter (13) moves on to the upper client bound.
            If KeyAscii = 13 Then
                TextBox2.Focus()
            End If
        End If
        ' '*' (42) opens the client lookup. A nonzero Campo_clave_tablas means a client was
        ' chosen. Its key goes into Tag, its client number into Text and "surname name" into
        ' Label6, and that label text is later passed to the report.
        If KeyAscii = 42 Then
            Buscar_Tabla("CLIENTES", "APELLIDO", "CODCLIENTE", "NUMCLIENTE", _
                "Buscar Clientes", "", "", "", _
                "NOMBRE", "Nombre", _
                "NUMCEDULA", "DNI", _
                "RUC", "RUC", _
                 "FECHAINGRESO", "Fecha de Ingreso", _
                "")
            If Not Campo_clave_tablas = 0 Then
                TextBox1.Tag = Campo_clave_tablas
                TextBox1.Text = Campo_numero_tablas
                Label6.Text = funcion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            End If
            KeyAscii = 0
        End If
        ' A zeroed key is marked handled so the character is not inserted into the box.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Works like TextBox1_KeyPress, but fills the upper bound and Label10, and Enter moves to
    ''' Fecha1.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                Fecha1.Focus()
            End If
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("CLIENTES", "APELLIDO", "CODCLIENTE", "NUMCLIENTE", _
                "Buscar Clientes", "", "", "", _
                "NOMBRE", "Nombre", _
                "NUMCEDULA", "DNI", _
                "RUC", "RUC", _
                 "FECHAINGRESO", "Fecha de Ingreso", _
                "")
            If Not Campo_clave_tablas = 0 Then
                TextBox2.Tag = Campo_clave_tablas
                TextBox2.Text = Campo_numero_tablas
                Label10.Text = funcion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter moves on to the next field, and '*' passes the date control's Mensaje text to
        ' Mensaje.
        If KeyAscii = 13 Then Fecha2.Focus()
        If KeyAscii = 42 Then Mensaje(Fecha1.Mensaje)
    End Sub
    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then cmdMostrar.Focus()
        If KeyAscii = 42 Then Mensaje(Fecha2.Mensaje)
    End Sub
    ''' <summary>
    ''' The Up and Down arrows cycle focus through TextBox1, TextBox2, Fecha1 and Fecha2 and wrap
    ''' around at both ends. Each of the four KeyDown handlers below covers one step of that loop.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha2.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox2.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha1.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha2.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Fecha2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha1.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox1.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Passes the text that descripcion_rango returns to Mensaje. It receives the box and its
    ''' label, so it can refresh the label that goes to the report as the "from" client caption.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Mensaje(funcion.descripcion_rango(TextBox1, Label6, "NUMCLIENTE", "CLIENTES", _
         "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Mensaje(funcion.descripcion_rango(TextBox2, Label10, "NUMCLIENTE", "CLIENTES", _
         "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)
    End Sub
    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        Mensaje(Fecha2.Mensaje)
    End Sub
    ''' <summary>
    ''' Rejects a range only when both ends of it are filled. Client numbers are compared as
    ''' strings, the same way the SQL range compares NUMCLIENTE, so "10" counts as less than "9".
    ''' Dates are compared as DateTime values. On failure it shows a message, focuses the upper
    ''' field and returns False.
    ''' </summary>
    Function Validaciones() As Boolean
        If TextBox1.Text.Length <> 0 And TextBox2.Text.Length <> 0 Then
            If TextBox2.Text < TextBox1.Text Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox2.Focus()
                Return False
            End If
        End If
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            If ((Fecha2.FechaDate) < (Fecha1.FechaDate)) Then
                Mensaje("La fecha debe ser mayor")
                Fecha2.Focus()
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds condicion from scratch on each run. Every fragment begins with "AND", so any
    ''' combination of the two ranges can be joined. For example, a lower bound of 100 and a blank
    ''' upper bound give "AND C.NUMCLIENTE &gt;= '100'". Single quotes are doubled, so A'B becomes
    ''' 'A''B'.
    ''' </summary>
    Private Sub ArmarCondicion()
        condicion = ""
        If TextBox1.Text.Length <> 0 And TextBox2.Text.Length <> 0 Then
            condicion = condicion + "AND C.NUMCLIENTE >= '" & Replace(TextBox1.Text, "'", "''") & "' AND C.NUMCLIENTE <= '" & Replace(TextBox2.Text, "'", "''") & "' "
        End If

        If TextBox1.Text.Length <> 0 And TextBox2.Text.Length = 0 Then
            condicion = condicion + "AND C.NUMCLIENTE >= '" & Replace(TextBox1.Text, "'", "''") & "'"
        End If
        If TextBox1.Text.Length = 0 And TextBox2.Text.Length <> 0 Then
            condicion = condicion + "AND C.NUMCLIENTE <= '" & Replace(TextBox2.Text, "'", "''") & "' "
        End If

        ' The lower date starts at 00:00:00 and the upper one ends at 23:59:59, so records from
        ' the whole last day are included. The date strings go in unchanged, so the server has to
        ' be able to read FechaCadena's format as a DATETIME.
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            condicion = condicion + "AND t.fechatintometrico  >= CAST('" & Fecha1.FechaCadena & " 00:00:00 ' AS DATETIME) AND CAST(t.fechatintometrico AS DATETIME) <= CAST('" & Fecha2.FechaCadena & " 23:59:59 ' AS DATETIME) "
        End If
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena = "" Then
            condicion = condicion + "AND t.fechatintometrico >= CAST('" & Fecha1.FechaCadena & " 00:00:00 ' AS DATETIME) "
        End If
        If Fecha1.FechaCadena = "" And Fecha2.FechaCadena <> "" Then
            condicion = condicion + "AND t.fechatintometrico <= CAST('" & Fecha2.FechaCadena & " 23:59:59 ' AS DATETIME) "
        End If
    End Sub
    ''' <summary>
    ''' Creates a new viewer and report on each click, so every run opens its own window. The client
    ''' name labels and the raw date strings go to the data method along with condicion, orden and
    ''' EmpCodigo, and the returned data becomes the report's data source.
    ''' </summary>
    Private Sub infRangoTinto()
        Ver = New VerInformes
        reporte = New Reportes.infRangoTintometrico
        reporte.SetDataSource(informe.infRangoTinto(Label6.Text, Label10.Text, Fecha1.FechaCadena, Fecha2.FechaCadena, condicion, orden, EmpCodigo))
        ' Hides the group tree panel so the report page uses the full width of the viewer.
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub
    Private Sub FlatRadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FlatRadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
