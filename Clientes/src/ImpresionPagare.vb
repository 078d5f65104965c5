Imports Clientes.BD.sentencia
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Imports Clientes.Funcion
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class ImpresionPagare
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repaints the form so OnPaintBackground uses the new gradient, then stores both color names
    ''' in color1 and color2. The Closing handler writes those two fields back to the settings file.
    ''' The stored value is Color.Name, so a known color is saved by its name.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString

    End Sub
    ''' <summary>
    ''' Replaces the default background fill with a diagonal gradient across the whole client area.
    ''' A painting error is caught and ignored, and the Finally disposes the brush whenever one was
    ''' created.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim br As Brush
        Try
            ' ForwardDiagonal runs from the upper-left to the lower-right corner of
            ' ClientRectangle, matching the two picker names. LinearGradientBrush throws on a
            ' zero-size rectangle, for example while the form is minimized, and the empty Catch
            ' absorbs that.
            br = New LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(br, Me.ClientRectangle)
        Catch
        Finally
            If (br IsNot Nothing) Then
                br.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The gradient is stretched over the current client size, so a resize must repaint the whole
    ''' form, not only the newly exposed strip.
    ''' </summary>
    Private Sub ImpresionPagare_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Loads this form's window state and gradient colors from the XML settings file beside the
    ''' executable. It reads the "add" entries under configuration/Usuario by their key and value
    ''' attributes. A value of "1" maximizes the window; any other value gives Normal. None of this
    ''' is inside a Try, so a missing file, element or attribute raises to the caller, which is the
    ''' Load handler.
    ''' </summary>
    Public Sub Configuraciones()

        Dim dirEXE As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

        Dim aPath As String = dirEXE.Location
        Dim aFile As String = aPath
        Dim fileXML As IO.FileInfo
        Dim xmlDoc As XmlDocument

        aFile = IO.Path.GetDirectoryName(aPath)
        ' The path comes from the folder of the running assembly, not the current directory, so
        ' the settings are found wherever the program is started from.
        fileXML = New IO.FileInfo(aFile + "\ElriVo.xml")
        xmlDoc = New XmlDocument
        xmlDoc.Load(fileXML.FullName)

        Dim ChildNote As XmlNode

        ' xmlDoc("configuration") returns the first element with that name, and Item("Usuario")
        ' returns its first Usuario child. Enumerating that element yields all its child nodes,
        ' including comments, which is why the Name test follows.
        For Each ChildNote In xmlDoc("configuration").Item("Usuario")

            If ChildNote.Name = "add" Then

                ' Each "add" node must have both a key and a value attribute; GetNamedItem returns
                ' Nothing for a missing one, and reading .Value then fails.
                If ChildNote.Attributes.GetNamedItem("key").Value = "ImpresionPagare" Then
                    If ChildNote.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If

                End If
                If ChildNote.Attributes.GetNamedItem("key").Value = "ImpresionPagareColor1" Then
                    ' Color.FromName turns the stored name back into a color for the picker, which
                    ' then feeds the gradient.
                    Me.TopLeftColor.Color = Color.FromName(ChildNote.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If ChildNote.Attributes.GetNamedItem("key").Value = "ImpresionPagareColor2" Then
                    Me.BottomRightColor.Color = Color.FromName(ChildNote.Attributes.GetNamedItem("value").Value.ToString)
                End If

            End If

        Next

    End Sub
    ''' <summary>
    ''' Does the reverse of Configuraciones when the form closes: it reloads the same file, updates
    ''' the three entries for this form and saves the file. Only entries already in the file are
    ''' changed; a missing key is never added. The window state is written as "1" only when the form
    ''' is maximized, so closing while minimized or normal stores "0".
    ''' </summary>
    Private Sub ImpresionPagare_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim dirEXE As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

        Dim aPath As String = dirEXE.Location
        Dim aFile As String = aPath
        Dim fileXML As IO.FileInfo
        Dim xmlDoc As XmlDocument

        aFile = IO.Path.GetDirectoryName(aPath)
        fileXML = New IO.FileInfo(aFile + "\ElriVo.xml")
        xmlDoc = New XmlDocument
        xmlDoc.Load(fileXML.FullName)

        Dim ChildNote As XmlNode

        For Each ChildNote In xmlDoc("configuration").Item("Usuario")

            If ChildNote.Name = "add" Then

                If ChildNote.Attributes.GetNamedItem("key").Value = "ImpresionPagare" Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        ChildNote.Attributes.GetNamedItem("value").Value = "1"

                    Else
                        ChildNote.Attributes.GetNamedItem("value").Value = "0"
                    End If

                End If
                If ChildNote.Attributes.GetNamedItem("key").Value = "ImpresionPagareColor1" Then
                    ' color1 and color2 hold whatever ColorChanged last stored.
                    ChildNote.Attributes.GetNamedItem("value").Value = color1
                End If
                If ChildNote.Attributes.GetNamedItem("key").Value = "ImpresionPagareColor2" Then
                    ChildNote.Attributes.GetNamedItem("value").Value = color2
                End If

            End If

        Next
        ' Save rewrites the whole document as it was read a moment ago, so every other entry in
        ' the file is kept unchanged.
        xmlDoc.Save(fileXML.FullName)

    End Sub
    ''' <summary>
    ''' Visits only the direct children of the given control, not controls nested inside panels or
    ''' group boxes. Each child gets the Escape handler Salir. Known control types also get a font
    ''' size and a text color from the global settings. Types are matched on the runtime class name
    ''' string, so a subclass with a different class name gets no styling.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)

        Dim sentFuncion As New Funcion.Funcion
        ' Each size is the stored setting plus a quarter point. For example, a TAMANO1 of 8 gives
        ' 8.25 pt, the usual Windows Forms default size.
        Dim tamanoTexto As Single = CDbl(Principal.TAMANO1) + 0.25
        Dim tamanoEtiqueta As Single = CDbl(Principal.TAMANO2) + 0.25
        Dim tamanoBoton As Single = CDbl(Principal.TAMANO3) + 0.25
        Dim tamanoOtro As Single = CDbl(Principal.TAMANO4) + 0.25

        For Each ctl As Control In elControl.Controls
            AddHandler ctl.KeyPress, AddressOf Salir

            ' These input-style controls, TextBox, TxtDate, RadioButton, TxtConta, FlatComboBox,
            ' CheckedListBox, TxtMoneda and Panel, all share the text size and CONCOLOR1.
            If ctl.GetType.Name = "TextBox" Or ctl.GetType.Name = "TxtDate" Or ctl.GetType.Name = "RadioButton" Or ctl.GetType.Name = "TxtConta" Or ctl.GetType.Name = "FlatComboBox" Or ctl.GetType.Name = "CheckedListBox" Or ctl.GetType.Name = "TxtMoneda" Or ctl.GetType.Name = "Panel" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoTexto, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0)
                ' The color is built from red, green and blue values that sentFuncion extracts
                ' from CONCOLOR1. The three-argument FromArgb leaves alpha at 255.
                ctl.ForeColor = System.Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR1), sentFuncion.ColorGreen(CONCOLOR1), sentFuncion.ColorBlue(CONCOLOR1))
            End If

            ' Labels and group boxes use the label size TAMANO2 and the color CONCOLOR2.
            If ctl.GetType.Name = "Label" Or ctl.GetType.Name = "GroupBox" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoEtiqueta, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0)
                ctl.ForeColor = System.Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR2), sentFuncion.ColorGreen(CONCOLOR2), sentFuncion.ColorBlue(CONCOLOR2))
            End If
            ' Check boxes use the text size but their own color, CONCOLOR4.
            If ctl.GetType.Name = "CheckBox" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoTexto, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0)
                ctl.ForeColor = System.Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR4), sentFuncion.ColorGreen(CONCOLOR4), sentFuncion.ColorBlue(CONCOLOR4))

            End If
            ' Buttons use TAMANO3 and CONCOLOR3.
            If ctl.GetType.Name = "Button" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoBoton, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0)
                ctl.ForeColor = System.Drawing.Color.FromArgb(sentFuncion.ColorRed(CONCOLOR3), sentFuncion.ColorGreen(CONCOLOR3), sentFuncion.ColorBlue(CONCOLOR3))

            End If



        Next

    End Sub
    Private Sub Salir(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        ' Asc of the typed character is compared with Keys.Escape (27), which is the character
        ' code the Escape key produces. Closing the form then runs the Closing handler, which
        ' saves the settings.
        Dim key2 As Int16 = Asc(e.KeyChar)
        If key2 = Keys.Escape Then
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Only sets WinPopup1's title, text and fade behavior and then returns without waiting for the
    ''' user. Each caller in this form follows it with its own focus change or Exit Sub.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)

        WinPopup1.WinPopupTitulo = "ElriVo" 'Mensaje que aparecerá en el Titulo del cuadro de Mensaje
        WinPopup1.WinPopupMensaje = mensaje_desplegar 'Mensaje a desplegar en la pantalla
        WinPopup1.WinPopupAutoHide = True 'Si se oculta automaticamente la pantalla de mensaje
        WinPopup1.WinPopupGosthSpeed = 25 'Efecto desvanecimiento del tamaño del mensaje
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True

    End Sub

    ''' <summary>
    ''' Sets captions, tooltips and the fixed behavior of the lists and fields. Load runs it after
    ''' Limpiar. Selection mode One together with CheckOnClick means a single click both selects and
    ''' checks a list item.
    ''' </summary>
    Public Sub Texto()

        Me.cmdImprimir.Text = "Imprimir"
        Me.cmdLimpiar.Text = "Limpiar"

        Me.Label25.Text = "Tipo Comprobante"
        Me.Label1.Text = "Cliente"
        Me.Label2.Text = "Fecha"
        Me.Label3.Text = "Moneda"
        Me.Label4.Text = "Cotización"
        Me.Label8.Text = "Importe Pagaré"
        Me.Label15.Text = "Primer Vencimiento"
        Me.Label14.Text = "Total Cuotas"

        Me.Label15.Text = "Primer Vcto."
        Me.Label16.Text = "Cuota"
        Me.Label17.Text = "Fecha Vcto."
        Me.Label18.Text = "Importe Cuota"
        Me.Label13.Text = "Cédula"
        Me.Label9.Text = "Cédula"
        Me.Label10.Text = "Domicilio"
        Me.Label11.Text = "Barrio"
        Me.Label12.Text = "Ciudad"
        CheckedListBox2.SelectionMode = SelectionMode.One
        CheckedListBox3.SelectionMode = SelectionMode.One
        CheckedListBox4.SelectionMode = SelectionMode.One

        CheckedListBox2.CheckOnClick = True
        CheckedListBox3.CheckOnClick = True
        CheckedListBox4.CheckOnClick = True

        ' TextBox8 holds the city number that the TextBox1 lookup fills in, so the user cannot
        ' edit it.
        TextBox8.ReadOnly = True

        NumericUpDown1.Minimum = 1

        Me.CheckBox1.Checked = True
        ' tipo matches the initial CheckBox1 state. The TextBox1 search uses CheckBox1 to pick its
        ' table, and Acepta4 uses tipo to allow one spouse per type.
        tipo = "DEUDOR"

        Tool.SetToolTip(Me.cmdImprimir, "Imprime el Pagare")
        Tool.SetToolTip(Me.cmdLimpiar, "Limpia todos los datos")

    End Sub
    ''' <summary>
    ''' Resets the form for a new promissory note. It clears the inputs, hides the three detail
    ''' panels and their buttons, loads today's date, the default currency and its rate, and
    ''' rebuilds the installment, co-debtor and spouse tables with their grid bindings.
    ''' </summary>
    Public Sub Limpiar()

        '**************LIMPIAR TEXTBOX*****************
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""

        Me.TextBox9.Text = ""
        Me.TextBox10.Text = ""
        Me.TextBox11.Text = ""
        Me.TextBox13.Text = ""
        Me.TextBox16.Text = ""
        Me.TxtMoneda1.Text = ""
        Me.TxtMoneda3.Text = ""
        Me.TxtMoneda3.Text = ""
        Me.TxtMoneda5.Text = ""

        Me.Label6.Text = ""
        Me.Label7.Text = ""
        Me.Label21.Text = ""
        Me.Label26.Text = ""

        ' Both amount fields start with the global decimal count; DecimalMoneda lowers them to 0
        ' when the chosen currency has no decimals.
        Me.TxtMoneda3.TxtMonedaDecimales = CANDECIMALESIMPORTE
        Me.TxtMoneda5.TxtMonedaDecimales = CANDECIMALESIMPORTE

        Me.Panel2.Visible = False
        Me.Panel3.Visible = False
        Me.Panel4.Visible = False

        cmdCodeudores.Visible = False
        cmdCuotas.Visible = False
        cmdConyuges.Visible = False

        ' The date must be set before the currency calls that follow, because the exchange-rate
        ' lookup reads TextBox3.
        TextBox3.Text = funFecha()

        Label14.Visible = False
        Me.NumericUpDown1.Text = 0
        Me.NumericUpDown1.Visible = False

        Me.TxtMoneda3.ReadOnly = False
        '*******************************
        MonedaPredeterminada()
        MonedaCotizacion()
        Try

            MakeTableCuotaPagare()
            MakeStyleCuotaPagare()

            MyDataSet = New DataSet("detCuota")
            DgCuotas.DataSource = MyDataSet.tables("detCuota")

            MakeTableCodeudor()
            MakeStyleCodeudor()

            MyDataSet = New DataSet("detCodeudor")
            DgCodeudor.DataSource = MyDataSet.tables("detCodeudor")

            MakeTableConyuge()
            MakeStyleConyuge()

            MyDataSet = New DataSet("detConyuge")
            dgConyuges.DataSource = MyDataSet.tables("detConyuge")

            TextBox2.Focus()

        Catch ex As Exception
            ' A failure while building the detail tables is reported with a generic popup instead
            ' of propagating, and the Finally still resets the lists.
            Mensaje("Ha ocurrido un error grave!!")
        Finally
            ' Each of the three lists is reset to its first item checked and selected and its
            ' second item unchecked. This expects at least two items in every list; with fewer,
            ' SetItemChecked raises an out-of-range error.
            Me.CheckedListBox2.SetItemChecked(0, True)
            Me.CheckedListBox2.SelectedIndex = 0
            Me.CheckedListBox2.SetItemChecked(1, False)

            Me.CheckedListBox3.SetItemChecked(0, True)
            Me.CheckedListBox3.SelectedIndex = 0
            Me.CheckedListBox3.SetItemChecked(1, False)

            Me.CheckedListBox4.SetItemChecked(0, True)
            Me.CheckedListBox4.SelectedIndex = 0
            Me.CheckedListBox4.SetItemChecked(1, False)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the current date as dd/MM/yyyy from three Format calls. For example, day 5 of month 3
    ''' gives "05/03/" followed by the four-digit year.
    ''' </summary>
    Private Function funFecha() As String

        Dim fecha As String
        fecha = Format(Now, "dd")
        fecha = fecha & "/" & Format(Now, "MM")
        fecha = fecha & "/" & Format(Now, "yyyy")
        Return fecha

    End Function
    ''' <summary>
    ''' Selects all the text and then focuses the box, so the next keystroke replaces a rejected
    ''' value.
    ''' </summary>
    Private Sub SeleccionaTexto(ByRef textbox As System.Windows.Forms.TextBox)
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()
    End Sub
    ''' <summary>
    ''' Fetches the company's default currency through sentFuncion.Predeterminado. Its description
    ''' is bound to Label7, its number to TextBox4.Text and its code to TextBox4.Tag, and that Tag
    ''' drives the decimal and rate lookups. The existing bindings are cleared first, because adding
    ''' a second binding to an already bound property throws.
    ''' </summary>
    Private Sub MonedaPredeterminada()

        Try
            Dim MyDataSet As New DataSet
            MyDataSet = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", Principal.EmpCodigo, "PRIORIDAD")

            Me.TextBox4.DataBindings.Clear()
            Me.Label7.DataBindings.Clear()

            ' Binding paths of the form "Table.column" point to the result table named Table, and
            ' a bound control shows that table's current row, which starts at the first row.
            Me.Label7.DataBindings.Add(New System.Windows.Forms.Binding("Text", MyDataSet, "Table.DESMONEDA"))
            Me.TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", MyDataSet, "Table.NUMMONEDA"))
            Me.TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Tag", MyDataSet, "Table.CODMONEDA"))

            '''''''''''''''''''Decimales De la moneda predeterminada para los totales'''''''''''''''''''''''''
            Dim CanDecimalesCF As String
            CanDecimalesCF = sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", Me.TextBox4.Tag, Principal.EmpCodigo)

            ' Only a stored "0" means no decimals. Any other result, including an empty one when
            ' the lookup finds nothing, gives CANDECIMALESIMPORTE to canDecimales and to the rate
            ' field.
            If (CanDecimalesCF = "0") Then
                canDecimales = 0
                Me.TxtMoneda1.TxtMonedaDecimales = 0
            Else
                canDecimales = CANDECIMALESIMPORTE
                Me.TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
            End If
            MonedaCotizacion()

        Catch ex As Exception
            Mensaje(ex.Message)
        Finally
            ' An empty TextBox4 means no default currency was found. This message is shown even
            ' after an exception message above.
            If Me.TextBox4.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")
            End If

        End Try


    End Sub
    ''' <summary>
    ''' Loads the rate for the currency code in TextBox4.Tag on the date in TextBox3 and puts it in
    ''' TxtMoneda1. The Catch is empty, so any failure leaves the field as it was. The Finally
    ''' reports a missing rate only when the field ends up empty.
    ''' </summary>
    Private Sub MonedaCotizacion()

        Try

            Dim MyDataSet As New DataSet
            Dim varCotizacion1Compra As Decimal

            MyDataSet = sentFuncion.Moneda_Cotizacion(Principal.EmpCodigo, CLng(Me.TextBox4.Tag), Me.TextBox3.Text)

            Me.TxtMoneda1.DataBindings.Clear()

            Me.TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", MyDataSet, "Table.Cotizacion1Venta"))

            Me.TxtMoneda1.DataBindings.Clear()
            varCotizacion1Compra = Me.TxtMoneda1.Text

            Me.TxtMoneda1.TextoSQL(TxtMoneda1.Text)

        Catch ex As Exception

        Finally
            If Me.TxtMoneda1.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " & Me.TextBox3.Text & " , por favor ingrese una")
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Looks up the decimal count of the currency by the number shown in TextBox4 and gives the
    ''' amount and installment fields either 0 or CANDECIMALESIMPORTE. A stored value of 2 and a
    ''' stored value of 4 both result in the global setting. An empty lookup result cannot convert
    ''' to Integer and raises an error.
    ''' </summary>
    Private Sub DecimalMoneda()

        Dim varND1 As Integer
        varND1 = sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", Me.TextBox4.Text.Trim, Principal.EmpCodigo)
        If varND1 = 0 Then
            CandecimalPagare = 0
        Else
            CandecimalPagare = CANDECIMALESIMPORTE
        End If
        Me.TxtMoneda3.TxtMonedaDecimales = CandecimalPagare
        Me.TxtMoneda5.TxtMonedaDecimales = CandecimalPagare

    End Sub
    ''' <summary>
    ''' The order of steps matters. Handlers and fonts come first, then Limpiar fills the data and
    ''' Texto sets captions and list behavior. After that the saved window state and colors are
    ''' applied, and finally the default currency is loaded again.
    ''' </summary>
    Private Sub ImpresionPagare_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AsignarEventos(Me)
        Limpiar()
        Texto()
        Configuraciones()
        MonedaPredeterminada()

    End Sub


    Private Sub cmdlimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click

        Limpiar()

    End Sub
    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click

        ' Printing goes ahead only when Validaciones returns True.
        If (Validaciones()) Then
            ImprimeComprobanteDirecto()
        End If

    End Sub
    ''' <summary>
    ''' The detail panels act like tabs. Pressing the button again only refocuses the first field;
    ''' otherwise Panel3 is hidden before Panel2 is shown.
    ''' </summary>
    Private Sub cmdCuotas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCuotas.Click

        If (Panel2.Visible) Then
            TextBox9.Focus()
        Else
            Panel3.Visible = False
            Panel2.Visible = True
            TextBox9.Focus()
        End If

    End Sub
    Private Sub cmdCodeudores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCodeudores.Click

        If (Panel3.Visible) Then
            TextBox11.Focus()
        Else
            Panel2.Visible = False
            Panel3.Visible = True
            TextBox11.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Showing the spouse panel hides the other two panels first.
    ''' </summary>
    Private Sub cmdConyuges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConyuges.Click

        If (Panel4.Visible) Then
            TextBox1.Focus()
        Else
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = True
            TextBox1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' The due date must parse as a date and must not fall before the note date; IsDate and CDate
    ''' use the current culture. For example, a due day of 1 on a note dated the 10th of the same
    ''' month is rejected. After the checks pass, the row is added, a blank row is appended and the
    ''' inputs are cleared.
    ''' </summary>
    Private Sub Acepta2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Acepta2.Click
        If Not (IsDate(TextBox10.Text)) Then
            Mensaje("La fecha no es valida")
            TextBox10.Focus()
            Exit Sub
        ElseIf Not (IsDate(TextBox3.Text.Trim)) Then
            Mensaje("La fecha del pagare no es valida")
            TextBox3.Focus()
            Exit Sub
        Else
            If (CDate(TextBox10.Text.Trim) < CDate(TextBox3.Text.Trim)) Then
                Mensaje("Esta fecha no puede ser menor a la fecha del pagare")
                TextBox10.Focus()
                Exit Sub
            End If
        End If
        agregarCuotaPagare()
        AgregarNuevaCuotaPagare()
        limpiarCuotaPagare()
        Me.Borrar2.Enabled = True
        TextBox9.Focus()
    End Sub
    Private Sub Acepta3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Acepta3.Click

        Dim varI As Integer

        ' Only one co-debtor is allowed: any existing row rejects a new one before the cedula is
        ' even checked.
        If Me.detCodeudor.Rows.Count <> 0 Then
            Mensaje("Ya ha ingresado un Codeudor")
            SeleccionaTexto(TextBox1)
            Exit Sub
        End If
        If (Me.TextBox11.Text.Trim = "") Then
            Mensaje("Debe Ingresar un Numero de Cedula")
            TextBox11.Focus()
            Exit Sub
        End If

        If EstadoCodeudor = 0 Then
            For varI = 0 To Me.detCodeudor.Rows.Count - 1
                If Me.detCodeudor.Rows(varI).Item("Cedula") = Me.TextBox11.Text.Trim Then
                    Mensaje("Este Codeudor ya esta incluido en el pagare")
                    limpiarCodeudor()
                    TextBox11.Focus()
                    Exit Sub
                End If
            Next varI
        End If
        AgregarCodeudor()
        AgregarNuevoCodeudor()
        limpiarCodeudor()
        TextBox11.Focus()

    End Sub
    ''' <summary>
    ''' Requires a cedula and an address. While estadoConyuge is 0, a new spouse is rejected if its
    ''' cedula is already listed or if a spouse with the current tipo already exists. So with one
    ''' DEUDOR spouse present, a second DEUDOR spouse is refused whatever its cedula.
    ''' </summary>
    Private Sub Acepta4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Acepta4.Click

        Dim varI As Integer

        If (Me.TextBox1.Text.Trim = "") Then
            Mensaje("Debe Ingresar un Numero de Cedula")
            TextBox1.Focus()
            Exit Sub
        End If
        If (Me.TextBox6.Text.Trim = "") Then
            Mensaje("Debe Ingresar un Domicilio")
            TextBox6.Focus()
            Exit Sub
        End If

        If estadoConyuge = 0 Then
            For varI = 0 To Me.detConyuge.Rows.Count - 1
                If Me.detConyuge.Rows(varI).Item("Cedula") = Me.TextBox1.Text.Trim Then
                    Mensaje("Este Cónyuge ya esta incluido")
                    SeleccionaTexto(TextBox1)
                    Exit Sub
                End If
                If Me.detConyuge.Rows(varI).Item("Tipo") = tipo Then
                    Mensaje("El cónyuge para el " & tipo & " ya esta incluido")
                    SeleccionaTexto(TextBox1)
                    Exit Sub
                End If
            Next varI
        End If

        AgregarConyuge()
        AgregarNuevoConyuge()
        limpiarConyuge()
        TextBox1.Focus()

    End Sub
    Private Sub Borrar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Borrar2.Click

        NumericUpDown1.Focus()

    End Sub
    Private Sub Borrar3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Borrar3.Click

        ' Deleting from an empty table does nothing.
        If Me.detCodeudor.Rows.Count = 0 Then
            Exit Sub
        End If
        EliminarCodeudor()

    End Sub
    Private Sub Borrar4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Borrar4.Click

        If Me.detConyuge.Rows.Count = 0 Then
            Exit Sub
        End If
        EliminarConyuge()

    End Sub

    ''' <summary>
    ''' A character not found in StringCadena sets key to 0 and is discarded at the end through
    ''' Handled. Enter moves to the address box. "*" (code 42) opens BuscarCodigo: with CheckBox1
    ''' checked it searches CLIENTES by NUMCEDULA, otherwise CODEUDORES by CEDULA. The shared *Bus
    ''' variables are set before ShowDialog to tell the search form what to query.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then key = 0

        If key = Keys.Enter Then
            TextBox6.Focus()
        End If

        If key = 42 Then

            Dim myformbuscador As New BuscarCodigo
            Dim par As Parametros
            Dim varTabla As String
            Dim varCampoClave As String
            If CheckBox1.Checked = True Then
                myformbuscador.Text = "Deudor"
                varTabla = "CLIENTES"
                varCampoClave = "NUMCEDULA"

                CodigoBus = "NUMCEDULA"
                DescripcionBus = "RTRIM(APELLIDO)+', '+ RTRIM(NOMBRE)"
                NumCodigoBus = "NUMCEDULA"
                NombretablaBus = "CLIENTES"
            Else
                myformbuscador.Text = "Codeudor"
                varTabla = "CODEUDORES"
                varCampoClave = "CEDULA"

                CodigoBus = "CEDULA"
                DescripcionBus = "RTRIM(APELLIDO)+', '+ RTRIM(NOMBRE)"
                NumCodigoBus = "CEDULA"
                NombretablaBus = "CODEUDORES"

            End If

            myformbuscador.ShowDialog()

            If myformbuscador.DialogResult = System.Windows.Forms.DialogResult.OK Then

                par = myformbuscador.ResultadoBusqueda

                Me.TextBox1.Text = par.CodBuscar

                ' An OK result with an empty code is treated like a cancel: the dialog is disposed
                ' and nothing is filled in.
                If TextBox1.Text.Trim = "" Then
                    myformbuscador.Dispose()
                    Exit Sub
                End If

                Label27.Text = sentFuncion.Descripcion_Tabla("RTRIM(RTRIM(APELLIDO)+ ', '+RTRIM(NOMBRE))", varTabla, varCampoClave, Me.TextBox1.Text.Trim, Principal.EmpCodigo)
                Me.TextBox6.Text = sentFuncion.Descripcion_Tabla("RTRIM(DIRECCION)", varTabla, varCampoClave, Me.TextBox1.Text.Trim, Principal.EmpCodigo)
                If CheckBox1.Checked = True Then
                    ' The table argument carries a full join and WHERE clause, with quotes in the
                    ' cedula doubled. The trailing "--" turns whatever Descripcion_Tabla appends
                    ' after it into an SQL comment. The query yields the client's city number,
                    ' found through the client's zone.
                    TextBox8.Text = sentFuncion.Descripcion_Tabla("C.NUMCIUDAD", "CLIENTES CL, ZONA Z, CIUDAD C WHERE  CL.NUMCEDULA = '" & TextBox1.Text.Replace("'", "''") & "' AND CL.CODZONA = Z.CODZONA AND Z.CODCIUDAD = C.CODCIUDAD AND CL.CODEMPRESA = " & EmpCodigo & " --", "", "", EmpCodigo)
                    Label13.Text = sentFuncion.Descripcion_Tabla("DESCIUDAD", "CIUDAD", "NUMCIUDAD", Me.TextBox8.Text.Trim, Principal.EmpCodigo)
                End If
            End If
            ' The search form is disposed on both paths, and Handled keeps the "*" out of the text
            ' box.
            myformbuscador.Dispose()
            e.Handled = True
        End If


        If key = 0 Then e.Handled = True

    End Sub
    ''' <summary>
    ''' Uses the same character filter. "*" opens the generic client search. A nonzero key stores
    ''' the client code in Tag, the client number in Text and the client name in Label6.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress

        Dim key As Int16 = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(key)) = 0 Then key = 0

        If key = Keys.Enter Then
            TextBox13.Focus()
        End If

        If key = 42 Then
            MdBuscador.Buscar_Tabla("CLIENTES", "RTRIM(RTRIM(APELLIDO)+ ', '+RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", _
                             "", "", "", "", "", "", "", "", "", "", _
                                "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                Me.TextBox2.Tag = MdBuscador.Campo_clave_tablas
                Me.TextBox2.Text = MdBuscador.Campo_numero_tablas
                Me.Label6.Text = sentFuncion.Descripcion_Tabla("RTRIM(RTRIM(APELLIDO)+ ', '+RTRIM(NOMBRE))", "CLIENTES", "CODCLIENTE", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            End If
            ' Setting key to 0 makes the last line suppress the "*" whether or not a client was
            ' chosen.
            key = 0
        End If
        If key = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Accepts only digits, "/", Backspace, Enter and "*". Enter moves to the currency box, and "*"
    ''' loads today's date in place of anything typed.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim key As Int16 = Asc(e.KeyChar)
        Dim cadena As Object
        cadena = "0123456789/" & Chr(Keys.Back) & Chr(Keys.Enter) & "*"
        If InStr(cadena, Chr(key)) = 0 Then key = 0
        If key = Keys.Enter Then TextBox4.Focus()
        If key = 42 Then
            TextBox3.Text = funFecha()
            Mensaje("Fecha de hoy cargada como fecha Hasta")
            e.Handled = True
        End If
        If key = 0 Then e.Handled = True
    End Sub


End Class
