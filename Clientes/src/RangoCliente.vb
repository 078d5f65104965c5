' Builds a client listing report filtered by ranges of client number, zone, client type,
' salesperson, collector and entry date. On load the form sets its captions, fills both zone
' combos with an extra blank "no zone" row, and applies the window state and gradient colours
' stored in ElriVo.xml; on closing it writes them back to the same file. The range boxes accept
' only characters found in Principal.StringCadena, open a lookup on '*', and move focus with Enter
' and the arrow keys. Mostrar runs Validaciones, then ArmarCondicion to build an SQL fragment in
' condicion, then infRangoCliente, which picks grouping, sort and a correctness option and passes
' everything to Principal.informe for a Crystal report shown in Principal.Ver.
Imports CrystalDecisions.Shared

''' <summary>
''' The private fields below carry state between handlers: the zone selections captured when a combo
''' changes, and the condition, sort and grouping values that cmdMostrar_Click builds and reads in
''' sequence.
''' </summary>
Public Class RangoCliente
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Its Zona(company code) fills the lower-bound zone combo; CargarZona2 reads its list from
    ''' SentCliente instead.
    ''' </summary>
    Dim SentSucursal As New SentSucursal.Sucursal
    Dim SentCliente As New SentClientes.Clientes
    ''' <summary>
    ''' dtZona is replaced by a new table on each CargarZona1 call, so the combo is rebound every
    ''' time.
    ''' </summary>
    Dim dtZona As DataTable
    Dim DtZona2 As DataTable
    ''' <summary>
    ''' newRow1 and i are scratch values shared by both zone loaders; nothing else reads them.
    ''' </summary>
    Dim newRow1 As DataRow
    Dim i As Integer
    ''' <summary>
    ''' zona1 and zona2 hold the NUMZONA of the chosen zones, or empty when the blank row is chosen
    ''' or the lookup fails; Validaciones and ArmarCondicion read them, so they must be current
    ''' before Mostrar is pressed.
    ''' </summary>
    Dim zona1 As String
    Dim zona2 As String
    ''' <summary>
    ''' Zone descriptions, passed to the report next to the other range descriptions.
    ''' </summary>
    Dim desZona1 As String
    Dim desZona2 As String
    ''' <summary>
    ''' Grouping code from 0 to 3, set by infRangoCliente from the radio buttons.
    ''' </summary>
    Dim tipo As Int32
    ''' <summary>
    ''' SQL fragment rebuilt from scratch by ArmarCondicion on every Mostrar.
    ''' </summary>
    Dim condicion As String
    ''' <summary>
    ''' Comma-separated list of sort columns built in infRangoCliente.
    ''' </summary>
    Dim orden As String

    ''' <summary>
    ''' Keeps the colour names so _Closing can write them to the configuration file.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomRightColor.ColorChanged, TopLeftColor.ColorChanged
        ' Refresh forces OnPaintBackground to redraw the gradient with the new colour.
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Color1 and Color2 are assigned only in ColorChanged; they are what _Closing saves under
    ''' RangoClientesColor1 and RangoClientesColor2.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String
    ''' <summary>
    ''' Replaces the default background with a diagonal gradient over the whole client area, from
    ''' TopLeftColor at the upper-left corner to BottomRightColor at the lower-right.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim br As System.Drawing.Brush
        Try
            'Draw the gradient On the form	
            br = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            ' Any exception while creating or filling is swallowed by the empty Catch; the Finally
            ' still disposes the brush when one was created.
            e.Graphics.FillRectangle(br, Me.ClientRectangle)

        Catch
        Finally
            If Not (br Is Nothing) Then
                br.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The gradient depends on the size of the client rectangle, so each resize repaints the whole
    ''' form rather than only the newly exposed strip.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' This reads ElriVo.xml from the assembly's folder. Under configuration/Usuario, the add
    ''' entries used are: RangoClientes, where "1" means maximized and any other value means normal,
    ''' plus RangoClientesColor1 and RangoClientesColor2.
    ''' </summary>
    Private Sub Configuraciones()
        ' ruta del archivo de configuracion
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' The configuration file is looked up in the folder of the running assembly, not the
        ' working directory.
        Dim path As String = asm.Location
        Dim dir As String = path
        dir = System.IO.Path.GetDirectoryName(path)
        Dim file As New System.IO.FileInfo(dir & "\ElriVo.xml")

        Dim doc As New Xml.XmlDocument ' define un objeto para leer el xml
        ' Load throws if the file is missing or not well-formed XML; nothing here catches it, so
        ' the exception leaves the Load handler that called this method.
        doc.Load(file.FullName)
        Dim child As Xml.XmlNode
        ' Walks every child of configuration/Usuario; only "add" elements are examined and each
        ' key is matched on its own, so the order of entries does not matter and unknown keys are
        ' ignored.
        For Each child In doc("configuration")("Usuario")
            If child.Name = "add" Then
                If child.Attributes.GetNamedItem("key").Value = "RangoClientes" Then
                    If child.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If child.Attributes.GetNamedItem("key").Value = "RangoClientesColor1" Then
                    ' Color.FromName turns the stored name back into a colour, the reverse of
                    ' storing Color.Name in ColorChanged.
                    Me.TopLeftColor.Color = System.Drawing.Color.FromName(child.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If child.Attributes.GetNamedItem("key").Value = "RangoClientesColor2" Then
                    Me.BottomRightColor.Color = System.Drawing.Color.FromName(child.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Counterpart of Configuraciones: reloads the same file, overwrites the value attribute of the
    ''' three known keys with the current state, and saves. A key that is absent from the file is
    ''' not created.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' ruta del archivo de configuracion
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim path As String = asm.Location
        Dim dir As String = path
        dir = System.IO.Path.GetDirectoryName(path)
        Dim file As New System.IO.FileInfo(dir & "\ElriVo.xml")

        Dim doc As New Xml.XmlDocument ' define un objeto para leer el xml
        doc.Load(file.FullName)
        Dim child As Xml.XmlNode
        For Each child In doc("configuration")("Usuario")
            If child.Name = "add" Then
                If child.Attributes.GetNamedItem("key").Value = "RangoClientes" Then
                    ' Stores "1" for maximized and "0" otherwise, matching Configuraciones, which
                    ' treats anything but "1" as normal; a minimized window is also saved as "0".
                    If Me.WindowState = FormWindowState.Maximized Then
                        child.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        child.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If child.Attributes.GetNamedItem("key").Value = "RangoClientesColor1" Then
                    child.Attributes.GetNamedItem("value").Value = Me.Color1
                End If
                If child.Attributes.GetNamedItem("key").Value = "RangoClientesColor2" Then
                    child.Attributes.GetNamedItem("value").Value = Me.Color2
                End If
            End If
        Next
        ' Save overwrites the file in place; other entries under Usuario are kept because the
        ' whole document was loaded and only three values changed.
        doc.Save(file.FullName)

    End Sub
    ''' <summary>
    ''' Attached to the form's KeyPress in Texto; Escape (ASCII 27) closes the form, which runs
    ''' _Closing and saves the settings.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then Me.Close()
    End Sub
    ''' <summary>
    ''' Resets every range box and description label, reloads both zone lists and restores the
    ''' default report options; the Limpiar button calls it as well.
    ''' </summary>
    Private Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        Label6.Text = ""
        Label10.Text = ""
        TextBox4.Text = ""
        TextBox3.Text = ""
        Label8.Text = ""
        Label7.Text = ""
        TextBox6.Text = ""
        TextBox5.Text = ""
        Label13.Text = ""
        Label12.Text = ""
        TextBox8.Text = ""
        TextBox7.Text = ""
        Label19.Text = ""
        Label18.Text = ""
        Fecha1.ResetText()
        Fecha2.ResetText()
        Try
            ' A failure while reloading the zones is reported through Principal.Mensaje instead of
            ' stopping the rest of the reset.
            Call CargarZona1()
            Call CargarZona2()
            ' The blank row appended by the loaders is the last item, so Count - 1 selects "no
            ' zone". Example: 4 zones plus the blank row give 5 items and index 4.
            Me.FlatComboBox1.SelectedIndex = Me.FlatComboBox1.Items.Count - 1
            Me.FlatComboBox2.SelectedIndex = Me.FlatComboBox2.Items.Count - 1
        Catch ex As Exception
            Call Principal.Mensaje(ex.Message)
        End Try
        ' Defaults: FlatRadioButton1 means no grouping (tipo 0), FlatRadioButton4 sorts by
        ' ORDENCLIENTE, FlatRadioButton11 gives correcto 4 ("Ninguno"), and FlatCheckBox2 off adds
        ' no OBSERVACION filter.
        Me.FlatRadioButton1.Checked = True
        Me.FlatRadioButton4.Checked = True
        Me.FlatRadioButton11.Checked = True
        Me.FlatCheckBox2.Checked = False
        ' Focus returns to the first field of the Enter and arrow navigation chain.
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Sets captions and tooltips, creates the empty zone tables and hooks the Escape handler; it
    ''' must run before Limpiar (see _Load).
    ''' </summary>
    Private Sub Texto()
        'TABLAS
        dtZona = New DataTable("ZONA")
        ' Empty placeholders: the loaders read Rows.Count before replacing them, so they must
        ' exist before the first load.
        DtZona2 = New DataTable("ZONA")

        'LABELS
        Label1.Text = "Desde Cliente"
        Label14.Text = "Hasta Cliente"
        Label4.Text = "Desde Zona"
        Label22.Text = "Hasta Zona"
        Label3.Text = "Desde Tipo de Cliente"
        Label2.Text = "Hasta Tipo de Cliente"
        Label11.Text = "Desde Vendedor"
        Label9.Text = "Hasta Vendedor"
        Label17.Text = "Desde Cobrador"
        Label15.Text = "Hasta Cobrador"
        Label5.Text = "Desde Fecha"
        Label23.Text = "Hasta Fecha"
        'BUTTONS
        cmdMostrar.Text = "&Mostrar"
        cmdLimpiar.Text = "Li&mpiar"
        'TOOL TIP
        Tool1.SetToolTip(cmdMostrar, "Muestra el Informe en Formato de Impresion")
        Tool1.SetToolTip(cmdLimpiar, "Limpia la pantalla")
        ' The handler is attached at runtime, once per call of Texto.
        AddHandler KeyPress, AddressOf Salir
    End Sub
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Texto()
        ' Texto must run before Limpiar. Texto creates dtZona and DtZona2, which CargarZona1 and
        ' CargarZona2 read. Without them, the Try in Limpiar would catch the error and leave
        ' both zone lists unfilled.
        Limpiar()
        ' Configuraciones runs last, so the saved window state and colours override whatever was
        ' set before it.
        Principal.AsignarEventos(Me)
        Configuraciones()
    End Sub
    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        ' The report runs only when every range is in order; ArmarCondicion must run before
        ' infRangoCliente because the latter passes condicion to the report.
        If Validaciones() Then
            ArmarCondicion()
            infRangoCliente()
        End If
    End Sub
    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub

    ''' <summary>
    ''' Key filter shared by all range boxes: a character not found in Principal.StringCadena
    ''' becomes 0 and is swallowed. Enter moves to the next field and '*' (42) opens a lookup, but
    ''' only when those characters are in StringCadena, since otherwise KeyAscii is zeroed first.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox2.Focus()
        End If
        If KeyAscii = 42 Then
            ' Lookup over CLIENTES; afterwards a nonzero Campo_clave_tablas means a row was
            ' chosen.
            Call MdBuscador.Buscar_Tabla("CLIENTES", "APELLIDO", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "NOMBRE", "Nombre", "NUMCEDULA", "DNI", "RUC", "RUC", "FECHAINGRESO", "Fecha de Ingreso", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                ' The key goes to Tag and the visible client number to Text; the label gets
                ' surname and first name joined by a space through a separate query, while the
                ' other lookups use Campo_descripcion_tablas directly.
                TextBox1.Tag = MdBuscador.Campo_clave_tablas
                TextBox1.Text = MdBuscador.Campo_numero_tablas
                Label6.Text = Principal.funcion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            End If
            ' Zeroing here keeps the '*' itself out of the box.
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Upper client bound; works like TextBox1 and Enter moves on to the first zone combo.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then FlatComboBox1.Focus()
        End If
        If KeyAscii = 42 Then
            Call MdBuscador.Buscar_Tabla("CLIENTES", "APELLIDO", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "NOMBRE", "Nombre", "NUMCEDULA", "DNI", "RUC", "RUC", "FECHAINGRESO", "Fecha de Ingreso", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox2.Tag = MdBuscador.Campo_clave_tablas
                TextBox2.Text = MdBuscador.Campo_numero_tablas
                Label10.Text = Principal.funcion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The zone combos use the same character filter; Enter only moves focus and there is no
    ''' lookup.
    ''' </summary>
    Private Sub FlatComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FlatComboBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then FlatComboBox2.Focus()
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub FlatComboBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FlatComboBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox4.Focus()
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' TextBox4 is the lower client-type bound (the &gt;= side in ArmarCondicion) and TextBox3 the
    ''' upper; the label takes the description straight from the lookup.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox3.Focus()
        End If
        If KeyAscii = 42 Then
            Call MdBuscador.Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox4.Tag = MdBuscador.Campo_clave_tablas
                TextBox4.Text = MdBuscador.Campo_numero_tablas
                Label8.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox6.Focus()
        End If
        If KeyAscii = 42 Then
            Call MdBuscador.Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox3.Tag = MdBuscador.Campo_clave_tablas
                TextBox3.Text = MdBuscador.Campo_numero_tablas
                Label7.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' TextBox6 and TextBox5 are the lower and upper salesperson bounds.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox5.Focus()
        End If
        If KeyAscii = 42 Then
            Call MdBuscador.Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox6.Tag = MdBuscador.Campo_clave_tablas
                TextBox6.Text = MdBuscador.Campo_numero_tablas
                Label13.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox8.Focus()
        End If
        If KeyAscii = 42 Then
            Call MdBuscador.Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox5.Tag = MdBuscador.Campo_clave_tablas
                TextBox5.Text = MdBuscador.Campo_numero_tablas
                Label12.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' TextBox8 and TextBox7 are the lower and upper collector bounds; Enter from TextBox7
    ''' continues to the dates.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox7.Focus()
        End If
        If KeyAscii = 42 Then
            Call MdBuscador.Buscar_Tabla("COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "Buscar Cobrador", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox8.Tag = MdBuscador.Campo_clave_tablas
                TextBox8.Text = MdBuscador.Campo_numero_tablas
                Label19.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then Fecha1.Focus()
        End If
        If KeyAscii = 42 Then
            Call MdBuscador.Buscar_Tabla("COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "Buscar Cobrador", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox7.Tag = MdBuscador.Campo_clave_tablas
                TextBox7.Text = MdBuscador.Campo_numero_tablas
                Label18.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The date fields have no character filter; '*' shows the control's own Mensaje text.
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            Fecha2.Focus()
        End If
        If KeyAscii = 42 Then Call Principal.Mensaje(Fecha1.Mensaje)

    End Sub

    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            ' Enter from the last date puts focus on Mostrar, ending the chain.
            cmdMostrar.Focus()
        End If
        If KeyAscii = 42 Then Call Principal.Mensaje(Fecha2.Mensaje)
    End Sub

    ''' <summary>
    ''' The arrows walk the same chain as Enter in both directions: TextBox1, TextBox2,
    ''' FlatComboBox1, FlatComboBox2, TextBox4, TextBox3, TextBox6, TextBox5, TextBox8, TextBox7,
    ''' Fecha1, Fecha2. Up from TextBox1 wraps to Fecha2, and Down from Fecha2 wraps back here.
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
                Me.FlatComboBox1.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                FlatComboBox2.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox3.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox6.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox5.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox8.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox7.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox8.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha1.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox7.Focus()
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

    Private Sub FlatComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FlatComboBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
                e.Handled = True
            Case Keys.Down
                FlatComboBox2.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub FlatComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FlatComboBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                FlatComboBox1.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox4.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' On leaving the field, descripcion_rango gets the box, its label, the number column, table
    ''' and description expression for the current company; whatever text it returns is passed to
    ''' Principal.Mensaje.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox1, Label6, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", Principal.EmpCodigo))
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox2, Label10, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", Principal.EmpCodigo))
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox4, Label8, "NUMTIPOCLIENTE", "TIPOCLIENTE", "DESTIPOCLIENTE", Principal.EmpCodigo))
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox3, Label7, "NUMTIPOCLIENTE", "TIPOCLIENTE", "DESTIPOCLIENTE", Principal.EmpCodigo))
    End Sub

    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox6, Label13, "NUMVENDEDOR", "VENDEDOR", "DESVENDEDOR", Principal.EmpCodigo))
    End Sub

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox5, Label12, "NUMVENDEDOR", "VENDEDOR", "DESVENDEDOR", Principal.EmpCodigo))
    End Sub

    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox8, Label19, "NUMCOBRADOR", "COBRADOR", "DESCOBRADOR", Principal.EmpCodigo))
    End Sub

    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated
        Call Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox7, Label18, "NUMCOBRADOR", "COBRADOR", "DESCOBRADOR", Principal.EmpCodigo))
    End Sub

    ''' <summary>
    ''' The dates report the control's Mensaje on leaving the field.
    ''' </summary>
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Call Principal.Mensaje(Fecha1.Mensaje)
    End Sub

    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        Call Principal.Mensaje(Fecha2.Mensaje)
    End Sub

    ''' <summary>
    ''' Checks, in screen order, each range whose both ends are filled, and stops at the first
    ''' reversed one with a message and focus on its upper bound. A range with one end or none set
    ''' always passes.
    ''' </summary>
    Public Function Validaciones() As Boolean
        If TextBox1.Text.Length() <> 0 And TextBox2.Text.Length() <> 0 Then
            ' Bounds are compared as strings, matching ArmarCondicion, which also quotes them as
            ' text; for example "10" is less than "9" here.
            If TextBox2.Text < TextBox1.Text Then
                Call Principal.Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox2.Focus()
                Return False
            End If
        End If
        ' Zone bounds are compared through the NUMZONA values captured on selection, not through
        ' combo positions.
        If zona1 <> "" And zona2 <> "" Then
            If zona2 < zona1 Then
                Call Principal.Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                FlatComboBox2.Focus()
                Return False
            End If
        End If
        If TextBox4.Text.Length() <> 0 And TextBox3.Text.Length() <> 0 Then
            If TextBox3.Text < TextBox4.Text Then
                Call Principal.Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox3.Focus()
                Return False
            End If
        End If
        If TextBox6.Text.Length() <> 0 And TextBox5.Text.Length() <> 0 Then
            If TextBox5.Text < TextBox6.Text Then
                Call Principal.Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox5.Focus()
                Return False
            End If
        End If
        If TextBox8.Text.Length() <> 0 And TextBox7.Text.Length() <> 0 Then
            If TextBox7.Text < TextBox8.Text Then
                Call Principal.Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox7.Focus()
                Return False
            End If
        End If
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            ' Dates are compared as date values through FechaDate, unlike the other ranges.
            If Fecha2.FechaDate < Fecha1.FechaDate Then
                Call Principal.Mensaje("La fecha debe ser mayor")
                Fecha2.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    'DUPLICA LAS COMILLAS PARA USAR EL TEXTO DENTRO DE UN LITERAL SQL
    Private Function Comillas(ByVal valor As String) As String
        ' Example: a'b becomes a''b, so the value stays one SQL string literal.
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Builds condicion from scratch on each call. For each pair, both ends give a &gt;= and &lt;=
    ''' pair, one end gives a single bound and none adds nothing, so an empty form yields an empty
    ''' string. Every fragment starts with "AND".
    ''' </summary>
    Private Sub ArmarCondicion()
        condicion = ""
        'cliente
        If TextBox1.Text.Length() <> 0 And TextBox2.Text.Length() <> 0 Then
            ' Example: lower 100 and upper 200 give "AND C.NUMCLIENTE >= '100' AND C.NUMCLIENTE <=
            ' '200' ".
            condicion = condicion & "AND C.NUMCLIENTE >= '" & Comillas(TextBox1.Text) & "' AND C.NUMCLIENTE <= '" & Comillas(TextBox2.Text) & "' "
        End If
        If TextBox1.Text.Length() <> 0 And TextBox2.Text.Length() = 0 Then
            condicion = condicion & "AND C.NUMCLIENTE >= '" & Comillas(TextBox1.Text) & "'"
        End If
        If TextBox1.Text.Length() = 0 And TextBox2.Text.Length() <> 0 Then
            condicion = condicion & "AND C.NUMCLIENTE <= '" & Comillas(TextBox2.Text) & "' "
        End If
        'zona
        If zona1 <> "" And zona2 <> "" Then
            ' Zone bounds use the NUMZONA values set in the SelectedValueChanged handlers, not the
            ' combo text.
            condicion = condicion & "AND Z.NUMZONA >= '" & zona1 & "' AND Z.NUMZONA <= '" & zona2 & "' "
        End If
        If zona1 <> "" And zona2 = "" Then
            condicion = condicion & "AND Z.NUMZONA >= '" & zona1 & "' "
        End If
        If zona1 = "" And zona2 <> "" Then
            condicion = condicion & "AND Z.NUMZONA <= '" & zona2 & "' "
        End If
        'tipoclientes
        If TextBox4.Text.Length() <> 0 And TextBox3.Text.Length() <> 0 Then
            condicion = condicion & "AND TC.NUMTIPOCLIENTE >= '" & Comillas(TextBox4.Text) & "' AND TC.NUMTIPOCLIENTE <= '" & Comillas(TextBox3.Text) & "' "
        End If
        If TextBox4.Text.Length <> 0 And TextBox3.Text.Length() = 0 Then
            condicion = condicion & "AND TC.NUMTIPOCLIENTE >= '" & Comillas(TextBox4.Text) & "'"
        End If
        If TextBox4.Text.Length = 0 And TextBox3.Text.Length() <> 0 Then
            condicion = condicion & "AND TC.NUMTIPOCLIENTE <= '" & Comillas(TextBox3.Text) & "' "
        End If
        'vendedor
        If TextBox6.Text.Length() <> 0 And TextBox5.Text.Length() <> 0 Then
            condicion = condicion & "AND V.NUMVENDEDOR >= '" & Comillas(TextBox6.Text) & "' AND V.NUMVENDEDOR <= '" & Comillas(TextBox5.Text) & "' "
        End If
        If TextBox6.Text.Length <> 0 And TextBox5.Text.Length() = 0 Then
            condicion = condicion & "AND V.NUMVENDEDOR >= '" & Comillas(TextBox6.Text) & "'"
        End If
        If TextBox6.Text.Length() = 0 And TextBox5.Text.Length <> 0 Then
            condicion = condicion & "AND V.NUMVENDEDOR <= '" & Comillas(TextBox5.Text) & "' "
        End If
        'cobrador
        If TextBox8.Text.Length() <> 0 And TextBox7.Text.Length() <> 0 Then
            condicion = condicion & "AND CO.NUMCOBRADOR >= '" & Comillas(TextBox8.Text) & "' AND CO.NUMCOBRADOR <= '" & Comillas(TextBox7.Text) & "' "
        End If
        If TextBox8.Text.Length <> 0 And TextBox7.Text.Length() = 0 Then
            condicion = condicion & "AND CO.NUMCOBRADOR >= '" & Comillas(TextBox8.Text) & "'"
        End If
        If TextBox8.Text.Length = 0 And TextBox7.Text.Length <> 0 Then
            condicion = condicion & "AND CO.NUMCOBRADOR <= '" & Comillas(TextBox7.Text) & "' "
        End If
        'fecha
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            ' The lower date starts at 00:00:00 and the upper ends at 23:59:59, so both days are
            ' included: the same day in both fields selects that whole day.
            condicion = condicion & "AND C.FECHAINGRESO  >= CAST('" & Fecha1.FechaCadena & " 00:00:00 ' AS DATETIME) AND CAST(C.FECHAINGRESO AS DATETIME) <= CAST('" & Fecha2.FechaCadena & " 23:59:59 ' AS DATETIME) "
        End If
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena = "" Then
            condicion = condicion & "AND C.FECHAINGRESO >= CAST('" & Fecha1.FechaCadena & " 00:00:00 ' AS DATETIME) "
        End If
        If Fecha1.FechaCadena = "" And Fecha2.FechaCadena <> "" Then
            condicion = condicion & "AND C.FECHAINGRESO <= CAST('" & Fecha2.FechaCadena & " 23:59:59 ' AS DATETIME) "
        End If
        If Me.FlatCheckBox2.Checked Then
            ' Keeps only clients with a non-empty OBSERVACION; in SQL a NULL observation also
            ' fails the <> test and is dropped.
            condicion = condicion & " AND C.OBSERVACION <> '' "
        End If
    End Sub

    ''' <summary>
    ''' Chooses grouping, sort and correctness option from the radio buttons, fills the report with
    ''' the range descriptions and condicion, and shows it maximized in a fresh viewer.
    ''' </summary>
    Private Sub infRangoCliente()
        Dim correcto As Int32
        Dim descorrecto As String = ""
        ' A new viewer and report object are created on every run and stored in Principal,
        ' replacing the previous ones.
        Principal.Ver = New VerInformes
        Principal.reporte = New Reportes.infRangoCliente
        orden = ""
        ' FlatRadioButton1 gives tipo 0 with no leading sort column; buttons 2 and 3 and the
        ' remaining case group by salesperson, zone or client type, and that description column is
        ' sorted first.
        If Me.FlatRadioButton1.Checked = True Then
            tipo = 0
        ElseIf Me.FlatRadioButton2.Checked = True Then
            orden = "DESVENDEDOR"
            tipo = 1
        ElseIf Me.FlatRadioButton3.Checked = True Then
            orden = "DESZONA"
            tipo = 2
        Else
            orden = "DESTIPOCLIENTE"
            tipo = 3
        End If
        ' Example: zone grouping with FlatRadioButton5 gives "DESZONA, RUC"; no grouping with
        ' FlatRadioButton4 gives just "ORDENCLIENTE".
        If orden <> "" Then orden = orden & ", "
        If Me.FlatRadioButton4.Checked = True Then
            orden = orden & "ORDENCLIENTE"
        ElseIf Me.FlatRadioButton5.Checked = True Then
            orden = orden & "RUC"
        Else
            orden = orden & "DESCLIENTE"
        End If
        ' If none of FlatRadioButton8 to 11 is checked, correcto stays 0 and descorrecto stays
        ' empty.
        If Me.FlatRadioButton8.Checked = True Then
            correcto = 1
            descorrecto = "Correctos"
        ElseIf Me.FlatRadioButton9.Checked = True Then
            correcto = 2
            descorrecto = "Incorrectos"
        ElseIf Me.FlatRadioButton10.Checked = True Then
            correcto = 3
            descorrecto = "Todos"
        ElseIf Me.FlatRadioButton11.Checked = True Then
            correcto = 4
            descorrecto = "Ninguno"
        End If
        ' The label texts passed here are the range descriptions filled by the lookups; the two
        ' literal 0 arguments are passed unchanged.
        Principal.reporte.SetDataSource(Principal.informe.infRangoClientes(Label6.Text, Label10.Text, Label13.Text, Label12.Text, Label19.Text, _
                                                       Label18.Text, Label8.Text, Label7.Text, Fecha1.FechaCadena, Fecha2.FechaCadena, _
                                                       desZona1, desZona2, 0, condicion, orden, 0, tipo, correcto, descorrecto))
        ' The group tree is hidden before binding; the viewer is then maximized and shown without
        ' blocking this form.
        Principal.Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Principal.Ver.MyCrystalReportViewer1.ReportSource = Principal.reporte
        Principal.Ver.WindowState = FormWindowState.Maximized
        Principal.Ver.Show()

    End Sub

    'CARGA LOS COMBO DESDE Y HASTA CON ZONAS
    Private Sub CargarZona1()
        ' Clears the previous table before it is replaced; the first call sees the empty table
        ' created in Texto.
        If dtZona.Rows.Count > 0 Then
            dtZona.Clear()
        End If

        ' Copy gives the combo its own table, so appending the blank row leaves the table returned
        ' by Zona untouched.
        dtZona = SentSucursal.Zona(Principal.EmpCodigo).Copy
        ' i is one past the old row count: with 5 zone rows i is 6 and the added row sits at index
        ' 5, which is i - 1.
        i = dtZona.Rows.Count + 1
        newRow1 = dtZona.NewRow
        dtZona.Rows.Add(newRow1)
        ' The blank row has CODIGO 0 and an empty description; Limpiar selects it to mean no zone.
        dtZona.Rows(i - 1)("CODIGO") = 0
        dtZona.Rows(i - 1)("DESCRIPCION") = ""
        Me.FlatComboBox1.DataSource = dtZona
        Me.FlatComboBox1.ValueMember = "CODIGO"
        Me.FlatComboBox1.DisplayMember = "DESCRIPCION"
    End Sub

    Private Sub CargarZona2()
        If DtZona2.Rows.Count > 0 Then
            DtZona2.Clear()
        End If

        ' Same as CargarZona1, but the list comes from SentCliente.Zona.
        DtZona2 = SentCliente.Zona(Principal.EmpCodigo).Copy
        i = DtZona2.Rows.Count + 1
        newRow1 = DtZona2.NewRow
        DtZona2.Rows.Add(newRow1)
        DtZona2.Rows(i - 1)("CODIGO") = 0
        DtZona2.Rows(i - 1)("DESCRIPCION") = ""
        Me.FlatComboBox2.DataSource = DtZona2
        Me.FlatComboBox2.ValueMember = "CODIGO"
        Me.FlatComboBox2.DisplayMember = "DESCRIPCION"
    End Sub
    'SELECCIONA LA ZONA DESDE
    Private Sub FlatComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlatComboBox1.SelectedValueChanged
        ' Turns the chosen CODZONA into its NUMZONA and description with two lookups. A result of
        ' "0", or any exception, leaves both empty, which Validaciones and ArmarCondicion read as
        ' no lower zone bound.
        Try
            zona1 = Principal.funcion.Descripcion_Tabla("NUMZONA", "ZONA", "CODZONA", FlatComboBox1.SelectedValue, Principal.EmpCodigo)
            desZona1 = Principal.funcion.Descripcion_Tabla("DESZONA", "ZONA", "CODZONA", FlatComboBox1.SelectedValue, Principal.EmpCodigo)
            If zona1 = "0" Then
                zona1 = ""
                desZona1 = ""
            End If
        Catch ex As Exception
            zona1 = ""
            desZona1 = ""
        End Try
    End Sub
    'SELECCIONA LA ZONA HASTA
    Private Sub FlatComboBox2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlatComboBox2.SelectedValueChanged
        ' Same for the upper zone; an empty zona2 means no upper bound.
        Try
            zona2 = Principal.funcion.Descripcion_Tabla("NUMZONA", "ZONA", "CODZONA", FlatComboBox2.SelectedValue, Principal.EmpCodigo)
            desZona2 = Principal.funcion.Descripcion_Tabla("DESZONA", "ZONA", "CODZONA", FlatComboBox2.SelectedValue, Principal.EmpCodigo)
            If zona2 = "0" Then
                zona2 = ""
                desZona2 = ""
            End If
        Catch ex As Exception
            zona2 = ""
            desZona2 = ""
        End Try
    End Sub

End Class
