' Maintains goal records that tie a year and a centre (a row of COMISIONADMINISTRATIVA) to
' per-month green, yellow and red amounts, and shows the month lines of the current record in
' DataGrid1. Browsing loads a key list into ds through sentMetas.DsRecorrerCodigo and moves its
' binding position. AsignarDataBinds then uses the current keys to fill the header from
' DsRecorrerDescripcion and the lines from DescripcionDet into the in-memory table metasBI. In new
' or modify mode the user types a line into the input boxes, MakeDataSet appends it to metasBI or
' overwrites the row picked in the grid, and Grabar passes the whole table to Insertar or
' Modificar. The caption of cmdGrabar tells insert mode from modify mode, CargarDatos forces the
' key list to reload, and Linea with EstadoDetalle mark the line being edited; window state and
' gradient colours come from an XML settings file beside the assembly on load and are written back
' on closing.
Imports sentMetasBI.Metas
Imports Funcion.Funcion
Imports vb = Microsoft.VisualBasic
Imports vbWindowsUI
Imports System.Data.SqlClient

Public Class Metas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header and line lookups, inserts, modifications and deletions of goals go through this
    ''' object; the duplicate checks use sentFuncion instead.
    ''' </summary>
    Private sentMetas As New sentMetasBI.Metas
    ''' <summary>
    ''' Runs the duplicate checks against METAS (Validar_Tabla) and the scalar centre-key lookup in
    ''' TxtMoneda7_Validated.
    ''' </summary>
    Private sentFuncion As New Funcion.Funcion
    Private estado As Integer = 0
    ''' <summary>
    ''' When True, the next VerificarDatos replaces ds with a fresh key list and resets this to
    ''' False. Grabar, Cancelar and Eliminar set it so that navigation sees their changes.
    ''' </summary>
    Private CargarDatos As Boolean = True
    ''' <summary>
    ''' Key rows browsed by Primero, Anterior, Siguiente and Ultimo through BindingContext(ds,
    ''' "Table"); only CODANHO, CODCENTRO and MES of the current row are read.
    ''' </summary>
    Private ds As New DataSet()
    ''' <summary>
    ''' Header row for the current keys, fetched by DsRecorrerDescripcion. Its values are copied
    ''' into the controls and then unbound.
    ''' </summary>
    Private DsMover As New DataSet()
    ''' <summary>
    ''' Gradient colour names as last picked in ColorChanged; _Closing writes them into the settings
    ''' file.
    ''' </summary>
    Private color1 As String
    Private color2 As String
    ''' <summary>
    ''' Detail lines, one per month, shown in DataGrid1 and handed whole to Insertar, Modificar and
    ''' Eliminar. Lin holds each row's 1-based position.
    ''' </summary>
    Private metasBI As New DataTable("METAS")
    ''' <summary>
    ''' Holds the METAS table when CargarColumnas fills the grid. Nuevo swaps in an empty DataSet,
    ''' and CargarColumnas adds the table back when it finds it missing.
    ''' </summary>
    Private myDataSet = New DataSet("myDataSet")
    ''' <summary>
    ''' Lin value of the grid line loaded for editing. It is 1-based, so its row index is Linea - 1,
    ''' and -1 means no line is selected.
    ''' </summary>
    Private Linea As Decimal = -1
    Private FuckIt As Int32
    ''' <summary>
    ''' Set to 2 while a grid line is loaded by CargarLinea. MakeDataSet then overwrites row Linea -
    ''' 1 instead of appending, and resets this to 0.
    ''' </summary>
    Private EstadoDetalle As Integer
    ''' <summary>
    ''' Description of the last account accepted by TxtConta1_Validated, or empty when the account
    ''' is "0".
    ''' </summary>
    Dim DesPlanCuentas As String = ""
    Private sentencia_where As String
    ''' <summary>
    ''' Column indexes picked by clicks on the grid's column headers in DataGrid1_MouseDown, kept in
    ''' the order they were added and exposed through ColSelections.
    ''' </summary>
    Dim _colSelections As ArrayList
    Public mes As Integer
    ''' <summary>
    ''' Decimal places applied to the three amount boxes by DecimalMoneda.
    ''' </summary>
    Dim canDecimales As Integer

    ''' <summary>
    ''' The selection list is created right after the designer controls, so the mouse handlers can
    ''' use ColSelections without a null check.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _colSelections = New ArrayList
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)

        ' Both "0" and the empty string mean no message, so the result of a validation routine can
        ' be passed straight in, as TextBox3_Validated does. The popup hides itself after showing.
        If mensaje_desplegar <> "0" And mensaje_desplegar <> "" Then
            WinPopup1.BringToFront()
            WinPopup1.WinPopupTitulo = "OndaNet"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If

    End Sub
    'ESTO ES PARA CAMBIAR EL COLOR DEL FONDO MOVIENDo UNOS SELECTORES

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Refresh repaints through OnPaintBackground with the new colours. The names are stored
        ' because the settings file keeps colours by name and Color.FromName reads them back.
        Me.Refresh()
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString
        Exit Sub
    End Sub
    ''' <summary>
    ''' Fills the client area with a diagonal gradient from TopLeftColor to BottomRightColor in
    ''' place of the default solid background. Paint errors are swallowed, so a failing brush does
    ''' not stop the form from drawing.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim B As Brush
        Try
            B = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(B, Me.ClientRectangle)
        Catch
        Finally
            ' B stays Nothing if the brush constructor threw, for instance on an empty client
            ' rectangle, so the check avoids a second exception inside Finally.
            If Not B Is Nothing Then B.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The grid style is rebuilt on every resize because the centre column's width is Me.Width -
    ''' 330. Refresh then redraws the gradient across the new client area.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            MakeDataStyle()
        Catch ex As Exception

        End Try

        Me.Refresh()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads the add entries under configuration/Usuario in the XML settings file beside the
    ''' assembly. For a form whose Name is Metas, the key Metas with value "1" maximizes the window
    ''' and any other value restores it. The keys MetasColor1 and MetasColor2 give the gradient's
    ''' two colour names.
    ''' </summary>
    Private Sub Configuraciones()
        Dim asm As System.Reflection.Assembly
        asm = System.Reflection.Assembly.GetExecutingAssembly
        Dim ubicacion As String
        Dim carpeta As String


        ubicacion = asm.Location
        carpeta = ubicacion
        carpeta = System.IO.Path.GetDirectoryName(ubicacion)

        Dim archivo As New System.IO.FileInfo(carpeta & "\OndaNet.xml")
        Dim xmlDoc As New System.Xml.XmlDocument
        Dim xmlNode As System.Xml.XmlNode

        ' Load and the element indexers throw if the file or the configuration/Usuario section is
        ' missing; nothing here catches that.
        xmlDoc.Load(archivo.FullName)
        For Each xmlNode In xmlDoc("configuration")("Usuario")
            If xmlNode.Name = "add" Then
                If xmlNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    If xmlNode.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    ' An unknown colour name yields a colour whose ARGB value is 0 rather than an
                    ' exception.
                    TopLeftColor.Color = Drawing.Color.FromName(xmlNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    BottomRightColor.Color = Drawing.Color.FromName(xmlNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
        Exit Sub
    End Sub
    ''' <summary>
    ''' Writes the current window state ("1" for maximized, "0" otherwise) and the colour names into
    ''' the matching add entries, then saves the file. Only keys already present are updated; none
    ''' are created.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim asm As System.Reflection.Assembly
        asm = System.Reflection.Assembly.GetExecutingAssembly
        Dim ubicacion As String
        Dim carpeta As String


        ubicacion = asm.Location
        carpeta = ubicacion

        carpeta = System.IO.Path.GetDirectoryName(ubicacion)

        Dim archivo As New System.IO.FileInfo(carpeta & "\OndaNet.xml")
        Dim xmlDoc As New System.Xml.XmlDocument
        Dim xmlNode As System.Xml.XmlNode

        xmlDoc.Load(archivo.FullName)
        For Each xmlNode In xmlDoc("configuration")("Usuario")
            If xmlNode.Name = "add" Then
                If xmlNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        xmlNode.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        xmlNode.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    xmlNode.Attributes.GetNamedItem("value").Value = color1
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    xmlNode.Attributes.GetNamedItem("value").Value = color2
                End If
            End If
        Next
        xmlDoc.Save(archivo.FullName)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Character 27 is Escape, so Escape closes the form. Texto attaches this handler to the form's
    ''' KeyPress.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Browse mode turns the record commands on and Grabar and Cancelar off. Several handlers treat
    ''' cmdGrabar.Enabled = False as meaning that nothing is being edited.
    ''' </summary>
    Private Sub HabilitarBotones()

        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdbuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
    End Sub

    ''' <summary>
    ''' Edit mode is the exact mirror of HabilitarBotones, so only Grabar or Cancelar can leave it.
    ''' </summary>
    Private Sub DeshabilitarBotones()

        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdbuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
    End Sub
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click

        Nuevo()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click

        Modificar()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        Cancelar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click

        Eliminar()
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click

        Primero()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click

        Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click

        Siguiente()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click

        Ultimo()
    End Sub
    ''' <summary>
    ''' Sets captions and tooltips in code; the ampersand marks each button's Alt access key. The
    ''' caption "&amp;Grabar" set here is the value that Grabar, Cancelar and the validators compare
    ''' against.
    ''' </summary>
    Sub Texto()

        Label1.Text = "Año"
        Label2.Text = "Programa"
        Label3.Text = "Mes"
        Label4.Text = "Importe"
        Label5.Text = "Verde"
        Label6.Text = "Amarillo"
        Label7.Text = "Rojo"

        cmdNuevo.Text = "&Nuevo"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdbuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

        Tool.SetToolTip(cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(cmdModificar, "Modifica un registro")
        Tool.SetToolTip(cmdGrabar, "Graba los datos introducidos")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(cmdbuscar, "Busca registros")

        ' Metas_Load calls Texto once; a second call would attach Salir again and run it twice per
        ' key.
        AddHandler KeyPress, AddressOf Salir

    End Sub

    ''' <summary>
    ''' Resets the header and line inputs for a new record. The month list is refilled with month 1
    ''' selected, the code box and TextBox8 are hidden, and the year defaults to the current year.
    ''' </summary>
    Sub Limpiar()

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TxtMoneda4.Text = ""
        TxtMoneda5.Text = 0
        TxtMoneda6.Text = 0
        TxtMoneda7.Text = 0
        TextBox8.Text = ""
        Label8.Text = ""
        Label9.Text = ""

        ' A failure while filling the combo is ignored, and the combo keeps whatever items it had.
        Try
            CargarComboBoxMes()
            FlatComboBox1.SelectedIndex = 0
        Catch ex As Exception
        End Try
        TextBox1.Visible = False
        TextBox8.Visible = False

        TextBox2.Text = Now.Year
        ' Passing Nothing is allowed because the handler ignores its arguments. The call sets
        ' Label9 to the month name and, in insert mode, runs the duplicate check.
        FlatComboBox1_Validated(Nothing, Nothing)
        TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Clears only the per-line inputs and keeps the year and the record code, so several months
    ''' can be entered in a row.
    ''' </summary>
    Sub LimpiarDetalle()
        TextBox3.Text = ""
        TxtMoneda4.Text = ""
        TxtMoneda5.Text = 0
        TxtMoneda6.Text = 0
        TxtMoneda7.Text = 0
        Label8.Text = ""
        Label9.Text = ""
        FlatComboBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Bindings are removed before new ones are added, because a control refuses two bindings to
    ''' the same property. They are also removed after the values are copied, so later edits do not
    ''' write to the data source.
    ''' </summary>
    Sub LimpiarDatabinds()

        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox8.DataBindings.Clear()
        FlatComboBox1.DataBindings.Clear()
        Label8.DataBindings.Clear()
        Label9.DataBindings.Clear()
    End Sub
    Sub LimpiarDatabindsMoneda()
        TxtMoneda4.DataBindings.Clear()
        TxtMoneda5.DataBindings.Clear()
        TxtMoneda6.DataBindings.Clear()
        TxtMoneda7.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' Draws a frame of six line controls around control a, which is late-bound and must have
    ''' Location, Width and Height. For a control at (100, 50) that is 80 wide and 20 high, Linea1
    ''' goes to (98, 25) sized 3×45, Linea2 to (98, 69) sized 84×3, and Linea3 to (179, 48) sized
    ''' 3×22. Linea4 goes to (164, 48), Linea5 to (162, 25), and Linea6 to (98, 25) sized 64×3.
    ''' </summary>
    Sub MoverLinea(ByVal a As Object, ByVal Mostrar As Boolean)

        Linea1.BringToFront()
        Linea2.BringToFront()
        Linea3.BringToFront()
        Linea4.BringToFront()
        Linea5.BringToFront()
        Linea6.BringToFront()

        Linea1.Visible = Mostrar
        Linea2.Visible = Mostrar
        Linea3.Visible = Mostrar
        Linea4.Visible = Mostrar
        Linea5.Visible = Mostrar
        Linea6.Visible = Mostrar

        Linea1.SetBounds(a.Location.X - 2, a.Location.Y - 25, 3, 45)
        Linea2.SetBounds(a.Location.X - 2, a.Location.Y + 19, a.Width + 4, 3)
        Linea3.SetBounds(a.Location.X + a.Width - 1, a.Location.Y - 2, 3, a.Height + 2)
        Linea4.SetBounds(a.Location.X + a.Width - 16, a.Location.Y - 2, 15, 3)
        Linea5.SetBounds(a.Location.X + a.Width - 18, a.Location.Y - 25, 3, 25)
        Linea6.SetBounds(a.Location.X - 2, a.Location.Y - 25, a.Width - 16, 3)

    End Sub
    Private Sub Metas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The frame lines are hidden here, so the form passed as the anchor only sets bounds that
        ' nothing shows.
        MoverLinea(sender, False)

        ' Inputs and captions come first, then settings and buttons, then the key list and the
        ' first record. Primero calls VerificarDatos again, but CargarDatos is False by then, so
        ' the list loads only once.
        Limpiar()
        Texto()
        Principal.AsignarEventos(Me)
        Configuraciones()
        HabilitarBotones()
        VerificarDatos()
        Primero()
    End Sub

    ''' <summary>
    ''' Starts a new record: bindings are dropped, the inputs reset, TextBox1 set to "0", edit mode
    ''' entered and a fresh metasBI built. The new myDataSet has no METAS table, so Tables("METAS")
    ''' returns Nothing and the grid stays empty until agregarDetalle binds it to metasBI.
    ''' </summary>
    Sub Nuevo()
        Try

            TextBox1.DataBindings.Clear()
            TextBox2.DataBindings.Clear()
            TextBox3.DataBindings.Clear()
            TxtMoneda4.DataBindings.Clear()

            Limpiar()
            TextBox1.Text = "0"
            TextBox3.Focus()
            DeshabilitarBotones()
            MakeTable()
            MakeDataStyle()
            myDataSet = New DataSet("METAS")
            DataGrid1.DataSource = myDataSet.tables("METAS")

        Catch ex As Exception

        Finally
        End Try
        FlatComboBox1_Validated(Nothing, Nothing)
        TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Enters edit mode for the record on screen and keeps the lines that CargarColumnas loaded.
    ''' The caption "&amp;Grabar Mod." is the flag that Grabar and Cancelar test.
    ''' </summary>
    Sub Modificar()

        Try
            TextBox3.Focus()
            DeshabilitarBotones()
            cmdGrabar.Text = "&Grabar Mod."

        Catch ex As Exception

        Finally
        End Try
        TextBox3.Focus()

    End Sub

    ''' <summary>
    ''' Requires at least one line in metasBI. Each mode sends the whole table together with the
    ''' centre key from TextBox3.Tag and the user and company codes, then returns to browse mode and
    ''' flags the key list for reload.
    ''' </summary>
    Sub Grabar()
        Dim reg As Long
        If metasBI.Rows.Count = 0 Then
            Mensaje("Ingrese un detalle.")
            TextBox2.Focus()
            Exit Sub
        End If

        If cmdGrabar.Text = "&Grabar" Then

            ' Insertar's result, the new code, lands in TextBox1. The > 0 test compares that text
            ' numerically, so any value above 0 counts as saved.
            TextBox1.Text = sentMetas.Insertar(metasBI, TextBox3.Tag, UsuCodigo, EmpCodigo)
            If TextBox1.Text > 0 Then
                Mensaje("Registro grabado correctamente")
                Limpiar()
            Else
                Mensaje("El registro no se ha grabado")
            End If
        End If


        ' This branch runs only when the insert branch did not, because that branch never sets
        ' this caption.
        If cmdGrabar.Text = "&Grabar Mod." Then
            ' The result is stored as a Long. If the call returns a Boolean, True becomes -1,
            ' which equals True in the comparison, and False becomes 0.
            reg = sentMetas.Modificar(metasBI, TextBox3.Tag, UsuCodigo, EmpCodigo)
            If reg = True Then
                Mensaje("Registro modificado correctamente")
                cmdGrabar.Text = "&Grabar"
            Else
                Mensaje("Registro no se ha modificado")
                cmdGrabar.Text = "&Grabar"
            End If
        End If

        CargarDatos = True
        HabilitarBotones()
        TextBox2.ReadOnly = False
        cmdNuevo.Focus()

    End Sub

    ''' <summary>
    ''' In modify mode only the caption is reset, so the edited values stay on screen until the next
    ''' navigation. In insert mode the form is cleared.
    ''' </summary>
    Sub Cancelar()
        TextBox2.ReadOnly = False

        If cmdGrabar.Text = "&Grabar Mod." Then
            cmdGrabar.Text = "&Grabar"
        Else
            Limpiar()
        End If
        HabilitarBotones()
        CargarDatos = True
        cmdNuevo.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation through frmMensaje, then deletes the goal for the year in TextBox2 and
    ''' the centre key in TextBox3.Tag, passing metasBI as well. On success the key list is reloaded
    ''' and the last record is shown.
    ''' </summary>
    Sub Eliminar()

        Dim f As New frmMensaje

        f.lblMensaje.Text = "¿Desea eliminar la Meta ?"
        f.ShowDialog()

        If f.DialogResult = DialogResult.Yes Then
            If sentMetas.Eliminar(metasBI, TextBox2.Text, TextBox3.Tag, UsuCodigo, EmpCodigo) Then
                CargarDatos = True
                Limpiar()
                Ultimo()
                Mensaje("Registro eliminado correctamente")
            Else
                Mensaje("El registro no se ha eliminado")
            End If
        End If
        f.Dispose()

    End Sub


    Private Sub cmdBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdbuscar.Click
        buscar()
    End Sub
    ''' <summary>
    ''' Opens the shared search over METAS joined to COMISIONADMINISTRATIVA, limited by company; the
    ''' chosen entry comes back in MdBuscador's fields. A key of 0 means nothing was chosen.
    ''' Otherwise the centre number is resolved to its key and kept in TextBox3.Tag, and the chosen
    ''' year drives AsignarDataBindsBuscar.
    ''' </summary>
    Sub buscar()
        Buscar_Tabla("METAS MBI INNER JOIN COMISIONADMINISTRATIVA S ON S.CODCOMISIONADMINISTRATIVA = MBI.CODCOMISIONADMINISTRATIVA", "S.DESCOMISIONADMINISTRATIVA", "MBI.CODANHO", "S.NUMCOMISIONADMINISTRATIVA", "Buscar Metas", "MBI.CODEMPRESA = ", "", "", "MBI.DESMES", "Mes", "S.DESCOMISIONADMINISTRATIVA", "Programa", "", "", "", "", "")

        If MdBuscador.Campo_clave_tablas = 0 Then
            Exit Sub
        Else
            Dim xcod As Long = funcion.Validar_Tabla("CODCOMISIONADMINISTRATIVA", "COMISIONADMINISTRATIVA", "NUMCOMISIONADMINISTRATIVA", _
                                                     MdBuscador.Campo_numero_tablas, EmpCodigo)
            TextBox3.Tag = xcod
            If MdBuscador.Campo_clave_tablas = 0 Then
                Exit Sub
            Else
                TextBox1.Text = MdBuscador.Campo_clave_tablas
                AsignarDataBindsBuscar(MdBuscador.Campo_clave_tablas)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each move first reloads the key list if it is flagged. The binding manager clamps Position,
    ''' so Siguiente on the last row and Anterior on the first leave it unchanged before
    ''' AsignarDataBinds reads the current row.
    ''' </summary>
    Sub Siguiente()
        VerificarDatos()
        BindingContext(ds, "Table").Position += 1
        AsignarDataBinds(ds)
    End Sub
    Sub Anterior()

        VerificarDatos()
        BindingContext(ds, "Table").Position -= 1
        AsignarDataBinds(ds)

    End Sub

    Sub Ultimo()

        VerificarDatos()
        ' Count - 1 is the index of the last row, for example 4 when five keys were loaded.
        BindingContext(ds, "Table").Position = _
                   BindingContext(ds, "Table").Count - 1
        AsignarDataBinds(ds)

    End Sub

    Sub Primero()

        VerificarDatos()
        BindingContext(ds, "Table").Position = 0
        AsignarDataBinds(ds)

    End Sub

    ''' <summary>
    ''' BindingContext keeps one manager per data source object, so after ds is replaced the
    ''' position starts again at 0. The old set is cleared before it is replaced.
    ''' </summary>
    Sub VerificarDatos()

        If CargarDatos = True Then
            ds.Clear()
            ds = sentMetas.DsRecorrerCodigo(EmpCodigo)

            CargarDatos = False

        End If

    End Sub


    ''' <summary>
    ''' Loads the record at the current ds position in two steps. Tag bindings to ds copy the
    ''' current row's year, centre key and month into the controls at once, and those Tags then key
    ''' DsRecorrerDescripcion, whose first row fills the visible text. All bindings are then removed
    ''' so the controls keep plain copies, and CargarColumnas fills the grid lines for that year and
    ''' centre; any error is shown in a message box.
    ''' </summary>
    Private Sub AsignarDataBinds(ByVal ds As DataSet)

        Try

            LimpiarDatabinds()
            LimpiarDatabindsMoneda()

            TextBox2.DataBindings.Add(New Binding("Tag", ds, "Table.CODANHO"))
            TextBox3.DataBindings.Add(New Binding("Tag", ds, "Table.CODCENTRO"))
            FlatComboBox1.DataBindings.Add(New Binding("Tag", ds, "Table.MES"))


            DsMover.Dispose()
            DsMover.Clear()
            ' Val turns each bound Tag into a number before the header lookup.
            DsMover = sentMetas.DsRecorrerDescripcion(Val(TextBox2.Tag), Val(TextBox3.Tag), Val(FlatComboBox1.Tag))


            TextBox2.DataBindings.Add(New Binding("Text", DsMover, "Table.CODANHO"))
            TextBox3.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMCENTRO"))
            Label8.DataBindings.Add(New Binding("Text", DsMover, "Table.DESCENTRO"))
            FlatComboBox1.DataBindings.Add(New Binding("Text", DsMover, "Table.MES"))


            TxtMoneda5.DataBindings.Add(New Binding("Text", DsMover, "Table.VERDE"))
            TxtMoneda6.DataBindings.Add(New Binding("Text", DsMover, "Table.AMARILLO"))
            TxtMoneda7.DataBindings.Add(New Binding("Text", DsMover, "Table.ROJO"))

            ' Sets Label9 from the month just bound. cmdGrabar is disabled while browsing, so the
            ' duplicate check inside is skipped.
            FlatComboBox1_Validated(Nothing, Nothing)

            TextBox1.Text = TextBox1.Text.Trim
            TextBox2.Text = TextBox2.Text.Trim
            TextBox3.Text = TextBox3.Text.Trim

            DecimalMoneda()

            ' After unbinding, later typing no longer writes into DsMover, and the Decimal
            ' conversions below work on plain copies.
            LimpiarDatabinds()
            LimpiarDatabindsMoneda()

            ' Converting through Decimal normalises the text, so "0150" becomes "150". Empty text
            ' throws and ends in the Catch below.
            TxtMoneda5.Text = CType(TxtMoneda5.Text, Decimal)
            TxtMoneda6.Text = CType(TxtMoneda6.Text, Decimal)
            TxtMoneda7.Text = CType(TxtMoneda7.Text, Decimal)

            TxtMoneda5.TextoSQL(TxtMoneda5.Text)
            TxtMoneda6.TextoSQL(TxtMoneda6.Text)
            TxtMoneda7.TextoSQL(TxtMoneda7.Text)


            ' CargarColumnas takes strings, so the numeric year and key are turned back into text
            ' on the way in.
            CargarColumnas(Val(TextBox2.Text.Trim), Val(TextBox3.Tag))

        Catch ex As Exception
            MsgBox(ex)

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Same two-step load as AsignarDataBinds, but keyed by the year the search picked and the
    ''' centre key that buscar stored in TextBox3.Tag.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal parametro_busqueda As Long)

        LimpiarDatabinds()
        LimpiarDatabindsMoneda()

        DsMover.Dispose()
        DsMover.Clear()
        DsMover = sentMetas.DsRecorrerDescripcion(parametro_busqueda, Val(TextBox3.Tag), Val(FlatComboBox1.Tag))


        TextBox2.DataBindings.Add(New Binding("Text", DsMover, "Table.CODANHO"))
        ' Unlike AsignarDataBinds, the centre key here comes from the header row itself, so after
        ' unbinding TextBox3.Tag holds DsMover's CODCENTRO.
        TextBox3.DataBindings.Add(New Binding("Tag", DsMover, "Table.CODCENTRO"))
        TextBox3.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMCENTRO"))
        Label8.DataBindings.Add(New Binding("Text", DsMover, "Table.DESCENTRO"))
        FlatComboBox1.DataBindings.Add(New Binding("Text", DsMover, "Table.MES"))

        TxtMoneda5.DataBindings.Add(New Binding("Text", DsMover, "Table.VERDE"))
        TxtMoneda6.DataBindings.Add(New Binding("Text", DsMover, "Table.AMARILLO"))
        TxtMoneda7.DataBindings.Add(New Binding("Text", DsMover, "Table.ROJO"))

        FlatComboBox1_Validated(Nothing, Nothing)

        TextBox1.Text = TextBox1.Text.Trim
        TextBox2.Text = TextBox2.Text.Trim
        TextBox3.Text = TextBox3.Text.Trim

        Me.DecimalMoneda()

        LimpiarDatabinds()
        LimpiarDatabindsMoneda()
        ' There is no Decimal conversion here; the amounts go to TextoSQL as the binding left
        ' them.
        TxtMoneda5.TextoSQL(TxtMoneda5.Text)
        TxtMoneda6.TextoSQL(TxtMoneda6.Text)
        TxtMoneda7.TextoSQL(TxtMoneda7.Text)

        CargarColumnas(Val(Me.TextBox2.Text.Trim), Val(Me.TextBox3.Tag))

    End Sub

    ''' <summary>
    ''' Enter (13) jumps to cmdGrabar, and a zero character is marked handled so it never reaches
    ''' the control.
    ''' </summary>
    Private Sub Si_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Me.cmdGrabar.Focus()
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A key whose character is not in StringCadena is zeroed and then marked handled, so it never
    ''' reaches the box. Enter moves on to TextBox3 only if StringCadena contains it. Most KeyPress
    ''' handlers below repeat this filter.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox3.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                FlatComboBox1.Focus()
            Else

            End If
        End If

        ' '*' (42) opens the centre lookup and fills the key, number and description from the
        ' search. The test runs after the filter, so it fires only if StringCadena contains '*',
        ' and the asterisk itself is then swallowed.
        If KeyAscii = 42 Then
            Buscar_Tabla("COMISIONADMINISTRATIVA", "DESCOMISIONADMINISTRATIVA", "CODCOMISIONADMINISTRATIVA", "NUMCOMISIONADMINISTRATIVA", "Buscar Administrativa", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox3.Tag = MdBuscador.Campo_clave_tablas
                TextBox3.Text = MdBuscador.Campo_numero_tablas
                Label8.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If

        If KeyAscii = 0 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' An empty year shows a message and keeps focus on TextBox2.
    ''' </summary>
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated

        If TextBox2.Text = "" Then
            Mensaje("Debe de cargar un código")
            TextBox2.Focus()
            Exit Sub
        End If


        If cmdGrabar.Enabled = True And cmdGrabar.Text = "&Grabar" Then
            If TextBox2.Text.Length = 0 Then
                Exit Sub
            End If

        End If

    End Sub
    ''' <summary>
    ''' Down moves through TextBox2, TextBox3, FlatComboBox1, TxtMoneda5, TxtMoneda6 and TxtMoneda7,
    ''' then back to TextBox3. Up on TextBox2 wraps to TxtMoneda7.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown

        If e.KeyCode = Keys.Down Then
            TextBox3.Focus()
        End If

        If e.KeyCode = Keys.Up Then
            TxtMoneda7.Focus()
        End If
    End Sub
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown

        If e.KeyCode = Keys.Down Then
            FlatComboBox1.Focus()
        End If

        If e.KeyCode = Keys.Up Then
            TextBox2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Moves the focus frame to the control that gained focus.
    ''' </summary>
    Private Sub TextBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        MoverLinea(sender, True)
    End Sub

    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        MoverLinea(sender, True)
    End Sub

    Private Sub TextBox7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        MoverLinea(sender, True)
    End Sub

    ''' <summary>
    ''' Uses the same character filter as TextBox2_KeyPress; Enter moves to the AMARILLO amount in
    ''' TxtMoneda6.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtMoneda6.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtMoneda7.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Creates a new empty METAS table and points metasBI at it, which drops the previous lines
    ''' from this form's view. Lin is Long and every other column is text, amounts included. Later
    ''' code writes names such as "CODCENTRO" or "VERDE" in other casing, and column lookup by name
    ''' falls back to a case-insensitive match, so both spellings reach the same column.
    ''' </summary>
    Private Sub MakeTable()

        metasBI = New DataTable("METAS")
        Dim Lin As New DataColumn("Lin", GetType(Long))
        Dim CodAnho As New DataColumn("CodAnho", GetType(String))
        Dim CodCentro As New DataColumn("CodCentro", GetType(String))
        Dim Mes As New DataColumn("Mes", GetType(String))
        Dim DesMes As New DataColumn("DesMes", GetType(String))
        Dim Verde As New DataColumn("Verde", GetType(String))
        Dim Amarillo As New DataColumn("Amarillo", GetType(String))
        Dim Rojo As New DataColumn("Rojo", GetType(String))

        metasBI.Columns.Add(Lin)
        metasBI.Columns.Add(CodAnho)
        metasBI.Columns.Add(CodCentro)
        metasBI.Columns.Add(Mes)
        metasBI.Columns.Add(DesMes)
        metasBI.Columns.Add(Verde)
        metasBI.Columns.Add(Amarillo)
        metasBI.Columns.Add(Rojo)
    End Sub

    ''' <summary>
    ''' Puts the line typed in the inputs into metasBI. With EstadoDetalle = 2 the row picked in the
    ''' grid is overwritten and the selection cleared; otherwise a row is appended. The year, the
    ''' centre number text, the month number, the month name from Label9 and the three amounts are
    ''' stored as text.
    ''' </summary>
    Private Sub MakeDataSet()

        ' The table is added only when missing, because adding a DataTable to a DataSet that
        ' already holds it throws.
        If myDataSet.Tables.Contains("METAS") = False Then
            myDataSet.Tables.Add(metasBI)
        End If

        TxtMoneda5.Text = TxtMoneda5.Text
        TxtMoneda6.Text = TxtMoneda6.Text
        TxtMoneda7.Text = TxtMoneda7.Text

        TxtMoneda5.TextoSQL(TxtMoneda5.Text)
        TxtMoneda6.TextoSQL(TxtMoneda6.Text)
        TxtMoneda7.TextoSQL(TxtMoneda7.Text)

        If EstadoDetalle = 2 Then
            metasBI.Rows(Linea - 1).Item("CodAnho") = TextBox2.Text.Trim
            metasBI.Rows(Linea - 1).Item("CODCENTRO") = TextBox3.Text.Trim
            metasBI.Rows(Linea - 1).Item("Mes") = FlatComboBox1.Text
            metasBI.Rows(Linea - 1).Item("DesMes") = Label9.Text
            metasBI.Rows(Linea - 1).Item("Verde") = TxtMoneda5.Text
            metasBI.Rows(Linea - 1).Item("Amarillo") = TxtMoneda6.Text
            metasBI.Rows(Linea - 1).Item("Rojo") = TxtMoneda7.Text
            Linea = -1
            EstadoDetalle = 0
        Else
            Dim fila As DataRow
            ' Lin is one past the current count, so with three rows the new one gets Lin 4 and
            ' sits at index 3.
            Dim iNumFila As Integer = metasBI.Rows.Count + 1
            fila = metasBI.NewRow
            fila("Lin") = iNumFila
            metasBI.Rows.Add(fila)


            metasBI.Rows(iNumFila - 1).Item("CodAnho") = TextBox2.Text.Trim
            metasBI.Rows(iNumFila - 1).Item("CODCENTRO") = TextBox3.Text.Trim
            metasBI.Rows(iNumFila - 1).Item("Mes") = FlatComboBox1.Text
            metasBI.Rows(iNumFila - 1).Item("DesMes") = Label9.Text
            metasBI.Rows(iNumFila - 1).Item("Verde") = TxtMoneda5.Text
            metasBI.Rows(iNumFila - 1).Item("Amarillo") = TxtMoneda6.Text
            metasBI.Rows(iNumFila - 1).Item("Rojo") = TxtMoneda7.Text


        End If
    End Sub
    ''' <summary>
    ''' Builds the grid's table style, whose MappingName must equal the bound table's name, METAS,
    ''' for the columns below to apply. Only Lin is left editable. The centre column takes the width
    ''' left over, Me.Width - 330, so on a form 900 pixels wide it is 570.
    ''' </summary>
    Private Sub MakeDataStyle()
        '' Make a DataGridTableStyle.
        Dim Style = New DataGridTableStyle
        Style.MappingName = "METAS"
        Style.AlternatingBackColor = Color.LightGray

        Style.SelectionBackColor = Color.PaleTurquoise

        Dim NumCol1 As New DataGridTextBoxColumn
        NumCol1.MappingName = "Lin"
        NumCol1.HeaderText = "N°"
        NumCol1.Width = 40
        Style.GridColumnStyles.Add(NumCol1)


        Dim AnhoLin As New DataGridTextBoxColumn
        AnhoLin.MappingName = "CodAnho"
        AnhoLin.HeaderText = "Anho"
        AnhoLin.Width = 60
        AnhoLin.ReadOnly = True
        Style.GridColumnStyles.Add(AnhoLin)


        Dim CentroCosto As New DataGridTextBoxColumn
        CentroCosto.MappingName = "CodCentro"
        CentroCosto.HeaderText = "Centro de Costo"
        CentroCosto.Width = Me.Width - 330
        CentroCosto.ReadOnly = True
        Style.GridColumnStyles.Add(CentroCosto)

        Dim MesCol As New DataGridTextBoxColumn
        MesCol.MappingName = "Mes"
        MesCol.HeaderText = "Mes"
        MesCol.Width = 125
        MesCol.ReadOnly = True
        Style.GridColumnStyles.Add(MesCol)

        Dim DesMesCol As New DataGridTextBoxColumn
        DesMesCol.MappingName = "DesMes"
        DesMesCol.HeaderText = "DesMes"
        DesMesCol.Width = 125
        DesMesCol.ReadOnly = True
        Style.GridColumnStyles.Add(DesMesCol)

        Dim VerdeCol As New DataGridTextBoxColumn
        VerdeCol.MappingName = "Verde"
        VerdeCol.HeaderText = "Verde"
        VerdeCol.Width = 125
        VerdeCol.ReadOnly = True
        Style.GridColumnStyles.Add(VerdeCol)

        Dim AmarilloCol As New DataGridTextBoxColumn
        AmarilloCol.MappingName = "Amarillo"
        AmarilloCol.HeaderText = "Amarillo"
        AmarilloCol.Width = 125
        AmarilloCol.ReadOnly = True
        Style.GridColumnStyles.Add(AmarilloCol)

        Dim RojoCol As New DataGridTextBoxColumn
        RojoCol.MappingName = "Rojo"
        RojoCol.HeaderText = "Rojo"
        RojoCol.Width = 125
        RojoCol.ReadOnly = True
        Style.GridColumnStyles.Add(RojoCol)

        Style.RowHeadersVisible = False
        Style.AllowSorting = False
        DataGrid1.AllowSorting = False

        ' Add the DataGridTableStyle to my DataGrid.
        DataGrid1.TableStyles.Clear()
        ' The styles are cleared first because the collection accepts only one style per mapping
        ' name.
        DataGrid1.TableStyles.Add(Style)
        DataGrid1.AllowSorting = False
    End Sub

    ''' <summary>
    ''' Widens the last grid column so the columns fill the grid. The target is the client width
    ''' minus 4, plus 35 with fewer than 7 lines or plus 18 otherwise. The other columns and the row
    ''' header are summed, and the last column gets the difference: with a 700-pixel client, 5 lines
    ''' and 600 pixels used, it becomes 131 wide.
    ''' </summary>
    Private Sub EstirarColumna()

        Dim nroColumnas As Integer, w As Integer
        Dim dt As DataTable = DataGrid1.DataSource
        Dim Ancho_Tabla As Integer


        ' A grid without a DataTable source counts as having no columns.
        Try
            nroColumnas = dt.Columns.Count

        Catch ex As Exception
            nroColumnas = 0
        End Try

        If metasBI.Rows.Count < 7 Then
            Ancho_Tabla = DataGrid1.ClientSize.Width - w - 4 + 35
        Else
            Ancho_Tabla = DataGrid1.ClientSize.Width - w - 4 + 18
        End If


        Dim nI As Integer, Ancho_Columnas As Integer = DataGrid1.TableStyles("TipoGasto").RowHeaderWidth
        For nI = 0 To nroColumnas - 2
            Ancho_Columnas += DataGrid1.TableStyles("TipoGasto").GridColumnStyles(nI).Width
        Next
        Try
            If Ancho_Columnas < Ancho_Tabla Then

                DataGrid1.TableStyles("TipoGasto").GridColumnStyles(nroColumnas - 1).Width = Ancho_Tabla - Ancho_Columnas

            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub DataGrid1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseMove
        Dim thisGrid As DataGrid = CType(sender, DataGrid)
        Dim hti As DataGrid.HitTestInfo = thisGrid.HitTest(e.X, e.Y)
        If hti.Type = DataGrid.HitTestType.ColumnResize Then

        End If
    End Sub

    ''' <summary>
    ''' In browse mode a click only sends focus to cmdNuevo. In edit mode the Lin of the clicked row
    ''' goes into Linea and CargarLinea loads it, so the next add replaces that row. Clicks outside
    ''' a data row fail and are ignored, and focus always returns to TextBox3.
    ''' </summary>
    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        If cmdGrabar.Enabled = False Then
            Me.cmdNuevo.Focus()
            Exit Sub
        End If
        Try
            Dim thisGrid As DataGrid = CType(sender, DataGrid)
            Dim hti As DataGrid.HitTestInfo = thisGrid.HitTest(e.X, e.Y)
            ' Column 0 is Lin, the 1-based position, so Linea - 1 indexes the same row in metasBI.
            Linea = DataGrid1.Item(hti.Row, 0)
            DataGrid1.Select(hti.Row)
            CargarLinea()
        Catch
        Finally
            TextBox3.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a multi-column selection in ColSelections. A plain click on a row header clears it. On
    ''' a column header, Shift extends the selection from the last selected column, Ctrl toggles the
    ''' clicked column, and a plain click selects just that column after clearing row selections.
    ''' Any other plain click also clears the columns, and navigation, sorting and drop are switched
    ''' off on each press.
    ''' </summary>
    Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim cursorPositn As Point = New Point(e.X, e.Y)
        Dim IsShiftDown As Boolean = (Control.ModifierKeys And Keys.Shift) = Keys.Shift
        Dim IsControlDown As Boolean = (Control.ModifierKeys And Keys.Control) = Keys.Control
        Dim dhti As DataGrid.HitTestInfo = DataGrid1.HitTest(cursorPositn)

        ' if you clicked on the row header, clear the current 
        ' selection and redraw:
        If (dhti.Type = DataGrid.HitTestType.RowHeader And _
            Not IsShiftDown And Not IsControlDown) Then
            ColSelections.Clear()
            Invalidate()

            ' if you clicked the column header, do not clear the current 
            ' selection, but add columns between previously selected and 
            ' current column.
        ElseIf (dhti.Type = DataGrid.HitTestType.ColumnHeader) Then
            If (IsShiftDown AndAlso ColSelections.Count > 0) Then

                ' Shift extends from the column added last: if that is 2, clicking 5 adds 3, 4 and
                ' 5, and clicking 0 adds 1 and 0, skipping any column already present.
                Dim lastSel As Integer = CType(ColSelections.Item(ColSelections.Count - 1), Integer)

                If (dhti.Column > lastSel) Then

                    Dim iCtr As Integer
                    For iCtr = lastSel + 1 To dhti.Column

                        If (Not ColSelections.Contains(iCtr)) Then
                            ColSelections.Add(iCtr)
                        End If
                    Next

                ElseIf (dhti.Column < lastSel) Then

                    Dim iCtr As Integer
                    For iCtr = lastSel - 1 To dhti.Column Step -1
                        If (Not ColSelections.Contains(iCtr)) Then
                            ColSelections.Add(iCtr)
                        End If
                    Next
                End If

            ElseIf (IsControlDown) Then
                If (ColSelections.Contains(dhti.Column)) Then
                    ColSelections.Remove(dhti.Column)
                Else
                    ColSelections.Add(dhti.Column)
                End If

            Else
                ColSelections.Clear()
                ClearRowSelections(DataGrid1)
                ColSelections.Add(dhti.Column)
            End If

            Invalidate()

            ' Column-header clicks end here, so they skip the base call and the current-row check
            ' below.
            Return

            ' otherwise clear the current selection and redraw:
        ElseIf ColSelections.Count > 0 And Not IsShiftDown And _
            Not IsControlDown Then
            ColSelections.Clear()
            Invalidate()
        End If

        MyBase.OnMouseDown(e)

        ' if no modivier keys are pressed and the 
        ' user is clicking the CurrentRow, clear the column selections.
        If (Not IsShiftDown And Not IsControlDown And DataGrid1.IsSelected(DataGrid1.CurrentRowIndex)) Then
            ' With no modifier keys, a click in the selected current row clears any column
            ' selection.
            If (ColSelections.Count > 0) Then
                ColSelections.Clear()
                Invalidate()
            End If
        End If

        DataGrid1.AllowNavigation = False
        DataGrid1.AllowSorting = False
        DataGrid1.AllowDrop = False

    End Sub

    ''' <summary>
    ''' Unselects every selected row. The grid's source must be a DataTable, as metasBI is when
    ''' agregarDetalle or CargarDetalle binds it.
    ''' </summary>
    Private Sub ClearRowSelections(ByVal datag As DataGrid)

        ' remove any rows selected:
        Dim i As Integer
        Dim mydt = CType(datag.DataSource, DataTable)

        For i = 0 To mydt.Rows.Count - 1 Step 1
            If (datag.IsSelected(i)) Then
                datag.UnSelect(i)
            End If
        Next
    End Sub

    Public ReadOnly Property ColSelections() As ArrayList
        Get
            Return _colSelections
        End Get
    End Property



    ''' <summary>
    ''' Marks one row's Predeterminado as True and all others as False. A nonzero argument is a
    ''' 0-based row index. The default 0 instead marks row Linea - 1 (for example index 2 when Linea
    ''' is 3), falling back to row 0 when no row matched, as with Linea = -1. Because 0 selects the
    ''' Linea path, row 0 cannot be passed directly.
    ''' </summary>
    Private Sub Check(Optional ByVal Valor_A_Cambiar As Integer = 0)

        Dim i As Integer

        If Not Valor_A_Cambiar = 0 Then
            For i = 0 To metasBI.Rows.Count - 1 Step 1
                metasBI.Rows(i)("Predeterminado") = False
            Next i
            metasBI.Rows(Valor_A_Cambiar)("Predeterminado") = True
        Else
            Dim bloque As Boolean = False
            For i = 0 To metasBI.Rows.Count - 1 Step 1
                If i = Linea - 1 Then
                    metasBI.Rows(i)("Predeterminado") = True
                    bloque = True
                Else
                    metasBI.Rows(i)("Predeterminado") = False
                End If
            Next i
            If bloque = False Then
                Try
                    ' An empty table makes this assignment fail, and the error is ignored.
                    metasBI.Rows(0)("Predeterminado") = True
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Applies the shared CANDECIMALESIMPORTE setting as the decimal count of the three amount
    ''' boxes.
    ''' </summary>
    Sub DecimalMoneda()
        canDecimales = 0
        canDecimales = CANDECIMALESIMPORTE
        TxtMoneda5.TxtMonedaDecimales = canDecimales
        TxtMoneda6.TxtMonedaDecimales = canDecimales
        TxtMoneda7.TxtMonedaDecimales = canDecimales

    End Sub
    ''' <summary>
    ''' Copies row Linea - 1 of metasBI into the inputs, so Linea must be between 1 and the row
    ''' count. The amounts are converted to Decimal on the way, and EstadoDetalle = 2 makes the next
    ''' MakeDataSet overwrite this row.
    ''' </summary>
    Private Sub CargarLinea()

        TextBox2.Text = metasBI.Rows(Linea - 1)("CODANHO")
        TextBox3.Text = metasBI.Rows(Linea - 1)("CODCENTRO")
        FlatComboBox1.Text = metasBI.Rows(Linea - 1)("MES")
        Label9.Text = metasBI.Rows(Linea - 1)("DESMES")
        TxtMoneda5.Text = CType(metasBI.Rows(Linea - 1)("VERDE"), Decimal)
        TxtMoneda6.Text = CType(metasBI.Rows(Linea - 1)("AMARILLO"), Decimal)
        TxtMoneda7.Text = CType(metasBI.Rows(Linea - 1)("ROJO"), Decimal)

        TxtMoneda5.Text = CType(metasBI.Rows(Linea - 1)("VERDE"), Decimal)
        TxtMoneda6.Text = CType(metasBI.Rows(Linea - 1)("AMARILLO"), Decimal)
        TxtMoneda7.Text = CType(metasBI.Rows(Linea - 1)("ROJO"), Decimal)

        TxtMoneda5.TextoSQL(TxtMoneda5.Text)
        TxtMoneda6.TextoSQL(TxtMoneda6.Text)
        TxtMoneda7.TextoSQL(TxtMoneda7.Text)

        TextBox3.Focus()
        EstadoDetalle = 2
    End Sub

    Public Sub CargarColumnas(ByVal codAnho As String, ByVal codcentro As String)

        Dim valor As Long = 0


        Try
            ' After Nuevo, myDataSet holds no METAS table, so one is created and added here.
            If myDataSet.Tables.Contains("METAS") = False Then
                Me.MakeTable()
                myDataSet.Tables.Add(Me.metasBI)
            End If

            metasBI.Rows.Clear()

            Try
                Dim dr As SqlDataReader


                dr = sentMetas.DescripcionDet(codAnho, codcentro)


                While dr.Read


                    Dim fila As DataRow
                    Dim iNumFila As Integer = metasBI.Rows.Count + 1
                    fila = metasBI.NewRow
                    fila("Lin") = iNumFila
                    metasBI.Rows.Add(fila)

                    metasBI.Rows(iNumFila - 1).Item("CODANHO") = dr("CODANHO")
                    ' The reader's numCentro, the number shown to the user, goes into CODCENTRO.
                    ' This matches what MakeDataSet stores from TextBox3.Text.
                    metasBI.Rows(iNumFila - 1).Item("CODCENTRO") = dr("numCentro")
                    metasBI.Rows(iNumFila - 1).Item("MES") = dr("MES")
                    metasBI.Rows(iNumFila - 1).Item("DESMES") = dr("DESMES")

                    metasBI.Rows(iNumFila - 1).Item("VERDE") = dr("VERDE")
                    metasBI.Rows(iNumFila - 1).Item("AMARILLO") = dr("AMARILLO")
                    metasBI.Rows(iNumFila - 1).Item("ROJO") = dr("ROJO")


                End While
                dr.Close()
            Catch ex As Exception
                ' A read error drops any rows added so far, so the grid never shows a partial
                ' list.
                metasBI.Rows.Clear()
                Mensaje(ex.Message)
            End Try

        Finally
            ' Runs even if the query threw, after the message above. The grid is therefore
            ' always restyled and rebound to the current METAS table.
            MakeDataStyle()

            DataGrid1.DataSource = myDataSet.tables("METAS")

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds metasBI from DsRecorrerDetalle for the code in TextBox1 by pushing each row through
    ''' the input boxes and MakeDataSet, so loaded lines follow the same path as typed ones.
    ''' EstadoDetalle must not be 2 here, or every row would overwrite the selected line instead of
    ''' appending. The grid is then bound to metasBI with the last line current, or unbound and
    ''' unstyled if no rows came back.
    ''' </summary>
    Public Sub CargarDetalle()
        Dim dsDetalle As DataTable

        LimpiarDetalle()

        dsDetalle = sentMetas.DsRecorrerDetalle(Val(TextBox1.Text), EmpCodigo)

        metasBI.Rows.Clear()

        Try

            For x As Integer = 0 To dsDetalle.Rows.Count - 1

                TextBox2.Text = dsDetalle.Rows(x).Item("CODANHO")
                TextBox3.Text = dsDetalle.Rows(x).Item("CODCENTRO")
                FlatComboBox1.Text = dsDetalle.Rows(x).Item("MES")
                TxtMoneda5.Text = dsDetalle.Rows(x).Item("VERDE")
                TxtMoneda6.Text = dsDetalle.Rows(x).Item("AMARILLO")
                TxtMoneda7.Text = dsDetalle.Rows(x).Item("ROJO")
                MakeDataSet()
                LimpiarDetalle()
            Next
        Finally

            dsDetalle.Rows.Clear()

            MakeDataStyle()
            Try
                ' The row count is used as a Boolean, so any nonzero count is True.
                If metasBI.Rows.Count Then
                    DataGrid1.DataSource = metasBI
                    DataGrid1.CurrentCell = New DataGridCell(metasBI.Rows.Count - 1, 0)
                Else
                    DataGrid1.TableStyles.Clear()
                    DataGrid1.DataSource = Nothing
                End If
            Catch exdgv As Exception

                MsgBox(exdgv.ToString)
            End Try
        End Try
        cmdNuevo.Focus()
    End Sub
    ''' <summary>
    ''' Reloads the grid lines for the year typed in TextBox2 and the centre key held in
    ''' TextBox3.Tag.
    ''' </summary>
    Private Sub CmdCargar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCargar1.Click
        CargarColumnas(Val(Me.TextBox2.Text.Trim), Val(Me.TextBox3.Tag))

    End Sub

    ''' <summary>
    ''' txtFocus works as a command slot: a caller writes a command into its Text and gives it
    ''' focus. "linea" adds the current line and rewrites the text, so the next If also runs in the
    ''' same call and clears the inputs. "agregarNuevoDetalle()" alone only clears them, and
    ''' "nolimpiar" just returns focus to TextBox3.
    ''' </summary>
    Private Sub txtFocus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFocus.GotFocus

        If txtFocus.Text = "linea" Then
            ' The text changes before agregarDetalle runs, so the inputs are cleared even when
            ' that call rejects the line.
            txtFocus.Text = "agregarNuevoDetalle()"
            agregarDetalle()
            TextBox3.Focus()
        End If
        If txtFocus.Text = "agregarNuevoDetalle()" Then
            agregarNuevoDetalle()
            TextBox3.Focus()
        End If
        If txtFocus.Text = "nolimpiar" Then
            TextBox3.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Validates and adds the typed line. In insert mode, three lookups in METAS must all find a
    ''' match before the line is refused as a duplicate: year with centre key and month name, centre
    ''' key alone, and month name alone. A missing centre is refused and empty amounts become 0. The
    ''' line is then stored, the grid is rebound to metasBI, and the last row is made current.
    ''' </summary>
    Sub agregarDetalle()
        FlatComboBox1_Validated(Nothing, Nothing)
        If Me.cmdGrabar.Text = "&Grabar" Then
            ' The extra conditions are appended to the company argument, and single quotes in the
            ' month name are doubled for the SQL text.
            If sentFuncion.Validar_Tabla("CODANHO", "METAS", "CODANHO", Me.TextBox2.Text, EmpCodigo & " and CODCOMISIONADMINISTRATIVA = " & Val(TextBox3.Tag) & " and DESMES = '" & Label9.Text.Replace("'", "''") & "'") > 0 Then
                If sentFuncion.Validar_Tabla("CODANHO", "METAS", "CODCOMISIONADMINISTRATIVA", TextBox3.Tag, EmpCodigo) > 0 Then
                    If sentFuncion.Validar_Tabla("CODANHO", "METAS", "DESMES", Label9.Text, EmpCodigo) > 0 Then
                        Mensaje("La meta ya fue definida en este mes. Verificar!!!")
                        TextBox3.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        If TextBox3.Text = "" Then
            Mensaje("Ingrese el Centro de Costo")
            TextBox3.Focus()
            Exit Sub
        End If

        If TxtMoneda5.Text = "" Then
            TxtMoneda5.Text = 0
        End If

        If TxtMoneda6.Text = "" Then
            TxtMoneda6.Text = 0
        End If
        If TxtMoneda7.Text = "" Then
            TxtMoneda7.Text = 0
        End If

        MakeDataSet()


        MakeDataStyle()


        DataGrid1.DataSource = metasBI

        LimpiarDetalle()
        If metasBI.Rows.Count > 0 Then
            DataGrid1.CurrentCell = New DataGridCell(metasBI.Rows.Count - 1, 0)
        Else
            DataGrid1.TableStyles.Clear()
            DataGrid1.DataSource = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Clears the line inputs but keeps the year, ready for the next month.
    ''' </summary>
    Sub agregarNuevoDetalle()
        TextBox3.Text = ""
        TxtMoneda5.Text = 0
        TxtMoneda6.Text = 0
        TxtMoneda7.Text = 0
        FlatComboBox1.Text = ""
        Label9.Text = ""
        TextBox3.Focus()
    End Sub


    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Down Then
            FlatComboBox1.Focus()
        End If

        If e.KeyCode = Keys.Up Then
            TxtMoneda6.Focus()
        End If

    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Down Then
            TxtMoneda5.Focus()
        End If

        If e.KeyCode = Keys.Up Then
            TxtMoneda7.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Clears the amounts and drops any grid selection, so the next add appends instead of
    ''' overwriting a picked row.
    ''' </summary>
    Private Sub CmdNuevo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNuevo1.Click
        TxtMoneda5.Text = ""
        TxtMoneda6.Text = ""
        TxtMoneda7.Text = ""
        Linea = -1
        EstadoDetalle = 0
        TextBox3.Focus()
        Exit Sub
    End Sub
    Private Sub CmdGrabar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdGrabar1.Click
        GrabarColumnas()
    End Sub
    ''' <summary>
    ''' Adds the line through the txtFocus command slot: writing "linea" and focusing txtFocus runs
    ''' agregarDetalle and then clears the inputs.
    ''' </summary>
    Sub GrabarColumnas()
        Try

            txtFocus.Text = "linea"
            txtFocus.Focus()


        Catch ex As Exception

            MsgBox(ex)

        Finally

        End Try

    End Sub

    Private Sub CmdBorrar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdBorrar1.Click
        EliminarColumna()
    End Sub
    Private Sub EliminarColumna()


        ' Linea is -1 after an add, a delete or CmdNuevo1, so a line must first be clicked in the
        ' grid.
        If Me.Linea <= 0 Then
            Mensaje("No ha selecionado ningún detalle para eliminar")
            Exit Sub
        End If

        Dim f As New frmMensaje

        ' Label9 still holds the month name that CargarLinea loaded.
        f.lblMensaje.Text = "¿Desea eliminar la Meta del mes de " & Me.Label9.Text.Trim & " ?"
        f.ShowDialog()
        If f.DialogResult = DialogResult.Yes Then
            ' The server-side delete runs first. The local row is removed only when that call
            ' reports success, so an unsuccessful delete leaves the grid as it was. The remaining
            ' rows are renumbered so Lin stays their 1-based position.
            If sentMetas.EliminarDet(Me.TextBox2.Text, Me.TextBox3.Tag, Me.FlatComboBox1.Text, UsuCodigo, EmpCodigo) Then
                metasBI.Rows.RemoveAt(Linea - 1)
                For i As Integer = 0 To metasBI.Rows.Count - 1
                    metasBI.Rows(i)("Lin") = i + 1
                Next
                Linea = -1
                Mensaje("Registro eliminado correctamente")
                TextBox2.Text = ""
                TextBox3.Text = ""
                TxtMoneda4.Text = ""
                TxtMoneda5.Text = ""
                TxtMoneda6.Text = ""
                TxtMoneda7.Text = ""
                ' Returns to append mode, matching Linea = -1 above.
                EstadoDetalle = 0
                TextBox3.Focus()
            Else
                Mensaje("El registro no se ha eliminado")
            End If
        End If
        f.Dispose()

    End Sub

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Checks an account typed in a late-bound control that exposes Cuenta, Tag, Reset and Mask. A
    ''' nonzero account is looked up among accounts with asentable = 1. An unknown account is reset
    ''' with a message and keeps focus; a known one has ASENTABLE checked again and its description
    ''' kept in DesPlanCuentas. Account "0" clears both the description and the Tag.
    ''' </summary>
    Private Sub TxtConta1_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim des As String
        If sender.cuenta <> "0" Then


            sender.tag = funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", sender.Cuenta, EmpCodigo & "  and asentable = 1")

            If sender.tag = 0 Then
                Mensaje("La cuenta contable no existe, ingrese otra")
                sender.Reset = True
                sender.Mask = sender.Mask
                sender.Focus()
            Else
                If Val(funcion.Validar_Tabla("ASENTABLE", "PLANCUENTAS", "CODPLANCUENTA", sender.Tag, EmpCodigo)) = 0 Then
                    Mensaje("La cuenta no es imputable, ingrese otra")
                    sender.focus()
                    Exit Sub
                End If
                des = funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", sender.tag, EmpCodigo)
                Me.DesPlanCuentas = des

            End If

        Else
            Me.DesPlanCuentas = ""
            sender.tag = 0

        End If

        Exit Sub

    End Sub
    Public Sub Buscar_cuenta()

        Exit Sub

    End Sub

    Private Sub TxtConta1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Up Then

            TxtMoneda6.Focus()

        ElseIf e.KeyCode = Keys.Down Then

            TxtMoneda5.Focus()

        End If
    End Sub


    Private Sub TxtConta1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        MoverLinea(sender, True)
    End Sub


    ''' <summary>
    ''' Enter writes "linea" to txtFocus, which adds the current line; '*' calls Buscar_cuenta.
    ''' </summary>
    Private Sub TxtConta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            txtFocus.Text = "linea"
            txtFocus.Focus()

        ElseIf KeyAscii = 42 Then

            Buscar_cuenta()

        End If

        If KeyAscii = 0 Then e.Handled = True

    End Sub


    ''' <summary>
    ''' Up returns to the centre box and Down moves on to the first amount.
    ''' </summary>
    Private Sub FlatComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FlatComboBox1.KeyDown

        If e.KeyCode = Keys.Up Then
            TextBox3.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TxtMoneda5.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Uses the same character filter; Enter moves to TxtMoneda5.
    ''' </summary>
    Private Sub FlatComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FlatComboBox1.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtMoneda5.Focus()
            Else

            End If

        End If
        If KeyAscii = 0 Then e.Handled = True

    End Sub
    ''' <summary>
    ''' Months are offered as the texts "1" to "12", which are exactly the texts
    ''' FlatComboBox1_Validated maps to month names.
    ''' </summary>
    Private Sub CargarComboBoxMes()
        FlatComboBox1.Items.Clear()
        FlatComboBox1.Items.Add("1")
        FlatComboBox1.Items.Add("2")
        FlatComboBox1.Items.Add("3")
        FlatComboBox1.Items.Add("4")
        FlatComboBox1.Items.Add("5")
        FlatComboBox1.Items.Add("6")
        FlatComboBox1.Items.Add("7")
        FlatComboBox1.Items.Add("8")
        FlatComboBox1.Items.Add("9")
        FlatComboBox1.Items.Add("10")
        FlatComboBox1.Items.Add("11")
        FlatComboBox1.Items.Add("12")
    End Sub
    ''' <summary>
    ''' Maps the month number text to its name in Label9, so "9" gives "SETIEMBRE"; any other text
    ''' leaves Label9 as it was. In insert mode it then runs the same three-lookup duplicate check
    ''' as agregarDetalle and sends focus to the centre box on a match. Many callers pass Nothing,
    ''' because the arguments are never read.
    ''' </summary>
    Private Sub FlatComboBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlatComboBox1.Validated
        Select Case FlatComboBox1.Text

            Case "1"
                Label9.Text = "ENERO"
            Case "2"
                Label9.Text = "FEBRERO"
            Case "3"
                Label9.Text = "MARZO"
            Case "4"
                Label9.Text = "ABRIL"
            Case "5"
                Label9.Text = "MAYO"
            Case "6"
                Label9.Text = "JUNIO"
            Case "7"
                Label9.Text = "JULIO"
            Case "8"
                Label9.Text = "AGOSTO"
            Case "9"
                Label9.Text = "SETIEMBRE"
            Case "10"
                Label9.Text = "OCTUBRE"
            Case "11"
                Label9.Text = "NOVIEMBRE"
            Case "12"
                Label9.Text = "DICIEMBRE"
        End Select

        ' Both tests are needed because the caption is also "&Grabar" in browse mode; only an
        ' enabled cmdGrabar means a new record is being typed.
        If Me.cmdGrabar.Enabled = True Then
            If Me.cmdGrabar.Text = "&Grabar" Then
                If sentFuncion.Validar_Tabla("CODANHO", "METAS", "CODANHO", Me.TextBox2.Text, EmpCodigo & " and CODCOMISIONADMINISTRATIVA = " & Val(TextBox3.Tag) & " and DESMES = '" & Label9.Text.Replace("'", "''") & "'") > 0 Then
                    If sentFuncion.Validar_Tabla("CODANHO", "METAS", "CODCOMISIONADMINISTRATIVA", TextBox3.Tag, EmpCodigo) > 0 Then
                        If sentFuncion.Validar_Tabla("CODANHO", "METAS", "DESMES", Label9.Text, EmpCodigo) > 0 Then
                            Mensaje("La meta ya fue definida en este mes. Verificar!!!")
                            TextBox3.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Down Then
            TextBox2.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda6.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Enter, if StringCadena allows it, writes "linea" to txtFocus, so finishing this box adds the
    ''' line.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                txtFocus.Text = "linea"
                txtFocus.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' descripcion_rango receives the centre box, Label8 and the COMISIONADMINISTRATIVA names. Its
    ''' returned text goes to Mensaje, which shows nothing for "0" or empty.
    ''' </summary>
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated

        Mensaje(Funcion.descripcion_rango(TextBox3, Label8, "NUMCOMISIONADMINISTRATIVA", " COMISIONADMINISTRATIVA", "DESCOMISIONADMINISTRATIVA", EmpCodigo))
        Exit Sub

    End Sub
    ''' <summary>
    ''' Uses the same character filter; Enter moves to TxtMoneda5.
    ''' </summary>
    Private Sub TxtMoneda4_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda4.KeyPress


        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtMoneda5.Focus()
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True


    End Sub

    Private Sub TxtMoneda5_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda5.KeyDown

        If e.KeyCode = Keys.Down Then
            TxtMoneda6.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda4.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Two filters apply: the StringCadena check first, then one that lets through only digits and
    ''' backspace (8). A decimal point or minus sign is therefore blocked even if StringCadena
    ''' allows it. Enter still moves focus before the second filter marks it handled.
    ''' </summary>
    Private Sub TxtMoneda5_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda5.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtMoneda6.Focus()
            End If
        End If
        If Char.IsDigit(e.KeyChar) = True Or e.KeyChar = Chr(8) Then

        Else
            e.Handled = True
        End If
        If e.KeyChar = "-" Then
            e.Handled = True
        End If


    End Sub


    Private Sub TxtMoneda6_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda6.KeyDown

        If e.KeyCode = Keys.Down Then
            TxtMoneda7.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda5.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same two filters as TxtMoneda5; Enter moves to TxtMoneda7.
    ''' </summary>
    Private Sub TxtMoneda6_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda6.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtMoneda7.Focus()
            End If
        End If
        If Char.IsDigit(e.KeyChar) = True Or e.KeyChar = Chr(8) Then

        Else
            e.Handled = True
        End If
        If e.KeyChar = "-" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Down wraps back to TextBox3, which closes the arrow-key ring.
    ''' </summary>
    Private Sub TxtMoneda7_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda7.KeyDown

        If e.KeyCode = Keys.Down Then
            TextBox3.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            TxtMoneda6.Focus()
        End If

    End Sub

    ''' <summary>
    ''' There is no StringCadena filter here, so Enter always writes "linea" to txtFocus and adds
    ''' the line. Only digits and backspace reach the box.
    ''' </summary>
    Private Sub TxtMoneda7_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda7.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)


        If KeyAscii = 13 Then
            txtFocus.Text = "linea"
            txtFocus.Focus()
        End If

        If Char.IsDigit(e.KeyChar) = True Or e.KeyChar = Chr(8) Then

        Else
            e.Handled = True
        End If
        If e.KeyChar = "-" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Resolves the centre key from the number in TextBox3 with a direct query, quotes doubled,
    ''' instead of reading TextBox3.Tag. If the same three lookups as agregarDetalle all match in
    ''' insert mode, the amounts are reset to 0 and focus returns to the centre box.
    ''' </summary>
    Private Sub TxtMoneda7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda7.Validated

        Dim codigo_cod As String
        codigo_cod = sentFuncion.ExecuteScalar("SELECT CODCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE NUMCOMISIONADMINISTRATIVA = '" & Me.TextBox3.Text.Trim.Replace("'", "''") & "' ")


        If Me.cmdGrabar.Text = "&Grabar" Then
            If sentFuncion.Validar_Tabla("CODANHO", "METAS", "CODANHO", Me.TextBox2.Text, EmpCodigo & " and CODCOMISIONADMINISTRATIVA = " & Val(codigo_cod) & " and DESMES = '" & Label9.Text.Replace("'", "''") & "'") > 0 Then
                If sentFuncion.Validar_Tabla("CODANHO", "METAS", "CODCOMISIONADMINISTRATIVA", codigo_cod, EmpCodigo) > 0 Then
                    If sentFuncion.Validar_Tabla("CODANHO", "METAS", "DESMES", Label9.Text, EmpCodigo) > 0 Then
                        Mensaje("La meta ya fue definida en este mes. Verificar!!!")
                        TxtMoneda5.Text = 0
                        TxtMoneda6.Text = 0
                        TxtMoneda7.Text = 0
                        TextBox3.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the amount non-negative: a value of 0 or less becomes "0" and unparsable text becomes
    ''' "1", so "-5" turns into "0" and "abc" into "1". Empty text is left alone so the box can be
    ''' cleared.
    ''' </summary>
    Private Sub TxtMoneda7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda7.TextChanged

        If TxtMoneda7.Text = "" Then Exit Sub
        Dim result As Decimal
        If Decimal.TryParse(Me.TxtMoneda7.Text, result) Then
            If result <= 0 Then Me.TxtMoneda7.Text = "0"
        Else
            Me.TxtMoneda7.Text = "1"

        End If

    End Sub


    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate

    End Sub

    ''' <summary>
    ''' Applies the same rule as TxtMoneda7_TextChanged: a value of 0 or less becomes "0" and
    ''' unparsable text becomes "1".
    ''' </summary>
    Private Sub TxtMoneda5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda5.TextChanged

        If TxtMoneda5.Text = "" Then Exit Sub
        Dim result As Decimal
        If Decimal.TryParse(Me.TxtMoneda5.Text, result) Then
            If result <= 0 Then Me.TxtMoneda5.Text = "0"
        Else
            Me.TxtMoneda5.Text = "1"

        End If

    End Sub
    ''' <summary>
    ''' Applies the same rule to TxtMoneda6, so "-3" becomes "0" and empty text is left as it is.
    ''' </summary>
    Private Sub TxtMoneda6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda6.TextChanged


        If TxtMoneda6.Text = "" Then Exit Sub
        Dim result As Decimal
        If Decimal.TryParse(Me.TxtMoneda6.Text, result) Then
            If result <= 0 Then Me.TxtMoneda6.Text = "0"
        Else
            Me.TxtMoneda6.Text = "1"

        End If

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub FlatComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatComboBox1.SelectedIndexChanged

    End Sub
End Class
