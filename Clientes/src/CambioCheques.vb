' Validates and calculates the fields of a cheque-exchange form. When a field loses focus, its
' Validated handler looks up a client, seller, voucher type, currency or bank code through
' sentFuncion, keeps the record key in the control's Tag, and puts the readable number or
' description in Text or a label. Choosing a voucher type loads the default currency, which sets
' decimal places and reads the exchange rates for the date in TextBox5. The currency and rate
' routines share form-level fields such as codmoneda, decimales and canDecimales. MakeTotales adds
' up the detCambioCheques rows into the total boxes, and several handlers act only while cmdGrabar
' is enabled.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class CambioCheque
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Turns the typed client number into its key, then fills in the name, the exempt flag and the
    ''' client's seller. For any client other than 9999 it then checks the stored ID number and RUC.
    ''' Each failure shows a message and puts focus back on TextBox2; the paths that use Exit Sub
    ''' skip every later check.
    ''' </summary>
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i, cantidad As Integer
        Dim digito As String = "-"
        Dim NoDocumento As String
        Dim Texto As String

        Dim TextoCI, CodigoCI, digitoVerificador As String

        If Me.cmdGrabar.Enabled = True Then
            ' The checks run only when the save button caption is "&Grabar", or is "&GrabarMod."
            ' with TextBox2 still editable; any other caption leaves the field unchecked.
            If cmdGrabar.Text = "&Grabar" Or (cmdGrabar.Text = "&GrabarMod." And TextBox2.ReadOnly = False) Then
                TextBox2.Text = TextBox2.Text.ToUpper
                Label19.Text = ""
                If TextBox2.Text <> "" Then
                    ' A Tag of 0 means the number matched no client, and the test below treats it
                    ' that way. Later lookups use this Tag as the client key.
                    TextBox2.Tag = sentFuncion.Validar_Tabla("CODCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox2.Text, Principal.EmpCodigo)
                    If TextBox2.Tag = 0 Then
                        Mensaje("Codigo no existe...Verifique!!!")
                        TextBox2.Focus()
                    Else
                        Label19.Text = sentFuncion.Descripcion_Tabla("RTRIM(APELLIDO)+', '+RTRIM(NOMBRE)", "CLIENTES", "NUMCLIENTE", TextBox2.Text, Principal.EmpCodigo)
                        ' A CLIENTEEXENTO value of 1 shows Label22. This lookup goes by the key in
                        ' Tag, not by the typed number.
                        If sentFuncion.Validar_Tabla("CLIENTEEXENTO", "CLIENTES", "CODCLIENTE", TextBox2.Tag, Principal.EmpCodigo) = 1 Then
                            Label22.Visible = True
                        Else
                            Label22.Visible = False
                        End If
                        TextBox7.Text = ""
                        Label29.Text = ""
                        ' The seller is taken from the client record, so validating a client
                        ' replaces whatever seller was already in TextBox7 and Label29.
                        TextBox7.Tag = sentFuncion.Validar_Tabla("CODVENDEDOR", "CLIENTES", "NUMCLIENTE", TextBox2.Text, Principal.EmpCodigo)
                        If TextBox7.Tag = 0 Then
                            Mensaje("Codigo no existe...Verifique!!!")
                            TextBox7.Focus()
                        Else
                            ' This is a two-step lookup: the seller key in the Tag gives the
                            ' seller number, and that number gives the description.
                            TextBox7.Text = sentFuncion.Descripcion_Tabla("NUMVENDEDOR", "VENDEDOR", "CODVENDEDOR", TextBox7.Tag, Principal.EmpCodigo)
                            Label29.Text = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox7.Text, Principal.EmpCodigo)
                        End If
                        ' Client number 9999 skips all ID and RUC checks below.
                        If TextBox2.Text.Trim <> "9999" Then
                            ruc = ""
                            cedula = ""
                            direccion1 = ""
                            ruc = sentFuncion.Descripcion_Tabla("RUC", "CLIENTES", "CODCLIENTE", Val(TextBox2.Tag), Principal.EmpCodigo)
                            cedula = sentFuncion.Descripcion_Tabla("NUMCEDULA", "CLIENTES", "CODCLIENTE", Val(TextBox2.Tag), Principal.EmpCodigo)
                            direccion1 = sentFuncion.Descripcion_Tabla("DIRECCION", "CLIENTES", "CODCLIENTE", Val(TextBox2.Tag), Principal.EmpCodigo)

                            'VERIFICAR CEDULA DE IDENTIDAD...
                            If Trim(cedula) <> "" Then

                                ' The ID checks apply only when cedula is not blank. More than 20
                                ' characters, a non-numeric value, or a hyphen each stop the
                                ' handler.
                                If cedula.Length > 20 Then
                                    MsgBox("La cantidad de digitos ingresados supera al limite")
                                    TextBox2.Focus()
                                    Exit Sub
                                End If

                                If Not IsNumeric(cedula) Then
                                    MsgBox("Nº de C.I. no válido, solo debe ingresar números")
                                    TextBox2.Focus()
                                    Exit Sub
                                End If
                                ' Each character is searched for in digito ("-"). InStr returns
                                ' the nonzero position 1 on a match, which VB treats as True.
                                cantidad = cedula.Trim.Length
                                For i = 0 To cantidad - 1
                                    NoDocumento = cedula.Substring(i, 1)
                                    If InStr(digito, NoDocumento) Then
                                        MsgBox("No debe ingresar guión(-)")
                                        TextBox2.Focus()
                                        Exit Sub
                                    End If
                                Next
                            End If


                            'Control de ruc que no esta en 0
                            If ruc = "" And cedula = "" Or ruc = "0" Or cedula = "0" Then
                                ' Reached when RUC and ID are both empty, or when either one is
                                ' "0". And binds tighter than Or, so the test reads (ruc="" And
                                ' cedula="") Or ruc="0" Or cedula="0". This branch warns but does
                                ' not exit.
                                Mensaje("No puede facturar con este Cliente")
                                TextBox2.Focus()
                            ElseIf ruc <> "" Then
                                ' The RUC must contain a hyphen. For "80012345-6", TextoCI is
                                ' "80012345" and CodigoCI is "6", and CodigoCI is compared with
                                ' getDV(TextoCI). With a trailing hyphen, as in "80012345-", 9 < 9
                                ' is false, so the digit comparison is skipped.
                                If ruc.LastIndexOf("-") + 1 > 0 Then
                                    TextoCI = ruc.Substring(0, ruc.LastIndexOf("-"))
                                    If ruc.LastIndexOf("-") + 1 < Len(ruc.Trim) Then
                                        CodigoCI = ruc.Substring(ruc.LastIndexOf("-") + 1, 1)
                                        digitoVerificador = sentFuncion.getDV(TextoCI)
                                        If digitoVerificador <> CodigoCI Then
                                            MsgBox("El digito verificador ingresado en el Ruc es incorrecto No se puede facturar")
                                            TextBox2.Focus()
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    MsgBox("El formato ingresado es incorrecto")
                                    TextBox2.Focus()
                                    Exit Sub
                                End If

                                ' After the loop, Texto holds the last character of the RUC. The
                                ' test then warns when that character is a hyphen, so "80012345-"
                                ' gives the missing check digit message, without exiting.
                                cantidad = ruc.Trim.Length
                                For i = 0 To cantidad - 1
                                    Texto = ruc.Substring(i, 1)
                                Next
                                'La i es para ver si tiene digito verificador el Ruc.
                                If InStr(digito, Texto) Then
                                    MsgBox("Debe ingresar el digito verificador ")
                                    TextBox2.Focus()
                                End If
                            End If

                        End If
                    End If
                Else
                    ' An empty client number gets this message.
                    Mensaje("Debe cargar un Cliente")
                    TextBox2.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The message from the dependent-code validation is shown as is. A non-empty voucher code then
    ''' loads its description and resets the currency to the default.
    ''' </summary>
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdGrabar.Enabled = True Then
            Mensaje(sentFuncion.validacion_codigo_tabla_dependiente(cmdGrabar, TextBox3, Label20, "CODCOMPROBANTE", "TIPOCOMPROBANTE", "DESCOMPROBANTE", "NUMTIPOCOMPRO", Principal.EmpCodigo))
            If TextBox3.Text <> "" Then
                Label20.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox3.Text, Principal.EmpCodigo)
                ' Switching the voucher type always reloads the default currency, and with it the
                ' decimal places and the rates for the current date.
                MonedaPredeterminadaDetalle()
                Principal.nomImpresora = ""
                Try

                Catch

                End Try
                ' When TextBox4 is empty, the voucher is reported as having no number range, and
                ' the choice is undone: Tag 0, text and label cleared.
                If TextBox4.Text = "" Then
                    Mensaje("Este comprobante no tiene un rango de numero asignado")
                    TextBox3.Tag = 0
                    TextBox3.Text = ""
                    Label20.Text = ""
                    TextBox3.Focus()
                End If
            Else
                Mensaje("No existe tipo de comprobante")
                TextBox3.Focus()
            End If
        End If
    End Sub


    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' A currency number that does not exist clears the currency and both rate boxes. A known
    ''' number reloads the description, the decimals and the rates for the date. Unlike the
    ''' default-currency routines, this path does not update codmoneda.
    ''' </summary>
    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        If Me.cmdGrabar.Enabled = True Then
            Label21.Text = ""
            TextBox6.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text, Principal.EmpCodigo)
            If TextBox6.Tag = 0 Then
                TextBox6.Text = ""
                TxtMoneda1.Text = ""
                TxtMoneda2.Text = ""
            Else
                Label21.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text, Principal.EmpCodigo)
                Call DecimalMoneda()
                Call DecimalCotizacion()
                MonedaCotizacion()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The first row of the DataSet from Predeterminado is bound into the label, the text box and
    ''' the Tag. codmoneda is copied from that Tag. MonedaCotizacion reads TextBox6.Tag, so the Tag
    ''' binding must be in place before it is called. Any exception leaves the form with no
    ''' currency: Tag 0 and blank texts.
    ''' </summary>
    Private Sub MonedaPredeterminadaDetalle()
        Try
            Dim Moneda_detalle As New DataSet
            Moneda_detalle = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", Principal.EmpCodigo, "PRIORIDAD")
            ' Bindings are cleared first because adding a second binding to the same property of a
            ' control raises an exception.
            TextBox6.DataBindings.Clear()
            Label21.DataBindings.Clear()
            Label21.DataBindings.Add(New Binding("Text", Moneda_detalle, "Table.DESMONEDA"))
            TextBox6.DataBindings.Add(New Binding("Text", Moneda_detalle, "Table.NUMMONEDA"))
            TextBox6.DataBindings.Add(New Binding("Tag", Moneda_detalle, "Table.CODMONEDA"))
            codmoneda = TextBox6.Tag
            Call DecimalCotizacion()
            Call DecimalMoneda()
            MonedaCotizacion()
        Catch
            TextBox6.Tag = 0
            TextBox6.Text = ""
            Label21.Text = ""
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as the default-currency routine, but for the fixed currency number "DL". Here the
    ''' key and description come from direct lookups instead of a bound DataSet.
    ''' </summary>
    Private Sub MonedaPredeterminadaMayorista()
        Try
            TextBox6.Text = "DL"
            TextBox6.Tag = sentFuncion.Descripcion_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text.Trim, Principal.EmpCodigo)
            Label21.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text.Trim, Principal.EmpCodigo)
            codmoneda = TextBox6.Tag
            Call DecimalCotizacion()
            Call DecimalMoneda()
            MonedaCotizacion()
        Catch
            TextBox6.Tag = 0
            TextBox6.Text = ""
            Label21.Text = ""
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Reads the rates for the currency key in TextBox6.Tag and the date in TextBox5. The four rate
    ''' columns are bound to the radio buttons' Tags, and the two sale rates are then copied into
    ''' TxtMoneda1 and TxtMoneda2.
    ''' </summary>
    Private Sub MonedaCotizacion()

        ' mostrar cotizacion detalle
        Try
            Dim cotizacion_detalle As New DataSet
            cotizacion_detalle = sentFuncion.Moneda_Cotizacion(Principal.EmpCodigo, TextBox6.Tag, TextBox5.Text)
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda2.DataBindings.Clear()
            TextBox15.DataBindings.Clear()
            TextBox16.DataBindings.Clear()
            rbCotizacion2Venta.DataBindings.Clear()
            rbCotizacion1Compra.DataBindings.Clear()
            rbCotizacion1Venta.DataBindings.Clear()
            rbCotizacion2Compra.DataBindings.Clear()

            rbCotizacion1Venta.DataBindings.Add(New Binding("Tag", cotizacion_detalle, "Table.Cotizacion1Venta"))
            rbCotizacion1Compra.DataBindings.Add(New Binding("Tag", cotizacion_detalle, "Table.Cotizacion1Compra"))
            rbCotizacion2Venta.DataBindings.Add(New Binding("Tag", cotizacion_detalle, "Table.Cotizacion2Venta"))
            rbCotizacion2Compra.DataBindings.Add(New Binding("Tag", cotizacion_detalle, "Table.Cotizacion2Compra"))

            ' Each sale radio button is checked, and its bound Tag becomes the text of the
            ' matching rate box.
            rbCotizacion1Venta.Checked = True
            TxtMoneda1.Text = rbCotizacion1Venta.Tag
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)

            rbCotizacion2Venta.Checked = True
            TxtMoneda2.Text = rbCotizacion2Venta.Tag
            TxtMoneda2.TextoSQL(TxtMoneda2.Text)

            ' The keys of the two reference currencies are kept in the Tags of TextBox15 and
            ' TextBox16.
            TextBox15.DataBindings.Add(New Binding("Tag", cotizacion_detalle, "Table.MONEDA1"))
            TextBox16.DataBindings.Add(New Binding("Tag", cotizacion_detalle, "Table.MONEDA2"))

        Catch

        Finally
            ' Any exception above is swallowed. This Finally block still runs, so an empty rate
            ' box always gives the missing-rate message for the date shown.
            If TxtMoneda1.Text.Length = 0 Or TxtMoneda2.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " & TextBox5.Text & " , por favor ingrese una")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Adding the binding copies the first row's Cotizacion1Venta into Text. Clearing it at once
    ''' keeps that value but detaches the box from the DataSet. Unlike MonedaCotizacion, there is no
    ''' Try here, so errors reach the caller.
    ''' </summary>
    Private Sub CotizacionMonedaPrecio(ByVal moneda As Long)
        Dim cotizacion_detalle As New DataSet
        cotizacion_detalle = sentFuncion.Moneda_Cotizacion(Principal.EmpCodigo, moneda, TextBox5.Text)
        TxtMoneda24.DataBindings.Clear()
        TxtMoneda24.DataBindings.Add(New Binding("Text", cotizacion_detalle, "Table.Cotizacion1Venta"))
        TxtMoneda24.DataBindings.Clear()
        TxtMoneda24.TextoSQL(TxtMoneda24.Text)
    End Sub
    Public Sub CotizacionMonedaProducto()

        'mostrar  cotizacion producto
        Dim cotizacion_producto As New DataSet
        ' Uses the same bind-then-clear copy for the two sale rates. It passes the literal "no
        ' hay" where MonedaCotizacion passes the date from TextBox5.
        cotizacion_producto = sentFuncion.Moneda_Cotizacion(Principal.EmpCodigo, TextBox6.Tag, "no hay")
        TxtMoneda3.DataBindings.Clear()
        TxtMoneda4.DataBindings.Clear()
        TxtMoneda3.DataBindings.Add(New Binding("Text", cotizacion_producto, "Table.Cotizacion1Venta"))
        TxtMoneda4.DataBindings.Add(New Binding("Text", cotizacion_producto, "Table.Cotizacion2Venta"))
        TxtMoneda3.DataBindings.Clear()
        TxtMoneda4.DataBindings.Clear()
        TxtMoneda3.TextoSQL(TxtMoneda3.Text)
        TxtMoneda4.TextoSQL(TxtMoneda4.Text)
    End Sub
    ''' <summary>
    ''' A DECIMALES value of 0 gives whole amounts. Any other value gives the company-wide
    ''' Principal.CANDECIMALESIMPORTE. Only TxtMoneda17 takes the result here.
    ''' </summary>
    Public Sub DecimalMoneda()

        'obtiene la cantidad de decimales para cada moneda ****************
        decimales = sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", TextBox6.Text, Principal.EmpCodigo)
        If decimales = 0 Then
            canDecimales = 0
        Else
            canDecimales = Principal.CANDECIMALESIMPORTE
        End If

        'importe
        TxtMoneda17.TxtMonedaDecimales = canDecimales

    End Sub

    ''' <summary>
    ''' Applies the same rule as DecimalMoneda to the cheque amount and the two product rate boxes.
    ''' It also overwrites the shared decimales and canDecimales fields.
    ''' </summary>
    Public Sub DecimalMonedaCheques()

        'obtiene la cantidad de decimales para cada moneda ****************
        decimales = sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", TextBox6.Text, Principal.EmpCodigo)
        If decimales = 0 Then
            canDecimales = 0
        Else
            canDecimales = Principal.CANDECIMALESIMPORTE
        End If

        'importe
        TxtMoneda6.TxtMonedaDecimales = canDecimales

        TxtMoneda3.TxtMonedaDecimales = canDecimales
        TxtMoneda4.TxtMonedaDecimales = canDecimales

    End Sub
    ''' <summary>
    ''' The number of decimals for the rates is set per company by DecimalPrincipal, not per
    ''' currency.
    ''' </summary>
    Public Sub DecimalCotizacion()

        'obtiene la cantidad de decimales de cada cotización
        If sentFuncion.DecimalPrincipal(Principal.EmpCodigo) = True Then
            TxtMoneda1.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE
            TxtMoneda2.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE
        Else
            TxtMoneda1.TxtMonedaDecimales = 0
            TxtMoneda2.TxtMonedaDecimales = 0
        End If
    End Sub
    Public Sub DecimalCotizacionProducto()
    End Sub
    ''' <summary>
    ''' The looked-up DECIMALES value is used directly as the condition, so 0 gives whole numbers
    ''' and a nonzero value gives CANDECIMALESIMPORTE. This lookup goes by the currency key
    ''' (CODMONEDA), not by the number.
    ''' </summary>
    Public Sub DecimalPrecio(ByVal moneda As Long)
        'obtiene la cantidad de decimales para precio

        If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", moneda, Principal.EmpCodigo) Then
            TxtMoneda24.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE
        Else
            TxtMoneda24.TxtMonedaDecimales = 0
        End If

    End Sub
    ''' <summary>
    ''' Binds the default IVA key into TextBox12, then uses Val of that text to fetch the rate and
    ''' coefficient. Both are copied in with the bind-then-clear pattern.
    ''' </summary>
    Private Sub IvaPredeterminado()
        Dim iva As DataSet
        Dim moneda As DataSet
        Try
            iva = New DataSet
            moneda = New DataSet
            TextBox12.DataBindings.Clear()
            TxtMoneda22.DataBindings.Clear()
            TxtMoneda23.DataBindings.Clear()

            iva = sentFuncion.Predeterminado("CODIVA", "NUMIVA", "DESIVA", "IVA", Principal.EmpCodigo, "PRIORIDAD")
            TextBox12.DataBindings.Add(New Binding("Text", iva, "Table.CODIVA"))

            moneda = sentIva.DsRecorrerDescripcion(Val(TextBox12.Text), Principal.EmpCodigo)
            TxtMoneda22.DataBindings.Add(New Binding("Text", moneda, "Table.PORCENTAJEIVA"))
            TxtMoneda23.DataBindings.Add(New Binding("Text", moneda, "Table.COHEFICIENTE"))

            TxtMoneda22.DataBindings.Clear()
            TxtMoneda23.DataBindings.Clear()

            TxtMoneda22.TextoSQL(TxtMoneda22.Text)
            TxtMoneda23.TextoSQL(TxtMoneda23.Text)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.ToString)
        Finally
            If TxtMoneda22.Text = "" Then
                Mensaje("No existe un IVA predeterminado, por favor ingrese uno")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Any binding exception is swallowed. The Finally block then reports a missing price priority
    ''' when TextBox14.Tag compares equal to 0.
    ''' </summary>
    Private Sub OrdenPrioridad()
        Try
            Dim DsPrioridad As New DataSet
            TextBox14.DataBindings.Clear()
            TextBox14.DataBindings.Add(New Binding("tag", DsPrioridad, "Table.CODPRIORIDAD"))
        Catch
        Finally
            If TextBox14.Tag = 0 Then
                Mensaje("No existe orden en Precio Prioridad, por favor verifique")
            End If
        End Try
    End Sub
    Private Sub dgDetalle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            ' Asks for confirmation with a Yes/No box; on Yes, this handler only shows the
            ' "...Borrando..." message.
            If MsgBox("¿Desea eliminar la línea del Detalle?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Mensaje("...Borrando...")
            End If
        End If
    End Sub
    ''' <summary>
    ''' HitTest finds the row under the pointer. The value in column 0 of that row becomes Linea,
    ''' and the row is selected and loaded. Clicks outside the rows return row -1, and the resulting
    ''' exception is swallowed by the empty Catch.
    ''' </summary>
    Private Sub dgDetalle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.cmdGrabar.Enabled = True Then
            Try
                Dim grilla As DataGrid = CType(sender, DataGrid)
                'We need to discover what cell we clicked in.  
                'This is easy to do with the nifty HitTest method.  
                Dim myHitTest As DataGrid.HitTestInfo = grilla.HitTest(e.X, e.Y)
                Linea = dgDetalle.Item(myHitTest.Row, 0)
                dgDetalle.Select(myHitTest.Row)
                CargarLinea()

                ' Re-runs the bank check for the loaded line, with no event arguments.
                TextBox9_Validated(Me, Nothing)
            Catch
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Rows whose NumForCobro is "INT+" or "INT-" go into importeOpe, and "INT-" rows also go into
    ''' totalNeg. All other rows go into total. Example: a 1000 cheque, INT+ 50 and INT- 20 give
    ''' total 1000, importeOpe 70 and TxtMoneda8 = 70 + 1000 - 20 = 1050.
    ''' </summary>
    Private Sub MakeTotales()
        Dim total As Decimal = 0
        Dim importeOpe As Decimal = 0
        Dim importeOpe2 As Decimal = 0
        Dim totalNeg As Decimal = 0
        Dim i As Integer
        ' The loop runs from 1 to Count with index i - 1 over the zero-based rows. An empty table
        ' skips it, so every total is 0.
        For i = 1 To detCambioCheques.Rows.Count
            If detCambioCheques.Rows(i - 1).Item("NumForCobro") = "INT-" Or detCambioCheques.Rows(i - 1).Item("NumForCobro") = "INT+" Then
                importeOpe += detCambioCheques.Rows(i - 1).Item("Importe")
                If detCambioCheques.Rows(i - 1).Item("NumForCobro") = "INT-" Then
                    totalNeg += detCambioCheques.Rows(i - 1).Item("Importe")
                End If
            Else
                total += detCambioCheques.Rows(i - 1).Item("Importe")
            End If
        Next
        TxtMoneda12.Text = total
        TxtMoneda12.TextoSQL(TxtMoneda12.Text)
        TxtMoneda7.Text = importeOpe
        TxtMoneda7.TextoSQL(TxtMoneda7.Text)
        TxtMoneda8.Text = importeOpe + total - totalNeg
        TxtMoneda8.TextoSQL(TxtMoneda8.Text)

        'total neto
        importeOpe2 = -TxtMoneda17.Text + TxtMoneda12.Text - totalNeg
        If importeOpe2 < 0 Then
            TxtMoneda5.Text = importeOpe2
            TxtMoneda5.TextoSQL(TxtMoneda5.Text)
            TxtMoneda5.BackColor = Color.Red
        Else
            TxtMoneda5.Text = importeOpe2
            TxtMoneda5.TextoSQL(TxtMoneda5.Text)
            TxtMoneda5.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' The bank number is checked by text first. Only a match then fills the key into TextBox9.Tag
    ''' and the name into TextBox10. dgDetalle_MouseUp also calls this with Nothing as the event
    ''' arguments, and this handler has no cmdGrabar check.
    ''' </summary>
    Private Sub TextBox9_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox9.Text.Length <> 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMBANCO", "BANCO", "NUMBANCO", TextBox9.Text.Trim, Principal.EmpCodigo) = True Then
                TextBox9.Tag = sentFuncion.Validar_Tabla("CODBANCO", "BANCO", "NUMBANCO", TextBox9.Text.Trim, Principal.EmpCodigo)
                TextBox10.Text = sentFuncion.Descripcion_Tabla("DESBANCO", "BANCO", "NUMBANCO", TextBox9.Text.Trim, Principal.EmpCodigo)
            Else
                Mensaje("Código de Banco no Existe")
                TextBox9.Text = ""
                TextBox9.Focus()
            End If
        Else
            Mensaje("Ingrese el Banco")
            TextBox9.Focus()
            ' Leaves before the cheque check, so an empty bank gives only one message.
            Exit Sub
        End If

        ' Even a valid bank is cleared unless TextBox24 holds the cheque form; focus moves to it.
        If TextBox9.Text.Length <> 0 And Not EsCheque() Then
            Mensaje("Código de Banco no Existe")
            TextBox9.Text = ""
            TextBox24.Text = ""
            TextBox24.Focus()
        End If


    End Sub
    ''' <summary>
    ''' Up and Down move focus to fixed fields, and all other keys are ignored. The same pattern
    ''' repeats for TextBox3 and TextBox4.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
            Case Keys.Down
                TextBox7.Focus()
            Case Else

        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox5.Focus()
            Case Else

        End Select
    End Sub
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TextBox17.Focus()
            Case Keys.Down
                TextBox3.Focus()
            Case Else

        End Select
    End Sub
#End Region

End Class
