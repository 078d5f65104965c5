' Maintains the days of the week on which each circuit is visited, for the company in EmpCodigo.
' The upper part browses circuits: dtCodigo holds the circuit codes, the BindingContext position
' picks one, and AsignarDataBinds copies its code, number and description into TextBox2 and Label4
' before detaching the bindings. The lower part edits one day at a time in TextBox3 and Label6,
' lists the saved days in dGCircuito, and writes through SentCircuitoVisitas before reloading the
' grid. _Load must run texto before VerificarDatos, because the tables texto creates are cleared
' and replaced there. The gradient colours and window state are read from ElriVo.xml at load and
' written back at closing.
Imports System.Reflection
Imports System.IO
Imports System.Xml
Public Class CircuitoVisitas
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every database read and write on this form goes through this object, keyed by TextBox2.Tag
    ''' for the circuit code and TextBox3.Tag for the day code.
    ''' </summary>
    Private SentCircuitoVisitas As New sentCircuitoVisitas.sentCircuitoVisitas()

    ''' <summary>
    ''' When True, the next VerificarDatos reloads the circuit list and rebinds. It starts True so
    ''' the first load fetches the list, and Eliminar and Cancelar set it again to force a refresh.
    ''' </summary>
    Dim CargarDatos As Boolean = True
    ''' <summary>
    ''' Colour names last chosen in the two pickers, written to ElriVo.xml by _Closing; they stay
    ''' Nothing until a picker raises ColorChanged.
    ''' </summary>
    Dim color1 As String
    Dim color2 As String
#Region "declaración de tablas a utilizar"
    ''' <summary>
    ''' dtCodigo is the navigation list for BindingContext, dtDescripcion holds the lookup of a
    ''' single circuit, and dt holds the days shown in the grid; all three are created in texto.
    ''' </summary>
    Dim dtCodigo As DataTable
    Dim dtDescripcion As DataTable
    Dim condicion_guardar As Boolean
    Dim dt As DataTable
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        'force repaint of form background
        Me.Refresh()
        ' Names are kept as strings because that is the form stored in the config file, which
        ' Configuraciones turns back into colours with Color.FromName.
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString

    End Sub
    ''' <summary>
    ''' Fills the client area with a diagonal gradient running from TopLeftColor at the top-left
    ''' corner to BottomRightColor at the bottom-right, in place of the default background.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)

        Dim gdnBrush As Brush

        Try

            'create a new LinearGradietBrush
            gdnBrush = New _
              Drawing2D.LinearGradientBrush(Me.ClientRectangle, _
                                            Me.TopLeftColor.Color, _
                                            Me.BottomRightColor.Color, _
                                            Drawing2D.LinearGradientMode.ForwardDiagonal)

            'fill the background of the form
            e.Graphics.FillRectangle(gdnBrush, Me.ClientRectangle)

        Catch ex As Exception
            'may fail in design mode depending on you use the VS designer version
        Finally

            ' gdnBrush stays Nothing when the brush constructor throws, for instance on an empty
            ' client area, so only a brush that was actually created is disposed; drawing errors
            ' are otherwise swallowed.
            If Not (gdnBrush Is Nothing) Then
                gdnBrush.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' DGStyle sizes the description column from the form width, so the style is rebuilt on every
    ''' resize with failures ignored; Refresh then redraws the gradient for the new client
    ''' rectangle.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            DGStyle()
        Catch ex As Exception
        End Try
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Reads ElriVo.xml from the assembly's folder, under configuration/Usuario. An add node keyed
    ''' by the form name restores the window state, where "1" means maximized and any other value
    ''' means normal. Keys ending in "Color1" and "Color2" restore the gradient colours. Every add
    ''' node must carry both key and value attributes.
    ''' </summary>
    Private Sub Configuraciones()
        ' The config file is looked up in the folder holding the executing assembly, not the
        ' working directory.
        Dim Asm As [Assembly] = [Assembly].GetExecutingAssembly()

        Dim Ruta As String = Asm.Location
        Dim Final As String = Ruta

        Final = Path.GetDirectoryName(Ruta)

        ' Arch. de Configuración
        Dim Archivo As New System.IO.FileInfo(Final & "\ElriVo.xml")

        Dim miDocXml As New XmlDocument
        ' Nothing here catches a missing or malformed file, so the exception propagates out of
        ' _Load.
        miDocXml.Load(Archivo.FullName)

        Dim Nodo As XmlNode
        ' Every node is tested against all three keys; a key that appears more than once is
        ' applied each time, so the last one wins.
        For Each Nodo In miDocXml.Item("configuration").Item("Usuario")

            If Nodo.Name = "add" Then
                ' Keys are built from the form's Name, e.g. a Name of CircuitoVisitas matches
                ' "CircuitoVisitas", "CircuitoVisitasColor1" and "CircuitoVisitasColor2".
                If Nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString() Then
                    If Nodo.Attributes.GetNamedItem("value").Value = "1" Then
                        WindowState = FormWindowState.Maximized
                    Else
                        WindowState = FormWindowState.Normal
                    End If
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString() + "Color1" Then

                    TopLeftColor.Color = Color.FromName(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If

                If Nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString() + "Color2" Then
                    BottomRightColor.Color = Color.FromName(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If

            End If
        Next

    End Sub
    ''' <summary>
    ''' Only updates keys already present in the file. No nodes are created, so a key missing from
    ''' ElriVo.xml is never saved.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Asm As [Assembly] = [Assembly].GetExecutingAssembly()

        Dim Ruta As String = Asm.Location
        Dim Final As String = Ruta

        Final = Path.GetDirectoryName(Ruta)

        ' Arch. de Configuración
        Dim Archivo As New System.IO.FileInfo(Final & "\ElriVo.xml")

        ' The file is read again at closing and only the matched value attributes are changed
        ' before the whole document is saved over the same path.
        Dim miDocXml As New XmlDocument
        miDocXml.Load(Archivo.FullName)

        Dim Nodo As XmlNode
        For Each Nodo In miDocXml.Item("configuration").Item("Usuario")

            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString() Then
                    ' Only Maximized is saved as "1"; Normal and Minimized both save "0", so a
                    ' form closed minimized reopens in the normal state.
                    If WindowState = FormWindowState.Maximized Then
                        Nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        Nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString() + "Color1" Then
                    Nodo.Attributes.GetNamedItem("value").Value = color1
                End If

                If Nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString() + "Color2" Then
                    Nodo.Attributes.GetNamedItem("value").Value = color2
                End If
            End If
        Next
        ' Writing back requires the assembly's folder to be writable; a failed save raises from
        ' this handler.
        miDocXml.Save(Archivo.FullName)
    End Sub
    ''' <summary>
    ''' Attached to the form's KeyPress in texto; Esc (code 27) closes the form, which runs _Closing
    ''' and saves the settings.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))

        If Keyascii = 27 Then

            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Toggles the record-level buttons together; Nuevo disables them while a new entry is typed,
    ''' and GrabarDia or Cancelar turn them back on.
    ''' </summary>
    Sub HabilitarBotones()
        cmdEliminar.Enabled = True
        cmdbuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
    End Sub
    Sub DeshabilitarBotones()
        cmdEliminar.Enabled = False
        cmdbuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
    End Sub

    ''' <summary>
    ''' The circuit list is fetched only while CargarDatos is set, so repeated navigation reuses the
    ''' same table and keeps its position. A new dtCodigo object gets a fresh binding position
    ''' starting at the first row. The Rows.Clear call needs dtCodigo to exist already, which texto
    ''' ensures.
    ''' </summary>
    Sub VerificarDatos()
        If CargarDatos = True Then
            dtCodigo.Rows.Clear()
            dtCodigo = SentCircuitoVisitas.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds()
            CargarDatos = False
        End If
    End Sub


    ''' <summary>
    ''' Clearing DataSource leaves the grid empty until CargarGrilla binds dt again.
    ''' </summary>
    Sub Limpiar()
        TextBox2.Text = ""
        TextBox3.Text = ""
        Label3.Text = "Circuito"
        Label4.Text = ""
        dGCircuito.DataSource = Nothing
        TextBox2.Focus()
    End Sub
    ''' <summary>
    ''' Creates the three working tables, sets captions, access-key letters (the "&amp;" prefix) and
    ''' tooltips, and attaches Salir; it must run before any call that clears rows of these tables.
    ''' </summary>
    Sub texto()
        dtCodigo = New DataTable("CODIGO")
        dtDescripcion = New DataTable("DESCRIPCION")
        dt = New DataTable("RESULTADO")

        Label3.Text = "Circuito"

        Label5.Text = "Día*"
        cmdEliminar.Text = "&Eliminar"
        cmdbuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

        Tool.SetToolTip(cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(cmdbuscar, "Busca registros")
        dGCircuito.CaptionText = "Días de Visita"
        AddHandler KeyPress, AddressOf Salir

    End Sub
    ''' <summary>
    ''' Order matters: texto creates the tables VerificarDatos clears, and Configuraciones sets
    ''' colours and window state before the first circuit is shown.
    ''' </summary>
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        Call texto()
        Configuraciones()
        HabilitarBotones()
        VerificarDatos()

    End Sub
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Nuevo()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Cancelar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Call Eliminar()
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Call Primero()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Call Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Call Siguiente()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Call Ultimo()
    End Sub

    Private Sub cmdbuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdbuscar.Click
        Call Buscar()
    End Sub
    ''' <summary>
    ''' Only clears the inputs and disables navigation, delete and search; nothing is written until
    ''' GrabarDia succeeds, which re-enables the buttons.
    ''' </summary>
    Sub Nuevo()
        Try
            DeshabilitarBotones()
            Call Limpiar()
            TextBox2.Focus()
        Catch ex As Exception
            Call Principal.Mensaje("Ha ocurrido un error grave!!")
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Removes every visit day of the shown circuit through EliminarTodo after a Yes in frmMensaje;
    ''' an empty circuit number returns without asking. On success the list is reloaded from the
    ''' database, which brings back the first circuit.
    ''' </summary>
    Sub Eliminar()

        If TextBox2.Text.Trim.Length = 0 Then
            Exit Sub
        End If

        Dim frm As New frmMensaje()
        frm.lblMensaje.Text = "Esta seguro de eliminar los registros?"
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            ' Val turns the Tag into a number, so a blank Tag gives 0.
            If SentCircuitoVisitas.EliminarTodo(Val(TextBox2.Tag), Label4.Text, UsuCodigo, EmpCodigo) = True Then
                Limpiar()
                CargarDatos = True
                VerificarDatos()
                Mensaje("Registros Eliminados")
                CargarGrilla()
            Else
                Mensaje("Registro no fue Eliminado")
            End If
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Abandons a new entry: makes the circuit box editable, restores the buttons and forces
    ''' VerificarDatos to reload the list, which shows the first circuit.
    ''' </summary>
    Sub Cancelar()
        TextBox2.ReadOnly = False
        HabilitarBotones()
        CargarDatos = True
        Limpiar()
        VerificarDatos()

    End Sub
    ''' <summary>
    ''' Each move first makes sure dtCodigo is loaded, then changes the shared BindingContext
    ''' position, which AsignarDataBinds reads to show that circuit and its days.
    ''' </summary>
    Sub Primero()
        VerificarDatos()

        Me.BindingContext(dtCodigo).Position = 0
        AsignarDataBinds()

    End Sub
    Sub Anterior()
        VerificarDatos()

        ' The CurrencyManager keeps Position within the rows, so stepping back from the first
        ' circuit stays there, and Siguiente likewise stops at the last.
        Me.BindingContext(dtCodigo).Position -= 1
        AsignarDataBinds()

    End Sub
    Sub Siguiente()
        VerificarDatos()

        Me.BindingContext(dtCodigo).Position += 1
        AsignarDataBinds()
    End Sub
    Sub Ultimo()
        VerificarDatos()

        ' Count - 1 is the last index, e.g. 5 circuits give position 4.
        Me.BindingContext(dtCodigo).Position = Me.BindingContext(dtCodigo).Count - 1
        AsignarDataBinds()
    End Sub
    ''' <summary>
    ''' Buscar_Tabla leaves the chosen key in Campo_clave_tablas; 0 is treated as no choice and
    ''' leaves the form unchanged. The key goes into TextBox2.Tag so later saves and deletes use it.
    ''' </summary>
    Private Sub Buscar()
        Call Buscar_Tabla("CIRCUITO", "DESCIRCUITO", "CODCIRCUITO", "NUMCIRCUITO", "Buscar Circuito", "", "", "", "NUMCIRCUITO", "CODIGO", "DESCIRCUITO", "DESCRIPCION", "", "", "", "", "")
        If Campo_clave_tablas <> 0 Then
            TextBox2.Tag = Campo_clave_tablas
            AsignarDataBindsBuscar(Campo_clave_tablas)
        End If
    End Sub
    ''' <summary>
    ''' After this the controls keep the values last pushed into them but no longer follow the
    ''' tables.
    ''' </summary>
    Private Sub LimpiarDatabinds()
        Me.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        Label4.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' The Tag binding to dtCodigo is added first so TextBox2.Tag holds the current row's code
    ''' before it is used to fetch that circuit's number and description. Once the grid is loaded
    ''' and the day fields cleared, all bindings are removed, so each position change needs another
    ''' call here.
    ''' </summary>
    Private Sub AsignarDataBinds()
        Call LimpiarDatabinds()
        TextBox2.DataBindings.Add(New Binding("Tag", dtCodigo, "CODCIRCUITO"))
        dtDescripcion.Rows.Clear()
        dtDescripcion = SentCircuitoVisitas.DsRecorrerDescripcion(Val(TextBox2.Tag), EmpCodigo)
        TextBox2.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMCIRCUITO"))
        Label4.DataBindings.Add(New Binding("Text", dtDescripcion, "DESCIRCUITO"))

        CargarGrilla()
        LimpiarDetPrecio()
        LimpiarDatabinds()
    End Sub
    ''' <summary>
    ''' Same steps as AsignarDataBinds for a code already known: the Tag comes from the description
    ''' lookup rather than the navigation list, and the list position is left unchanged.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal parametro_busqueda As Long)
        Call LimpiarDatabinds()
        dtDescripcion.Rows.Clear()
        dtDescripcion = SentCircuitoVisitas.DsRecorrerDescripcion(parametro_busqueda, EmpCodigo)
        TextBox2.DataBindings.Add(New Binding("Tag", dtDescripcion, "CODCIRCUITO"))
        TextBox2.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMCIRCUITO"))
        Label4.DataBindings.Add(New Binding("Text", dtDescripcion, "DESCIRCUITO"))
        CargarGrilla()
        LimpiarDetPrecio()
        LimpiarDatabinds()
    End Sub

    ''' <summary>
    ''' Characters absent from StringCadena become 0 and are swallowed at the end; Enter (13) and
    ''' '*' (42) reach their branches only if StringCadena contains them.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))


        If InStr(StringCadena, Chr(Keyascii)) = 0 Then

            Keyascii = 0

        End If

        ' Enter looks the typed day number up in CIRCUITODIAS; a description of "0" counts as not
        ' found, otherwise the day is saved at once through GrabarDia.
        If Keyascii = 13 Then

            If RTrim(TextBox3.Text) <> "" Then

                TextBox3.Tag = Principal.funcion.Descripcion_Tabla("CODDIAS", "CIRCUITODIAS", "NUMDIAS", TextBox3.Text, EmpCodigo)
                Label6.Text = Principal.funcion.Descripcion_Tabla("DESDIAS", "CIRCUITODIAS", "NUMDIAS", TextBox3.Text, EmpCodigo)

            End If

            If Label6.Text <> "0" Then
                GrabarDia()
            Else

                If Label6.Text = "0" Then

                    Label6.Text = ""
                    Mensaje("Codigo no existe")

                End If

            End If

        End If

        ' '*' opens the day lookup; a chosen row fills TextBox3, its Tag and Label6, and the '*'
        ' itself is not typed.
        If Keyascii = 42 Then

            Call Buscar_Tabla("CIRCUITODIAS", "DESDIAS", "CODDIAS", "NUMDIAS", "Días de la Semana", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox3.Tag = Campo_clave_tablas
                TextBox3.Text = Campo_numero_tablas
                Label6.Text = Campo_descripcion_tablas
            End If
            e.Handled = True

        End If
        If Keyascii = 0 Then

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up and Down jump from the day box to the circuit box; TextBox2_KeyDown does the reverse.
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The result of validacion_codigo_tabla_dependiente for the day code is passed straight to
    ''' Mensaje, with cmdEliminar, TextBox3 and Label6 handed over too.
    ''' </summary>
    Private Sub TextBox3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Validated

        Mensaje(Principal.funcion.validacion_codigo_tabla_dependiente(cmdEliminar, TextBox3, Label6, "CODDIAS", "CIRCUITODIAS", "DESDIAS", "NUMDIAS", EmpCodigo))

    End Sub

    ''' <summary>
    ''' dt is always refetched for TextBox2.Tag, but the grid is rebound only when visible and a
    ''' circuit number is shown. DGStyle runs first because DataGrid applies a TableStyle only when
    ''' its MappingName matches the bound table's name. The last row becomes current, e.g. 3 days
    ''' give cell (2, 0); with no days the styles and source are cleared.
    ''' </summary>
    Private Sub CargarGrilla()
        dt = SentCircuitoVisitas.CargarVisitas(Val(TextBox2.Tag), EmpCodigo)
        If dGCircuito.Visible = True And TextBox2.Text <> "" Then
            If dt.Rows.Count() <> 0 Then
                DGStyle()
                dGCircuito.DataSource = dt
                Dim fila As Integer = dt.Rows.Count - 1
                Dim celdactual As New System.Windows.Forms.DataGridCell(fila, 0)
                dGCircuito.CurrentCell = celdactual

            Else
                dGCircuito.TableStyles.Clear()
                dGCircuito.DataSource = Nothing
            End If
        End If
        TextBox2.Focus()
    End Sub
    ''' <summary>
    ''' Makes the grid visible if hidden; it never hides it.
    ''' </summary>
    Sub Grilla()
        If dGCircuito.Visible = True Then
        Else
            dGCircuito.Visible = True
        End If


    End Sub
    ''' <summary>
    ''' Built anew each call and replaces any previous style. The description column takes the form
    ''' width minus 173, e.g. an 800-pixel form gives 627, which is why _Resize calls this.
    ''' </summary>
    Private Sub DGStyle()
        Dim ts As New DataGridTableStyle

        ts.MappingName = "RESULTADO"
        ts.AlternatingBackColor = Color.LightGray
        ts.AllowSorting = False

        Dim cs As DataGridTextBoxColumn

        cs = New DataGridTextBoxColumn
        cs.MappingName = "NUMDIAS"
        cs.HeaderText = "Código"
        cs.Width = 80
        ts.GridColumnStyles.Add(cs)

        cs = New DataGridTextBoxColumn
        cs.MappingName = "DESDIAS"
        cs.HeaderText = "Descripción"
        cs.Width = Me.Width - 173
        ts.GridColumnStyles.Add(cs)

        ts.SelectionBackColor = Color.PaleGreen

        dGCircuito.TableStyles.Clear()

        dGCircuito.TableStyles.Add(ts)

        dGCircuito.ReadOnly = True
        dGCircuito.CaptionText = "Días"
    End Sub
    ''' <summary>
    ''' Copies the clicked row's first column, the day number under DGStyle, into TextBox3, then
    ''' resolves its code and description so EliminarDia can act on that row. Any exception is
    ''' swallowed, leaving whichever fields were already set.
    ''' </summary>
    Private Sub dGPrecio_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dGCircuito.MouseUp
        Try
            Dim DG As DataGrid = CType(sender, DataGrid)
            Dim hti As DataGrid.HitTestInfo = DG.HitTest(e.X, e.Y)

            TextBox3.Text = dGCircuito(hti.Row, 0)

            TextBox3.Tag = Principal.funcion.Validar_Tabla("CODDIAS", "CIRCUITODIAS", "NUMDIAS", TextBox3.Text, EmpCodigo)
            Label6.Text = Principal.funcion.Descripcion_Tabla("DESDIAS", "CIRCUITODIAS", "NUMDIAS", TextBox3.Text, EmpCodigo)


            Me.dGCircuito.Select(hti.Row)

            cmdSiguiente.Enabled = True
            TextBox3.Focus()
        Catch Ex As Exception
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' A circuit and day pair that already exists is rejected with a message instead of being
    ''' inserted twice. On success the grid reloads, the day fields clear for the next entry and the
    ''' buttons disabled by Nuevo return.
    ''' </summary>
    Sub GrabarDia()
        If TextBox3.Text.Trim() = "" Then
            Mensaje("Ingrese un Día")
            TextBox3.Focus()
            Exit Sub
        Else
            If SentCircuitoVisitas.ExisteDetalleVisitas(Val(TextBox2.Tag), Val(TextBox3.Tag), EmpCodigo) = True Then

                Mensaje("Día ya existe")

            Else
                If SentCircuitoVisitas.Insertar(Val(TextBox2.Tag), Label4.Text, Val(TextBox3.Tag), Label6.Text, UsuCodigo, EmpCodigo) = True Then
                    Mensaje("Registro guardado correctamente")
                    CargarGrilla()
                    NuevoDia()
                    HabilitarBotones()
                Else
                    Mensaje("El registro no se ha guardado")

                End If
            End If
        End If
    End Sub
    Sub LimpiarDetPrecio()
        TextBox3.Text = ""
        Label6.Text = ""

    End Sub
    ''' <summary>
    ''' Does nothing while no circuit number is shown; otherwise clears the day fields and moves to
    ''' the day box.
    ''' </summary>
    Sub NuevoDia()
        If TextBox2.Text = "" Then Exit Sub
        LimpiarDetPrecio()
        TextBox3.Focus()
    End Sub
    ''' <summary>
    ''' The confirmation comes first and the missing-day and missing-circuit checks only after a
    ''' Yes; frmMensaje is disposed on each exit path. Deletion passes both Tags as codes along with
    ''' the two labels.
    ''' </summary>
    Sub EliminarDia()
        Dim frm As New frmMensaje()
        frm.lblMensaje.Text = "Desea eliminar el día " & Label6.Text & " ?"
        frm.ShowDialog()

        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            If TextBox3.Text = "" Then
                Mensaje("No ha elegido un Día a eliminar")
                frm.Dispose()
                Exit Sub
            End If

            If TextBox2.Text = "" Then
                Mensaje("No ha seleccionado un circuito")
                frm.Dispose()
                Exit Sub
            End If

            If SentCircuitoVisitas.Eliminar(Val(TextBox2.Tag), Label4.Text, Val(TextBox3.Tag), Label6.Text, UsuCodigo, EmpCodigo) = True Then
                Mensaje("Registro eliminado")
                CargarGrilla()
                NuevoDia()
            Else
                Mensaje("El registro no se ha eliminado")
            End If
        End If
        frm.Dispose()

    End Sub

    Private Sub cmdGrilla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrilla.Click
        Grilla()
    End Sub

    Private Sub cmdNuevoPre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevoPre.Click
        NuevoDia()
    End Sub

    Private Sub cmdGrabarPre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabarPre.Click
        GrabarDia()
    End Sub

    Private Sub cmdEliminarPre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminarPre.Click
        EliminarDia()
    End Sub

    ''' <summary>
    ''' Click, scroll and focus on the grid all send focus back to TextBox3, keeping keyboard input
    ''' in the day box; row picking happens in MouseUp.
    ''' </summary>
    Private Sub dGCircuito_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dGCircuito.Click
        TextBox3.Focus()
    End Sub

    Private Sub dGCircuito_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles dGCircuito.Scroll
        TextBox3.Focus()
    End Sub

    Private Sub dGCircuito_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dGCircuito.GotFocus
        TextBox3.Focus()
    End Sub
    ''' <summary>
    ''' Same filtering as TextBox3_KeyPress. Enter moves on to the day box through NuevoDia, and '*'
    ''' opens the circuit lookup, fills the circuit fields and reloads them and the grid by the
    ''' chosen code.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))


        If InStr(StringCadena, Chr(Keyascii)) = 0 Then

            Keyascii = 0

        End If

        If Keyascii = 13 Then

            Call NuevoDia()

        End If
        If Keyascii = 42 Then
            Call Buscar_Tabla("CIRCUITO", "DESCIRCUITO", "CODCIRCUITO", "NUMCIRCUITO", "Buscar Circuito", "", "", "", "DESCIRCUITO", "Descripcion", "CODCIRCUITO", "CODIGO", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox2.Tag = Campo_clave_tablas
                TextBox2.Text = Campo_numero_tablas
                Label4.Text = Campo_descripcion_tablas
                AsignarDataBindsBuscar(Val(TextBox2.Tag))
            End If
            e.Handled = True

        End If
        If Keyascii = 0 Then


            e.Handled = True
        End If
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' After the validation result is shown, the circuit and its days are reloaded by whatever code
    ''' TextBox2.Tag holds at that point, and focus moves to the day box.
    ''' </summary>
    Private Sub TextBox2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Validated


        Mensaje(Principal.funcion.validacion_codigo_tabla_dependiente(cmdEliminar, TextBox2, Label4, "CODCIRCUITO", "CIRCUITO", "DESCIRCUITO", "NUMCIRCUITO", EmpCodigo))
        AsignarDataBindsBuscar(Val(TextBox2.Tag))
        TextBox3.Focus()
    End Sub

End Class
