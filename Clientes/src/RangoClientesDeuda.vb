''' <summary>
''' Collects client, zone, collector, seller and currency ranges plus a due-date limit, turns them
''' into SQL condition fragments and opens the client-debt report with them. On load it styles the
''' direct child controls, clears the inputs, loads the default currency and its exchange rate for
''' the current date, sets the captions, and then applies the window state and gradient colours
''' stored in ElriVo.xml, which closing writes back. Each input uses Enter and the arrow keys to
''' move along a fixed ring of fields and an asterisk to open a lookup list. On Validated, each
''' input checks its code against its table and shows the description. cmdMostrar runs Validaciones,
''' then ArmarCondicion, which fills condicionesCliente, condiciones1 and condiciones2 for
''' frmRangoClientesDeuda to pass to the report.
''' </summary>
Public Class RangoClientesDeuda
    Private SentInformes As New SentInformes.Informes()
    ''' <summary>
    ''' Runs the table checks, descriptions, default currency, exchange rate and decimal settings
    ''' used by this form.
    ''' </summary>
    Private sentFuncion As New Funcion.Funcion
    Private ann As New Funcion.Sistema
    Private ds As New DataSet
    Private DsMover As New DataSet
    ''' <summary>
    ''' Names of the two gradient colours as returned by Color.Name. They are set only in
    ''' ColorChanged and written to ElriVo.xml by the Closing handler.
    ''' </summary>
    Private Color1 As String
    Private Color2 As String
    ''' <summary>
    ''' SQL fragments that ArmarCondicion rebuilds from scratch on each report request. condiciones1
    ''' carries the currency range and the limit on FC.FECHAVCTO. condiciones2 carries the same
    ''' currency range and the limit on PC.FECVENCIMIENTO.
    ''' </summary>
    Private condiciones1 As String = ""
    Private condiciones2 As String = ""
    ''' <summary>
    ''' Client, zone, collector and seller range fragments, each piece beginning with AND so the
    ''' query can append them after its own conditions.
    ''' </summary>
    Private condicionesCliente As String = ""
    Private tipofecha As String
    ''' <summary>
    ''' Decimal count for the selected currency: 0 when its DECIMALES column is "0", otherwise
    ''' Principal.CANDECIMALESIMPORTE.
    ''' </summary>
    Private canDecimales As Integer
    ''' <summary>
    ''' Key picked in the last lookup list. The string "0" is treated as no selection, and the
    ''' target box is then left unchanged.
    ''' </summary>
    Private campo_clave_tablas As String

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Refresh repaints the background so the new colour shows at once through
        ' OnPaintBackground.
        Me.Refresh()
        ' Color.Name is stored because Configuraciones turns it back into a colour with
        ' Color.FromName.
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub
    ''' <summary>
    ''' Paints the form with a diagonal gradient from TopLeftColor to BottomRightColor instead of a
    ''' solid background.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim br As Brush
        Try
            ' The brush constructor throws on an empty rectangle, for example while the window is
            ' minimised. The empty Catch swallows that, so painting never raises from here.
            br = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, _
            TopLeftColor.Color, _
            BottomRightColor.Color, _
            System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(br, Me.ClientRectangle)
        Catch
        Finally
            ' br stays Nothing when the constructor fails, so the check avoids disposing a brush
            ' that was never created.
            If Not br Is Nothing Then br.Dispose()
        End Try
    End Sub
    Private Sub RangoDocumentosVencidos_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The gradient is computed from ClientRectangle, so it must be redrawn whenever the size
        ' changes.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Reads ElriVo.xml from the assembly's folder and applies the add entries under
    ''' configuration/Usuario. A value of "1" for RangoDocumentosVencidos maximises the window; any
    ''' other value leaves it normal. The colour entries are turned back into colours with
    ''' Color.FromName. A missing file makes Load throw, and a missing section makes the loop throw.
    ''' </summary>
    Public Sub Configuraciones()
        Dim thisAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim assemblyPath As String = thisAssembly.Location
        Dim nuevaruta As String = assemblyPath
        nuevaruta = System.IO.Path.GetDirectoryName(assemblyPath)
        Dim f1 As System.IO.FileInfo
        f1 = New System.IO.FileInfo(nuevaruta + "\ElriVo.xml")

        Dim xmlDoc As New System.Xml.XmlDocument
        xmlDoc.Load(f1.FullName)
        ' Every add entry is tested against all three keys. Entries with other keys are ignored,
        ' and when a key appears twice the later entry wins.
        For Each xk As System.Xml.XmlNode In xmlDoc("configuration").Item("Usuario")
            If xk.Name = "add" Then
                If xk.Attributes.GetNamedItem("key").Value = "RangoDocumentosVencidos" Then
                    If xk.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If xk.Attributes.GetNamedItem("key").Value = "RangoDocumentosVencidosColor1" Then
                    TopLeftColor.Color = System.Drawing.Color.FromName(xk.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If xk.Attributes.GetNamedItem("key").Value = "RangoDocumentosVencidosColor2" Then
                    BottomRightColor.Color = System.Drawing.Color.FromName(xk.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirrors Configuraciones in reverse: it updates the stored window state and colour names in
    ''' ElriVo.xml. Only entries already present are changed, and no missing key is added.
    ''' </summary>
    Private Sub RangoDocumentosVencidos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim thisAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim assemblyPath As String = thisAssembly.Location
        Dim nuevaruta As String = assemblyPath
        nuevaruta = System.IO.Path.GetDirectoryName(assemblyPath)
        Dim f1 As System.IO.FileInfo
        f1 = New System.IO.FileInfo(nuevaruta + "\ElriVo.xml")
        Dim xmlDoc As New System.Xml.XmlDocument

        xmlDoc.Load(f1.FullName)
        For Each xk As System.Xml.XmlNode In xmlDoc("configuration").Item("Usuario")

            If xk.Name = "add" Then
                If xk.Attributes.GetNamedItem("key").Value = "RangoDocumentosVencidos" Then
                    ' Only Maximized is stored as "1". A form closed while minimised is stored as
                    ' "0", so it reopens in the normal state.
                    If Me.WindowState = FormWindowState.Maximized Then
                        xk.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        xk.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If xk.Attributes.GetNamedItem("key").Value = "RangoDocumentosVencidosColor1" Then
                    xk.Attributes.GetNamedItem("value").Value = Color1
                End If
                If xk.Attributes.GetNamedItem("key").Value = "RangoDocumentosVencidosColor2" Then
                    xk.Attributes.GetNamedItem("value").Value = Color2
                End If

            End If
        Next
        ' Save overwrites ElriVo.xml in place.
        xmlDoc.Save(f1.FullName)
    End Sub
    ''' <summary>
    ''' Visits only the direct children of elControl, with no recursion, so controls inside a
    ''' GroupBox or panel are neither styled nor given the Escape handler.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As System.Windows.Forms.Control)
        Dim fun As New Funcion.Funcion
        ' Each size is the point size from Principal plus a quarter point, so a stored size of 8
        ' gives an 8.25 point font. valor1 is used for input controls and check boxes, valor2 for
        ' labels and group boxes, and valor3 for buttons.
        Dim valor1 As Single = CDbl(Principal.tamano1) + 0.25
        Dim valor2 As Single = CDbl(Principal.tamano2) + 0.25
        Dim valor3 As Single = CDbl(Principal.tamano3) + 0.25
        Dim valor4 As Single = CDbl(Principal.tamano4) + 0.25
        Dim c As System.Windows.Forms.Control
        For Each c In elControl.Controls
            ' Every visited child gets Salir, so Escape closes the form from any of them, in
            ' addition to the field's own KeyPress handler.
            AddHandler c.KeyPress, AddressOf Salir
            ' Matching uses the exact runtime type name. A control of a derived or differently
            ' named type falls through every branch and keeps its designer font and colour.
            If c.GetType.Name = "TextBox" Or c.GetType.Name = "RadioButton" Or c.GetType.Name = "TxtConta" Or c.GetType.Name = "FlatComboBox" Or c.GetType.Name = "CheckedListBox" Or c.GetType.Name = "TxtMoneda" Then
                c.Font = New Font("Microsoft Sans Serif", valor1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' Red, green and blue are taken apart from the stored colour value and rebuilt
                ' with FromArgb. CByte throws if a component falls outside 0 to 255.
                c.ForeColor = Color.FromArgb(CByte(fun.ColorRed(Principal.CONCOLOR1)), CByte(fun.ColorGreen(Principal.CONCOLOR1)), CByte(fun.ColorBlue(Principal.CONCOLOR1)))
            End If
            If c.GetType.Name = "Label" Or c.GetType.Name = "GroupBox" Then
                c.Font = New Font("Microsoft Sans Serif", valor2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                c.ForeColor = Color.FromArgb(CByte(fun.ColorRed(Principal.CONCOLOR2)), CByte(fun.ColorGreen(Principal.CONCOLOR2)), CByte(fun.ColorBlue(Principal.CONCOLOR2)))
            End If
            If c.GetType.Name = "CheckBox" Then
                c.Font = New Font("Microsoft Sans Serif", valor1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                c.ForeColor = Color.FromArgb(CByte(fun.ColorRed(Principal.CONCOLOR4)), CByte(fun.ColorGreen(Principal.CONCOLOR4)), CByte(fun.ColorBlue(Principal.CONCOLOR4)))
            End If
            If c.GetType.Name = "Button" Then
                c.Font = New Font("Microsoft Sans Serif", valor3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                c.ForeColor = Color.FromArgb(CByte(fun.ColorRed(Principal.CONCOLOR3)), CByte(fun.ColorGreen(Principal.CONCOLOR3)), CByte(fun.ColorBlue(Principal.CONCOLOR3)))
            End If
        Next
    End Sub
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        ' Character 27 is Escape.
        If Tecla = 27 Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The string "0" means there is nothing to report, so callers can pass a status such as
    ''' Fecha1.Mensaje unconditionally. Any other text is shown in the popup, which appears by
    ''' itself and fades away.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar = "0" Then
        Else
            WinPopup2.WinPopupTitulo = "ElriVo"
            WinPopup2.WinPopupMensaje = mensaje_desplegar
            WinPopup2.WinPopupAutoHide = True
            WinPopup2.WinPopupGosthSpeed = 25
            WinPopup2.WinPopupAutoShow = True
            WinPopup2.WinPopupGosth = True
        End If
    End Sub
    ''' <summary>
    ''' Must run after Limpiar, which blanks CheckBox2.Text along with the other boxes; both Load
    ''' and cmdlimpiar_Click call them in that order.
    ''' </summary>
    Public Sub Texto()
        Label26.Text = "Desde Zona"
        Label25.Text = "Hasta Zona"
        Label9.Text = "Hasta Cobrador"
        Label10.Text = "Desde Cobrador"
        Label3.Text = "Desde Cliente"
        Label4.Text = "Hasta Cliente"
        Label2.Text = "Hasta Fecha"
        Label20.Text = "Desde Moneda"
        Label22.Text = "Hasta Moneda"
        Label11.Text = "Moneda"
        Label12.Text = "Cotización"
        Label50.Text = "Desde Vendedor"
        Label51.Text = "Hasta Vendedor"
        CheckBox2.Text = "Detalle"

    End Sub
    ''' <summary>
    ''' Resets every filter to empty, then sets the date to today and reloads the default currency
    ''' and rate. The date is set first because MonedaCotizacion looks up the rate for
    ''' Fecha1.FechaCadena. Focus ends on TextBox11, the start of the Enter and arrow-key ring.
    ''' </summary>
    Public Sub Limpiar()
        Fecha1.ResetText()
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox13.Text = ""
        TextBox17.Text = ""
        TextBox18.Text = ""
        CheckBox2.Text = ""
        TxtMoneda1.Text = ""
        Label7.Text = ""
        Label5.Text = ""
        Label8.Text = ""
        Label23.Text = ""
        Label53.Text = ""
        Label52.Text = ""
        Label21.Text = ""
        Label6.Text = ""
        Label7.Text = ""
        Label8.Text = ""
        Label15.Text = ""
        Label19.Text = ""
        Label21.Text = ""
        Label23.Text = ""
        Label24.Text = ""
        Label52.Text = ""
        Label53.Text = ""
        Fecha1.Text = funFecha()
        MonedaPredeterminada()
        MonedaCotizacion()
        TextBox11.Focus()
    End Sub
    ''' <summary>
    ''' Builds today's date as two-digit day, two-digit month and four-digit year separated by
    ''' slashes, independent of the regional date format.
    ''' </summary>
    Private Function funFecha() As String
        Dim anoaux As String
        anoaux = Format(Now, "dd")
        anoaux = anoaux + "/" + Format(Now, "MM")
        anoaux = anoaux + "/" + Format(Now, "yyyy")
        Return anoaux
    End Function
    ''' <summary>
    ''' Binds the company's default currency, chosen by the PRIORIDAD column, to TextBox7 (number in
    ''' Text, code in Tag) and Label15 (description).
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try
            Dim ds As New DataSet
            ds = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", Principal.EmpCodigo, "PRIORIDAD")
            ' Existing bindings are cleared first because adding a second binding to the same
            ' property of a control throws, and this method runs many times.
            TextBox7.DataBindings.Clear()
            Label15.DataBindings.Clear()
            Label15.DataBindings.Add(New Binding("Text", ds, "Table.DESMONEDA"))
            TextBox7.DataBindings.Add(New Binding("Text", ds, "Table.NUMMONEDA"))
            TextBox7.DataBindings.Add(New Binding("Tag", ds, "Table.CODMONEDA"))
            ' DecimalMoneda reads TextBox7.Text and MonedaCotizacion reads TextBox7.Tag, so both
            ' must come after the bindings fill those properties.
            DecimalMoneda()
            MonedaCotizacion()
        Catch
        Finally
            ' Errors are swallowed by the empty Catch; an empty TextBox7 afterwards is the only
            ' sign that no default currency was found.
            If TextBox7.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads the selling rate of the currency whose code is in TextBox7.Tag for the date in Fecha1,
    ''' whichever field triggered the call.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            Dim ds As New DataSet
            ds = sentFuncion.Moneda_Cotizacion(Principal.EmpCodigo, TextBox7.Tag, Fecha1.FechaCadena)
            TxtMoneda1.DataBindings.Clear()
            ' The binding copies Cotizacion1Venta into the box, and clearing it right away
            ' detaches the box from this local data set, so the user can edit the rate freely.
            TxtMoneda1.DataBindings.Add(New Binding("Text", ds, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs after both success and error, so a missing rate for the date always produces a
            ' prompt to enter one.
            If TxtMoneda1.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " + Fecha1.Text + " , por favor ingrese una")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Makes two separate decisions. The rate box's decimals follow the company-wide
    ''' DecimalPrincipal setting. canDecimales follows the selected currency's own DECIMALES value,
    ''' where "0" gives 0 and any other value, even an empty one, gives CANDECIMALESIMPORTE.
    ''' </summary>
    Private Sub DecimalMoneda()
        If sentFuncion.DecimalPrincipal(Principal.EmpCodigo) = False Then
            TxtMoneda1.TxtMonedaDecimales() = 0
        Else
            TxtMoneda1.TxtMonedaDecimales() = Principal.CANDECIMALESIMPORTE
        End If
        If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", TextBox7.Text, Principal.EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = Principal.CANDECIMALESIMPORTE
        End If
    End Sub
    ''' <summary>
    ''' Selects the whole text and focuses the box, so the user can retype a rejected bound
    ''' directly.
    ''' </summary>
    Private Sub SeleccionaTexto(ByRef textbox As TextBox)
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()
    End Sub
    ''' <summary>
    ''' Configuraciones runs last so the stored window state and colours override the designer
    ''' defaults. Texto follows Limpiar to restore the caption Limpiar blanks.
    ''' </summary>
    Private Sub RangoDocumentosVencidos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AsignarEventos(Me)
        Limpiar()
        Texto()
        Configuraciones()
    End Sub
    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        ' The conditions are rebuilt on every click from the current box contents, so a report
        ' always reflects what is on screen.
        If Validaciones() Then
            ArmarCondicion()
            frmRangoClientesDeuda()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub cmdlimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
        Texto()
    End Sub
    ''' <summary>
    ''' Lower seller bound. Enter (13) moves to the upper bound. An asterisk (42) opens the seller
    ''' list; when a seller is picked, its code goes in Tag, its number in Text and its name in
    ''' Label52, and the asterisk itself is swallowed. A null character is also swallowed.
    ''' </summary>
    Private Sub TextBox17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox17.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox18.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox17.Tag = Val(campo_clave_tablas)
                TextBox17.Text = Campo_numero_tablas
                Label52.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Upper seller bound. It works like TextBox17, filling Label53, and Enter moves on to the
    ''' lower currency bound.
    ''' </summary>
    Private Sub TextBox18_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox18.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox12.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox18.Tag = Val(campo_clave_tablas)
                TextBox18.Text = Campo_numero_tablas
                Label53.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Upper zone bound. The asterisk opens the zone list and fills Label19, and Enter moves to the
    ''' lower collector bound.
    ''' </summary>
    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox6.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("ZONA", "DESZONA", "CODZONA", "NUMZONA", "Buscar Zona", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then

            Else
                TextBox10.Tag = Val(campo_clave_tablas)
                TextBox10.Text = Campo_numero_tablas
                Label19.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Lower zone bound and first field of the ring. The asterisk opens the zone list and fills
    ''' Label24.
    ''' </summary>
    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox10.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("ZONA", "DESZONA", "CODZONA", "NUMZONA", "Buscar Zona", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox11.Tag = Val(campo_clave_tablas)
                TextBox11.Text = Campo_numero_tablas
                Label24.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Lower collector bound. The asterisk opens the collector list and fills Label6.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox5.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "Buscar Cobrador", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then

            Else
                TextBox6.Tag = Val(campo_clave_tablas)
                TextBox6.Text = Campo_numero_tablas
                Label6.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then

            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Upper collector bound. The asterisk opens the collector list and fills Label5, and Enter
    ''' moves to the lower client bound.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox3.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "Buscar Cobrador", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then

            Else
                TextBox5.Tag = Val(campo_clave_tablas)
                TextBox5.Text = Campo_numero_tablas
                Label5.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        ' Any character not found in Principal.StringCadena is turned into 0 and swallowed below.
        ' The asterisk therefore opens the client list only when StringCadena contains it, and
        ' Enter moves on only when StringCadena contains character 13.
        If InStr(Principal.StringCadena, Chr(Tecla)) = 0 Then
            Tecla = 0
        Else
            If Tecla = 13 Then
                TextBox4.Focus()
            End If
        End If
        If Tecla = 42 Then
            ' The client list shows surname then first name and offers tax number (RUC) and
            ' identity-card (NUMCEDULA) columns to search by; the pick fills Label7.
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox3.Tag = Val(campo_clave_tablas)
                TextBox3.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Upper client bound with the same character filter as TextBox3. The pick fills Label8, and
    ''' Enter moves to the seller range.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If InStr(Principal.StringCadena, Chr(Tecla)) = 0 Then
            Tecla = 0
        Else
            If Tecla = 13 Then
                TextBox17.Focus()
            End If
        End If
        If Tecla = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox4.Tag = Val(campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label8.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the report currency. The asterisk only shows the date control's own message
    ''' and, unlike the other fields, is not swallowed.
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox7.Focus()
        End If
        If Tecla = 42 Then
            Mensaje(Fecha1.Mensaje)
        End If
    End Sub
    ''' <summary>
    ''' Lower currency bound. The asterisk opens the currency list and fills Label21.
    ''' </summary>
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TextBox13.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox12.Tag = Val(campo_clave_tablas)
                TextBox12.Text = Campo_numero_tablas
                Label21.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Upper currency bound. The pick fills Label23, and Enter moves to the due date.
    ''' </summary>
    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            Fecha1.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox13.Tag = Val(campo_clave_tablas)
                TextBox13.Text = Campo_numero_tablas
                Label23.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Report currency. A pick here sets the code in Tag that MonedaCotizacion uses to fetch the
    ''' rate. The rate itself is reloaded later by TextBox7_Validated, not here.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            TxtMoneda1.Focus()
        End If
        If Tecla = 42 Then
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If campo_clave_tablas = "0" Then
            Else
                TextBox7.Tag = Val(campo_clave_tablas)
                TextBox7.Text = Campo_numero_tablas
                Label15.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Exchange rate. Enter moves to cmdMostrar; no lookup list exists for this field.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim Tecla As Short
        Tecla = Asc(e.KeyChar)
        If Tecla = 13 Then
            cmdMostrar.Focus()
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The arrow-key handlers follow the same order as Enter. Up goes to the previous field and
    ''' Down to the next, and TxtMoneda1 and TextBox11 close the loop at the ends.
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
                TextBox12.Focus()
        End Select
    End Sub

    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox13.Focus()
            Case Keys.Down
                TextBox7.Focus()

        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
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

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox10.Focus()
            Case Keys.Down
                TextBox5.Focus()
        End Select
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha1.Focus()
            Case Keys.Down
                TxtMoneda1.Focus()
        End Select
    End Sub

    Private Sub TextBox11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox11.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
            Case Keys.Down
                TextBox10.Focus()
        End Select
    End Sub

    Private Sub TextBox10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox11.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select
    End Sub

    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox18.Focus()
            Case Keys.Down
                TextBox13.Focus()
        End Select
    End Sub

    Private Sub TextBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox12.Focus()
            Case Keys.Down
                Fecha1.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Down wraps from the last field back to TextBox11, and TextBox11's Up handler wraps the other
    ''' way.
    ''' </summary>
    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox7.Focus()
            Case Keys.Down
                TextBox11.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Validated handlers share one pattern: a blank box clears the label, an unknown number clears
    ''' it and shows a message while the typed text stays, and a known number shows its description.
    ''' </summary>
    Private Sub TextBox17_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.Validated
        If TextBox17.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox17.Text, Principal.EmpCodigo) = False Then
                Label52.Text = ""
                Mensaje("Vendedor no esta definido")
            Else
                Label52.Text() = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox17.Text, Principal.EmpCodigo)
            End If
        Else
            Label52.Text = ""
        End If
    End Sub
    Private Sub TextBox18_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox18.Validated
        If TextBox18.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox18.Text, Principal.EmpCodigo) = False Then
                Label53.Text = ""
                Mensaje("Vendedor no esta definido")
            Else
                Label53.Text() = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox18.Text, Principal.EmpCodigo)
            End If
        Else
            Label53.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Shows whatever the date control reports, then falls back to today when no valid date string
    ''' is left. This fallback uses the regional short date format, unlike funFecha.
    ''' </summary>
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)
        If Fecha1.FechaCadena = "" Then
            Fecha1.Text = Today.ToShortDateString
        End If
    End Sub
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        If TextBox3.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox3.Text, Principal.EmpCodigo) = False Then
                Label7.Text = ""
                Mensaje("Cliente no esta definido")
            Else
                ' The description here is first name then surname, the reverse of the lookup
                ' list's surname-first order.
                Label7.Text() = sentFuncion.Descripcion_Tabla("(RTRIM(NOMBRE)+' '+RTRIM(APELLIDO))", "CLIENTES", "NUMCLIENTE", TextBox3.Text, Principal.EmpCodigo)
            End If
        Else
            Label7.Text = ""
        End If
    End Sub
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If TextBox4.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox4.Text, Principal.EmpCodigo) = False Then
                Label8.Text = ""
                Mensaje("Cliente no esta definido")
            Else
                Label8.Text() = sentFuncion.Descripcion_Tabla("(RTRIM(NOMBRE)+' '+RTRIM(APELLIDO))", "CLIENTES", "NUMCLIENTE", TextBox4.Text, Principal.EmpCodigo)
            End If
        Else
            Label8.Text = ""
        End If
    End Sub
    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If TextBox5.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCOBRADOR", "COBRADOR", "NUMCOBRADOR", TextBox5.Text, Principal.EmpCodigo) = False Then
                Label5.Text = ""
                Mensaje("Cobrador no esta definido")
            Else
                Label5.Text() = sentFuncion.Descripcion_Tabla("DESCOBRADOR", "COBRADOR", "NUMCOBRADOR", TextBox5.Text, Principal.EmpCodigo)
            End If
        Else
            Label5.Text = ""
        End If
    End Sub
    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        If TextBox6.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCOBRADOR", "COBRADOR", "NUMCOBRADOR", TextBox6.Text, Principal.EmpCodigo) = False Then
                Label6.Text = ""
                Mensaje("Cobrador no esta definido")
            Else
                Label6.Text() = sentFuncion.Descripcion_Tabla("DESCOBRADOR", "COBRADOR", "NUMCOBRADOR", TextBox6.Text, Principal.EmpCodigo)
            End If
        Else
            Label6.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other fields, a blank or unknown report currency is never kept: it is replaced by
    ''' the default currency and rate. A known one gets its code put back into Tag and its rate
    ''' reloaded. Either way the decimal settings are then updated.
    ''' </summary>
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated
        If TextBox7.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, Principal.EmpCodigo) = False Then
                Label15.Text = ""
                Mensaje("Moneda no esta definida")
                TextBox7.Text = ""
                Label15.Text = ""
                MonedaPredeterminada()
                MonedaCotizacion()
            Else
                TextBox7.Tag = sentFuncion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, Principal.EmpCodigo)
                Label15.Text() = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox7.Text, Principal.EmpCodigo)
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
    Private Sub TextBox10_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox10.Validated
        If TextBox10.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMZONA", "ZONA", "NUMZONA", TextBox10.Text, Principal.EmpCodigo) = False Then
                Label19.Text = ""
                Mensaje("Zona no esta definida")
            Else
                Label19.Text() = sentFuncion.Descripcion_Tabla("DESZONA", "ZONA", "NUMZONA", TextBox10.Text, Principal.EmpCodigo)
            End If
        Else
            Label19.Text = ""
        End If
    End Sub

    Private Sub TextBox11_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox11.Validated
        If TextBox11.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMZONA", "ZONA", "NUMZONA", TextBox11.Text, Principal.EmpCodigo) = False Then
                Label24.Text = ""
                Mensaje("Zona no esta definida")
            Else
                Label24.Text() = sentFuncion.Descripcion_Tabla("DESZONA", "ZONA", "NUMZONA", TextBox11.Text, Principal.EmpCodigo)
            End If
        Else
            Label24.Text = ""
        End If
    End Sub
    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMMONEDA", "MONEDA", "NUMMONEDA", TextBox12.Text, Principal.EmpCodigo) = False Then
                Label21.Text = ""
                Mensaje("Moneda no esta definida")
            Else
                Label21.Text() = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox12.Text, Principal.EmpCodigo)
                ' The rate lookup still uses the report currency in TextBox7, not this range
                ' bound, so this call only refreshes the rate in TxtMoneda1.
                MonedaCotizacion()
            End If
        Else
            Label21.Text = ""
        End If
    End Sub
    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated
        If TextBox13.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMMONEDA", "MONEDA", "NUMMONEDA", TextBox13.Text, Principal.EmpCodigo) = False Then
                Label23.Text = ""
                Mensaje("Moneda no esta definida")
            Else
                Label23.Text() = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox13.Text, Principal.EmpCodigo)
                MonedaCotizacion()
            End If
        Else
            Label23.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' A rate the user typed is kept as long as a currency is set. Only a blank currency reloads
    ''' both currency and rate, and only a blank rate reloads the rate.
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
    ''' Checks the zone, collector, client and currency pairs in that order and stops at the first
    ''' pair whose lower bound sorts after its upper bound, selecting the upper box. Bounds are
    ''' compared as text, the same way ArmarCondicion writes them as quoted literals. A pair with
    ''' either side blank is not checked.
    ''' </summary>
    Public Function Validaciones() As Boolean
        If TextBox11.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length <> 0 Then
            If TextBox11.Text.Trim > TextBox10.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox10)
                Return False
            End If
        End If
        If TextBox6.Text.Trim.Length <> 0 And TextBox5.Text.Trim.Length <> 0 Then
            If TextBox6.Text.Trim > TextBox5.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox5)
                Return False
            End If
        End If

        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            If TextBox3.Text.Trim > TextBox4.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox4)
                Return False
            End If
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            If TextBox12.Text.Trim > TextBox13.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox13)
                Return False
            End If
        End If
        Return True
    End Function
    Private Function SqlTexto(ByVal valor As String) As String
        ' Doubles each single quote so a value such as ab'c becomes ab''c and stays one SQL string
        ' literal inside the fragments below.
        Return valor.Replace("'", "''")
    End Function
    ''' <summary>
    ''' For each range, both bounds give a greater-or-equal and a less-or-equal test, one bound
    ''' gives only that test, and none gives nothing. For example, TextBox3 set to 100 with TextBox4
    ''' blank yields "AND CL.NUMCLIENTE &gt;= '100' ". The aliases CL, Z, C, VN, M, FC and PC must
    ''' match the query that receives these fragments.
    ''' </summary>
    Public Sub ArmarCondicion()
        condiciones1 = ""
        condiciones2 = ""
        condicionesCliente = ""
        'CLIENTE
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            ' Each piece ends with a space so the next AND that is appended stays separated.
            condicionesCliente = condicionesCliente & "AND CL.NUMCLIENTE >= '" & SqlTexto(TextBox3.Text.Trim) & "' " & "AND CL.NUMCLIENTE <= '" & SqlTexto(TextBox4.Text.Trim) & "' "
        Else
            If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length = 0 Then
                condicionesCliente = condicionesCliente & "AND CL.NUMCLIENTE >= '" & SqlTexto(TextBox3.Text.Trim) & "' "
            Else
                If TextBox3.Text.Trim.Length = 0 And TextBox4.Text.Trim.Length <> 0 Then
                    condicionesCliente = condicionesCliente & "AND CL.NUMCLIENTE <= '" & SqlTexto(TextBox4.Text.Trim) & "' "
                End If
            End If
        End If

        'ZONA
        If TextBox11.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length <> 0 Then
            condicionesCliente = condicionesCliente & "AND Z.NUMZONA >= '" & SqlTexto(TextBox11.Text.Trim) & "' " & "AND Z.NUMZONA <= '" & SqlTexto(TextBox10.Text.Trim) & "' "
        Else
            If TextBox11.Text.Trim.Length <> 0 And TextBox10.Text.Trim.Length = 0 Then
                condicionesCliente = condicionesCliente & "AND Z.NUMZONA >= '" & SqlTexto(TextBox11.Text.Trim) & "' "
            Else
                If TextBox11.Text.Trim.Length = 0 And TextBox10.Text.Trim.Length <> 0 Then
                    condicionesCliente = condicionesCliente & "AND Z.NUMZONA <= '" & SqlTexto(TextBox10.Text.Trim) & "' "
                End If
            End If
        End If

        'COBRADOR
        If TextBox6.Text.Trim.Length <> 0 And TextBox5.Text.Trim.Length <> 0 Then
            condicionesCliente = condicionesCliente & "AND C.NUMCOBRADOR >= '" & SqlTexto(TextBox6.Text.Trim) & "' " & "AND C.NUMCOBRADOR <= '" & SqlTexto(TextBox5.Text.Trim) & "' "
        Else
            If TextBox6.Text.Trim.Length <> 0 And TextBox5.Text.Trim.Length = 0 Then
                condicionesCliente = condicionesCliente & "AND C.NUMCOBRADOR >= '" & SqlTexto(TextBox6.Text.Trim) & "' "
            Else
                If TextBox6.Text.Trim.Length = 0 And TextBox5.Text.Trim.Length <> 0 Then
                    condicionesCliente = condicionesCliente & "AND C.NUMCOBRADOR <= '" & SqlTexto(TextBox5.Text.Trim) & "' "
                End If
            End If
        End If
        'VENDEDOR
        If TextBox17.Text.Trim.Length <> 0 And TextBox18.Text.Trim.Length <> 0 Then
            condicionesCliente = condicionesCliente & "AND VN.NUMVENDEDOR >= '" & SqlTexto(TextBox17.Text.Trim) & "' " & "AND VN.NUMVENDEDOR <= '" & SqlTexto(TextBox18.Text.Trim) & "' "
        Else
            If TextBox17.Text.Trim.Length <> 0 And TextBox18.Text.Trim.Length = 0 Then
                condicionesCliente = condicionesCliente & "AND VN.NUMVENDEDOR >= '" & SqlTexto(TextBox17.Text.Trim) & "' "
            Else
                If TextBox17.Text.Trim.Length = 0 And TextBox18.Text.Trim.Length <> 0 Then
                    condicionesCliente = condicionesCliente & "AND VN.NUMVENDEDOR <= '" & SqlTexto(TextBox18.Text.Trim) & "' "
                End If
            End If
        End If
        'MONEDA
        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            ' The currency range goes into both fragments because invoices and promissory notes
            ' are filtered separately with the same currency limits.
            condiciones1 = condiciones1 & "AND M.NUMMONEDA >= '" & SqlTexto(TextBox12.Text.Trim) & "' " & "AND M.NUMMONEDA <= '" & SqlTexto(TextBox13.Text.Trim) & "' "
            condiciones2 = condiciones2 & "AND M.NUMMONEDA >= '" & SqlTexto(TextBox12.Text.Trim) & "' " & "AND M.NUMMONEDA <= '" & SqlTexto(TextBox13.Text.Trim) & "' "
        Else
            If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length = 0 Then
                condiciones1 = condiciones1 & "AND M.NUMMONEDA >= '" & SqlTexto(TextBox12.Text.Trim) & "' "
                condiciones2 = condiciones2 & "AND M.NUMMONEDA >= '" & SqlTexto(TextBox12.Text.Trim) & "' "
            Else
                If TextBox12.Text.Trim.Length = 0 And TextBox13.Text.Trim.Length <> 0 Then
                    condiciones1 = condiciones1 & "AND M.NUMMONEDA <= '" & SqlTexto(TextBox13.Text.Trim) & "' "
                    condiciones2 = condiciones2 & "AND M.NUMMONEDA <= '" & SqlTexto(TextBox13.Text.Trim) & "' "
                End If
            End If
        End If
        'FECHA
        If Fecha1.FechaCadena <> "" Then
            ' This piece starts with a space because the fragment before it may be empty. The date
            ' is passed as text and converted by the database with CAST.
            condiciones1 = condiciones1 & " AND FC.FECHAVCTO <= CAST('" & SqlTexto(Fecha1.FechaCadena) & "' AS DATETIME)"
            condiciones2 = condiciones2 & " AND PC.FECVENCIMIENTO <= CAST('" & SqlTexto(Fecha1.FechaCadena) & "' AS DATETIME)"
        End If

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Label50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label50.Click

    End Sub

    '-----INFORME CLIENTES DEUDA-----

    ''' <summary>
    ''' Hands the report what the clients of the ranges in condicionesCliente owe in the currencies
    ''' and due dates of condiciones1 (invoices) and condiciones2 (promissory notes).
    ''' </summary>
    Private Sub frmRangoClientesDeuda()
        Dim rpt As New Reportes.infClientesDeuda
        Dim ver As New VerInformes
        ' The report gets the company code and description along with the three condition
        ' fragments, so the data set is built from the filters at the moment of the click.
        rpt.SetDataSource(SentInformes.InfClientesDeuda(Principal.EmpCodigo, Principal.EmpDescripcion, condicionesCliente, condiciones1, condiciones2))
        ver.MyCrystalReportViewer1.DisplayGroupTree = False
        ver.MyCrystalReportViewer1.ReportSource = rpt
        ver.WindowState = FormWindowState.Maximized
        ' Show is not modal, so this form stays usable and each click opens another viewer window.
        ver.Show()
    End Sub
End Class
