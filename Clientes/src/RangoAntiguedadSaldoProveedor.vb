' Shows a client balance-ageing report for a range of clients, sellers and currencies up to a
' chosen date. On load, AsignarEventos styles the controls and hooks Esc. limpiar and
' MonedaPredeterminada fill in today's date, the default currency and its rate, and
' Configuraciones restores the window state and colours from ElriVo.xml. Pressing Mostrar runs
' Validaciones, then ArmarCondicion, which writes three SQL filter fragments into shared fields,
' then infDocumentosCobrar, which passes them to SentInformes and opens the report in a viewer.
' Enter, the arrow keys and '*' (lookup) move through the inputs, and closing the form writes the
' window state and colours back to the XML.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine.ReportDocument
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Partial Public Class RangoAntiguedadSaldo
    Inherits MetroFramework.Forms.MetroForm
    ''' <summary>
    ''' InfAntiguedadSaldo on this object supplies the report's data source in infDocumentosCobrar.
    ''' </summary>
    Dim SentInformes As New SentInformes.Informes
    ''' <summary>
    ''' Shared by the lookups, the code validation, the default-currency and rate queries and the
    ''' colour conversion in AsignarEventos.
    ''' </summary>
    Dim sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' Used only for AppPath, to find DsBalance.xsd in the program folder.
    ''' </summary>
    Dim ann As New Funcion.Sistema
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    ''' <summary>
    ''' Colour names set by ColorChanged and written to ElriVo.xml by RangoAntiguedad_Closing.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String

    ''' <summary>
    ''' Each fragment is rebuilt from empty by ArmarCondicion before every report. condiciones1
    ''' filters on V.FECHAVENTA, condiciones2 on CO.FECHACOBRO, both filter on M.NUMMONEDA, and
    ''' condicionesCliente holds the client and seller bounds.
    ''' </summary>
    Dim condiciones1 As String = ""
    Dim condiciones2 As String = ""
    Dim condicionesCliente As String = ""
    Dim tipofecha, tipoFecha1 As String
    Dim tipoFecha2 As String
    ''' <summary>
    ''' Set by DecimalMoneda: 0 when the currency's DECIMALES is "0", otherwise CANDECIMALESIMPORTE.
    ''' </summary>
    Dim canDecimales As Integer


    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' The colour names are kept for RangoAntiguedad_Closing, which writes them back to
        ' ElriVo.xml.
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Fills the client area with a diagonal gradient from TopLeftColor to BottomRightColor.
    ''' Finally disposes the brush on every path, including Exit Sub, and the empty Catch means a
    ''' failed paint leaves the background unpainted instead of raising.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim Brocha As Drawing.Brush
        Try
            Brocha = New LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(Brocha, Me.ClientRectangle)
            Exit Sub
        Catch
        Finally
            If Brocha IsNot Nothing Then Brocha.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Repaints on every resize so the gradient is redrawn across the new client area.
    ''' </summary>
    Private Sub RangoAntiguedadSaldoProveedor(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

    Public Sub Configuraciones()
        Dim Executing_Assembly As System.Reflection.Assembly
        Dim Path As String
        Executing_Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Path = Executing_Assembly.Location
        Dim strModuleFolderPath = Path
        strModuleFolderPath = System.IO.Path.GetDirectoryName(Path)
        Dim miXmlConfigFile As New System.IO.FileInfo(strModuleFolderPath + "\ElriVo.xml")
        Dim miDocumentoXML As New XmlDocument
        miDocumentoXML.Load(miXmlConfigFile.FullName)
        ' Only "add" entries under configuration/Usuario are read, and a missing key leaves the
        ' designer's state and colours. Load throws if ElriVo.xml is not in the assembly folder.
        For Each nodo As Xml.XmlNode In miDocumentoXML.Item("configuration").Item("Usuario")
            If nodo.Name = "add" Then
                ' A value of "1" maximizes the window, and any other value gives the normal state.
                If nodo.Attributes.GetNamedItem("key").Value = "RangoAntiguedad" Then
                    If nodo.Attributes.GetNamedItem("value").Value = "1" Then ' si debe ser maximizada ...
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "RangoAntiguedadColor1" Then
                    ' The colour is rebuilt from the name that Closing saved from Color.Name, so a
                    ' name round-trips through Color.FromName.
                    TopLeftColor.Color = Color.FromName(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "RangoAntiguedadColor2" Then
                    BottomRightColor.Color = Color.FromName(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next nodo
    End Sub

    ''' <summary>
    ''' Only keys that already exist under configuration/Usuario are rewritten, and missing keys are
    ''' not added. Any state other than Maximized, minimized included, is saved as "0". An error in
    ''' Load or Save is not caught here and surfaces while the form closes.
    ''' </summary>
    Private Sub RangoAntiguedad_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Executing_Assembly As System.Reflection.Assembly
        Dim Path As String
        Executing_Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Path = Executing_Assembly.Location
        Dim strModuleFolderPath = Path
        strModuleFolderPath = System.IO.Path.GetDirectoryName(Path)
        Dim miXmlConfigFile As New System.IO.FileInfo(strModuleFolderPath + "\ElriVo.xml")
        Dim miDocumentoXML As New XmlDocument
        miDocumentoXML.Load(miXmlConfigFile.FullName)
        For Each nodo As Xml.XmlNode In miDocumentoXML.Item("configuration").Item("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = "RangoAntiguedad" Then
                    If Me.WindowState = FormWindowState.Maximized Then ' si debe ser maximizada ...
                        nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "RangoAntiguedadColor1" Then
                    nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "RangoAntiguedadColor2" Then
                    nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next nodo
        ' Overwrites ElriVo.xml in the assembly folder with the updated document.
        miDocumentoXML.Save(miXmlConfigFile.FullName)
    End Sub

    ''' <summary>
    ''' Walks only the direct children of elControl, so controls inside a GroupBox or panel get
    ''' neither styling nor the Esc handler. Each child gets Salir on KeyPress. The font and colour
    ''' are chosen by matching the exact runtime type name, so a control whose class has another
    ''' name keeps its designer look.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim sentFuncion As New Funcion.Funcion
        Dim ctl As Control
        ' Sizes are the global sizes plus 0.25 points; for example, a TAMANO1 of 8 gives
        ' 8.25-point text.
        Dim fuente1 As Single = Principal.TAMANO1 + 0.25
        Dim fuente2 As Single = Principal.TAMANO2 + 0.25
        Dim fuente3 As Single = Principal.TAMANO3 + 0.25
        Dim fuente4 As Single = Principal.TAMANO4 + 0.25

        For Each ctl In elControl.Controls
            AddHandler ctl.KeyPress, AddressOf Salir
            If ctl.GetType.Name = "TextBox" Or ctl.GetType.Name = "RadioButton" Or ctl.GetType.Name = "TxtConta" Or ctl.GetType.Name = "FlatComboBox" Or ctl.GetType.Name = "CheckedListBox" Or ctl.GetType.Name = "TxtMoneda" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", fuente1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ' CByte throws if a colour component from CONCOLOR1 falls outside 0 to 255, which
                ' stops the styling loop.
                ctl.ForeColor = Color.FromArgb(CByte(sentFuncion.ColorRed(Principal.CONCOLOR1)), CByte(sentFuncion.ColorGreen(Principal.CONCOLOR1)), CByte(sentFuncion.ColorBlue(Principal.CONCOLOR1)))
            End If
            If ctl.GetType.Name = "Label" Or ctl.GetType.Name = "GroupBox" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", fuente2, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = Color.FromArgb(CByte(sentFuncion.ColorRed(Principal.CONCOLOR2)), CByte(sentFuncion.ColorGreen(Principal.CONCOLOR2)), CByte(sentFuncion.ColorBlue(Principal.CONCOLOR2)))
            End If
            ' CheckBoxes share the fuente1 size of the input controls but take CONCOLOR4.
            If ctl.GetType.Name = "CheckBox" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", fuente1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = Color.FromArgb(CByte(sentFuncion.ColorRed(Principal.CONCOLOR4)), CByte(sentFuncion.ColorGreen(Principal.CONCOLOR4)), CByte(sentFuncion.ColorBlue(Principal.CONCOLOR4)))
            End If
            If ctl.GetType.Name = "Button" Then
                ctl.Font = New System.Drawing.Font("Microsoft Sans Serif", fuente3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = Color.FromArgb(CByte(sentFuncion.ColorRed(Principal.CONCOLOR3)), CByte(sentFuncion.ColorGreen(Principal.CONCOLOR3)), CByte(sentFuncion.ColorBlue(Principal.CONCOLOR3)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Key code 27 is Esc. The handler is attached to each direct child, so Esc closes the form
    ''' from any of them.
    ''' </summary>
    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' A message of "0", even with surrounding spaces, is treated as no message and is not shown;
    ''' Fecha1.Mensaje is passed through here unchecked.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar.Trim <> "0" Then
            Principal.Mensaje(mensaje_desplegar)
        End If
    End Sub

    Public Sub texto()
        Label2.Text = "Hasta Fecha"
        Label3.Text = "Desde Cliente"
        Label4.Text = "Hasta Cliente"
        Label20.Text = "Desde Moneda"
        Label22.Text = "Hasta Moneda"

        Label50.Text = "Desde Vendedor"
        Label51.Text = "Hasta Vendedor"


        Label11.Text = "Moneda"
        Label12.Text = "Cotizacion"

        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub

    ''' <summary>
    ''' Clears the inputs and description labels, then restores today's date, the default currency
    ''' and its rate. The Tag values are left as they were, which the filters do not notice because
    ''' ArmarCondicion reads only Text.
    ''' </summary>
    Public Sub limpiar()

        Fecha1.ResetText()
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox7.Text = ""
        TextBox12.Text = ""
        TextBox13.Text = ""
        TxtMoneda1.Text = ""

        TextBox17.Text = ""
        TextBox18.Text = ""

        Label7.Text = ""
        Label8.Text = ""
        Label21.Text = ""
        Label23.Text = ""
        Label15.Text = ""

        Label52.Text = ""
        Label53.Text = ""


        Fecha1.Text = funFecha()
        MonedaPredeterminada()
        ' MonedaPredeterminada has already fetched the rate, so this second call repeats the
        ' lookup for the same currency Tag.
        MonedaCotizacion()

        TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Builds the date as day/month/four-digit year from the clock; for example, day 5 of month 3
    ''' gives "05/03/" followed by the year.
    ''' </summary>
    Private Function funFecha() As String
        Dim fecha As String
        fecha = Format(Now, "dd")
        fecha = fecha + "/" + Format(Now, "MM")
        fecha = fecha + "/" + Format(Now, "yyyy")
        Return fecha
    End Function

    ''' <summary>
    ''' Binds Label15 and TextBox7 to the DESMONEDA, NUMMONEDA and CODMONEDA columns of the "Table"
    ''' table returned by Predeterminado. The empty Catch swallows query errors, and Finally warns
    ''' whenever TextBox7 ends up empty.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try
            Dim dsPredeterminado As New DataSet
            dsPredeterminado = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")

            ' The bindings are cleared first because adding a second binding to the same property
            ' of a control throws.
            TextBox7.DataBindings.Clear()
            Label15.DataBindings.Clear()

            Label15.DataBindings.Add(New Binding("Text", dsPredeterminado, "Table.DESMONEDA"))
            TextBox7.DataBindings.Add(New Binding("Text", dsPredeterminado, "Table.NUMMONEDA"))
            TextBox7.DataBindings.Add(New Binding("Tag", dsPredeterminado, "Table.CODMONEDA"))
            ' The rate lookup reads TextBox7.Tag, so it must follow the CODMONEDA binding above.
            MonedaCotizacion()
        Catch

        Finally
            If TextBox7.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the rate for the currency in TextBox7.Tag at today's date from funFecha, not at the
    ''' date in Fecha1.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            Dim dsCotizacion As New DataSet
            dsCotizacion = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox7.Tag, funFecha())

            TxtMoneda1.DataBindings.Clear()
            ' The binding is added only to copy Cotizacion1Venta into Text and is removed straight
            ' away, so the box keeps the value but can be edited without writing back to the data
            ' set.
            TxtMoneda1.DataBindings.Add(New Binding("Text", dsCotizacion, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            ' CDec throws when the text is empty or not numeric, for example when no rate row
            ' exists. That skips TextoSQL, and Finally then warns if the box is empty.
            Dim can As Decimal = CDec(TxtMoneda1.Text)
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception

        Finally
            If TxtMoneda1.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " + funFecha() + " , por favor ingrese una")
            End If
        End Try
    End Sub

    Private Sub DecimalMoneda()
        ' Descripcion_Tabla returns DECIMALES for the currency in TextBox7.Tag as text; only "0"
        ' selects whole amounts.
        If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox7.Tag, Principal.EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = CANDECIMALESIMPORTE
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole text before focusing so that typing replaces the old value.
    ''' </summary>
    Private Sub SeleccionaTexto(ByRef textbox As TextBox)
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()
    End Sub

    Private Sub RangoAntiguedad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' limpiar fills in the default date, currency and rate. Configuraciones then restores the
        ' window state and colours from ElriVo.xml.
        AsignarEventos(Me)
        limpiar()
        texto()
        Configuraciones()
        ' Runs the default-currency lookup and rate fetch a second time after Configuraciones.
        MonedaPredeterminada()

    End Sub

    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        ' ArmarCondicion must run before infDocumentosCobrar because the report reads the three
        ' condition fields it fills; nothing is rebuilt or shown when validation fails.
        If Validaciones() = True Then
            ArmarCondicion()
            infDocumentosCobrar()
        End If
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        limpiar()
    End Sub

    ''' <summary>
    ''' Shows the ageing at the date in Fecha1 for the conditions ArmarCondicion built, sorted by
    ''' the ticked Código / Apellido boxes, descending when Descendente is chosen. DsBalance.xsd, the
    ''' layout of the report's data, ships beside the program.
    ''' </summary>
    Private Sub infDocumentosCobrar()
        Dim RutaFuente As String = Path.Combine(ann.AppPath(False), "DsBalance.xsd")

        Dim orden As String = ""
        ' Sorting example: with both boxes ticked and Descendente chosen, orden is "CL.NUMCLIENTE
        ' DESC, CL.APELLIDO DESC". With only CheckBox2 ticked it is "CL.APELLIDO", and with
        ' neither it stays "".
        Dim sentido As String = IIf(RadioButton2.Checked, " DESC", "")
        If CheckBox1.Checked Then orden = "CL.NUMCLIENTE" & sentido
        If CheckBox2.Checked Then orden = IIf(orden = "", "", orden & ", ") & "CL.APELLIDO" & sentido

        Dim Reporte As New infAntiguedadSaldoCliente
        ' Fecha1.FechaCadena is passed as the cut-off date along with the company code, the
        ' company description, the three fragments and the sort order.
        Reporte.SetDataSource(SentInformes.InfAntiguedadSaldo(RutaFuente, EmpCodigo, EmpDescripcion, Fecha1.FechaCadena, condiciones1, condiciones2, condicionesCliente, orden))
        Dim verDialog As New VerInformes
        verDialog.MyCrystalReportViewer1.ReportSource = Reporte
        verDialog.WindowState = FormWindowState.Maximized
        ' The viewer opens without blocking, so this form stays usable and each click opens
        ' another viewer.
        verDialog.Show()
    End Sub

    ''' <summary>
    ''' Enter moves to TextBox18. '*' (code 42) opens the seller lookup, and a key other than "0" in
    ''' Campo_clave_tablas means a row was chosen: the key goes into Tag, the number into Text and
    ''' the description into Label52. Handled keeps the '*' out of the box.
    ''' </summary>
    Private Sub TextBox17_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox17.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            TextBox18.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox17.Tag = Val(Campo_clave_tablas)
                TextBox17.Text = Campo_numero_tablas
                Label52.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        ' A character set to code 0 is swallowed.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same handling as TextBox17, with Enter moving on to the date and the chosen seller shown in
    ''' Label53.
    ''' </summary>
    Private Sub TextBox18_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox18.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Fecha1.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox18.Tag = Val(Campo_clave_tablas)
                TextBox18.Text = Campo_numero_tablas
                Label53.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each typed character is checked against StringCadena first, and any character not found
    ''' there becomes 0 and is swallowed. So Enter moves to TextBox4, and '*' opens the client
    ''' lookup, only when those characters are in StringCadena.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox4.Focus()
            End If
        End If
        If KeyAscii = 42 Then
            ' The client lookup lists APELLIDO NOMBRE, with extra RUC and cédula columns to search
            ' by.
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox3.Tag = Val(Campo_clave_tablas)
                TextBox3.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An unknown client number clears the label and warns but leaves the text in place, so it
    ''' still reaches the filter. A known one shows NOMBRE APELLIDO, the reverse of the lookup's
    ''' order.
    ''' </summary>
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        If TextBox3.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox3.Text, EmpCodigo) = False Then
                Label7.Text = ""
                Mensaje("Cliente no esta definido")
            Else
                Label7.Text = sentFuncion.Descripcion_Tabla("(RTRIM(NOMBRE)+' '+RTRIM(APELLIDO))", "CLIENTES", "NUMCLIENTE", TextBox3.Text, Principal.EmpCodigo)
            End If
        Else
            Label7.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same character filter and lookup as TextBox3; Enter moves to TextBox17 and the chosen client
    ''' is shown in Label8.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox17.Focus()
            End If
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox4.Tag = Val(Campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label8.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same check as for TextBox3, with the upper client shown in Label8.
    ''' </summary>
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated

        If TextBox4.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox4.Text, EmpCodigo) = False Then
                Label8.Text = ""
                Mensaje("Cliente no esta definido")
            Else
                Label8.Text = sentFuncion.Descripcion_Tabla("(RTRIM(NOMBRE)+' '+RTRIM(APELLIDO))", "CLIENTES", "NUMCLIENTE", TextBox4.Text, Principal.EmpCodigo)
            End If
        Else
            Label8.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Enter moves to TextBox13, and '*' opens the currency lookup for the lower bound of the
    ''' currency range.
    ''' </summary>
    Private Sub TextBox12_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox13.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox12.Tag = Val(Campo_clave_tablas)
                TextBox12.Text = Campo_numero_tablas
                Label21.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An unknown currency is cleared and focus returns to the box. A known one also calls
    ''' MonedaCotizacion, which refreshes the rate of the currency in TextBox7.Tag, not of this one.
    ''' </summary>
    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMMONEDA", "MONEDA", "NUMMONEDA", TextBox12.Text, EmpCodigo) = False Then
                Label21.Text = ""
                Mensaje("Moneda no esta definida")
                TextBox12.Text = ""
                TextBox12.Focus()
            Else
                Label21.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox12.Text, Principal.EmpCodigo)
                MonedaCotizacion()
            End If
        Else
            Label21.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' TextBox7 is the currency that the rate in TxtMoneda1 refers to; Enter moves to the rate box.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            TxtMoneda1.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox7.Tag = Val(Campo_clave_tablas)
                TextBox7.Text = Campo_numero_tablas
                Label15.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' An empty or unknown currency falls back to the default currency and its rate. A known one
    ''' has its Tag set to the CODMONEDA looked up by number, which the rate query needs.
    ''' DecimalMoneda runs last on every path so canDecimales follows the currency now in place.
    ''' </summary>
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated
        If TextBox7.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, EmpCodigo) = False Then
                Label15.Text = ""
                Mensaje("Moneda no esta definida")
                TextBox7.Text = ""
                Label15.Text = ""
                TextBox7.Focus()
                MonedaPredeterminada()
                MonedaCotizacion()
            Else
                TextBox7.Tag = sentFuncion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, Principal.EmpCodigo)
                Label15.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, Principal.EmpCodigo)
                MonedaCotizacion()
            End If
        Else
            TextBox7.Text = ""
            Label15.Text = ""
            MonedaPredeterminada()
            MonedaCotizacion()
        End If
        DecimalMoneda()

    End Sub

    ''' <summary>
    ''' Enter moves to the Mostrar button.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            cmdMostrar.Focus()
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' With no currency, the default currency and its rate are restored. With a currency but an
    ''' empty rate, the rate is fetched again. A typed rate is kept.
    ''' </summary>
    Private Sub TxtMoneda1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda1.Validated
        If TextBox7.Text.Trim.Length = 0 Then
            MonedaPredeterminada()
            MonedaCotizacion()
        Else
            If TxtMoneda1.Text.Trim.Length = 0 Then
                MonedaCotizacion()
            End If
        End If
        DecimalMoneda()
    End Sub

    ''' <summary>
    ''' Returns False after warning and focusing the offending box, and True otherwise; the client
    ''' range is not checked here. Seller bounds that are both numeric are compared as numbers, so
    ''' "9" to "10" passes. Otherwise they are compared as text.
    ''' </summary>
    Public Function Validaciones()
        If TextBox17.Text.Trim.Length <> 0 And TextBox18.Text.Trim.Length <> 0 Then
            If IsNumeric(TextBox17.Text) And IsNumeric(TextBox18.Text) Then
                If Val(TextBox17.Text) > Val(TextBox18.Text) Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox18.Focus()
                    Return False
                End If
            Else
                If TextBox17.Text > TextBox18.Text Then
                    Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                    TextBox18.Focus()
                    Return False
                End If
            End If
        End If

        If Fecha1.FechaCadena <> "" Then
            Try
                ' Rewrites Fecha1 with the date that CDate parsed from FechaCadena; a string that
                ' does not parse is reported as a badly written date.
                Fecha1.Text = CDate(Fecha1.FechaCadena)
            Catch ex As Exception
                Mensaje("La Fecha Hasta esta mal escrita")
                Fecha1.Focus()
                Return False
            End Try
        End If
        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            ' Currency bounds are compared as trimmed text, so "2" to "10" counts as a reversed
            ' range.
            If TextBox12.Text.Trim > TextBox13.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox13)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each pair of bounds gives a two-sided, lower-only or upper-only condition, and an empty pair
    ''' adds nothing. Single quotes are doubled so the values stay inside SQL literals; for example,
    ''' "A'1" becomes 'A''1'. Values are compared as strings in SQL; for example, TextBox3 "100"
    ''' with TextBox4 empty gives "AND CL.NUMCLIENTE &gt;= '100' ".
    ''' </summary>
    Public Sub ArmarCondicion()
        condiciones1 = ""
        condiciones2 = ""
        condicionesCliente = ""


        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            condicionesCliente = condicionesCliente + "AND CL.NUMCLIENTE >= '" + TextBox3.Text.Trim.Replace("'", "''") + "' AND CL.NUMCLIENTE <= '" + TextBox4.Text.Trim.Replace("'", "''") + "' "
        End If
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length = 0 Then
            condicionesCliente = condicionesCliente + "AND CL.NUMCLIENTE >= '" + TextBox3.Text.Trim.Replace("'", "''") + "' "
        End If
        If TextBox3.Text.Trim.Length = 0 And TextBox4.Text.Trim.Length <> 0 Then
            condicionesCliente = condicionesCliente + "AND CL.NUMCLIENTE <= '" + TextBox4.Text.Trim.Replace("'", "''") + "' "
        End If

        If TextBox17.Text.Trim.Length <> 0 And TextBox18.Text.Trim.Length <> 0 Then
            condicionesCliente = condicionesCliente + "AND VN.NUMVENDEDOR >= '" + TextBox17.Text.Trim.Replace("'", "''") + "' AND VN.NUMVENDEDOR <= '" + TextBox18.Text.Trim.Replace("'", "''") + "' "
        End If
        If TextBox17.Text.Trim.Length <> 0 And TextBox18.Text.Trim.Length = 0 Then
            condicionesCliente = condicionesCliente + "AND VN.NUMVENDEDOR >= '" + TextBox17.Text.Trim.Replace("'", "''") + "' "
        End If
        If TextBox17.Text.Trim.Length = 0 And TextBox18.Text.Trim.Length <> 0 Then
            condicionesCliente = condicionesCliente + "AND VN.NUMVENDEDOR <= '" + TextBox18.Text.Trim.Replace("'", "''") + "' "
        End If

        If Fecha1.FechaCadena <> "" Then
            ' The same cut-off date bounds sales by FECHAVENTA and collections by FECHACOBRO.
            condiciones1 = condiciones1 + " AND V.FECHAVENTA <= CAST('" + Fecha1.FechaCadena.Replace("'", "''") + "' AS DATETIME)"
            condiciones2 = condiciones2 + " AND CO.FECHACOBRO <= CAST('" + Fecha1.FechaCadena.Replace("'", "''") + "' AS DATETIME)"
        End If
        ' Currency bounds go into both condiciones1 and condiciones2, so sales and collections are
        ' filtered alike.
        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones1 = condiciones1 + "AND M.NUMMONEDA >= '" + TextBox12.Text.Trim.Replace("'", "''") + "' AND M.NUMMONEDA <= '" + TextBox13.Text.Trim.Replace("'", "''") + "' "
            condiciones2 = condiciones2 + "AND M.NUMMONEDA >= '" + TextBox12.Text.Trim.Replace("'", "''") + "' AND M.NUMMONEDA <= '" + TextBox13.Text.Trim.Replace("'", "''") + "' "
        End If
        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length = 0 Then
            condiciones1 = condiciones1 + "AND M.NUMMONEDA >= '" + TextBox12.Text.Trim.Replace("'", "''") + "' "
            condiciones2 = condiciones2 + "AND M.NUMMONEDA >= '" + TextBox12.Text.Trim.Replace("'", "''") + "' "
        End If
        If TextBox12.Text.Trim.Length = 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones1 = condiciones1 + "AND M.NUMMONEDA <= '" + TextBox13.Text.Trim.Replace("'", "''") + "' "
            condiciones2 = condiciones2 + "AND M.NUMMONEDA <= '" + TextBox13.Text.Trim.Replace("'", "''") + "' "
        End If
    End Sub

    ''' <summary>
    ''' The Up and Down arrows move around a ring: TextBox3, TextBox4, TextBox17, TextBox18, Fecha1,
    ''' TextBox12, TextBox13, TextBox7, TxtMoneda1 and back to TextBox3. Each KeyDown handler below
    ''' sends focus to its neighbours on that ring.
    ''' </summary>
    Private Sub TextBox17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox17.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox18.Focus()
        End Select
    End Sub

    Private Sub TextBox18_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox18.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox17.Focus()
            Case Keys.Down
                Fecha1.Focus()
        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox17.Focus()
        End Select
    End Sub

    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox18.Focus()
            Case Keys.Down
                TextBox12.Focus()
        End Select
    End Sub

    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha1.Focus()
            Case Keys.Down
                TextBox13.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Enter moves to TextBox12, and '*' shows the date control's own message through Mensaje,
    ''' which hides "0".
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox12.Focus()
        End If
        If KeyAscii = 42 Then
            Mensaje(Fecha1.Mensaje)
        End If
    End Sub
    ''' <summary>
    ''' An unknown seller clears Label52 and warns but keeps the text; a known one shows its
    ''' DESVENDEDOR.
    ''' </summary>
    Private Sub TextBox17_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.Validated
        If TextBox17.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox17.Text, EmpCodigo) = False Then
                Label52.Text = ""
                Mensaje("Vendedor no esta definido")
            Else
                Label52.Text = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox17.Text, Principal.EmpCodigo)
            End If
        Else
            Label52.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same check for the upper seller bound, shown in Label53.
    ''' </summary>
    Private Sub TextBox18_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox18.Validated
        If TextBox18.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox18.Text, EmpCodigo) = False Then
                Label53.Text = ""
                Mensaje("Vendedor no esta definido")
            Else
                Label53.Text = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox18.Text, Principal.EmpCodigo)
            End If
        Else
            Label53.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The date control's message is shown first, and an empty date is replaced with today's short
    ''' date string.
    ''' </summary>
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)
        If Fecha1.FechaCadena = "" Then
            Fecha1.Text = Today.ToShortDateString
        End If
    End Sub
    Private Sub TextBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox12.Focus()
            Case Keys.Down
                TextBox7.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Validar_Tabla returns the CODMONEDA into Tag, and 0 means the number was not found, which
    ''' clears the box and refocuses it. A description of "0" is shown as blank.
    ''' </summary>
    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated
        If TextBox13.Text.Trim.Length > 0 Then
            TextBox13.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox13.Text, Principal.EmpCodigo)
            If TextBox13.Tag = 0 Then
                Mensaje("Moneda no esta definida")
                TextBox13.Text = ""
                TextBox13.Focus()
            Else
                Label23.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox13.Text, Principal.EmpCodigo)
                ' Refreshes the rate of the currency in TextBox7.Tag, not of the currency entered
                ' here.
                MonedaCotizacion()
                If Label23.Text = "0" Then
                    Label23.Text = ""
                End If
            End If
        Else
            Label23.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Up returns to TextBox13 and Down goes to the rate box.
    ''' </summary>
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox13.Focus()
            Case Keys.Down
                TxtMoneda1.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Down wraps around to the first client box, closing the navigation ring.
    ''' </summary>
    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox7.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to TextBox7, and '*' opens the currency lookup for the upper bound, shown in
    ''' Label23.
    ''' </summary>
    Private Sub TextBox13_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox7.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox13.Tag = Val(Campo_clave_tablas)
                TextBox13.Text = Campo_numero_tablas
                Label23.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
End Class
