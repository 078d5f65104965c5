' Provides a filter form for a sales-returns report: the user enters from/to ranges for branch,
' customer, voucher type, return number, currency and date, plus a report currency, its exchange
' rate and an optional user. Each range box accepts only characters found in StringCadena, opens a
' lookup on '*' and moves focus on Enter or the arrow keys. On leaving a box, a Validated handler
' fills the matching description label. cmdMostrar runs Validaciones, then ArmarCondicion builds
' the SQL fragment in condiciones, then infInforme passes it with the raw field values to
' informe.infRangoDevolucionesVenta and shows the result in a Crystal Reports viewer. The window
' state and the two background gradient colors are read from ElriVo.xml on load and written back
' on close.
Imports System.IO
Imports System.IO.Path
Imports System.Xml
Imports System.Reflection
Imports System.Data.OleDb

Public Class RangoDevolucionesVentas
    ''' <summary>
    ''' SQL filter text built from scratch by ArmarCondicion and read only by infInforme, so it
    ''' always reflects the boxes as they were when Mostrar was pressed. Every fragment starts with
    ''' AND, so the receiving query must already have a WHERE clause to append it to.
    ''' </summary>
    Dim condiciones As String = ""
    ''' <summary>
    ''' Decimal count for report amounts, set by DecimalMoneda from the chosen report currency and
    ''' passed to the report data call.
    ''' </summary>
    Dim canDecimales As Integer
    ''' <summary>
    ''' Color1 and Color2 hold the names of the two gradient colors; only ColorChanged fills them,
    ''' and _Closing saves them to ElriVo.xml.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String
    ''' <summary>
    ''' ORDER BY prefix chosen in infInforme from the sort radio buttons and passed to the report
    ''' data call.
    ''' </summary>
    Dim orden As String
    ''' <summary>
    ''' Repaints the form with the new gradient and records both color names so _Closing can persist
    ''' them.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints the whole client area with a diagonal gradient, from TopLeftColor in the top-left
    ''' corner to BottomRightColor in the bottom-right, instead of a plain background.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim brush As System.Drawing.Brush
        Try
            ' LinearGradientBrush throws when the rectangle has zero width or height, such as a
            ' minimized form; the empty Catch then leaves the background unpainted for that pass.
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, _
                        TopLeftColor.Color, _
                        BottomRightColor.Color, _
                        System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        Catch
        Finally
            ' The brush stays Nothing if its constructor threw, so it is disposed only when it was
            ' actually created.
            If Not brush Is Nothing Then brush.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' The gradient is computed from ClientRectangle, so the form is repainted on every resize to
    ''' stretch it over the new size.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Applies the saved user settings from the Usuario section of ElriVo.xml: the key Devolucion
    ''' sets the window state, and DevolucionColor1 and DevolucionColor2 set the gradient colors.
    ''' </summary>
    Private Sub Configuraciones()
        Dim ArchivoXml As FileInfo
        Dim RutaXML As String
        Dim fichero As XmlDocument
        Dim nodo As XmlNode
        ' ElriVo.xml is read from the folder of the running assembly. Load throws if the file is
        ' missing or malformed.
        RutaXML = Assembly.GetExecutingAssembly.Location
        ' Asignamos el archivo y la ruta
        ArchivoXml = New FileInfo(GetDirectoryName(RutaXML) & "\ElriVo.xml")
        ' Creamos el documento Xml
        fichero = New XmlDocument()
        ' Abrimos el archivo partiendo de su ruta completa
        fichero.Load(ArchivoXml.FullName)
        ' Item returns Nothing when the configuration or Usuario element is missing, and the loop
        ' then throws a NullReferenceException.
        For Each nodo In fichero.Item("configuration").Item("Usuario")
            ' Only add elements are examined, so comments and other node types inside Usuario are
            ' skipped.
            If nodo.Name = "add" Then
                ' An add element without a key or value attribute makes GetNamedItem return
                ' Nothing, and reading .Value then throws.
                If nodo.Attributes.GetNamedItem("key").Value = "Devolucion" Then
                    ' Only the exact text "1" maximizes the form; any other value, including an
                    ' empty one, gives a normal window.
                    If nodo.Attributes.GetNamedItem("value").Value = "1" Then
                        WindowState = FormWindowState.Maximized
                    Else
                        WindowState = FormWindowState.Normal
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "DevolucionColor1" Then
                    ' Color.FromName does not throw on an unknown name, so a bad value in the file
                    ' yields an unnamed color rather than an error.
                    TopLeftColor.Color = Color.FromName(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "DevolucionColor2" Then
                    BottomRightColor.Color = Color.FromName(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirror of Configuraciones: it reloads ElriVo.xml, overwrites the values of the same three
    ''' keys and saves the file. It runs on every close, including the Esc key handled by Salir.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim ArchivoXml As FileInfo
        Dim RutaXML As String
        Dim fichero As XmlDocument
        Dim nodo As XmlNode

        RutaXML = Assembly.GetExecutingAssembly.Location
        ' Asignamos el archivo y la ruta
        ArchivoXml = New FileInfo(GetDirectoryName(RutaXML) & "\ElriVo.xml")
        ' Creamos el documento Xml
        fichero = New XmlDocument
        ' Abrimos el archivo partiendo de su ruta completa
        fichero.Load(ArchivoXml.FullName)
        For Each nodo In fichero.Item("configuration").Item("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = "Devolucion" Then
                    ' Stores "1" for maximized and "0" otherwise, the same encoding that
                    ' Configuraciones reads back.
                    If WindowState = FormWindowState.Maximized Then
                        nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "DevolucionColor1" Then
                    ' Color1 and Color2 are written as they stand; they change only when
                    ' ColorChanged has run during this session.
                    nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "DevolucionColor2" Then
                    nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' Save rewrites the whole file. Other keys in the document are kept because only the three
        ' matched values were changed in memory.
        fichero.Save(ArchivoXml.FullName)
    End Sub
    ''' <summary>
    ''' Closes the form when the Esc character (code 27) arrives; texto attaches it to the form's
    ''' KeyPress event.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 27 Then Me.Close()
    End Sub
    ''' <summary>
    ''' Resets every criterion to its starting state: empty range boxes and labels, both dates set
    ''' to today, the default report currency with its exchange rate, and the default radio buttons.
    ''' Focus then goes to the first box.
    ''' </summary>
    Public Sub Limpiar()

        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
        Me.TextBox7.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox9.Text = ""
        Me.TextBox10.Text = ""
        Me.TextBox11.Text = ""
        Me.Label15.Text = ""
        Me.Label16.Text = ""
        Me.Label18.Text = ""
        Me.Label19.Text = ""
        Me.Label20.Text = ""
        Me.Label22.Text = ""
        Me.Label30.Text = ""
        Me.Label31.Text = ""
        Me.Label32.Text = ""
        Me.Label34.Text = ""
        ' ResetText clears any previous entry before today's date is written as a short date
        ' string.
        Fecha1.ResetText()
        Fecha2.ResetText()
        Fecha1.Text = Now.ToShortDateString
        Fecha2.Text = Now.ToShortDateString
        ' Clears the shared lookup key that each KeyPress handler tests after Buscar_Tabla
        ' returns.
        MdBuscador.Campo_clave_tablas = 0
        ' This must come after Fecha2 is set, because MonedaPredeterminada calls MonedaCotizacion,
        ' which looks up the exchange rate for Fecha2.FechaCadena.
        MonedaPredeterminada()
        ' FlatRadioButton10 makes infInforme send modalidad 0, and FlatRadioButton1 makes it send
        ' a blank orden.
        Me.FlatRadioButton10.Checked = True
        Me.FlatRadioButton1.Checked = True
        Me.FlatRadioButton2.Checked = True
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Sets the caption of every label, check box and button, plus the button tooltips, then
    ''' connects Esc handling through Salir.
    ''' </summary>
    Public Sub texto()
        Me.Label1.Text = "Desde Sucursal"
        Me.Label4.Text = "Hasta Sucursal"
        Me.Label2.Text = "Desde Cliente"
        Me.Label7.Text = "Hasta Cliente"
        Me.Label3.Text = "Desde Comprobante"
        Me.Label10.Text = "Hasta Comprobante"
        Me.Label17.Text = "Desde Número"
        Me.Label14.Text = "Hasta Número"
        Me.Label5.Text = "Desde Moneda"
        Me.Label11.Text = "Hasta Moneda"
        Me.Label8.Text = "Desde Fecha"
        Me.Label13.Text = "Hasta Fecha"
        Me.Label38.Text = "Moneda Informe"
        Me.Label39.Text = "Cotizacion"
        Me.Label6.Text = "Usuario"
        Me.FlatCheckBox2.Text = "Resumen por Grupo"
        Me.cmdMostrar.Text = "&Mostrar"
        Me.Tool.SetToolTip(Me.cmdMostrar, "Muestra el Informe")
        Me.cmdLimpiar.Text = "&Limpiar"
        Me.Tool.SetToolTip(Me.cmdLimpiar, "Limpia todos los criterios de seleccion")
        ' AddHandler adds one more subscription on each call; texto runs only once, from _Load, so
        ' Salir is attached once.
        AddHandler Me.KeyPress, AddressOf Salir
    End Sub
    ''' <summary>
    ''' Load order: AsignarEventos(Me) runs first, then Limpiar fills the defaults, texto sets the
    ''' captions and the Esc handler, and Configuraciones applies the saved window state and colors.
    ''' </summary>
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        ' Configuraciones runs last so the saved settings override the designer values. A missing
        ' or malformed ElriVo.xml throws out of Load.
        Configuraciones()
        Me.cmdMostrar.Focus()
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub


    ''' <summary>
    ''' The filter is rebuilt only after Validaciones passes, so a report is never produced from a
    ''' from/to pair that failed the checks.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Validaciones() = True Then
            ArmarCondicion()
            infInforme()
        End If
    End Sub

    ''' <summary>
    ''' Handles typing in the "from branch" box. Characters not found in StringCadena are swallowed,
    ''' Enter moves on to the "to branch" box, and '*' (code 42) opens the branch lookup.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' InStr returns 0 when the character is absent. Keyascii is then zeroed, which the last
        ' step turns into e.Handled.
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        End If
        If Keyascii = 13 Then TextBox2.Focus()
        If Keyascii = 42 Then
            Buscar_Tabla("SUCURSAL", "DESSUCURSAL", "CODSUCURSAL", "NUMSUCURSAL", "Buscar Sucursal", "", "", "", "", "", "", "", "", "", "", "", "")
            ' A nonzero Campo_clave_tablas means a row was chosen: the internal key goes to Tag,
            ' the visible number to Text and the description to Label18.
            If Campo_clave_tablas <> 0 Then
                TextBox1.Tag = Campo_clave_tablas
                TextBox1.Text = Campo_numero_tablas
                Label18.Text = Campo_descripcion_tablas
            End If
            ' The '*' is always swallowed, whether or not a row was chosen, so it never ends up in
            ' the box.
            Keyascii = 0
        End If

        ' Setting Handled stops the character from reaching the TextBox; this is how both filtered
        ' characters and '*' are discarded.
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "To branch" box. It follows the same filter, Enter and '*' lookup pattern as TextBox1,
    ''' filling Label30.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox3.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("SUCURSAL", "DESSUCURSAL", "CODSUCURSAL", "NUMSUCURSAL", "Buscar Sucursal", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox2.Tag = Campo_clave_tablas
                TextBox2.Text = Campo_numero_tablas
                Label30.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "From customer" box. Its lookup shows the customer as a SQL expression that joins the
    ''' trimmed APELLIDO and NOMBRE with a comma.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox4.Focus()
        End If
        If Keyascii = 42 Then
            ' The extra NUMCEDULA/Cédula and RUC/Ruc arguments are passed on to Buscar_Tabla for
            ' the customer search; the handler itself uses only the three Campo_ values
            ' afterwards.
            Buscar_Tabla("CLIENTES", "RTRIM(APELLIDO)+ ', '+ RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "Buscar Cliente", "", "", "", "NUMCEDULA", "Cédula", "RUC", "Ruc", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox3.Tag = Campo_clave_tablas
                TextBox3.Text = Campo_numero_tablas
                Label19.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "To customer" box, identical to TextBox3 except that it fills Label31 and Enter moves to
    ''' TextBox5.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox5.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("CLIENTES", "RTRIM(APELLIDO)+ ', '+ RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "Buscar Cliente", "", "", "", "NUMCEDULA", "Cédula", "RUC", "Ruc", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox4.Tag = Campo_clave_tablas
                TextBox4.Text = Campo_numero_tablas
                Label31.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "From voucher type" box. The lookup runs on TIPOCOMPROBANTE, and the chosen NUMTIPOCOMPRO
    ''' ends up in Text for the TC filter.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox6.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Comprobantes", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox5.Tag = Campo_clave_tablas
                TextBox5.Text = Campo_numero_tablas
                Label20.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "To voucher type" box, identical to TextBox5 except that it fills Label32 and Enter moves to
    ''' TextBox7.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox7.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Comprobantes", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox6.Tag = Campo_clave_tablas
                TextBox6.Text = Campo_numero_tablas
                Label32.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "From return number" box. The lookup on DEVOLUCION passes NUMDEVOLUCION as the description
    ''' column and the formatted return date as the number column.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox8.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("DEVOLUCION", "NUMDEVOLUCION", "CODDEVOLUCION", "CONVERT(VARCHAR(10),FECHADEVOLUCION,103)", "Buscar Devolución", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox7.Tag = Campo_clave_tablas
                ' Because of that column order, Text gets the return number and Label16 gets the
                ' date, which CONVERT style 103 renders as dd/mm/yyyy.
                TextBox7.Text = Campo_descripcion_tablas
                Label16.Text = Campo_numero_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "To return number" box, with the same swapped columns as TextBox7; the date goes to Label15.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox9.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("DEVOLUCION", "NUMDEVOLUCION", "CODDEVOLUCION", "CONVERT(VARCHAR(10),FECHADEVOLUCION,103)", "Buscar Devolución", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox8.Tag = Campo_clave_tablas
                TextBox8.Text = Campo_descripcion_tablas
                Label15.Text = Campo_numero_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' "From currency" box for the currency range filter, which is separate from the report
    ''' currency in TextBox19.
    ''' </summary>
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TextBox10.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox9.Tag = Campo_clave_tablas
                TextBox9.Text = Campo_numero_tablas
                Label22.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "To currency" box. Enter leaves the text boxes and moves to the first date control.
    ''' </summary>
    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then Fecha1.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox10.Tag = Campo_clave_tablas
                TextBox10.Text = Campo_numero_tablas
                Label34.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Date controls do not filter characters; '*' only passes Fecha1.Mensaje to Mensaje and is not
    ''' marked handled.
    ''' </summary>
    Private Sub fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))

        If Keyascii = 13 Then Fecha2.Focus()
        If Keyascii = 42 Then
            Mensaje(Fecha1.Mensaje)
        End If
    End Sub
    ''' <summary>
    ''' Same as the Fecha1 handler; Enter moves on to the report currency box.
    ''' </summary>
    Private Sub fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))

        If Keyascii = 13 Then TextBox19.Focus()
        If Keyascii = 42 Then
            Mensaje(Fecha2.Mensaje)
        End If
    End Sub

    ''' <summary>
    ''' Report currency box. The lookup puts CODMONEDA in Tag, and both infInforme and
    ''' MonedaCotizacion read that key, so the Tag must stay consistent with Text.
    ''' </summary>
    Private Sub TextBox19_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox19.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then TxtMoneda1.Focus()
        End If
        If Keyascii = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox19.Tag = Campo_clave_tablas
                TextBox19.Text = Campo_numero_tablas
                Label12.Text = Campo_descripcion_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Exchange rate box: it only filters characters and moves to cmdMostrar on Enter, with no
    ''' lookup.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        Else
            If Keyascii = 13 Then cmdMostrar.Focus()
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' User filter box. The lookup passes DESUSUARIO as both the description and the number column,
    ''' so Text receives the user name, which ArmarCondicion matches exactly.
    ''' </summary>
    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(Keyascii)) = 0 Then
            Keyascii = 0
        End If
        If Keyascii = 13 Then TextBox2.Focus()
        If Keyascii = 42 Then
            ' There is no description label for the user, so only Tag and Text are filled from the
            ' lookup.
            Buscar_Tabla("USUARIO", "DESUSUARIO", "CODUSUARIO", "DESUSUARIO", "Buscar Usuario", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox11.Tag = Campo_clave_tablas
                TextBox11.Text = Campo_numero_tablas
            End If
            Keyascii = 0
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The KeyDown handlers form one ring for the arrow keys: TextBox1 to TextBox10, Fecha1,
    ''' Fecha2, TextBox19, TxtMoneda1, then back to TextBox1. Up goes back one step, Down goes
    ''' forward, and TextBox11 is not part of the ring.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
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
                TextBox3.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox4.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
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
                TextBox7.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox9.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub TextBox9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox8.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox10.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub TextBox10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox9.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha1.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox10.Focus()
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
                TextBox19.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub TextBox19_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox19.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha2.Focus()
                e.Handled = True
            Case Keys.Down
                TxtMoneda1.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Down from the exchange rate box wraps to TextBox1, which closes the ring that TextBox1's Up
    ''' key opens.
    ''' </summary>
    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox19.Focus()
                e.Handled = True
            Case Keys.Down
                TextBox1.Focus()
                e.Handled = True
        End Select
    End Sub


    ''' <summary>
    ''' When the box loses focus, descripcion_rango is given the box, its label, the number column,
    ''' the table, the description column and the company code. Whatever text it returns is passed
    ''' to Mensaje.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Mensaje(funcion.descripcion_rango(TextBox1, Label18, "NUMSUCURSAL", "SUCURSAL", "DESSUCURSAL", EmpCodigo))
    End Sub
    Private Sub TextBoX2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoX2.Validated
        Mensaje(funcion.descripcion_rango(TextBox2, Label30, "NUMSUCURSAL", "SUCURSAL", "DESSUCURSAL", EmpCodigo))
    End Sub
    Private Sub TextBoX3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoX3.Validated
        Mensaje(funcion.descripcion_rango(TextBox3, Label19, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+ ', '+ RTRIM(NOMBRE)", EmpCodigo))
    End Sub
    Private Sub TextBoX4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoX4.Validated
        Mensaje(funcion.descripcion_rango(TextBox4, Label31, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+ ', '+ RTRIM(NOMBRE)", EmpCodigo))
    End Sub
    Private Sub TextBoX5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoX5.Validated
        Mensaje(funcion.descripcion_rango(TextBox5, Label20, "NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "DESCOMPROBANTE", EmpCodigo))
    End Sub
    Private Sub TextBoX6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoX6.Validated
        Mensaje(funcion.descripcion_rango(TextBox6, Label32, "NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "DESCOMPROBANTE", EmpCodigo))
    End Sub
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated
        ' As with the lookup, the description shown for a return number is its date, formatted
        ' dd/mm/yyyy.
        Mensaje(funcion.descripcion_rango(TextBox7, Label16, "NUMDEVOLUCION", "DEVOLUCION", "CONVERT(VARCHAR(10),FECHADEVOLUCION,103)", EmpCodigo))
    End Sub
    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated
        Mensaje(funcion.descripcion_rango(TextBox8, Label15, "NUMDEVOLUCION", "DEVOLUCION", "CONVERT(VARCHAR(10),FECHADEVOLUCION,103)", EmpCodigo))
    End Sub
    Private Sub TextBoX9_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoX9.Validated
        Mensaje(funcion.descripcion_rango(TextBox9, Label22, "NUMMONEDA", "MONEDA", "DESMONEDA", EmpCodigo))
    End Sub
    Private Sub TextBoX10_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoX10.Validated
        Mensaje(funcion.descripcion_rango(TextBox10, Label34, "NUMMONEDA", "MONEDA", "DESMONEDA", EmpCodigo))
    End Sub
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)
    End Sub
    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        ' An empty Fecha2 is replaced with today, so MonedaCotizacion always has a date for its
        ' exchange rate lookup.
        Mensaje(Fecha2.Mensaje)
        If Fecha2.FechaCadena = "" Then
            Fecha2.Text = Now.ToShortDateString
        End If
    End Sub

    Private Sub TextBox19_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox19.Validated
        ' Checks the report currency against MONEDA through validacion_codigo_tabla_dependiente,
        ' then refreshes the exchange rate.
        Mensaje(funcion.validacion_codigo_tabla_dependiente(cmdMostrar, TextBox19, Label12, "CODMONEDA", "MONEDA", "DESMONEDA", "NUMMONEDA", EmpCodigo))

        ' A filled box loads the exchange rate for the chosen currency; a blank box reloads the
        ' default currency, which also reloads its rate.
        If Not TextBox19.Text.Trim() = "" Then
            MonedaCotizacion()
        Else
            MonedaPredeterminada()
        End If
    End Sub

    Private Sub TextBox11_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox11.Validated
        ' descripcion_rango needs a label to write into, and the user filter has none on the form,
        ' so a throwaway Label is passed.
        Dim label9 As New Label
        Mensaje(funcion.descripcion_rango(TextBox11, label9, "DESUSUARIO", "USUARIO", "DESUSUARIO", EmpCodigo))
    End Sub

    ''' <summary>
    ''' Collects every criterion into the informe.infRangoDevolucionesVenta call and shows the
    ''' returned data in a new maximized viewer window. condiciones must already have been built by
    ''' ArmarCondicion.
    ''' </summary>
    Public Sub infInforme()
        Dim totales As Byte = 0
        Dim agrupado As Byte
        Dim modalidad As Byte

        ' agrupado is 1 when "Resumen por Grupo" is checked, otherwise 0.
        If FlatCheckBox2.Checked = True Then agrupado = 1 Else agrupado = 0
        orden = ""
        ' FlatRadioButton8 takes precedence and sorts by DESCOMPROBANTE. FlatRadioButton1 gives a
        ' single blank, and any other choice sorts by CLIENTE. Each non-blank value ends in ", "
        ' so that more columns can follow.
        If FlatRadioButton8.Checked = True Then
            orden = "DESCOMPROBANTE, "
        ElseIf FlatRadioButton1.Checked = True Then
            orden = " "
        Else
            orden = "CLIENTE, "
        End If

        ' This is one single-line If: FlatRadioButton10 gives 0, FlatRadioButton11 gives 1, and
        ' with neither checked modalidad keeps its default of 0.
        If FlatRadioButton10.Checked = True Then modalidad = 0 Else If FlatRadioButton11.Checked = True Then modalidad = 1
        ' Each call creates a fresh viewer and report, so earlier report windows stay open on
        ' their own data.
        Ver = New VerInformes
        reporte = New Reportes.infRangoDevolucionVenta
        ' The report currency key, its description, the exchange rate text and canDecimales come
        ' first. Then come the from/to values with their labels for branch, customer, voucher
        ' type, return number and currency, then the raw date strings, the filter, totales (always
        ' 0 here), the user, agrupado, orden and modalidad.
        reporte.SetDataSource(informe.infRangoDevolucionesVenta(TextBox19.Tag, Label12.Text, TxtMoneda1.Text, canDecimales, _
                             TextBox1.Text, Label18.Text, _
                             TextBox2.Text, Label30.Text, _
                             TextBox3.Text, Label19.Text, _
                             TextBox4.Text, Label31.Text, _
                             TextBox5.Text, Label20.Text, _
                             TextBox6.Text, Label32.Text, _
                             TextBox7.Text, TextBox8.Text, _
                             TextBox9.Text, Label22.Text, _
                             TextBox10.Text, Label34.Text, _
                             Fecha1.FechaCadena, Fecha2.FechaCadena, condiciones, totales, TextBox11.Text, agrupado, orden, modalidad))
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False

        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub
    ''' <summary>
    ''' Sets two decimal counts: the entry precision of the exchange rate box, from the company's
    ''' DecimalPrincipal setting, and canDecimales for the report, from the DECIMALES column of the
    ''' currency in TextBox19.Tag.
    ''' </summary>
    Private Sub DecimalMoneda()
        If funcion.DecimalPrincipal(EmpCodigo) = False Then
            TxtMoneda1.TxtMonedaDecimales = 0
        Else
            TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        End If
        ' Only the text "0" turns decimals off; any other value, including an empty one, uses
        ' CANDECIMALESIMPORTE.
        If funcion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox19.Tag, EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = CANDECIMALESIMPORTE
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its SQL string literal. For example,
    ''' O'Brien becomes O''Brien.
    ''' </summary>
    Private Function ComillaSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds condiciones from the Text of each from/to pair, not the Tag. Both filled gives a
    ''' closed range, only "from" gives &gt;=, only "to" gives &lt;=, and both empty adds nothing.
    ''' For example, TextBox1 "3" with TextBox2 empty adds AND S.NUMSUCURSAL &gt;= '3'.
    ''' </summary>
    Private Sub ArmarCondicion()
        condiciones = ""
        ' The values are compared as quoted strings, so the database compares them by its own
        ' rules for the column type.
        If TextBox1.Text.Length <> 0 And TextBox2.Text.Length <> 0 Then condiciones += "AND S.NUMSUCURSAL >= '" + ComillaSql(TextBox1.Text) + "' AND S.NUMSUCURSAL <= '" + ComillaSql(TextBox2.Text) + "' "
        If TextBox1.Text.Length <> 0 And TextBox2.Text.Length = 0 Then condiciones += "AND S.NUMSUCURSAL >= '" + ComillaSql(TextBox1.Text) + "'"
        If TextBox1.Text.Length = 0 And TextBox2.Text.Length <> 0 Then condiciones += "AND S.NUMSUCURSAL <= '" + ComillaSql(TextBox2.Text) + "' "
        If TextBox3.Text.Length <> 0 And TextBox4.Text.Length <> 0 Then condiciones += "AND CL.NUMCLIENTE >= '" + ComillaSql(TextBox3.Text) + "' AND CL.NUMCLIENTE <= '" + ComillaSql(TextBox4.Text) + "' "
        If TextBox3.Text.Length <> 0 And TextBox4.Text.Length = 0 Then condiciones += "AND CL.NUMCLIENTE >= '" + ComillaSql(TextBox3.Text) + "'"
        If TextBox3.Text.Length = 0 And TextBox4.Text.Length <> 0 Then condiciones += "AND CL.NUMCLIENTE <= '" + ComillaSql(TextBox4.Text) + "' "

        If TextBox7.Text.Length <> 0 And TextBox8.Text.Length <> 0 Then condiciones += "AND D.NUMDEVOLUCION >= '" + ComillaSql(TextBox7.Text) + "' AND D.NUMDEVOLUCION <= '" + ComillaSql(TextBox8.Text) + "' "
        If TextBox7.Text.Length <> 0 And TextBox8.Text.Length = 0 Then condiciones += "AND D.NUMDEVOLUCION >= '" + ComillaSql(TextBox7.Text) + "'"
        If TextBox7.Text.Length = 0 And TextBox8.Text.Length <> 0 Then condiciones += "AND D.NUMDEVOLUCION <= '" + ComillaSql(TextBox8.Text) + "' "

        If TextBox5.Text.Length <> 0 And TextBox6.Text.Length <> 0 Then condiciones += "AND TC.NUMTIPOCOMPRO >= '" + ComillaSql(TextBox5.Text) + "' AND TC.NUMTIPOCOMPRO <= '" + ComillaSql(TextBox6.Text) + "' "
        If TextBox5.Text.Length <> 0 And TextBox6.Text.Length = 0 Then condiciones += "AND TC.NUMTIPOCOMPRO >= '" + ComillaSql(TextBox5.Text) + "'"
        If TextBox5.Text.Length = 0 And TextBox6.Text.Length <> 0 Then condiciones += "AND TC.NUMTIPOCOMPRO <= '" + ComillaSql(TextBox6.Text) + "' "

        If TextBox9.Text.Length <> 0 And TextBox10.Text.Length <> 0 Then condiciones += "AND M.NUMMONEDA >= '" + ComillaSql(TextBox9.Text) + "' AND M.NUMMONEDA <= '" + ComillaSql(TextBox10.Text) + "' "
        If TextBox9.Text.Length <> 0 And TextBox10.Text.Length = 0 Then condiciones += "AND M.NUMMONEDA >= '" + ComillaSql(TextBox9.Text) + "'"
        If TextBox9.Text.Length = 0 And TextBox10.Text.Length <> 0 Then condiciones += "AND M.NUMMONEDA <= '" + ComillaSql(TextBox10.Text) + "' "

        ' BETWEEN includes both ends. The date strings are converted by CAST on the server, so
        ' their meaning follows the server's date settings.
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then condiciones += " AND D.FECHADEVOLUCION BETWEEN CAST('" + ComillaSql(Fecha1.FechaCadena) + "' AS DATETIME ) AND CAST('" + ComillaSql(Fecha2.FechaCadena) + "' AS DATETIME ) "
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena = "" Then condiciones += " AND  D.FECHADEVOLUCION  >= CAST('" + ComillaSql(Fecha1.FechaCadena) + "' AS DATETIME ) "
        If Fecha1.FechaCadena = "" And Fecha2.FechaCadena <> "" Then condiciones += " AND D.FECHADEVOLUCION   <= CAST('" + ComillaSql(Fecha2.FechaCadena) + "' AS DATETIME ) "
        ' The user filter is an exact match on the trimmed name, not a range.
        If TextBox11.Text.Equals("") = False Then condiciones += " AND U.DESUSUARIO = '" + ComillaSql(TextBox11.Text.Trim) + "'"

        ' Payment mode filter: FlatRadioButton3 gives 0, FlatRadioButton4 gives 1, and neither
        ' adds no condition. It is separate from the modalidad value sent by infInforme.
        If FlatRadioButton3.Checked = True Then
            condiciones += "AND V.MODALIDADPAGO = 0"
        ElseIf Flatradiobutton4.Checked = True Then
            condiciones += "AND V.MODALIDADPAGO = 1"
        End If
    End Sub

    ''' <summary>
    ''' Returns False and focuses the offending box at the first failed check. The checks, in order,
    ''' are that each from/to pair is not reversed, that a report currency and an exchange rate are
    ''' present, and that the dates are not reversed. Return number ranges are not checked.
    ''' </summary>
    Public Function Validaciones() As Boolean

        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            ' When both values are numeric they are compared by Val, otherwise as text. For
            ' example, "9" to "10" passes numerically, while as text "9" > "10" would be rejected.
            If IsNumeric(TextBox1.Text) And IsNumeric(TextBox2.Text) Then
                If Val(TextBox1.Text) > Val(TextBox2.Text) Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox2.Focus()
                    Return False
                End If
            Else
                If TextBox1.Text > TextBox2.Text Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox2.Focus()
                    Return False
                End If
            End If
        End If
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            If IsNumeric(TextBox3.Text) And IsNumeric(TextBox4.Text) Then
                If Val(TextBox3.Text) > Val(TextBox4.Text) Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox4.Focus()
                    Return False
                End If
            Else
                If TextBox3.Text > TextBox4.Text Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox4.Focus()
                    Return False
                End If
            End If
        End If
        If TextBox5.Text.Trim.Length <> 0 And TextBox6.Text.Trim.Length <> 0 Then
            If IsNumeric(TextBox5.Text) And IsNumeric(TextBox6.Text) Then
                If Val(TextBox5.Text) > Val(TextBox6.Text) Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox6.Focus()
                    Return False
                End If
            Else
                If TextBox5.Text > TextBox6.Text Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox6.Focus()
                    Return False
                End If
            End If
        End If
        If TextBox9.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length <> 0 Then
            If IsNumeric(TextBox9.Text) And IsNumeric(TextBox10.Text) Then
                If Val(TextBox9.Text) > Val(TextBox10.Text) Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox10.Focus()
                    Return False
                End If
            Else
                If TextBox9.Text > TextBox10.Text Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox10.Focus()
                    Return False
                End If
            End If
        End If
        ' Because of the ElseIf chain, the date order is checked only once both the currency and
        ' the exchange rate are present.
        If TextBox19.Text.Trim = "" Then
            Mensaje("Debe ingresar una moneda para el informe")
            TextBox19.Focus()
            Return False
        ElseIf TxtMoneda1.Text.Trim = "" Then
            Mensaje("Debe ingresar una cotizacion")
            TxtMoneda1.Focus()
            Return False
        Else
            If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
                ' Dates are compared only when both are filled; with one side empty,
                ' ArmarCondicion uses an open-ended range instead.
                If Fecha2.FechaDate < Fecha1.FechaDate Then
                    Mensaje("La fecha desde debe ser Menor")
                    Fecha2.Focus()
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Loads the default currency from funcion.Predeterminado, ordered by PRIORIDAD, into TextBox19
    ''' (number in Text, CODMONEDA in Tag) and Label12, then loads its exchange rate.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try
            Dim ds As New DataSet
            ds = funcion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")
            ' Existing bindings are removed first, because adding a second binding for the same
            ' property throws.
            TextBox19.DataBindings.Clear()
            Label12.DataBindings.Clear()
            ' The paths point at the DataSet table named Table, and the bound controls show its
            ' current row.
            Label12.DataBindings.Add(New Binding("Text", ds, "Table.DESMONEDA"))
            TextBox19.DataBindings.Add(New Binding("Text", ds, "Table.NUMMONEDA"))
            TextBox19.DataBindings.Add(New Binding("Tag", ds, "Table.CODMONEDA"))
            MonedaCotizacion()
        Catch
        Finally
            ' Any exception is swallowed by the empty Catch, and this check then reports a missing
            ' default whenever TextBox19 is still empty.
            If TextBox19.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sales exchange rate (Cotizacion1Venta) for the currency in TextBox19.Tag on the
    ''' date in Fecha2 into TxtMoneda1, then hands that text to TextoSQL.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            ' The decimal settings for TxtMoneda1 are applied before the rate is loaded into it.
            DecimalMoneda()
            Dim ds As New DataSet
            ds = funcion.Moneda_Cotizacion(EmpCodigo, TextBox19.Tag, Fecha2.FechaCadena)
            TxtMoneda1.DataBindings.Clear()

            ' The binding is added and removed right away. Only the text left in TxtMoneda1
            ' afterwards is passed to TextoSQL, and the box is no longer tied to the DataSet.
            TxtMoneda1.DataBindings.Add(New Binding("Text", ds, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally

            ' A rate that reads as zero means nothing is loaded for that date, and the user is
            ' asked to enter one.
            If TxtMoneda1.Text = 0 Then Mensaje("No existe una cotización cargada para la fecha " & Fecha2.FechaCadena & " , por favor ingrese una")


        End Try
    End Sub
End Class
