' Collects filters for a customer balance report grouped by ledger account, then builds and opens
' that report in a viewer window. The filters are a client range, a zone range, a ledger account
' range, a cut-off date, currencies and exchange rates. On Load the form styles its controls,
' clears the inputs, loads the default report currency and its rate, and then restores the window
' state and gradient colours saved in OndaNet.xml next to the assembly. Each lookup box opens a
' search on "*" and resolves the typed code on Validated, keeping the internal key in Tag and the
' description in a label. The Mostrar button runs Validaciones, then ArmarCondicion to fill the
' shared condiciones string, then InformeResumenSaldoClientes. On closing, the window state and
' colours are written back to the same XML file.
Imports Funcion
Imports System.Drawing
Public Class SaldoClientesCtaContable
    Dim SentInformes As New SentInformes.Informes
    Dim sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' SQL filter fragment rebuilt from scratch by ArmarCondicion on every Mostrar click and passed
    ''' unchanged to the report query; every clause it holds starts with "AND ".
    ''' </summary>
    Dim condiciones As String = ""
    ''' <summary>
    ''' Of these, only resumen is read: InformeResumenSaldoClientes sets it to 1 when RadioButton1
    ''' is checked and 0 otherwise, picks the report class from it and also passes it to the data
    ''' call.
    ''' </summary>
    Dim estado, titulo, cheque, resumen, moneda_informe As Long
    Dim ann As New Funcion.Sistema
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    ''' <summary>
    ''' Colour names captured by ColorChanged and written to the two colour keys of OndaNet.xml when
    ''' the form closes.
    ''' </summary>
    Dim Color1, Color2 As String
    ''' <summary>
    ''' Decimal places handed to the report: 0 when the report currency's DECIMALES column is "0",
    ''' otherwise CANDECIMALESIMPORTE. Set only by DecimalMoneda.
    ''' </summary>
    Dim candecimales As Integer
    ''' <summary>
    ''' Holds the report object most recently handed to the viewer; each Mostrar click replaces it
    ''' with a new instance.
    ''' </summary>
    Public reporte As Object

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Repaints first so OnPaintBackground redraws the gradient with the new colours; the names
        ' kept afterwards are the form that Color.FromName reads back in Configuraciones.
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints the form background as a diagonal gradient from TopLeftColor to BottomRightColor
    ''' instead of calling the base painting.
    ''' </summary>
    Protected Overloads Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim myBrush As Brush

        Try
            ' LinearGradientBrush raises an exception for an empty rectangle, such as a client
            ' area of zero width or height, which is why the call sits inside the Try.
            myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(myBrush, Me.ClientRectangle)
        Catch
            ' If we fail, do nothing...
            ' Normally shouldn't fail, just means we
            ' won't get a gradient background
        Finally
            ' If the brush constructor threw, myBrush was never assigned, so the Nothing check
            ' keeps Dispose from running on an empty reference.
            If Not myBrush Is Nothing Then myBrush.Dispose()
        End Try

    End Sub

    Private Sub ResumenSaldoClienteses_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The gradient is computed from ClientRectangle, so it has to be redrawn whenever the size
        ' changes or it would stretch only over the old area.
        Refresh() 'para la imagen de fondo
    End Sub

    ''' <summary>
    ''' Reads the add entries under configuration/Usuario in OndaNet.xml and applies the three
    ''' ResumenSaldoClientes keys. Every add element there needs a key attribute, and the matching
    ''' ones need a value attribute, because GetNamedItem results are used without a check. Load
    ''' calls this last, so the saved window state overrides the designer's state.
    ''' </summary>
    Public Sub Configuraciones()
        Dim ensamblado As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim path As String = ensamblado.Location
        Dim oFile As System.IO.FileInfo
        oFile = New System.IO.FileInfo(System.IO.Path.GetDirectoryName(path) & "\OndaNet.xml")
        Dim xmlNode As Xml.XmlNode
        Dim xmlDoc As New Xml.XmlDocument()
        xmlDoc.Load(oFile.FullName)
        For Each xmlNode In xmlDoc("configuration")("Usuario")
            If xmlNode.Name = "add" Then
                If xmlNode.Attributes.GetNamedItem("key").Value = "ResumenSaldoClientes" Then
                    ' Only the exact text "1" maximizes the form; any other stored value leaves it
                    ' in the Normal state.
                    If xmlNode.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = "ResumenSaldoClientesColor1" Then
                    Me.TopLeftColor.Color = Color.FromName(xmlNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = "ResumenSaldoClientesColor2" Then
                    Me.BottomRightColor.Color = Color.FromName(xmlNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the current window state ("1" when maximized, "0" otherwise) and the two colour names
    ''' back into OndaNet.xml. Only existing add entries are updated; no key is created if it is
    ''' missing, so the file must already contain the three keys for anything to persist.
    ''' </summary>
    Private Sub ResumenSaldoClienteses_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim ensamblado As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim path As String = ensamblado.Location
        Dim oFile As System.IO.FileInfo
        oFile = New System.IO.FileInfo(System.IO.Path.GetDirectoryName(path) & "\OndaNet.xml")
        Dim xmlNode As Xml.XmlNode
        Dim xmlDoc As New Xml.XmlDocument()
        xmlDoc.Load(oFile.FullName)
        For Each xmlNode In xmlDoc("configuration")("Usuario")
            If xmlNode.Name = "add" Then
                If xmlNode.Attributes.GetNamedItem("key").Value = "ResumenSaldoClientes" Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        xmlNode.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        xmlNode.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = "ResumenSaldoClientesColor1" Then
                    xmlNode.Attributes.GetNamedItem("value").Value = Color1
                End If
                If xmlNode.Attributes.GetNamedItem("key").Value = "ResumenSaldoClientesColor2" Then
                    xmlNode.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' The whole document is saved over the same file that was loaded, so other sections of the
        ' configuration are kept as they were read.
        xmlDoc.Save(oFile.FullName)
    End Sub

    ''' <summary>
    ''' Styles the direct children of elControl by their runtime type name and hooks Escape-to-close
    ''' onto each one. There is no recursion, so controls nested inside a GroupBox or panel keep
    ''' their designer look and do not get the handler. Load calls this once; a second call would
    ''' attach Salir twice.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim controlText As Control

        Dim sentFun As New Funcion.Funcion
        Dim Tam1, Tam2, Tam3, Tam4 As Single
        ' Every font size is the global setting plus a quarter point; for example, a TAMANO1 of 8
        ' gives 8.25-point text.
        Tam1 = TAMANO1 + 0.25
        Tam2 = TAMANO2 + 0.25
        Tam3 = TAMANO3 + 0.25
        Tam4 = TAMANO4 + 0.25
        For Each controlText In elControl.Controls

            ' A TxtMoneda matches this block and the later TxtMoneda block; the later one runs
            ' last, so it ends with size Tam3 and colour CONCOLOR3 rather than Tam1 and CONCOLOR1.
            If controlText.GetType.Name = "TextBox" Or _
                controlText.GetType.Name = "RadioButton" Or controlText.GetType.Name = "TxtConta" _
                Or controlText.GetType.Name = "ComboBox" Or controlText.GetType.Name = "TxtMoneda" Then
                controlText.Font = New System.Drawing.Font("Microsoft Sans Serif", Tam1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                controlText.ForeColor = Color.FromArgb(CByte(sentFun.ColorRed(CONCOLOR1)), CByte(sentFun.ColorGreen(CONCOLOR1)), CByte(sentFun.ColorBlue(CONCOLOR1)))
            End If
            If controlText.GetType.Name = "Label" Or _
            controlText.GetType.Name = "GroupBox" Then
                controlText.Font = New System.Drawing.Font("Microsoft Sans Serif", Tam2, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                controlText.ForeColor = Color.FromArgb(CByte(sentFun.ColorRed(CONCOLOR2)), CByte(sentFun.ColorGreen(CONCOLOR2)), CByte(sentFun.ColorBlue(CONCOLOR2)))
            End If
            If controlText.GetType.Name = "CheckBox" Then
                controlText.Font = New System.Drawing.Font("Microsoft Sans Serif", Tam1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                controlText.ForeColor = Color.FromArgb(CByte(sentFun.ColorRed(CONCOLOR4)), CByte(sentFun.ColorGreen(CONCOLOR4)), CByte(sentFun.ColorBlue(CONCOLOR4)))

            End If
            If controlText.GetType.Name = "Button" Then
                controlText.Font = New System.Drawing.Font("Microsoft Sans Serif", Tam3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                controlText.ForeColor = Color.FromArgb(CByte(sentFun.ColorRed(CONCOLOR3)), CByte(sentFun.ColorGreen(CONCOLOR3)), CByte(sentFun.ColorBlue(CONCOLOR3)))
            End If
            If controlText.GetType.Name = "TxtMoneda" Then
                controlText.Font = New System.Drawing.Font("Microsoft Sans Serif", Tam3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                controlText.ForeColor = Color.FromArgb(CByte(sentFun.ColorRed(CONCOLOR3)), CByte(sentFun.ColorGreen(CONCOLOR3)), CByte(sentFun.ColorBlue(CONCOLOR3)))
            End If
            If controlText.GetType.Name = "TxtConta" Then
                ' Besides the input font and colour from the first block, account boxes get the
                ' global account mask here, and Refresh redraws them with it.
                DirectCast(controlText, TxtConta.TxtConta).Mask = FORMATOCUENTA
                controlText.Refresh()
            End If
            ' Every styled or unstyled direct child gets this handler, so pressing Escape in any
            ' of them closes the form.
            AddHandler controlText.KeyPress, AddressOf Salir
        Next
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tecla As Short = Asc(e.KeyChar)

        ' Character code 27 is Escape.
        If tecla = 27 Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Resets every criterion to its starting state. The cut-off date becomes today, the lookup key
    ''' is zeroed, and the report currency and its rate are reloaded from the default currency.
    ''' FlatCheckBox and RadioButton choices are left as they are.
    ''' </summary>
    Sub Limpiar()
        ' After Reset, Mask is assigned to itself; the same pair of steps is used in
        ' TxtConta1_Validated to clear a rejected account.
        TxtConta1.Reset = True
        TxtConta1.Mask = TxtConta1.Mask
        TxtConta2.Reset = True
        TxtConta2.Mask = TxtConta2.Mask

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox5.Text = ""
        TextBox4.Text = ""
        TextBox8.Text = ""
        TextBox6.Text = ""
        Label4.Text = ""
        Label6.Text = ""
        Label16.Text = ""
        Label15.Text = ""
        Label7.Text = ""
        Label9.Text = ""
        Label17.Text = ""
        Label19.Text = ""
        TxtMoneda1.Text = ""
        TextBox3.Text = Now.ToShortDateString
        MdBuscador.Campo_clave_tablas = 0
        TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        ' TextBox7 and Label11 are not cleared above because this call rebinds them to the default
        ' currency and then fetches its rate into TxtMoneda1.
        MonedaPredeterminada()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Sets the captions and tooltips, makes RadioButton1 (the summary report) the default, and
    ''' fills TxtMoneda2. It runs after Limpiar, so TextBox3 already holds today's date when the
    ''' MONEDA2 rate lookup reads it.
    ''' </summary>
    Sub texto()
        Label1.Text = "Desde Cliente"
        Label2.Text = "Hasta Cliente"
        Label3.Text = "Hasta Fecha"
        Label10.Text = "Desde Moneda"
        Label5.Text = "Hasta Moneda"
        Label8.Text = "Cotización"
        Label12.Text = "Moneda Informe"
        Label13.Text = "Desde Cta. Contable"
        Label14.Text = "Hasta Cta. Contable"
        RadioButton1.Checked = True

        FlatCheckBox1.Text = "Agrupar por Cuenta Contable"
        FlatCheckBox2.Text = "Agrupar por Moneda"

        Dim Decimales As String = "0"
        Dim Moneda As String = funcion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", MONEDA2, EmpCodigo)
        ' The code treats a result of "0" as no currency code found for MONEDA2; in that case the
        ' second rate stays "0".
        If Moneda <> "0" Then
            Decimales = funcion.Descripcion_Tabla(" '') , (FACTORCOBRO", "COTIZACION", "FECHAMOVIMIENTO = (SELECT MAX(FECHAMOVIMIENTO) FROM COTIZACION WHERE FECHAMOVIMIENTO <= CAST('" & TextBox3.Text.Replace("'", "''") & "' AS DATETIME) AND CODMONEDA = " & Moneda & ") ----", _
                                    1, EmpCodigo)
        End If
        TxtMoneda2.Text = Decimales
        TxtMoneda2.TextoSQL(TxtMoneda2.Text)

        cmdMostrar.Text = "&Mostrar"
        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        cmdLimpiar.Text = "&Limpiar"
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub
    ''' <summary>
    ''' Enter moves to the upper client bound. "*" opens the client search and copies the chosen
    ''' client's number and name into the box and Label6. Setting Tecla to 0 marks the key as
    ''' handled, so the "*" itself is never typed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox2.Focus()
        End If
        If Tecla = 42 Then

            Buscar_Tabla("Clientes", "RTRIM(APELLIDO)+ ' '+ RTRIM(NOMBRE)", "CODcliente", "NUMcliente", "Buscar Clientes", "", "", "", "RUC", "Ruc", "", "", "", "", "", "", "")

            ' The code treats a Campo_clave_tablas of zero, left by Buscar_Tabla, as a closed
            ' search with nothing chosen; the box and its label are then emptied.
            If Campo_clave_tablas = 0 Then 'si no ingreso ningun codigo
                TextBox1.Tag = 0
                TextBox1.Text = ""
                Label6.Text = ""
            Else 'si selecciono alguna tabla
                'establece los valores en el text y datatext y tag
                TextBox1.Tag = Campo_clave_tablas
                TextBox1.Text = sentFuncion.Descripcion_Tabla("NUMcliente", "Clientes", "CODcliente", Campo_clave_tablas, EmpCodigo)
                Label6.Text = sentFuncion.Descripcion_Tabla("RTRIM(NOMBRE)+'  '+RTRIM(APELLIDO)", "Clientes", "CODcliente", Campo_clave_tablas, EmpCodigo)
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Mirrors TextBox1_KeyPress for the upper client bound, filling Label7; Enter moves on to the
    ''' first zone box.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox4.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("Clientes", "RTRIM(APELLIDO)+ ' '+ RTRIM(NOMBRE)", "CODcliente", "NUMcliente", "Buscar Clientes", "", "", "", "RUC", "Ruc", "", "", "", "", "", "", "")
            If Campo_clave_tablas = 0 Then 'si no ingreso ningun codigo
                TextBox2.Tag = 0
                TextBox2.Text = ""
                Label7.Text = ""
            Else 'si selecciono alguna tabla
                'establece los valores en el text y datatext y tag
                TextBox2.Tag = Campo_clave_tablas
                TextBox2.Text = sentFuncion.Descripcion_Tabla("NUMcliente", "Clientes", "CODcliente", Campo_clave_tablas, EmpCodigo)
                Label7.Text = sentFuncion.Descripcion_Tabla("RTRIM(NOMBRE)+'  '+RTRIM(APELLIDO)", "Clientes", "CODcliente", Campo_clave_tablas, EmpCodigo)
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Up and Down arrows walk the fields in this order: TextBox1, TextBox2, TextBox4, TextBox8,
    ''' TxtConta1, TxtConta2, TextBox3, TextBox6, TextBox5, TextBox7, TxtMoneda1, TxtMoneda2, then
    ''' back to TextBox1. Each KeyDown handler below encodes its own two neighbours in that chain.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
            Case Keys.Down
                TextBox2.Focus()
        End Select
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Returns False at the first failed check, after showing a message and moving focus to the
    ''' offending box. A client range is checked only when both ends are filled in. The date, if
    ''' present, must parse. A report currency and an exchange rate are required. The account range
    ''' is compared only when both Tags are non-zero.
    ''' </summary>
    Function Validaciones() As Boolean
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            ' When both ends are numeric they are compared as numbers, so "9" to "10" passes.
            ' Otherwise a text comparison is used: "A10" to "A9" passes because "A10" sorts before
            ' "A9".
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

        If TextBox3.Text.Trim <> "" Then
            Try
                ' Converting through CDate and back to text rewrites the date in the current
                ' short-date form, so the report receives a normalized value.
                TextBox3.Text = CDate(TextBox3.Text)
            Catch ex As Exception
                Mensaje("La Fecha esta mal escrita")
                TextBox3.Text = ""
                TextBox3.Focus()
                Return False
            Finally

            End Try
        End If

        If TextBox7.Text.Trim = "" Then
            Mensaje("Debe ingresar una moneda para el informe")
            TextBox7.Focus()
            Return False
        End If
        If TxtMoneda1.Text.Trim = "" Then
            Mensaje("Debe ingresar una cotizacion")
            TxtMoneda1.Focus()
            Return False
        End If
        ' Tags are set by the account lookup or validation. Zero means no account, so an
        ' open-ended account range is not compared here.
        If TxtConta1.Tag <> 0 And TxtConta2.Tag <> 0 Then
            If TxtConta2.Cuenta < TxtConta1.Cuenta Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TxtConta2.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Both helper results go straight to Mensaje. The same range check runs again from
    ''' TextBox2_Validated, so the pair is checked again whichever end changes.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Mensaje(sentFuncion.descripcion_rango(TextBox1, Label6, "NUMcliente", "Clientes", "RTRIM(APELLIDO)+', '+RTRIM(NOMBRE)", EmpCodigo))
        Mensaje(sentFuncion.validacion_rango_informe(TextBox1, TextBox2))
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Mensaje(sentFuncion.descripcion_rango(TextBox2, Label7, "NUMcliente", "Clientes", "RTRIM(APELLIDO)+', '+RTRIM(NOMBRE)", EmpCodigo))
        Mensaje(sentFuncion.validacion_rango_informe(TextBox1, TextBox2))
    End Sub

    ''' <summary>
    ''' Order matters here. Controls are styled first. Limpiar loads the default currency into
    ''' TextBox7.Tag before DecimalMoneda reads it. texto uses the date Limpiar set. Configuraciones
    ''' then applies the saved window settings.
    ''' </summary>
    Private Sub ResumenSaldoClienteses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        DecimalMoneda()
        texto()
        Configuraciones()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Builds today's date as day/month/four-digit year with a literal "/" separator, whatever the
    ''' regional settings; day 5 of month 3 gives "05/03/" followed by the year. MonedaCotizacion
    ''' uses it, so rates are fetched for today rather than for the date in TextBox3.
    ''' </summary>
    Private Function funFecha() As String
        funFecha = Format(Now, "dd")
        funFecha &= "/" & Format(Now, "MM")
        funFecha &= "/" & Format(Now, "yyyy")
    End Function

    ''' <summary>
    ''' Currency lookup for the first currency box. Enter moves on to the report currency in
    ''' TextBox7.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox7.Focus()
        End If
        If Tecla = 42 Then

            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas = 0 Then
                TextBox5.Tag = 0
                TextBox5.Text = ""
                Label9.Text = ""
            Else

                TextBox5.Tag = Campo_clave_tablas
                TextBox5.Text = sentFuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
                Label9.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox3.Text.Trim.Length <> 0 Then
            Try
                TextBox3.Text = CDate(TextBox3.Text)
            Catch ex As Exception
                Mensaje("La fecha esta mal escrita")
                TextBox3.Text = ""
                TextBox3.Focus()
            Finally

            End Try
        Else
            Mensaje("No puede dejar vacio la Fecha Hasta")
            TextBox3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resolves the typed currency number to its internal code in Tag; zero means the number does
    ''' not exist, and the box is then cleared and refocused. The rate refresh that follows reads
    ''' TextBox7.Tag, not this box, so it refreshes the report currency's rate.
    ''' </summary>
    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If TextBox5.Text.Trim.Length > 0 Then
            TextBox5.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, EmpCodigo)
            If TextBox5.Tag = 0 Then
                Mensaje("Moneda no esta definida")
                TextBox5.Text = ""
                TextBox5.Focus()
            Else
                Label9.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, EmpCodigo)
                MonedaCotizacion()
                ' Descripcion_Tabla's "0" result is treated as no description, and the label is
                ' left empty.
                If Label9.Text = "0" Then Label9.Text = ""

            End If
        Else
            Label9.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Loads today's selling rate for the currency in TextBox7.Tag into TxtMoneda1. Adding the
    ''' binding pushes the first row's Cotizacion1Venta into Text, and clearing it straight away
    ''' leaves that value as plain editable text. CDec then raises an exception when no rate came
    ''' back, which goes to the Catch. The Finally message shows whenever the box is still empty.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            Dim dsCotizacion As New DataSet
            dsCotizacion = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox7.Tag, funFecha)
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", dsCotizacion, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            Dim coti1 As Decimal = CDec(TxtMoneda1.Text)
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally
            If TxtMoneda1.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " & TextBox3.Text & " , por favor ingrese una")
            End If
        End Try

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same resolution as TextBox5_Validated, for the second currency box, with the description in
    ''' Label4.
    ''' </summary>
    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        If TextBox6.Text.Trim.Length > 0 Then
            TextBox6.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text, EmpCodigo)
            If TextBox6.Tag = 0 Then
                Mensaje("Moneda no esta definida")
                TextBox6.Text = ""
                TextBox6.Focus()
            Else
                Label4.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text, EmpCodigo)
                MonedaCotizacion()
                If Label4.Text = "0" Then Label4.Text = ""
            End If
        Else
            Label4.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Currency lookup for TextBox6; Enter moves on to TextBox5.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox5.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas = 0 Then
                TextBox6.Tag = 0
                TextBox6.Text = ""
                Label4.Text = ""
            Else
                TextBox6.Tag = Campo_clave_tablas
                TextBox6.Text = sentFuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
                Label4.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub


    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox5.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Lookup for the report currency. A chosen currency sets Tag to its internal code, which
    ''' MonedaCotizacion and DecimalMoneda read later.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            TxtMoneda1.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas = 0 Then
                TextBox7.Tag = 0
                TextBox7.Text = ""
                Label11.Text = ""
            Else
                TextBox7.Tag = Campo_clave_tablas
                TextBox7.Text = sentFuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
                Label11.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The report currency can never stay empty. An unknown or blank number falls back to the
    ''' default currency and its rate, and a valid one sets Tag and the description and refreshes
    ''' the rate. In every path DecimalMoneda then recalculates candecimales for whatever currency
    ''' ended up in Tag.
    ''' </summary>
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated
        If TextBox7.Text.Trim.Length > 0 Then

            ' Validar_Tabla_cod_string returning Nothing is the not-found case for this check.
            If sentFuncion.Validar_Tabla_cod_string("NUMMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo) = Nothing Then
                Label11.Text = ""
                Mensaje("Moneda no esta definida")
                TextBox7.Text = ""
                Label11.Text = ""
                MonedaPredeterminada()
                MonedaCotizacion()
            Else
                TextBox7.Tag = sentFuncion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo)
                Label11.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo)
                MonedaCotizacion()
            End If
        Else
            TextBox7.Text = ""
            Label11.Text = ""
            MonedaPredeterminada()
            MonedaCotizacion()
        End If
        DecimalMoneda()
    End Sub
    ''' <summary>
    ''' For example, a currency whose DECIMALES column reads "0" gives 0 decimals; any other value
    ''' gives CANDECIMALESIMPORTE. A Tag with no matching currency also yields "0" from
    ''' Descripcion_Tabla if it reports not-found that way, and then gives 0.
    ''' </summary>
    Private Sub DecimalMoneda()
        If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox7.Tag, EmpCodigo) = "0" Then
            candecimales = 0
        Else
            candecimales = CANDECIMALESIMPORTE
        End If

    End Sub

    ''' <summary>
    ''' Fills TextBox7 (number and internal code in Tag) and Label11 from the default currency row
    ''' that Predeterminado returns, then fetches its rate. These bindings stay attached, unlike the
    ''' one in MonedaCotizacion. Any exception is swallowed, and an empty TextBox7 afterwards
    ''' produces the warning.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try
            Dim ds2 As New DataSet
            ds2 = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")
            ' Windows Forms refuses two bindings on the same property, so the old bindings are
            ' cleared before new ones are added on repeated calls.
            TextBox7.DataBindings.Clear()
            Label11.DataBindings.Clear()
            Label11.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds2, "Table.DESMONEDA"))
            TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds2, "Table.NUMMONEDA"))
            TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Tag", ds2, "Table.CODMONEDA"))
            MonedaCotizacion()
        Catch ex As Exception
        Finally
            If TextBox7.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the rate box refills a missing report currency from the default one, reloads a blank
    ''' rate, and then refreshes the decimal count.
    ''' </summary>
    Private Sub TxtMoneda1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda1.Validated
        If TextBox7.Text.Trim.Length = 0 Then
            MonedaPredeterminada()
            MonedaCotizacion()
        Else
            If TxtMoneda1.Text.Trim.Length = 0 Then MonedaCotizacion()
        End If
        DecimalMoneda()
    End Sub

    ''' <summary>
    ''' Turns the filled criteria into SQL clauses on the aliases p (client), Z (zone) and PL
    ''' (account) used by the report query. Each range gives both bounds, a lower bound only or an
    ''' upper bound only, depending on which ends are filled. For example, TextBox1 "5" with
    ''' TextBox2 empty gives "AND p.NUMcliente &gt;= '5' ". Single quotes are doubled so the values
    ''' stay inside their SQL string literals.
    ''' </summary>
    Private Sub ArmarCondicion()
        condiciones = ""

        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            condiciones &= "AND p.NUMcliente >= '" & TextBox1.Text.Trim.Replace("'", "''") & "' AND p.NUMcliente <= '" & TextBox2.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length = 0 Then
            condiciones &= "AND p.NUMcliente >= '" & TextBox1.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox1.Text.Trim.Length = 0 And TextBox2.Text.Trim.Length <> 0 Then
            condiciones &= "AND p.NUMcliente <= '" & TextBox2.Text.Trim.Replace("'", "''") & "' "
        End If

        If TextBox4.Text.Trim.Length <> 0 And TextBox8.Text.Trim.Length <> 0 Then
            condiciones &= "AND Z.NUMZONA >= '" & TextBox4.Text.Trim.Replace("'", "''") & "' AND Z.NUMZONA <= '" & TextBox8.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox4.Text.Trim.Length <> 0 And TextBox8.Text.Trim.Length = 0 Then
            condiciones &= "AND Z.NUMZONA >= '" & TextBox4.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox4.Text.Trim.Length = 0 And TextBox8.Text.Trim.Length <> 0 Then
            condiciones &= "AND Z.NUMZONA<= '" & TextBox8.Text.Trim.Replace("'", "''") & "' "
        End If


        ' A Cuenta of "0", as for an empty box or after a failed validation, produces no
        ' bound.
        If TxtConta1.Cuenta <> "0" And TxtConta2.Cuenta <> "0" Then
            condiciones &= "AND PL.NUMPLANCUENTA >= '" & TxtConta1.Cuenta.Replace("'", "''") & "' AND PL.NUMPLANCUENTA <= '" & TxtConta2.Cuenta.Replace("'", "''") & "' "
        End If
        If TxtConta1.Cuenta <> "0" And TxtConta2.Cuenta = "0" Then
            condiciones &= "AND PL.NUMPLANCUENTA >= '" & TxtConta1.Cuenta.Replace("'", "''") & "' "
        End If
        If TxtConta1.Cuenta = "0" And TxtConta2.Cuenta <> "0" Then
            condiciones &= "AND PL.NUMPLANCUENTA <= '" & TxtConta2.Cuenta.Replace("'", "''") & "' "
        End If

    End Sub

    ''' <summary>
    ''' Finds the folder that holds DsBalance.xsd and chooses the report class from RadioButton1
    ''' (summary grouped by ledger account, or detailed). It fills the report from SentInformes with
    ''' the criteria, descriptions, rates, decimals and condiciones, and opens a new non-modal
    ''' viewer, maximized, on each call.
    ''' </summary>
    Public Sub InformeResumenSaldoClientes()
        Dim Sistema As New Funcion.Sistema
        Dim Crystal As VerInformes
        Dim PathInforme As String
        PathInforme = Sistema.AppPath(0)
        If RadioButton1.Checked Then
            resumen = 1
        Else
            resumen = 0
        End If
        Try
            Dim fileName As String
            ' When the application path ends in "bin", that folder and its separator are cut off,
            ' so "X\bin" becomes "X" and the schema is looked up beside the bin folder.
            fileName = PathInforme.Substring(PathInforme.Length - 3, 3)
            If fileName = "bin" Then
                PathInforme = PathInforme.Substring(0, PathInforme.Length - 4)
            End If
        Finally
        End Try
        PathInforme &= "\DsBalance.xsd"
        Crystal = New VerInformes
        Crystal.MyCrystalReportViewer1.DisplayGroupTree = Crystal.MyCrystalReportViewer1.DisplayGroupTree
        If resumen = 1 Then
            Me.reporte = New Reportes.infResumenSaldosClientesAgrupadoCtaCble
            ' The summary and detailed calls take the same argument list; only the SentInformes
            ' method and the report class differ. Both rates go through CDec, so they must hold
            ' numeric text by this point.
            reporte.SetDataSource(SentInformes.InfResumenSaldoClienteCtaCble(PathInforme, EmpCodigo, EmpDescripcion, TextBox7.Text, Label11.Text, CDec(TxtMoneda1.Text), TextBox1.Text.Trim, Label6.Text, TextBox2.Text, Label7.Text, candecimales, TextBox3.Text, Label17.Text, Label19.Text, Label4.Text, TextBox6.Text, TextBox5.Text, Label9.Text, CDec(TxtMoneda2.Text), condiciones, resumen))
        Else
            Me.reporte = New Reportes.infResumenSaldosClientesAgrupadoDet
            reporte.SetDataSource(SentInformes.InfResumenSaldoClienteCtaCbleDet(PathInforme, EmpCodigo, EmpDescripcion, TextBox7.Text, Label11.Text, CDec(TxtMoneda1.Text), TextBox1.Text.Trim, Label6.Text, TextBox2.Text, Label7.Text, candecimales, TextBox3.Text, Label17.Text, Label19.Text, Label4.Text, TextBox6.Text, TextBox5.Text, Label9.Text, CDec(TxtMoneda2.Text), condiciones, resumen))
        End If
        Crystal.MyCrystalReportViewer1.ReportSource = reporte
        Crystal.WindowState = FormWindowState.Maximized
        Crystal.Show()


    End Sub
  
    Private Sub TextBox3_Validated1(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox3.Text.Trim.Length > 0 Then
            If IsDate(TextBox3.Text.Trim) Then
                TextBox3.Text = CDate(TextBox3.Text)
            Else
                Mensaje("La fecha no es valida")
                TextBox3.Text = ""
                TextBox3.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Validation runs first, so a failed check stops before condiciones is rebuilt or any viewer
    ''' opens.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Validaciones() Then
            ArmarCondicion()
            InformeResumenSaldoClientes()
        End If

    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub

    Private Sub TextBox3_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox5.Focus()
        End Select
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
            Case Keys.Down
                TextBox7.Focus()
        End Select
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
            Case Keys.Down
                TxtMoneda1.Focus()

        End Select
    End Sub

    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox7.Focus()
            Case Keys.Down
                TxtMoneda2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Only digits, "/", Backspace, Enter and "*" get through; any other key, including a decimal
    ''' separator or minus sign, is swallowed. A typed rate is therefore whole digits, and
    ''' fractional rates come only from MonedaCotizacion. Enter moves to the Mostrar button.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        Dim digitos As Object = "0123456789/" & Chr(8) & Chr(13) & Chr(42)
        If InStr(digitos, Chr(Tecla)) = 0 Then
            Tecla = 0
        End If
        If Tecla = 13 Then
            cmdMostrar.Focus()
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox3_KeyDown2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TxtConta2.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        ' Allowed keys are "/", digits, Backspace, Enter, space and "*". Anything else is swallowed.
        Dim digitos As Object = "/0123456789" & Chr(8) & Chr(13) & Chr(32) & Chr(42)
        If InStr(digitos, Chr(Tecla)) = 0 Then
            Tecla = 0
        Else
            If Tecla = 13 Then
                TextBox6.Focus()
            End If

            If Tecla <> 8 Then
                ' Outside Backspace, a "/" is appended when the text is 2 or 5 characters long,
                ' before the key itself is inserted. Typing 1, 2, 3 gives "12/3", building a
                ' dd/mm/yyyy pattern as the user types.
                If TextBox3.Text.Length = 2 Or TextBox3.Text.Length = 5 Then
                    TextBox3.AppendText("/")
                End If
            End If

            If Tecla = 42 Then

                ' "*" replaces the text with today's date, and Handled keeps the asterisk out of
                ' the box.
                TextBox3.Text = Now.ToShortDateString
                Mensaje("Fecha de hoy cargada como fecha Hasta")
                e.Handled = True
            End If
        End If

        If Tecla = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' This is the Validated handler wired to TextBox3. A blank date is refused with focus sent
    ''' back, and a parseable date is rewritten in the short-date form. Unparseable text is cleared.
    ''' </summary>
    Private Sub TextBox3_Validated2(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        If TextBox3.Text.Trim.Length <> 0 Then
            Try
                TextBox3.Text = CDate(TextBox3.Text)
            Catch ex As Exception
                Mensaje("La fecha esta mal escrita")
                TextBox3.Text = ""
                TextBox3.Focus()
            Finally

            End Try
        Else
            Mensaje("No puede dejar vacio la Fecha Hasta")
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TxtMoneda2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda2.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
            Case Keys.Down
                TextBox1.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' No key filter here, unlike TxtMoneda1; Enter just moves to the Mostrar button.
    ''' </summary>
    Private Sub TxtMoneda2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda2.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            cmdMostrar.Focus()
        End If
    End Sub

    Private Sub FlatCheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlatCheckBox2.CheckedChanged
        ' The two grouping options exclude each other: checking one clears the other, while both
        ' may be unchecked.
        If FlatCheckBox2.Checked Then FlatCheckBox1.Checked = False
    End Sub

    Private Sub FlatCheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlatCheckBox1.CheckedChanged
        If FlatCheckBox1.Checked Then FlatCheckBox2.Checked = False
    End Sub

    Private Sub TxtConta1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtConta1.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox8.Focus()
            Case Keys.Down
                TxtConta2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Only characters found in StringCadena are accepted. "*" searches only postable accounts
    ''' (ASENTABLE = 1). Unlike the client and zone lookups, a closed search leaves the current
    ''' account, Tag and label untouched.
    ''' </summary>
    Private Sub TxtConta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConta1.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(Tecla)) = 0 Then
            Tecla = 0
        End If
        If Tecla = 13 Then
            TxtConta2.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "NUMPLANCUENTA", "Buscar Cuenta", "ASENTABLE = 1 AND CODEMPRESA =", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta1.Tag = Campo_clave_tablas
                TxtConta1.SetText(Campo_numero_tablas)
                Label15.Text = Campo_descripcion_tablas
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' A Cuenta of "0" means the box is empty, and Tag is set to 0 so Validaciones skips the range
    ''' comparison. The condition text is appended to the company code, so only postable accounts of
    ''' the company are accepted. A rejected account is reset to "0" so ArmarCondicion adds no bound
    ''' for it.
    ''' </summary>
    Private Sub TxtConta1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtConta1.Validated
        If TxtConta1.Cuenta <> "0" Then
            Dim reg As Long
            reg = funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta1.Cuenta, EmpCodigo & _
            "  and asentable = 1")
            If reg <> 0 Then
                TxtConta1.Tag = reg
                Label15.Text = funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", reg.ToString, EmpCodigo)
            Else
                Mensaje("La cuenta contable no existe, ingrese otra")
                TxtConta1.Cuenta = "0"
                TxtConta1.Text = ""
                TxtConta1.Mask = TxtConta1.Mask
                Label15.Text = ""
            End If
        Else
            TxtConta1.Tag = 0
        End If
    End Sub

    Private Sub TxtConta2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtConta2.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TxtConta1.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same filter and postable-account search as TxtConta1_KeyPress, for the upper account bound;
    ''' Enter moves on to the date.
    ''' </summary>
    Private Sub TxtConta2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConta2.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(Tecla)) = 0 Then
            Tecla = 0
        End If
        If Tecla = 13 Then
            TextBox3.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "NUMPLANCUENTA", "Buscar Cuenta", "ASENTABLE = 1 AND CODEMPRESA =", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta2.Tag = Campo_clave_tablas
                TxtConta2.SetText(Campo_numero_tablas)
                Label16.Text = Campo_descripcion_tablas
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Mirrors TxtConta1_Validated for the upper account bound, with the description in Label16.
    ''' </summary>
    Private Sub TxtConta2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtConta2.Validated
        If TxtConta2.Cuenta <> "0" Then
            Dim reg As Long
            reg = funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta2.Cuenta, EmpCodigo & _
            "  and asentable = 1")
            If reg <> 0 Then
                TxtConta2.Tag = reg
                Label16.Text = funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", reg.ToString, EmpCodigo)
            Else
                Mensaje("La cuenta contable no existe, ingrese otra")
                TxtConta2.Cuenta = "0"
                TxtConta2.Text = ""
                TxtConta2.Mask = TxtConta1.Mask
                Label16.Text = ""
            End If
        Else
            TxtConta2.Tag = 0
        End If
    End Sub

    Private Sub Label18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label18.Click

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox8.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Zone lookup for the lower zone bound, using the same pattern as the client boxes; Enter
    ''' moves on to TextBox8.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox8.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("ZONA", "DESZONA", "CODZONA", "NUMZONA", "Buscar Zona Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas = 0 Then 'si no ingreso ningun codigo
                TextBox4.Tag = 0
                TextBox4.Text = ""
                Label17.Text = ""
            Else 'si selecciono alguna tabla
                'establece los valores en el text y datatext y tag
                TextBox4.Tag = Campo_clave_tablas
                TextBox4.Text = sentFuncion.Descripcion_Tabla("NUMZONA", "ZONA", "CODZONA", Campo_clave_tablas, EmpCodigo)
                Label17.Text = sentFuncion.Descripcion_Tabla("DESZONA", "ZONA", "CODZONA", Campo_clave_tablas, EmpCodigo)
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Zone ranges are checked only here and in TextBox8_Validated, since Validaciones does not
    ''' compare them.
    ''' </summary>
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        Mensaje(sentFuncion.descripcion_rango(TextBox4, Label17, "NUMZONA", "ZONA", "RTRIM(DESZONA)", EmpCodigo))
        Mensaje(sentFuncion.validacion_rango_informe(TextBox4, TextBox8)) 
    End Sub

    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        Select e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TxtConta1.Focus()
        End Select
    End Sub


    ''' <summary>
    ''' Zone lookup for the upper zone bound; Enter moves on to the first account box.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = 13 Then
            TxtConta1.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("ZONA", "DESZONA", "CODZONA", "NUMZONA", "Buscar Zona Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas = 0 Then 'si no ingreso ningun codigo
                TextBox8.Tag = 0
                TextBox8.Text = ""
                Label19.Text = ""
            Else 'si selecciono alguna tabla
                'establece los valores en el text y datatext y tag
                TextBox8.Tag = Campo_clave_tablas
                TextBox8.Text = sentFuncion.Descripcion_Tabla("NUMZONA", "ZONA", "CODZONA", Campo_clave_tablas, EmpCodigo)
                Label19.Text = sentFuncion.Descripcion_Tabla("DESZONA", "ZONA", "CODZONA", Campo_clave_tablas, EmpCodigo)
            End If
            Tecla = 0
        End If
        If Tecla = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated
        Mensaje(sentFuncion.descripcion_rango(TextBox8, Label19, "NUMZONA", "ZONA", "RTRIM(DESZONA)", EmpCodigo))
        Mensaje(sentFuncion.validacion_rango_informe(TextBox4, TextBox8))
    End Sub

End Class
