' Holds the header-field and lookup handlers of the cheque-change form, plus saving and loading
' its window state and colours in an XML file beside the assembly. Most handlers act only while
' cmdGrabar is enabled, and some also need its caption to be "&Grabar" or "&GrabarMod.". Lookups
' go through Buscar_Tabla, Buscar_Tabla_Ultimo or the BuscarCodigo dialog. Their results come back
' in the shared Campo_clave_tablas, Campo_numero_tablas and Campo_descripcion_tablas, which must
' be read right after each call. RadioButton1/RadioButton2 choose which cheque table the searches
' read and set sistema, while TextBox11 and TextBox13 hold 1/0 copies of the two radio pairs.
Imports System.IO
Imports System.Xml
Imports System.Globalization

Partial Public Class CambioCheque
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper object that runs the table validations, descriptions and dataset reads used by the
    ''' validated handlers and by buscar.
    ''' </summary>
    Dim sentFuncion As Funcion.Funcion
    ''' <summary>
    ''' Colour names that CambioCheque_Closing writes under the
    ''' CambioChequesColor1/CambioChequesColor2 keys; Configuraciones reads those keys back into
    ''' TopLeftColor and BottomRightColor.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String
    ''' <summary>
    ''' Set to True by BuscarChequesCambiados just before it loads the detail of the chosen cheque.
    ''' </summary>
    Dim CargarDatos As Boolean
    ''' <summary>
    ''' Compared with TC.NUMTIPOCLIENTE in BuscarProductos, so it picks which price rows feed the
    ''' price column.
    ''' </summary>
    Dim tipoPrecio As Integer
    ''' <summary>
    ''' Decimal places passed to ROUND and STR when BuscarProductos formats the price column.
    ''' </summary>
    Dim canDecimales As Integer

    ''' <summary>
    ''' madre, madretabla and detCambioCheques2 are the working state of RecargarCantidadMadre and
    ''' keep their last values between calls.
    ''' </summary>
    Dim madre As String
    Dim madretabla As String
    Dim detCambioCheques2 As DataTable


    ''' <summary>
    ''' m is the outer loop index and ban the "already present" flag in RecargarCantidadMadre; con
    ''' is only reset to 0 there.
    ''' </summary>
    Dim m, con, ban As Integer
    ''' <summary>
    ''' Holds a SistemaTransferencia value set by the RadioButton1/RadioButton2 handlers.
    ''' </summary>
    Dim sistema As Integer

    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMoneda1 As TxtMoneda.TxtMoneda
    Friend WithEvents rbCotizacion1Venta As System.Windows.Forms.RadioButton
    Friend WithEvents rbCotizacion2Venta As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMoneda2 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda17 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents rbCotizacion1Compra As System.Windows.Forms.RadioButton
    Friend WithEvents rbCotizacion2Compra As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents BottomRightColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents TopLeftColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdModificar As System.Windows.Forms.Button


    ''' <summary>
    ''' While editing, a blank date shows a warning and focus goes back to the field. A text that
    ''' IsDate accepts is written back through CDate, so the box then shows the date in the current
    ''' culture's format.
    ''' </summary>
    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdGrabar.Enabled = True Then
            If TextBox5.Text = "" Then
                Mensaje("La fecha del comprobante no puede quedar en blanco")
                TextBox5.Focus()
            End If
            If IsDate(TextBox5.Text) Then
                TextBox5.Text = CDate(TextBox5.Text)
            Else
                Mensaje("La fecha introducida no es válida")
            End If
        End If
    End Sub


    ''' <summary>
    ''' The KeyDown handlers in this file give arrow-key movement between fields; here Up goes to
    ''' TextBox5 and Down to TextBox2.
    ''' </summary>
    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
            Case Keys.Down
                TextBox2.Focus()
        End Select
    End Sub

    Private Sub txtCotizacion1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox5.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Up skips back to TextBox5 when TxtMoneda17 is read-only, so focus never lands on a field
    ''' that can't be edited.
    ''' </summary>
    Private Sub TxtCotizacion2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                If TxtMoneda17.ReadOnly = False Then
                    TxtMoneda17.Focus()
                Else
                    TextBox5.Focus()
                End If
            Case Keys.Down
                TextBox7.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Each rate radio button keeps its rate in Tag. Checking it copies that rate into the currency
    ''' box, and TextoText then applies the box's own formatting to the new text.
    ''' </summary>
    Private Sub rbCotizacion1Compra_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdGrabar.Enabled = True Then
            TxtMoneda1.Text = rbCotizacion1Compra.Tag
            TxtMoneda1.TextoText(TxtMoneda1.Text)
        End If
    End Sub

    Private Sub rbCotizacion1Venta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdGrabar.Enabled = True Then
            TxtMoneda1.Text = rbCotizacion1Venta.Tag
            TxtMoneda1.TextoText(TxtMoneda1.Text)
        End If
    End Sub

    Private Sub rbCotizacion2Compra_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCotizacion2Compra.CheckedChanged
        If Me.cmdGrabar.Enabled = True Then
            TxtMoneda2.Text = rbCotizacion2Compra.Tag
            TxtMoneda2.TextoText(TxtMoneda2.Text)
        End If
    End Sub

    Private Sub rbCotizacion2Venta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdGrabar.Enabled = True Then
            TxtMoneda2.Text = rbCotizacion2Venta.Tag
            TxtMoneda2.TextoText(TxtMoneda2.Text)
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the two group boxes and Panel2 together, so the header is either fully
    ''' editable or fully locked.
    ''' </summary>
    Private Sub DehabilitarPaneles()
        GroupBox1.Enabled = False
        GroupBox4.Enabled = False
        Panel2.Enabled = False

    End Sub
    Private Sub HabilitarPaneles()
        GroupBox1.Enabled = True
        GroupBox4.Enabled = True
        Panel2.Enabled = True
    End Sub

    ''' <summary>
    ''' Enter moves to TxtMoneda17. '*' (42) opens the drawer (LIBRADOR) lookup, and a nonzero key
    ''' fills Tag with the key, Text with the number and Label29 with the description. Zeroing
    ''' KeyAscii marks the key handled, so the '*' itself never appears in the box.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TxtMoneda17.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Ultimo("LIBRADOR", "DESLIBRADOR", "CODLIBRADOR", "NUMLIBRADOR", "Librador", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TextBox7.Tag = Campo_clave_tablas
                TextBox7.Text = Campo_numero_tablas
                Label29.Text = Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TxtMoneda17.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Runs only with the new or modify caption. The code is upper-cased and the label cleared
    ''' before the helper checks it against LIBRADOR, and whatever text the helper returns is shown
    ''' through Mensaje.
    ''' </summary>
    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdGrabar.Enabled = True Then
            If Me.cmdGrabar.Text = "&Grabar" Or Me.cmdGrabar.Text = "&GrabarMod." Then
                TextBox7.Text = TextBox7.Text.ToUpper
                Label29.Text = ""
                Mensaje(sentFuncion.validacion_codigo_tabla_dependiente(Me.cmdGrabar, TextBox7, Label29, "CODLIBRADOR", "LIBRADOR", "DESLIBRADOR", "NUMLIBRADOR", EmpCodigo))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter sends focus to txtFocus; the Handled branch only matters for a key whose character
    ''' code is 0.
    ''' </summary>
    Private Sub TxtMoneda17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            txtFocus.Focus()
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up returns to TextBox7 and Down goes on to TextBox9.
    ''' </summary>
    Private Sub TxtMoneda17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TextBox7.Focus()
            Case Keys.Down
                TextBox9.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The choice only takes effect while editing and before any detail row exists. Checking
    ''' RadioButton3 stores 1 in TextBox11, and unchecking it stores 0. With rows present and a save
    ''' caption, a warning is shown instead.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If Me.cmdGrabar.Enabled = True And detCambioCheques.Rows.Count = 0 Then
            If RadioButton3.Checked = True Then
                TextBox11.Text = 1
            Else
                TextBox11.Text = 0
            End If
        Else
            If Me.cmdGrabar.Text = "&Grabar" Or Me.cmdGrabar.Text = "&GrabarMod." Then
                If detCambioCheques.Rows.Count > 0 Then
                    Mensaje("Solo puede definir antes de cargar el detalle...")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of RadioButton3: checked stores 0 and unchecked stores 1, so both handlers leave
    ''' TextBox11 with the same value for a given pair state.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If Me.cmdGrabar.Enabled = True And detCambioCheques.Rows.Count = 0 Then
            If RadioButton4.Checked = True Then
                TextBox11.Text = 0
            Else
                TextBox11.Text = 1
            End If
        Else
            If Me.cmdGrabar.Text = "&Grabar" Or Me.cmdGrabar.Text = "&GrabarMod." Then
                If detCambioCheques.Rows.Count > 0 Then
                    Mensaje("Solo puede definir antes de cargar el detalle...")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Checked gives ventas and unchecked gives administrativo; RadioButton2's handler uses the
    ''' opposite mapping, so both handlers agree on sistema for any state of the pair.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If Me.cmdGrabar.Enabled = True Then
            If RadioButton1.Checked = False Then
                sistema = SistemaTransferencia.administrativo
            Else
                sistema = SistemaTransferencia.ventas
            End If
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If Me.cmdGrabar.Enabled = True Then
            If RadioButton2.Checked = False Then
                sistema = SistemaTransferencia.ventas
            Else
                sistema = SistemaTransferencia.administrativo
            End If
        End If
    End Sub

    ''' <summary>
    ''' Val of the trimmed text picks the radio pair. "1" checks RadioButton3, and anything else,
    ''' including "" (Val gives 0) or "2", checks RadioButton4. The radio handlers then write the
    ''' same 1 or 0 back.
    ''' </summary>
    Private Sub TextBox11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Val(TextBox11.Text.Trim) = 1 Then
            RadioButton3.Checked = True
            RadioButton4.Checked = False
        Else
            RadioButton3.Checked = False
            RadioButton4.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' 1 checks RadioButton2 (administrativo per its handler); any other value, blank included,
    ''' checks RadioButton1 (ventas).
    ''' </summary>
    Private Sub TextBox13_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.TextChanged
        If Val(TextBox13.Text) = 1 Then
            RadioButton1.Checked = False
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
            RadioButton2.Checked = False
        End If
    End Sub


#Region "Buscadores"

    ''' <summary>
    ''' Up goes to TextBox4 and Down to TextBox6, matching the order used by TextBox6's handler.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select

    End Sub


    ''' <summary>
    ''' Header and detail are cleared first, so values from the previous cheque can't mix with what
    ''' the lookup fills in. The number is fetched, then the cheque lookup runs, then Modificar.
    ''' </summary>
    Private Sub cmdBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        limpiar()
        limpiarDetalle()
        TraerNumeroCambio()
        BuscarChequeXNumero()
        Modificar()
    End Sub

    ''' <summary>
    ''' buscar_producto leaves the chosen key in Campo_clave_tablas, or 0 if cancelled, and that key
    ''' drives the barcode read. The old binding is cleared before adding the new one, because
    ''' WinForms rejects two bindings on the same Text property.
    ''' </summary>
    Public Sub buscar()
        Dim dtTable As New DataSet
        buscar_producto()
        TextBox9.DataBindings.Clear()
        dtTable.Dispose()
        dtTable.Clear()
        dtTable = sentFuncion.DsRecorrerTabla("CODIGOBARRA", "PRODUCTOS", "CODPRODUCTO", Campo_clave_tablas, EmpCodigo)
        TextBox9.DataBindings.Add(New Binding("Text", dtTable, "Table.NUMCODIGO"))
    End Sub

    Private Sub BuscarProductos()
        Dim cotizacion As String
        cotizacion = TxtMoneda1.Text
        ' The rate is typed with '.' as thousands separator and ',' as decimal mark. For example,
        ' "1.234,50" becomes "1234.50", parses as 1234.5 and is sent as "1234.5", so the SQL text
        ' always uses a dot.
        cotizacion = cotizacion.Replace(".", "")
        cotizacion = cotizacion.Replace(",", ".")
        Dim valorCotizacion As Decimal
        If Not Decimal.TryParse(cotizacion, NumberStyles.Number, CultureInfo.InvariantCulture, valorCotizacion) Then
            Mensaje("La cotización introducida no es válida")
            Exit Sub
        End If
        cotizacion = valorCotizacion.ToString(CultureInfo.InvariantCulture)
        ' A rate of zero is sent as 1, so the price is divided by 1 rather than by zero.
        If valorCotizacion = 0 Then
            cotizacion = "1"
        End If

        Dim valorFecha As Date
        If Not Date.TryParse(TextBox5.Text.Trim, valorFecha) Then
            Mensaje("La fecha introducida no es válida")
            Exit Sub
        End If
        ' An ISO-style date string keeps the SQL CAST to DATETIME from depending on the server's
        ' date format setting.
        Dim fecha As String = valorFecha.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)

        Dim incremento As String = "0"
        ' When the price's currency differs from the one in TextBox6.Tag, the price is multiplied
        ' by fnUltimaCotizacion for that currency on the date, divided by the form's rate, raised
        ' by incremento percent (always "0" here) and rounded to canDecimales. For example, price
        ' 10, latest rate 7000 and form rate 7000 give 10. Otherwise the price is only raised by
        ' the increment. The column header is "Precio" plus Label21 in proper case.
        Buscar_Tabla_Ultimo("PRODUCTOS P LEFT OUTER JOIN PRODUCTOSUCURSAL PS ON P.CODPRODUCTO = PS.CODPRODUCTO LEFT OUTER JOIN PRECIO PR ON P.CODPRODUCTO = PR.CODPRODUCTO LEFT OUTER JOIN TIPOCLIENTE TC ON PR.CODTIPOCLIENTE = TC.CODTIPOCLIENTE", "MAX(P.DESPRODUCTO)", "MAX(P.CODPRODUCTO)", "MAX(P.CODIGOBARRA)", "Buscar Productos", " TC.NUMTIPOCLIENTE = '" & tipoPrecio & "' AND P.CODEMPRESA =", "P.CODPRODUCTO", "", "ISNULL(LTRIM(STR(SUM(PS.CANTIDAD),18," & CANDECIMALESCANTIDAD & ")),'0')", "Cantidad", _
                       "CASE WHEN MAX(PR.CODMONEDA) <> " & TextBox6.Tag & " " & _
                "THEN LTRIM(STR(ROUND((MAX(PR.PRECIOVENTA) * dbo.fnUltimaCotizacion(" & EmpCodigo & ",MAX(PR.CODMONEDA),CAST('" & fecha & "' AS DATETIME))/" & cotizacion & ") + " & _
                "(MAX(PR.PRECIOVENTA) * dbo.fnUltimaCotizacion(" & EmpCodigo & ",MAX(PR.CODMONEDA),CAST('" & fecha & "' AS DATETIME))/" & cotizacion & " * " & incremento & " /100)," & canDecimales & "),18," & canDecimales & ")) " & _
                "ELSE LTRIM(STR(MAX(PR.PRECIOVENTA) + (MAX(PR.PRECIOVENTA) * " & incremento & "/100),18," & canDecimales & ")) END ", _
                       "Precio " & StrConv(Label21.Text.Trim, VbStrConv.ProperCase) & "", "", "", "", "")
        ' A nonzero key means a product was picked; TextBox9 gets its barcode number and TextBox10
        ' its description.
        If Campo_clave_tablas <> 0 Then
            TextBox9.Text = Campo_numero_tablas
            TextBox10.Text = Campo_descripcion_tablas
        End If
    End Sub
    ''' <summary>
    ''' Campo_clave_tablas is zeroed first, so a cancelled dialog leaves 0. The shared Bus variables
    ''' must be set before ShowDialog because the dialog builds its query from them. Dispose is
    ''' called explicitly since a form shown with ShowDialog isn't disposed when it closes.
    ''' </summary>
    Public Sub buscar_producto()
        Dim nuevo_Busqueda As New BuscarCodigo
        Campo_clave_tablas = 0
        CodigoBus = "P.CODPRODUCTO"
        DescripcionBus = "RTRIM(P.DESPRODUCTO) + ' - '  + RTRIM(L.DESLINEA)"
        NumCodigoBus = "P.CODIGOBARRA"
        NombreTablaBus = "PRODUCTOS P INNER JOIN LINEA L ON P.CODLINEA = L.CODLINEA"

        nuevo_Busqueda.sentencia_where = "P.CODEMPRESA = "
        nuevo_Busqueda.Text = "Producto"
        nuevo_Busqueda.ShowDialog()
        If nuevo_Busqueda.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim resultado As Parametros
            resultado = nuevo_Busqueda.ResultadoBusqueda
            Campo_clave_tablas = resultado.CodBuscar
        End If
        nuevo_Busqueda.Dispose()

    End Sub

    ''' <summary>
    ''' RadioButton1 selects CAJACHEQUESRECIBIDOS, otherwise CHEQUERECIBIDO. States 4 and 5 are
    ''' excluded, and due dates are listed as dd/mm/yyyy (style 103). A pick stores the bank key in
    ''' TextBox17.Tag and the cheque number in TextBox4. The record is then loaded from those two
    ''' and focus moves to cmdModificar.
    ''' </summary>
    Public Sub BuscarChequeXNumero()
        If RadioButton1.Checked = True Then
            Buscar_Tabla("CAJACHEQUESRECIBIDOS CR INNER JOIN BANCO B ON B.CODBANCO = CR.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO", "RTRIM(CR.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", "B.CODBANCO", "RTRIM(CR.NUMCHEQUE)", "Buscar Cheque", "CR.CODESTADO NOT IN (4,5) AND CR.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), CR.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", _
                               "", "", "", "", "")
        Else
            Buscar_Tabla("CHEQUERECIBIDO CR INNER JOIN BANCO B ON B.CODBANCO = CR.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO", "RTRIM(CR.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", "B.CODBANCO", "RTRIM(CR.NUMCHEQUE)", "Buscar Cheque", "CR.CODESTADO NOT IN (4,5) AND CR.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), CR.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", _
                               "", "", "", "", "")
        End If


        If Campo_clave_tablas <> "0" Then
            TextBox17.Tag = Campo_clave_tablas
            TextBox4.Text = Campo_numero_tablas
            AsignarDataBindsBuscarCodigo(TextBox17.Tag, TextBox4.Text)
            cmdModificar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lists only cheques that have a CAMBIOCHEQUE row with the same number, are in state 5 and
    ''' have no CREDITOSCHEQUE row for the same number and bank. A pick loads the stored record and
    ''' then the detail from the table matching RadioButton1.
    ''' </summary>
    Public Sub BuscarChequesCambiados()
        If RadioButton1.Checked = True Then
            Buscar_Tabla("CAMBIOCHEQUE CC INNER JOIN CAJACHEQUESRECIBIDOS CR ON CC.NUMCHEQUE = CR.NUMCHEQUE INNER JOIN BANCO B ON B.CODBANCO = CR.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO", "RTRIM(CR.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", "B.CODBANCO", "RTRIM(CR.NUMCHEQUE)", "Buscar Cheque", "(SELECT COUNT(NUMCHEQUE) FROM CREDITOSCHEQUE WHERE NUMCHEQUE = CR.NUMCHEQUE AND CODBANCO = CR.CODBANCO)= 0 AND CR.CODESTADO IN (/*2,4,*/5) AND CR.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), CR.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", _
                           "", "", "", "", "")
        Else
            Buscar_Tabla("CAMBIOCHEQUE CC INNER JOIN CHEQUERECIBIDO CR ON CC.NUMCHEQUE = CR.NUMCHEQUE INNER JOIN BANCO B ON B.CODBANCO = CR.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO", "RTRIM(CR.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", "B.CODBANCO", "RTRIM(CR.NUMCHEQUE)", "Buscar Cheque", "(SELECT COUNT(NUMCHEQUE) FROM CREDITOSCHEQUE WHERE NUMCHEQUE = CR.NUMCHEQUE AND CODBANCO = CR.CODBANCO)= 0 AND CR.CODESTADO IN (/*2,4,*/5) AND CR.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), CR.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", _
                           "", "", "", "", "")
        End If


        If Campo_clave_tablas <> "0" Then
            TextBox17.Tag = Campo_clave_tablas
            TextBox4.Text = Campo_numero_tablas
            AsignarDataBindsBuscarRegistroExistente(TextBox17.Tag, TextBox4.Text)
            If RadioButton1.Checked = True Then
                CargarDatos = True
                CargarDetalleCajaChequeRecibido()
            Else
                CargarDatos = True
                CargarDetalleChequeRecibido()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Characters outside the allowed set are dropped by zeroing KeyAscii. The set is Spanish
    ''' letters with ñ and accented vowels, / &amp; # @, digits, backspace, Enter, space and '*'.
    ''' Enter moves to TextBox3, and '*' opens the bank lookup and is swallowed like any zeroed key.
    ''' </summary>
    Private Sub TextBox17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox17.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim vcad As Object
        vcad = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(vcad, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox3.Focus()
            End If
            If KeyAscii = 42 Then
                Buscar_Tabla_Ultimo("BANCO", "DESBANCO", "CODBANCO", "NUMBANCO", "Bancos", "", "", "", "", "", "", "", "", "", "", "")
                If Campo_clave_tablas <> 0 Then
                    TextBox17.Tag = Campo_clave_tablas
                    TextBox17.Text = Campo_numero_tablas
                    Label31.Text = Campo_descripcion_tablas
                End If
                KeyAscii = 0
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up keeps focus on this box because it is the first header field reached this way; Down moves
    ''' to TextBox4.
    ''' </summary>
    Private Sub TextBox17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox17.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox17.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' An empty box is skipped. Otherwise Validar_Tabla turns the typed NUMBANCO into the bank key
    ''' kept in Tag, where 0 means no match, so a warning is shown and focus returns. A match fills
    ''' Label31 with DESBANCO.
    ''' </summary>
    Private Sub TextBox17_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.Validated
        If Me.cmdGrabar.Enabled = True Then
            If TextBox17.Text.Length = 0 Then Exit Sub
            Label31.Text = ""
            TextBox17.Tag = sentFuncion.Validar_Tabla("CODBANCO", "BANCO", "NUMBANCO", TextBox17.Text, EmpCodigo)
            If TextBox17.Tag = 0 Then
                Mensaje("Codigo no existe...Verifique!!!")
                TextBox17.Focus()
            Else
                Label31.Text = sentFuncion.Descripcion_Tabla("DESBANCO", "BANCO", "NUMBANCO", TextBox17.Text, EmpCodigo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads ElriVo.xml from the assembly's folder and walks the add nodes under
    ''' configuration/Usuario. CambioCheques = "1" maximizes the form, and any other value restores
    ''' it. The two colour keys are turned into colours by name. A missing file, section or key
    ''' attribute raises an exception here.
    ''' </summary>
    Public Sub Configuraciones()
        Dim ensamblado As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim Ruta As String = ensamblado.Location
        Dim DirectoryName As String = Ruta
        DirectoryName = IO.Path.GetDirectoryName(Ruta)
        Dim file As New IO.FileInfo(DirectoryName & "\ElriVo.xml")
        Dim m_xmld As Xml.XmlDocument
        Dim m_node As Xml.XmlNode
        m_xmld = New XmlDocument()
        m_xmld.Load(file.FullName)
        For Each m_node In m_xmld.Item("configuration")("Usuario")
            If m_node.Name = "add" Then
                If m_node.Attributes.GetNamedItem("key").Value = "CambioCheques" Then
                    If m_node.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If m_node.Attributes.GetNamedItem("key").Value = "CambioChequesColor1" Then
                    TopLeftColor.Color = System.Drawing.Color.FromName(m_node.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If m_node.Attributes.GetNamedItem("key").Value = "CambioChequesColor2" Then
                    BottomRightColor.Color = System.Drawing.Color.FromName(m_node.Attributes.GetNamedItem("value").Value.ToString)
                End If


            End If
        Next

    End Sub


    ''' <summary>
    ''' Same walk as Configuraciones, but writing: window state as "1"/"0" and Color1/Color2 into
    ''' existing add nodes only, since no node is created for a missing key. The whole document is
    ''' then saved back to the same path.
    ''' </summary>
    Private Sub CambioCheque_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim ensamblado As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim Ruta As String = ensamblado.Location
        Dim DirectoryName As String = Ruta
        DirectoryName = IO.Path.GetDirectoryName(Ruta)
        Dim file As New IO.FileInfo(DirectoryName & "\ElriVo.xml")
        Dim m_xmld As Xml.XmlDocument
        Dim m_node As Xml.XmlNode
        m_xmld = New XmlDocument()
        m_xmld.Load(file.FullName)
        For Each m_node In m_xmld.Item("configuration")("Usuario")
            If m_node.Name = "add" Then
                If m_node.Attributes.GetNamedItem("key").Value = "CambioCheques" Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        m_node.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        m_node.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If m_node.Attributes.GetNamedItem("key").Value = "CambioChequesColor1" Then
                    m_node.Attributes.GetNamedItem("value").Value = Color1
                End If
                If m_node.Attributes.GetNamedItem("key").Value = "CambioChequesColor2" Then
                    m_node.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next

        m_xmld.Save(file.FullName)
    End Sub


    ''' <summary>
    ''' Rebuilds detCambioCheques2 as a one-column list of distinct values that Extrae(…, 1, 6)
    ''' takes from each detail row's Codigo, searched linearly with ban as the found flag. For
    ''' example, rows yielding A, B, A give the rows A and B. With no detail rows the table is not
    ''' rebuilt.
    ''' </summary>
    Public Sub RecargarCantidadMadre()

        con = 0
        ban = 0
        If detCambioCheques.Rows.Count > 0 Then
            detCambioCheques2 = New DataTable("detCambioCheques2")

            Dim dc As New DataColumn("Codigo", GetType(String))
            detCambioCheques2.Columns.Add(dc)

            With detCambioCheques
                For m = 1 To .Rows.Count
                    ban = 0
                    ' The extracted value is compared against every row already added; finding it
                    ' sets ban = 1 and stops the inner loop.
                    madre = Global.Funcion.Cadenas.Extrae((.Rows(m - 1)("Codigo")), 1, 6)
                    With detCambioCheques2
                        For i = 1 To .Rows.Count
                            madretabla = (.Rows(i - 1)("Codigo"))

                            If madretabla = madre Then
                                ban = 1
                                Exit For
                            End If

                        Next
                    End With

                    If ban = 0 Then
                        Dim numeroFila As Integer

                        Dim dr As DataRow
                        ' numeroFila is taken before the Add, so numeroFila - 1 is the index of
                        ' the row just appended.
                        numeroFila = detCambioCheques2.Rows.Count + 1
                        dr = detCambioCheques2.NewRow
                        detCambioCheques2.Rows.Add(dr)
                        detCambioCheques2.Rows(numeroFila - 1)("Codigo") = madre

                    End If

                Next
            End With

        End If

    End Sub

    ''' <summary>
    ''' Outside editing, any scroll of the detail grid sends focus back to cmdGrabar.
    ''' </summary>
    Private Sub dgDetalle_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdGrabar.Enabled = True Then
        Else
            Me.cmdGrabar.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Runs the same Modificar step that cmdBuscar_Click performs after its lookup.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub



End Class
