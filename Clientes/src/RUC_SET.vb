Imports SentClientes.Clientes
Imports Clientes.Funcion.Funciones
Imports Clientes.Principal

Partial Public Class RUC_SET

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#Region " Propiedades y Declaraciones "

    ''' <summary>
    ''' Instance of SentClientes.Clientes created when the form is constructed.
    ''' </summary>
    Private sentCliente As New SentClientes.Clientes
    Private CargarDatos As Boolean = True

    ''' <summary>
    ''' Color names written by ColorChanged and saved to the configuration file by _Closing under
    ''' the keys "&lt;form name&gt;Color1" and "&lt;form name&gt;Color2".
    ''' </summary>
    Dim Color1, Color2 As String
    Private codCobrador As Long
    Private codVendedor As Long
    Private codTipoCliente As Long
    Private codZona As Long
    Public codSucursal As Long
    ''' <summary>
    ''' Passed to every Mensaje call on this form as the target for its message popups.
    ''' </summary>
    Public win As WinPopup.WinPopup

    ''' <summary>
    ''' Lookup object that BuscarCoinsidencias uses to read NUMRUC, CODIGO and DENOMINACION from
    ''' LISTARUC.
    ''' </summary>
    Public SentRUC As New SentRUC.RUCPY

#End Region

#Region "Color de Fondo"

    ' Redraws the client area and stores the selected colors
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Refresh forces OnPaintBackground to run again, so the gradient shows the newly picked
        ' colors at once.
        Me.Refresh()

        ' Color.Name gives the known color name for named colors and an ARGB hex string otherwise;
        ' that string is what _Closing writes back to the file.
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString

    End Sub

    ' Paints the background of the form
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Creates a LinearGradientBrush
        Dim bkBrush As System.Drawing.Brush

        ' LinearGradientBrush throws when the client rectangle has zero width or height, for
        ' example while minimized; the empty Catch skips painting in that case instead of failing
        ' the paint.
        Try
            ' ForwardDiagonal runs the blend from TopLeftColor in the upper-left corner to
            ' BottomRightColor in the lower-right corner of the client area.
            bkBrush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                Me.ClientRectangle, _
                TopLeftColor.Color, _
                BottomRightColor.Color, _
                System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            ' Paints the background
            e.Graphics.FillRectangle(bkBrush, Me.ClientRectangle)
        Catch
        Finally
            ' Make sure we dispose the Brush!
            If Not bkBrush Is Nothing Then
                ' The brush wraps a GDI+ resource, so it is disposed on every paint whether or not
                ' filling succeeded.
                bkBrush.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The gradient is computed from the current ClientRectangle, so the form is repainted on every
    ''' resize to stretch it to the new size.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

#End Region

#Region "Archivo de Configuraciones"

    ''' <summary>
    ''' Reads the XML file next to the running assembly and walks the children of
    ''' configuration/Usuario, matching add elements whose key is the form name plus "Color1" or
    ''' "Color2". For a form named RUC_SET, these keys are "RUC_SETColor1" and "RUC_SETColor2". A
    ''' missing configuration or Usuario element, or an add without key or value, raises an
    ''' exception here, and this method is called from _Load.
    ''' </summary>
    Private Sub Configuraciones()
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim fiConfig As IO.FileInfo = New IO.FileInfo(IO.Path.GetDirectoryName(assembly.Location) & "\ElriVo.xml")
        Dim configXml As Xml.XmlDocument = New Xml.XmlDocument
        Dim config As Xml.XmlNode

        configXml.Load(fiConfig.FullName)

        For Each config In configXml.Item("configuration").Item("Usuario")
            If config.Name = "add" Then
                If config.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    TopLeftColor.Color = ColorDesdeNombre(config.Attributes.GetNamedItem("value").Value.ToString)
                End If

                If config.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    BottomRightColor.Color = ColorDesdeNombre(config.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the same file, overwrites the value attribute of add entries whose keys already exist,
    ''' and saves the whole document. No entry is created when a key is absent, so only colors that
    ''' already have a key are persisted.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim fiConfig As IO.FileInfo = New IO.FileInfo(IO.Path.GetDirectoryName(assembly.Location) & "\ElriVo.xml")
        Dim configXml As Xml.XmlDocument = New Xml.XmlDocument
        Dim config As Xml.XmlNode

        configXml.Load(fiConfig.FullName)

        For Each config In configXml.Item("configuration").Item("Usuario")
            If config.Name = "add" Then
                If config.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    config.Attributes.GetNamedItem("value").Value = Color1
                End If

                If config.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    config.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next

        configXml.Save(fiConfig.FullName)
    End Sub

#End Region

    ''' <summary>
    ''' Character 27 is Escape; this handler is attached to the form's KeyPress in Texto rather than
    ''' through Handles.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

#Region "Limpiar"

    ''' <summary>
    ''' Clears the name, surname and RUC boxes and resets the RUC box Tag to 0; BuscarCoinsidencias
    ''' also calls it when no match is found, so the typed RUC is cleared too.
    ''' </summary>
    Private Sub Limpiar()
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox4.Tag = 0
    End Sub

#End Region

#Region "Rotulos"

    Private Sub Texto()

        Label2.Text = "Nombre"
        Label3.Text = "Apellido (Razón Social)"
        Label4.Text = "RUC"
        ' Style 103 in SQL Server's CONVERT formats fechabase as dd/mm/yyyy; the maximum over
        ' LISTARUC is shown as the data date.
        Label1.Text = "Datos Actualizados. Fecha: " + funcion.Descripcion_Tabla_Especial("MAX(convert(varchar(10), fechabase, 103))", "LISTARUC", "CODIGO", 0)

        cmdGrabar.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        cmdGrabar.ForeColor = Color.SteelBlue
        ' The ampersand makes A the access key, so Alt+A clicks the button.
        cmdGrabar.Text = "&A C E P T A R"
        ToolTip1.SetToolTip(cmdGrabar, "Importa los datos introducidos")

        ' Texto runs once from _Load, so the Escape handler is attached only once.
        AddHandler KeyPress, AddressOf Salir

    End Sub

#End Region

#Region "Cargar Datos Generales"

    ''' <summary>
    ''' Order matters: events are wired and labels set before Configuraciones applies the saved
    ''' colors, and Nuevo ends by clearing the fields and placing focus on the RUC box.
    ''' </summary>
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AsignarEventos(Me)
        Texto()
        Limpiar()
        Configuraciones()
        Nuevo()

    End Sub

#End Region

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

#Region "Cancelar"

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cancelar()
    End Sub

#End Region

#Region "Procedimientos"

    Private Sub Nuevo()
        Limpiar()
        TextBox4.Focus()
    End Sub

    ''' <summary>
    ''' Accepts only after a successful lookup. BuscarCoinsidencias clears every field when nothing
    ''' matches, so both name boxes are empty and the form stays open. If the denomination had no
    ''' comma, TextBox2 holds a single space, which trims to empty, but TextBox3 is filled, so the
    ''' form closes with OK.
    ''' </summary>
    Private Sub Grabar()
        If TextBox4.Text.Trim = "" Then
            Mensaje("Ingrese un DNI o un RUC", win)
            TextBox4.Focus()
        Else
            Call BuscarCoinsidencias(TextBox4.Text.Trim)
            If TextBox2.Text.Trim = "" And TextBox3.Text.Trim = "" Then
                TextBox4.Focus()
                Exit Sub
            End If
            ' The caller reads the result through DialogResult and the filled text boxes.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes with DialogResult Cancel so the caller can tell that no person was chosen.
    ''' </summary>
    Private Sub Cancelar()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Characters not found in StringCadena are swallowed. Enter moves to the surname box. An
    ''' asterisk opens the LISTARUC search dialog, whose selection comes back through
    ''' Campo_clave_tablas and Campo_numero_tablas, with "0" meaning nothing was picked. KeyAscii is
    ''' then set to 0 so the asterisk is not typed.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox3.Focus()
            End If
            If KeyAscii = 42 Then
                Call Buscar_Tabla("LISTARUC", "DENOMINACION", "NUMRUC", "LTRIM(RTRIM(NUMRUC)) + '-'+ LTRIM(RTRIM(CODIGO))", "Buscar denominación de Personas", "", "", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> "0" Then
                    TextBox4.Text = Campo_numero_tablas
                    ' A result of "0" means the RUC is not yet in TABLACONSUTARUC for company
                    ' EmpCodigo, so the names are filled from LISTARUC; otherwise the existing
                    ' person's name is shown and the fields are cleared.
                    If funcion.Descripcion_Tabla("RUC", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) = "0" Then
                        BuscarCoinsidencias(TextBox4.Text.Trim)
                    Else
                        MsgBox("La persona " + funcion.Descripcion_Tabla("rtrim(ltrim(apellido)) + ' ' + rtrim(ltrim(nombre))", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) + " ya fue ingresado al sistema ")
                        Limpiar()
                        Exit Sub
                    End If
                End If
                KeyAscii = 0
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filtering and asterisk search as the name box, but Enter moves focus to the accept
    ''' button.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                cmdGrabar.Focus()
            End If
            If KeyAscii = 42 Then
                Call Buscar_Tabla("LISTARUC", "DENOMINACION", "NUMRUC", "LTRIM(RTRIM(NUMRUC)) + '-'+ LTRIM(RTRIM(CODIGO))", "Buscar denominación de la persona", "", "", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> "0" Then
                    TextBox4.Text = Campo_numero_tablas
                    If funcion.Descripcion_Tabla("RUC", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) = "0" Then
                        BuscarCoinsidencias(TextBox4.Text.Trim)
                    Else
                        MsgBox("La persona " + funcion.Descripcion_Tabla("rtrim(ltrim(apellido)) + ' ' + rtrim(ltrim(nombre))", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) + " ya fue ingresado al sistema ")
                        Limpiar()
                        Exit Sub
                    End If
                End If
                KeyAscii = 0
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Enter first checks whether the RUC is already registered in TABLACONSUTARUC. If not, it
    ''' fills the names from LISTARUC and moves to the accept button. If it is, it reports the
    ''' existing person and returns before focus moves.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                If funcion.Descripcion_Tabla("RUC", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) = "0" Then
                    BuscarCoinsidencias(TextBox4.Text.Trim)
                Else
                    MsgBox("La persona " + funcion.Descripcion_Tabla("rtrim(ltrim(apellido)) + ' ' + rtrim(ltrim(nombre))", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) + " ya fue ingresado al sistema ")
                    Limpiar()
                    Exit Sub
                End If
                cmdGrabar.Focus()
            End If
            If KeyAscii = 42 Then
                Call Buscar_Tabla("LISTARUC", "DENOMINACION", "NUMRUC", "LTRIM(RTRIM(NUMRUC)) + '-'+ LTRIM(RTRIM(CODIGO))", "Buscar denominación de Personas", "", "", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> "0" Then
                    TextBox4.Text = Campo_numero_tablas
                    If funcion.Descripcion_Tabla("RUC", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) = "0" Then
                        BuscarCoinsidencias(TextBox4.Text.Trim)
                    Else
                        MsgBox("La persona " + funcion.Descripcion_Tabla("rtrim(ltrim(apellido)) + ' ' + rtrim(ltrim(nombre))", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) + " ya fue ingresado al sistema ")
                        Limpiar()
                    End If
                End If
                KeyAscii = 0
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Up and Down arrows move focus around the ring RUC, Nombre, Apellido; Handled stops the text
    ''' box from also processing the arrow.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Up
                TextBox4.Focus()
                e.Handled = True
            Case Windows.Forms.Keys.Down
                TextBox3.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Up
                TextBox2.Focus()
                e.Handled = True
            Case Windows.Forms.Keys.Down
                TextBox4.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Up
                TextBox3.Focus()
                e.Handled = True
            Case Windows.Forms.Keys.Down
                TextBox2.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Each Existe_RUC call matches ruc against NUMRUC + '-' + CODIGO, so the value must include
    ''' the hyphen and check code, for example "1234567-8". A denomination of "0" is treated as no
    ''' match.
    ''' </summary>
    Private Sub BuscarCoinsidencias(ByVal ruc As String)

        Dim cargado As String
        Dim codigo As String
        Dim denominacion As String
        Dim coin As String
        Dim fin As String
        Dim posicion As Integer

        cargado = Me.SentRUC.Existe_RUC("NUMRUC", "LISTARUC", "NUMRUC + '-' + CODIGO", ruc)
        codigo = Me.SentRUC.Existe_RUC("CODIGO", "LISTARUC", "NUMRUC + '-' + CODIGO", ruc)

        denominacion = Me.SentRUC.Existe_RUC("DENOMINACION", "LISTARUC", "NUMRUC + '-' + CODIGO", ruc)

        ' Character substitutions produce Ñ in the stored denomination before it is split and
        ' displayed.
        denominacion = denominacion.Replace("\", "Ñ")
        denominacion = denominacion.Replace("+æ", "Ñ")

        If denominacion.Trim <> "0" Then
            ' The text before the first comma goes to the surname box and the rest to the name
            ' box: "GOMEZ, ANA MARIA" gives TextBox3 "GOMEZ" and TextBox2 "ANA MARIA".
            posicion = InStr(1, denominacion, ",")
            If posicion > 0 Then
                coin = Mid$(denominacion, 1, posicion - 1)
                fin = Mid$(denominacion, posicion + 1)
                TextBox2.Text = fin.Trim
                TextBox3.Text = coin.Trim
            Else
                ' Without a comma, the whole denomination is taken as surname or business name and
                ' the name box gets a single space.
                TextBox2.Text = " "
                TextBox3.Text = denominacion.Trim
            End If

        Else
            Limpiar()
            Mensaje("No se encontraron coincidencias", win)
        End If


    End Sub

    ''' <summary>
    ''' Runs when focus leaves the RUC box, so a value confirmed with Enter is checked and looked up
    ''' again here; an empty box is skipped.
    ''' </summary>
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If TextBox4.Text.Trim = "" Then Exit Sub
        If funcion.Descripcion_Tabla("RUC", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) = "0" Then
            Call BuscarCoinsidencias(TextBox4.Text.Trim)
        Else
            MsgBox("La persona " + funcion.Descripcion_Tabla("rtrim(ltrim(apellido)) + ' ' + rtrim(ltrim(nombre))", TABLACONSUTARUC, "RUC", TextBox4.Text.Trim, EmpCodigo) + " ya fue ingresado al sistema ")
            Limpiar()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub
End Class
