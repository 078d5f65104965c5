' Handles the per-field events of the line-entry area on the cheque exchange form. It covers
' keyboard navigation, database lookups and validation for each field of a payment line. Enter and
' the arrow keys move focus along a fixed chain of fields, and an asterisk opens an MdBuscador
' lookup that fills a field's code text and its key Tag. Validated handlers resolve typed codes to
' keys through sentFuncion and reject unknown or duplicate values by showing Mensaje and returning
' focus. They share the form's DetCambioCheques table, the porcen and canDecimales fields and the
' EstadoDetalle flag, and most of them act only while cmdGrabar is enabled. A line starts at
' TextBox24 (payment form) and TxtMoneda6 (amount); for non-cheque forms the line goes to Fecha2
' and agregarEFE, while cheque lines pass through the bank, cheque number, currency, dates and
' drawer fields.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports BD.Firebird.Comunes
Imports Funcion
Imports Clientes.sentFuncion
Imports Clientes.Ayudas
Imports Clientes.sentCodeudores
Imports Clientes.sentEstadoCheque
Imports Clientes.sentModulos
Imports Clientes.sentLibrador
Imports Clientes.sentCuentaBanco

Partial Public Class CambioCheque
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the percentage in TxtMoneda17 as a discount to every detail row, but only while
    ''' saving or modifying. For each row it recomputes the discount, the net unit price and the
    ''' VAT, then refreshes totals. Example with precioventabruto 1000, porcen 10, cantidad 3 and
    ''' canDecimales 2: the unit discount is 100, the line Descuento is 300 and precioventaneto is
    ''' 900. With poriva 10 and TextBox11 equal to 1, the net becomes 900 / 1.1 = 818.18, and iva is
    ''' 3 × 818.18 × 10 / 100 = 245.454, left unrounded.
    ''' </summary>
    Private Sub TxtMoneda17_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Filas As Integer
        Dim descuentoLinea, descuento, ivaunit, precioventa, precionetoventa, PorIva, CantProd As Decimal
        Dim codproducto, TipoEstadoProducto As Int64
        If cmdGrabar.Enabled Then

            If cmdGrabar.Text = "&Grabar" Or cmdGrabar.Text = "&GrabarMod." Then
                If TxtMoneda17.Text.Length = 0 Then
                    ' An empty box is turned into 0 so that the implicit conversion into porcen on
                    ' the next line does not fail on an empty string.
                    TxtMoneda17.Text = 0
                End If
                porcen = TxtMoneda17.Text
                If DetCambioCheques.Rows.Count > 0 Then
                    ' Stays True unless a row in offer state meets a nonzero percentage, which
                    ' aborts the loop and triggers the reset below.
                    Dim Aplicado As Boolean = True
                    For Filas = 0 To DetCambioCheques.Rows.Count - 1

                        codproducto = DetCambioCheques.Rows(Filas)("codproducto")
                        ' Two lookups are needed: the product's state key is read first, then that
                        ' state's NUMESTADOPRODUCTO code, which is compared with "OFE".
                        TipoEstadoProducto = sentFuncion.Validar_Tabla("CODESTADOPRODUCTO", "PRODUCTOS", "CODPRODUCTO", codproducto, Principal.EmpCodigo)
                        If sentFuncion.Descripcion_Tabla("NUMESTADOPRODUCTO", "ESTADOPRODUCTO", "CODESTADOPRODUCTO", TipoEstadoProducto, Principal.EmpCodigo) = "OFE" Then
                            ' A zero percentage is allowed even on offer rows, so the recursive
                            ' reset call with 0 runs through every row without tripping this check
                            ' again.
                            If porcen > 0 Then
                                Aplicado = False
                                Exit For
                            End If
                        End If

                        CantProd = DetCambioCheques.Rows(Filas)("cantidad")
                        precioventa = DetCambioCheques.Rows(Filas)("precioventabruto")
                        ' This is the per-unit discount, used only to derive the net unit price;
                        ' the line discount below is computed separately from the unrounded
                        ' product.
                        descuento = ((precioventa * porcen) / 100)
                        descuento = Math.Round(descuento, canDecimales)
                        ' Computed from quantity × price × percent rather than from the rounded
                        ' unit discount times quantity, so the two can differ. For example, price
                        ' 333.33 at 10% with quantity 3 gives a unit discount of 33.33 but a line
                        ' discount of 100.00.
                        descuentoLinea = (CantProd * precioventa * porcen) / 100
                        descuentoLinea = Math.Round(descuentoLinea, canDecimales)
                        DetCambioCheques.Rows(Filas)("PorDesc") = porcen
                        DetCambioCheques.Rows(Filas)("Descuento") = descuentoLinea
                        ' The net price is always derived from the gross price, so entering a new
                        ' percentage replaces the old discount instead of compounding it.
                        DetCambioCheques.Rows(Filas)("precioventaneto") = DetCambioCheques.Rows(Filas)("precioventabruto") - descuento

                        If DetCambioCheques.Rows(Filas)("poriva") > 0 Then

                            ' When TextBox11 holds 1, dividing by (100 + PorIva) / 100 strips the
                            ' VAT share out of the discounted price before VAT is computed on it.
                            If TextBox11.Text = 1 Then
                                precionetoventa = DetCambioCheques.Rows(Filas)("precioventaneto")
                                PorIva = DetCambioCheques.Rows(Filas)("poriva")
                                ivaunit = Math.Round(precionetoventa / ((100 + PorIva) / 100), canDecimales)
                                DetCambioCheques.Rows(Filas)("precioventaneto") = ivaunit
                            End If

                            ' VAT is recomputed from the net price as it now stands, which may be
                            ' the VAT-stripped price. Rows with poriva 0 keep their previous iva
                            ' value.
                            ivaunit = (CantProd * DetCambioCheques.Rows(Filas)("precioventaneto") * DetCambioCheques.Rows(Filas)("poriva")) / 100
                            DetCambioCheques.Rows(Filas)("iva") = ivaunit

                        End If
                        ' Totals are recalculated after each row, so after an early exit they
                        ' reflect the rows processed so far. The reset call below recalculates
                        ' them again.
                        MakeTotales()
                    Next

                    ' Rows before the offer row were already discounted. The percentage is forced
                    ' to 0 and the handler calls itself once to undo the discount on all rows. The
                    ' recursion stops at one level because a zero percentage cannot set Aplicado
                    ' to False.
                    If Aplicado = False Then
                        Mensaje("No puede otorgar descuentos, hay productos en oferta")
                        porcen = 0
                        TxtMoneda17.Text = "0"
                        TxtMoneda17_Validated(sender, e)
                        TxtMoneda17.Focus()
                    Else
                    End If

                Else

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the entry date to the due date. A zero character code is swallowed.
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Fecha2.Focus()
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' FechaCadena being empty means no date was entered, so focus is kept on the field until one
    ''' is given.
    ''' </summary>
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        If Fecha1.FechaCadena <> "" Then
        Else
            Mensaje("Inserte una fecha")
            Fecha1.Focus()
        End If
    End Sub

    Private Sub Fecha1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha1.GotFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub Fecha1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha1.LostFocus
        MoverLinea(sender, False)
    End Sub

    ''' <summary>
    ''' Arrow keys move through the cheque fields in the same order that Enter follows.
    ''' </summary>
    Private Sub TextBox19_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox19.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox10.Focus()
            Case Keys.Down
                TextBox15.Focus()
        End Select
    End Sub

    Private Sub TextBox19_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox19.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))


        ' Enter pre-fills the currency with "GS", overwriting any earlier value, before moving
        ' there. TextBox15_Validated then resolves that code to its key.
        If KeyAscii = 13 Then
            TextBox15.Text = "GS"
            TextBox15.Focus()
        ElseIf KeyAscii = 0 Then
        End If

    End Sub

    Private Sub TextBox19_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox19.Validated
        If cmdGrabar.Enabled Then
            ' Checks whether the cheque already exists in either CHEQUERECIBIDO or
            ' CAJACHEQUESRECIBIDOS. The bank filter is appended to the key-column argument, so the
            ' lookup matches both the bank key in TextBox9.Tag and the typed number. Any positive
            ' key found means the cheque was already recorded.
            If sentFuncion.Validar_Tabla("CODCOBRANZA", "CHEQUERECIBIDO", "CODBANCO = " & TextBox9.Tag & " AND NUMCHEQUE", TextBox19.Text, Principal.EmpCodigo) > 0 Or sentFuncion.Validar_Tabla("CODINGRESO", "CAJACHEQUESRECIBIDOS", "CODBANCO = " & TextBox9.Tag & " AND NUMCHEQUE", TextBox19.Text, Principal.EmpCodigo) > 0 Then
                Mensaje("Nro. de Cheque ya Existe")
                TextBox19.Focus()
                Exit Sub
            Else


                ' The empty check runs only after the database lookups, so an empty number is
                ' looked up first and then rejected here.
                If TextBox19.Text = "" Then
                    Mensaje("Ingrese el Número de Cheque")
                    TextBox19.Focus()
                Else


                    Dim I As Integer
                    Dim filas As Integer
                    filas = DetCambioCheques.Rows.Count
                    ' Also rejects a bank and number pair already entered in the current detail,
                    ' but only while EstadoDetalle is 0. The loop does not stop after a match, so
                    ' later rows are compared against the cleared text.
                    For I = 1 To filas
                        If DetCambioCheques.Rows(I - 1)("CodBanco") = TextBox9.Tag And DetCambioCheques.Rows(I - 1)("NumCheque") = TextBox19.Text.Trim And EstadoDetalle = 0 Then
                            Mensaje("Cheque ya existe en el detalle")
                            TextBox19.Text = ""
                            TextBox19.Focus()
                        End If
                    Next

                End If
            End If
        End If
    End Sub

    Private Sub TextBox19_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox19.GotFocus
        ' This is the only handler in this file that passes True to MoverLinea; every other field
        ' passes False.
        MoverLinea(sender, True)
    End Sub

    Private Sub TextBox19_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox19.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox15_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox15.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox19.Focus()
            Case Keys.Down
                Fecha1.Focus()
        End Select
    End Sub

    Private Sub TextBox15_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox15.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' An asterisk opens the currency lookup. The chosen key goes to Tag and its NUMMONEDA code
        ' to Text, and the keystroke is consumed so the asterisk is not typed.
        If KeyAscii = 42 Then
            MdBuscador.Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "", "", "", "", "", "", "", "", "", "", "", "", "")
            TextBox15.Tag = MdBuscador.Campo_clave_tablas
            TextBox15.Text = Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            e.Handled = True
        End If
        If KeyAscii = 13 Then
            Fecha1.Focus()
        ElseIf KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox15_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.GotFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox15_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox15_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox15.Validated
        If cmdGrabar.Enabled Then
            ' Resolves both the cheque currency and the currency in TextBox6 to their keys.
            ' Validar_Tabla returns 0 when the code is not found.
            TextBox15.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox15.Text.Trim, Principal.EmpCodigo)
            TextBox6.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text, Principal.EmpCodigo)
            ' Every newly entered cheque starts in state code 0. Its key is looked up, and the
            ' field is locked so the state cannot be typed over here.
            TextBox22.Text = 0
            TextBox22.Tag = sentFuncion.Validar_Tabla("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox22.Text, Principal.EmpCodigo)
            TextBox22.ReadOnly = True
            ' An unknown TextBox6 currency is blanked. Otherwise, the decimal places and exchange
            ' rate are refreshed for the resolved currency.
            If TextBox6.Tag = 0 Then
                TextBox6.Text = ""
            Else
                DecimalMonedaCheques()
                CotizacionMonedaProducto()
            End If
        End If

        ' This runs even when cmdGrabar is disabled, so an empty currency always holds the focus.
        If TextBox15.Text = "" Then
            Mensaje("Ingrese la moneda del cheque")
            TextBox15.Focus()
        Else
        End If
    End Sub

    Private Sub Fecha2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            ' Cheque lines continue to the drawer field. Other lines set the "linea" marker in
            ' txtFocus and move focus there.
            If EsCheque() Then
                TextBox21.Focus()
            Else
                txtFocus.Text = "linea"
                txtFocus.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub Fecha2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha2.GotFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub Fecha2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha2.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        If Fecha2.FechaCadena <> "" Then
        Else
            Mensaje("Inserte una fecha")
            Fecha2.Focus()
            Exit Sub
        End If
        ' For a cheque, the due date may not be earlier than the entry date.
        If EsCheque() Then
            ' This compares the parsed texts. The empty checks run first, because an empty
            ' date would fail in CDate; a blank entry date is left to the line's own check.
            If Fecha1.FechaCadena <> "" AndAlso CDate(Fecha2.Text) < CDate(Fecha1.Text) Then
                Mensaje("Fecha de vencimiento no puede ser menor a la fecha de ingreso")
                Fecha2.Focus()
                Exit Sub
            End If
        Else

        End If
        ' For non-cheque payment forms the due date is the last field of the line. The line is
        ' added through agregarEFE, and focus returns to the payment-form field for the next line.
        If Not EsCheque() Then
            agregarEFE()
            TextBox24.Focus()
        End If
    End Sub

    Private Sub TextBox22_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox22.GotFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox22_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox22.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda6.Focus()
            Case Keys.Down
                TextBox21.Focus()
        End Select
    End Sub

    Private Sub TextBox22_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox22.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim dtEstado As New DataSet
        If KeyAscii = 13 Then
            TextBox21.Focus()
        End If

        ' An asterisk opens the cheque-state lookup. The field is then bound to the NUMCODIGO
        ' column of the returned DataSet's "Table". Existing bindings are cleared first, because
        ' binding Text twice raises an ArgumentException.
        If KeyAscii = 42 Then
            MdBuscador.Buscar_Tabla_Ultimo("ESTADOCHEQUE", "DESESTADO", "CODESTADO", "NUMESTADO", "Estado del Cheque", "", "", "", "", "", "", "", "", "", "", "")
            TextBox22.DataBindings.Clear()
            dtEstado.Dispose()
            dtEstado.Clear()
            dtEstado = sentFuncion.DsRecorrerTabla("NUMESTADO", "ESTADOCHEQUE", "CODESTADO", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            TextBox22.DataBindings.Add(New Binding("Text", dtEstado, "Table.NUMCODIGO"))
            e.Handled = True
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox22_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox22.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox22_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox22.Validated
        If TextBox22.Text.Trim() <> "" Then
            TextBox22.Tag = sentFuncion.Validar_Tabla("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox22.Text, Principal.EmpCodigo)
            ' A key of 0 means the typed state code was not found, so the field is blanked and
            ' focus is kept.
            If TextBox22.Tag = 0 Then
                Mensaje("El Estado de Cheque ingresado no existe")
                TextBox22.Text = ""
                TextBox22.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox21_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox21.GotFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox21_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox21.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox22.Focus()
            Case Keys.Down
                TextBox20.Focus()
        End Select
    End Sub

    Private Sub TextBox21_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox21.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox20.Focus()
        End If

        ' An asterisk opens the drawer lookup, which fills the drawer code, its key in Tag and the
        ' drawer's name in TextBox20 in one step.
        If KeyAscii = 42 Then
            MdBuscador.Buscar_Tabla_Ultimo("LIBRADOR", "DESLIBRADOR", "CODLIBRADOR", "NUMLIBRADOR", "Libradores", "", "", "", "", "", "", "", "", "", "", "")
            TextBox21.Tag = MdBuscador.Campo_clave_tablas
            TextBox21.Text = Descripcion_Tabla("NUMLIBRADOR", "LIBRADOR", "CODLIBRADOR", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            TextBox20.Text = Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "CODLIBRADOR", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            e.Handled = True

        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox21_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox21.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox21_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox21.Validated
        If TextBox21.Text.Length <> 0 Then
            ' A known drawer code fills the key and the name. An unknown one opens
            ' LibradorMostrador prefilled with the typed code so the drawer can be created.
            If Validar_Tabla_cod_string("NUMLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox21.Text.Trim, Principal.EmpCodigo) Then
                TextBox21.Tag = Descripcion_Tabla("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox21.Text.Trim, Principal.EmpCodigo)
                TextBox20.Text = Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox21.Text.Trim, Principal.EmpCodigo)
            Else
                Mensaje("Librador no Existe")
                Dim FrmLibrador As New LibradorMostrador
                FrmLibrador.TextBox2.Text = TextBox21.Text.Trim
                ' On OK, the key and name are read again using the code still in TextBox21. They
                ' are found only if the new drawer was saved under that code. Any other dialog
                ' result clears both fields.
                If FrmLibrador.ShowDialog() = DialogResult.OK Then
                    TextBox21.Tag = Descripcion_Tabla("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox21.Text.Trim, Principal.EmpCodigo)
                    TextBox20.Text = Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox21.Text.Trim, Principal.EmpCodigo)
                Else
                    Mensaje("Hubo un error")
                    TextBox21.Text = ""
                    TextBox20.Text = ""
                    TextBox21.Focus()
                End If
                FrmLibrador.Dispose()
            End If
        End If
        ' This catches both an empty entry and the fields cleared after a cancelled drawer dialog.
        If TextBox21.Text = "" Then
            Mensaje("Ingrese el librador")
            TextBox21.Focus()
        Else
        End If
    End Sub

    Private Sub TextBox20_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox20.GotFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TextBox20_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox20.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox21.Focus()
            Case Keys.Down
                TextBox9.Focus()
        End Select
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtMoneda4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoneda4.TextChanged

    End Sub

    Private Sub TextBox20_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox20.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        ' Enter on the drawer name ends a cheque line: the "linea" marker is written to txtFocus
        ' and focus moves there.
        If KeyAscii = 13 Then
            txtFocus.Text = "linea"
            txtFocus.Focus()

        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub


    Private Sub TextBox15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.TextChanged

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Mirrors the check box into TextBox29 as "SI" or "NO".
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox2.Checked = True Then
            TextBox29.Text = "SI"
        Else
            TextBox29.Text = "NO"
        End If
    End Sub

    Private Sub TextBox20_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox20.LostFocus
        MoverLinea(sender, False)
    End Sub

    Private Sub TxtMoneda6_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoneda6.Validated

        ' An empty or zero amount is refused. In the zero case the "nolimpia" marker is also
        ' written to txtFocus before focus returns. CDbl will throw if the text is not numeric.
        If TxtMoneda6.Text = "" Then
            Mensaje("Ingrese el importe")
            TxtMoneda6.Focus()
            Exit Sub
        Else
        End If

        If CDbl(TxtMoneda6.Text) = 0 Then
            Mensaje("Ingrese el importe")
            txtFocus.Text = "nolimpia"
            TxtMoneda6.Focus()
            Exit Sub
        End If

        If Not EsCheque() Then

            ' For the "INT-" payment form the interest amount may not exceed the total in
            ' TxtMoneda12. For example, 600 against a total of 500 is rejected.
            If TextBox24.Text = "INT-" Then
                Dim dtotalinteres As Decimal
                Dim dtotalcuotas As Decimal
                dtotalinteres = CDec(TxtMoneda6.Text)
                dtotalcuotas = CDec(TxtMoneda12.Text)
                If dtotalinteres > dtotalcuotas Then
                    Mensaje("El importe del interés no puede superar el total")
                    TxtMoneda6.Focus()
                    Exit Sub
                End If
            End If

            ' Non-cheque lines jump straight to the due date. Cheque lines continue to the bank
            ' field.
            Fecha2.Focus()
        Else
            TextBox9.Focus()
        End If
    End Sub


    Private Sub TextBox24_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox24.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim dtforma As DataSet
        If KeyAscii = 13 Then
            TxtMoneda6.Focus()
        End If

        ' The lookup opens only while saving is possible. The condition passed limits it to
        ' payment-form keys 1, 2, 20 and 21.
        If KeyAscii = 42 And cmdGrabar.Enabled Then
            dtforma = New DataSet
            MdBuscador.Buscar_Tabla("TIPOFORMACOBRO", "DESFORCOBRO", "CODFORCOBRO", "NUMFORCOBRO", "", "CODFORCOBRO IN (1,2,20,21) AND CODEMPRESA = ", "", "", "", "", "", "", "", "", "", "", "")
            TextBox24.DataBindings.Clear()
            dtforma.Dispose()
            dtforma.Clear()
            dtforma = sentFuncion.DsRecorrerTabla("NUMFORCOBRO", "TIPOFORMACOBRO", "CODFORCOBRO", Val(MdBuscador.Campo_clave_tablas), Principal.EmpCodigo)
            ' The bound value is trimmed after the binding is added, and the lookup key is kept in
            ' Tag for later checks.
            TextBox24.DataBindings.Add(New Binding("Text", dtforma, "Table.NUMCODIGO"))
            TextBox24.Text = TextBox24.Text.Trim
            TextBox24.Tag = MdBuscador.Campo_clave_tablas
            e.Handled = True

        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox24_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox24.Validated
        Dim A As Integer
        Dim codigo As Long

        If TextBox24.Text.Length > 0 Then
            TextBox24.Text = TextBox24.Text.ToUpper()
            ' The typed code is uppercased before the lookup, so lowercase input still resolves. A
            ' key of 0 means the payment form does not exist.
            codigo = sentFuncion.Validar_Tabla("CODFORCOBRO", "TIPOFORMACOBRO", "NUMFORCOBRO", TextBox24.Text, Principal.EmpCodigo)
            TextBox24.Tag = codigo
            If codigo = 0 Then
                Mensaje("Codigo no existe...Verifique!!!")
                TextBox24.Focus()
            Else
                ' The payment form decides which fields apply. Non-cheque forms lock the cheque
                ' fields and default the due date to today; cheque forms unlock them.
                If Not EsCheque() Then
                    DeshabilitarCamposCheque()
                    Fecha2.Text = Now.Date
                Else
                    HabilitarCamposCheque()
                End If
            End If
        Else
            Mensaje("Ingrese la Forma de Pago")
            TextBox24.Focus()
        End If
        Dim Filas As Integer
        Filas = DetCambioCheques.Rows.Count

        For A = 1 To Filas
            ' Each payment form may appear only once in the detail, except the one with key 2,
            ' which may repeat. The check runs only while EstadoDetalle is 0.
            If DetCambioCheques.Rows(A - 1)("CodForCobro") <> "2" Then
                If DetCambioCheques.Rows(A - 1)("NumForCobro") = TextBox24.Text And EstadoDetalle = 0 Then
                    Mensaje("Forma de Cobro ya existe en el detalle")
                    TextBox24.Text = ""
                    TextBox24.Focus()
                End If
            End If
        Next
        ' If a bank is already filled in but the chosen form is not a cheque, the whole line is
        ' cleared so that cheque data is not kept under a non-cheque form.
        If TextBox9.Text.Length <> 0 Then
            If Not EsCheque() Then
                Mensaje("No corresponde la Forma de Cobro")
                LimpiarCamposCheque()
                TextBox24.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the payment form, the amount and every cheque field, so a rejected line is restarted
    ''' from its first field.
    ''' </summary>
    Sub LimpiarCamposCheque()
        TextBox24.Text = ""
        TxtMoneda6.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
        TextBox19.Text = ""
        TextBox15.Text = ""
        Fecha1.Text = ""
        Fecha2.Text = ""
        TextBox22.Text = ""
        TextBox21.Text = ""
        TextBox20.Text = ""
        TxtMoneda3.Text = ""
        TxtMoneda4.Text = ""
    End Sub

    ''' <summary>
    ''' Fecha2 stays enabled because non-cheque lines still need a due date; Fecha2_Validated adds
    ''' those lines.
    ''' </summary>
    Sub DeshabilitarCamposCheque()
        TextBox9.Enabled = False
        TextBox10.Enabled = False
        TextBox19.Enabled = False
        TextBox15.Enabled = False
        Fecha1.Enabled = False
        Fecha2.Enabled = True
        TextBox22.Enabled = False
        TextBox21.Enabled = False
        TextBox20.Enabled = False
        TxtMoneda3.Enabled = False
        TxtMoneda4.Enabled = False
    End Sub

    Sub HabilitarCamposCheque()
        TextBox9.Enabled = True
        TextBox10.Enabled = True
        TextBox19.Enabled = True
        TextBox15.Enabled = True
        Fecha1.Enabled = True
        Fecha2.Enabled = True
        TextBox22.Enabled = True
        TextBox21.Enabled = True
        TextBox20.Enabled = True
        TxtMoneda3.Enabled = True
        TxtMoneda4.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the header and the detail before loading a saved exchange, so the loaded data is not
    ''' wiped. The line fields and the modify button are then locked.
    ''' </summary>
    Private Sub cmdBuscar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar2.Click
        limpiar()
        limpiarDetalle()
        BuscarChequesCambiados()
        DeshabilitarCamposDetalleCheque()
        cmdModificar.Enabled = False
    End Sub

    ''' <summary>
    ''' Same as DeshabilitarCamposCheque, but it also locks the payment form and amount fields.
    ''' Fecha2 is still left enabled.
    ''' </summary>
    Sub DeshabilitarCamposDetalleCheque()
        TextBox24.Enabled = False
        TxtMoneda6.Enabled = False
        TextBox9.Enabled = False
        TextBox10.Enabled = False
        TextBox19.Enabled = False
        TextBox15.Enabled = False
        Fecha1.Enabled = False
        Fecha2.Enabled = True
        TextBox22.Enabled = False
        TextBox21.Enabled = False
        TextBox20.Enabled = False
        TxtMoneda3.Enabled = False
        TxtMoneda4.Enabled = False
    End Sub

    ''' <summary>
    ''' Handles the Validated event of both TextBox26 and TextBox27, but only TextBox26 is
    ''' uppercased. The exchange number is fetched again after either one changes.
    ''' </summary>
    Private Sub TextBox26_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox26.Validated, TextBox27.Validated
        TextBox26.Text = TextBox26.Text.ToUpper()
        TraerNumeroCambio()
    End Sub

    ''' <summary>
    ''' The rows of the current table are cleared before the field is pointed at the newly loaded
    ''' table, so any other holder of the old table sees it emptied. Val returns 0 for an empty or
    ''' non-numeric Tag.
    ''' </summary>
    Sub VentasAfectadas()
        dtVentasAfectadas.Rows.Clear()
        dtVentasAfectadas = sentCambioEstadoChequeRecibido2018.dtVentasAfectadas(Val(TextBox28.Tag))
    End Sub

    Private Sub TxtMoneda4_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMoneda4.Validated

    End Sub
End Class
