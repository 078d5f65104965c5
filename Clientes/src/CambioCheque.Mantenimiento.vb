' Handles the screen for exchanging a received cheque for new ones. It saves an exchange, cancels
' an entry, blocks removal of a budget already applied to a sale, moves through a record set, and
' fills the form from data sets. Lookup routines clear the old bindings, load dsMoverCambioCheques
' through sentCambioEstadoChequeRecibido2018, and bind its Table columns to text boxes and labels;
' several of them then drop the bindings so the controls keep only the loaded values. The
' navigation routines share dsRecorrer and the CargarDatos flag. Grabar reads what the lookups
' left in the controls: codes in Tag, amounts in the TxtMoneda boxes and the reference code in
' TextBox28.
Imports Crystaldecisions.crystalreports.engine
Imports CrystalDecisions.ReportSource

Partial Public Class CambioCheque
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the header fields and the detail grid, then checks that the new cheques cover the
    ''' cheque being exchanged with a zero difference. It then stores the exchange through
    ''' InsertarCambioCheque and resets the form. Each failed check shows a message, focuses the
    ''' field concerned and returns without saving.
    ''' </summary>
    Private Sub Grabar()

        ' The bank check looks only at the text, while the insert receives TextBox17.Tag as the
        ' bank code.
        If TextBox17.Text = "" Then
            Mensaje("Ingrese un banco...")
            TextBox17.Focus()
            Return
        End If

        ' Client and currency are judged by Tag, which the bindings fill with the code; a Tag of 0
        ' is rejected even when text is present.
        If TextBox2.Tag = 0 Or TextBox2.Text = "" Then
            Mensaje("Ingrese un Cliente, por favor...")
            TextBox2.Focus()
            Return
        End If

        If TextBox6.Tag = 0 Then
            Mensaje("Ingrese una Moneda, por favor...")
            TextBox6.Focus()
            Return
        End If

        ' At least one replacement cheque row is required; the whole detCambioCheques table is
        ' passed to the insert.
        If detCambioCheques.Rows.Count = 0 Then
            Mensaje("Favor ingresar los cheques nuevos")
            Exit Sub
        End If

        ' comi is the 0/1 value sent to the insert for CheckBox1, which the lookups set from the
        ' COMISIONABLE column and then lock.
        Dim comi As Integer = 0

        If CheckBox1.Checked = True Then
            comi = 1
        End If

        ' TextBox25's text goes unchanged into the FechaCambio slot of the insert; no parsing is
        ' done here.
        Dim FechaCambio As String = TextBox25.Text

        ' VentasAfectadas runs only outside the administrative system and only when TextBox28.Tag,
        ' loaded from CODCAMBIO_REF by AsignarDataBindsBuscarCodigo, is not 0. It runs before the
        ' insert, which receives dtVentasAfectadas.
        If (sistema <> SistemaTransferencia.administrativo) And (TextBox28.Tag <> 0) Then
            VentasAfectadas()
        End If

        ' Per the message, TxtMoneda12 is the total of the new cheques and TxtMoneda17 the current
        ' cheque amount. Val reads a period as the decimal separator and stops at the first
        ' character it cannot parse, so the comparison depends on how these boxes format numbers.
        ' With 800 against 1000 only the message and focus happen, because the reset steps below
        ' sit inside the Else.
        If Val(TxtMoneda12.Text) < Val(TxtMoneda17.Text) Then
            Mensaje("El importe total de los cheques a cambiar es INFERIOR al importe actual de este cheque. Verifique.")
            TextBox24.Focus()
        Else
            If Val(TxtMoneda12.Text) >= Val(TxtMoneda17.Text) Then
                ' A nonzero value in TxtMoneda5, which the message calls the difference, stops the
                ' save even when the new cheques cover the amount.
                If Val(TxtMoneda5.Text) = 0 Then
                    ' The insert runs only when the save button's caption is exactly
                    ' "&GrabarMod."; with any other caption nothing is stored, yet the reset steps
                    ' below still run.
                    If Me.cmdGrabar.Text = "&GrabarMod." Then
                        ' Arguments are positional: cheque number, bank code, state code and text,
                        ' session values (UsuCodigo, SucCodigo, EmpCodigo, sistema), the two
                        ' dates, drawer data, the detail table, amounts, the commission flag, the
                        ' machine IP and the affected-sales table; keep this order in step with
                        ' the called method.
                        If Not sentCambioEstadoChequeRecibido2018.InsertarCambioCheque(Me.TextBox4.Text, Me.TextBox17.Tag, Me.TextBox3.Tag, UsuCodigo, Me.TextBox3.Text, SucCodigo, EmpCodigo, sistema, TextBox5.Text, TextBox18.Text, TextBox14.Text, TextBox7.Tag, detCambioCheques, Fecha3.Text, TxtMoneda12.Text, TxtMoneda7.Text, comi, FechaCambio, TextBox26.Text, Principal.IpMaquina, TextBox27.Tag, dtVentasAfectadas) Then
                            ' On a False result the form stays filled, so the user can retry
                            ' without losing the entered cheques.
                            Mensaje("El cambio de Cheque no se ha podido realizar. Vuelva a intentarlo!!!")
                            Exit Sub
                        End If

                        Mensaje("Cambio de Cheque realizado correctamente")
                    End If

                Else
                    MsgBox("El monto de la Diferencia en este cambio no es 0(cero). Verifique.", MsgBoxStyle.Information, "Verificación de la Diferencia de Cambio")
                    TextBox24.Focus()
                    Exit Sub
                End If
            Else
                TextBox24.Focus()
                Exit Sub
            End If

            ' Reached after the difference check passes; the group boxes and buttons are restored
            ' before the fields are cleared.
            GroupBox2.Enabled = True
            GroupBox7.Enabled = True

            HabilitarBotones()

            limpiar()
            limpiarDetalle()

            ' The fields are cleared before TraerNumeroCambio runs, so the form is left ready for
            ' the next exchange number.
            TraerNumeroCambio()

            cmdBuscar.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Asks for confirmation and, only on Yes, empties the detail grid and the fields and restores
    ''' the browsing state; any other answer leaves the entry as it was.
    ''' </summary>
    Private Sub Cancelar()
        Dim frm As New frmMensaje
        frm.lblMensaje.Text = "¿Realmente desea Cancelar la carga de este Comprobante?"
        ' Selecting cmdNo before the dialog opens makes No the starting control, so a hurried
        ' Enter does not discard the entry.
        frm.cmdNo.Select()
        frm.ShowDialog()

        If frm.DialogResult = DialogResult.Yes Then
            detCambioCheques.Clear()
            limpiar()
            limpiarDetalle()
            GroupBox2.Enabled = True
            GroupBox7.Enabled = True
            HabilitarBotones()
            cmdBuscar.Focus()
        End If
        ' The dialog is disposed on every answer, because a form shown with ShowDialog is not
        ' disposed when it closes.
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Looks up the CambioChequeS rows for the budget code in TextBox1 and refuses removal when
    ''' they carry a sale code; otherwise it asks for confirmation.
    ''' </summary>
    Private Sub Eliminar()
        ' Maximo takes a column and a FROM text with the WHERE clause appended. Val turns empty or
        ' non-numeric text in TextBox1 into 0 in that condition.
        Dim NumeroPresupuesto As String = sentFuncion.Maximo("NUMPRESUPUESTO", "CambioChequeS WHERE CODPRESUPUESTO = " & Val(TextBox1.Text) & " ")
        Dim CodigoVenta As Int64 = sentFuncion.Maximo("CODVENTAS", "CambioChequeS WHERE CODPRESUPUESTO = " & Val(TextBox1.Text) & " ")
        ' A CodigoVenta of 0 means the budget has no sale. Any other value blocks removal, and the
        ' message runs the same maximum query again to show the sale number.
        If (CodigoVenta <> 0) Then
            Mensaje("El presupuesto Nro. (" & NumeroPresupuesto & ") no se puede eliminar porque ya fué aplicado a la venta Nro." & sentFuncion.Maximo("CODVENTAS", "CambioChequeS WHERE CODPRESUPUESTO = " & Val(TextBox1.Text) & " "))
        Else
            Dim frm As New frmMensaje
            frm.lblMensaje.Text = "Realmente desea eliminar el presupuesto??"
            frm.ShowDialog()
            If frm.DialogResult = DialogResult.Yes Then
            End If
            frm.Dispose()
        End If
        ' Focus returns to cmdBuscar on every path.
        cmdBuscar.Focus()
    End Sub
    ''' <summary>
    ''' Each of the four navigation routines resets EstadoDetalle and lets VerificarDatos drop stale
    ''' rows. It then moves the dsRecorrer currency manager and refills the form from the new
    ''' current row.
    ''' </summary>
    Public Sub Primero()
        EstadoDetalle = 0
        VerificarDatos()
        BindingContext(dsRecorrer, "Table").Position = 0
        AsignarDataBinds(dsRecorrer)
    End Sub

    Public Sub Siguiente()
        EstadoDetalle = 0
        VerificarDatos()
        ' The currency manager keeps Position inside the row range, so Siguiente on the last row
        ' and Anterior on the first row leave the position unchanged.
        BindingContext(dsRecorrer, "Table").Position += 1
        AsignarDataBinds(dsRecorrer)
    End Sub

    Public Sub Anterior()
        EstadoDetalle = 0
        VerificarDatos()
        BindingContext(dsRecorrer, "Table").Position -= 1
        AsignarDataBinds(dsRecorrer)
    End Sub

    Public Sub Ultimo()
        EstadoDetalle = 0
        VerificarDatos()
        ' The last row is Count minus one; for example, five rows give position 4.
        BindingContext(dsRecorrer, "Table").Position = BindingContext(dsRecorrer, "Table").Count - 1
        AsignarDataBinds(dsRecorrer)
    End Sub

    ''' <summary>
    ''' When CargarDatos is set, this empties dsRecorrer and rebinds once, then clears the flag so
    ''' later navigation skips this step.
    ''' </summary>
    Public Sub VerificarDatos()
        If CargarDatos = True Then
            dsRecorrer.Clear()
            AsignarDataBinds(dsRecorrer)
            CargarDatos = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the header from the current dsRecorrer row. It binds TextBox1 to codpresupuesto and
    ''' the other controls to dsMoverCambioCheques, then builds the linked-sale label, drops the
    ''' bindings and loads the detail.
    ''' </summary>
    Private Sub AsignarDataBinds(ByVal dslocal As DataSet)

        LimpiarDatabinds()
        LimpiarDatabindsMoneda()
        ' TextBox1 is bound first because the sale lookup below reads its text, which must already
        ' hold the current row's budget code.
        TextBox1.DataBindings.Add(New Binding("Text", dslocal, "Table.codpresupuesto"))
        dsMoverCambioCheques.Dispose()
        dsMoverCambioCheques.Clear()

        TextBox2.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCLIENTE"))
        TextBox2.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCLIENTE"))
        Label19.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NOMBRECLIENTE"))
        TextBox3.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMTIPOCOMPRO"))
        TextBox3.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCOMPROBANTE"))
        Label20.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESCOMPROBANTE"))
        TextBox4.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMPRESUPUESTO"))
        TextBox5.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.FECHAPRESUPUESTO"))
        TextBox6.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMMONEDA"))
        TextBox6.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODMONEDA"))
        Label21.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESMONEDA"))
        DecimalMoneda()

        DecimalCotizacion()
        TextBox7.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODVENDEDOR"))
        TextBox7.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMVENDEDOR"))
        Label29.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESVENDEDOR"))
        TextBox8.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.ESTADO"))
        TxtMoneda1.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.COTIZACION1"))
        TxtMoneda2.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.COTIZACION2"))
        TextBox11.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.TIPOVENTA"))
        TextBox13.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.MODALIDADPAGO"))
        TxtMoneda17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.PORCENTAJEDESCUENTO"))
        TextBox17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMSUCURSAL"))
        TextBox17.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODSUCURSAL"))
        Label31.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESSUCURSAL"))

        ' Two-step lookup, both scoped by EmpCodigo: the budget code gives the sale code in
        ' CambioChequeS, and that sale gives its voucher code in VENTAS.
        Dim codventa, codcomprob As Int64
        codventa = sentFuncion.Validar_Tabla("CODVENTAS", "CambioChequeS", "CODPRESUPUESTO", Val(TextBox1.Text.Trim), EmpCodigo)
        codcomprob = sentFuncion.Validar_Tabla("CODCOMPROBANTE", "VENTAS", "CODVENTA", codventa, EmpCodigo)

        ' Label23 ends as the voucher type number, a space and the sale number; for example, type
        ' A and sale 1203 give "A 1203". Only the first part is trimmed.
        Label23.Text = sentFuncion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprob, EmpCodigo)
        Label23.Text = Label23.Text.Trim & " " & sentFuncion.Descripcion_Tabla("NUMVENTA", "VENTAS", "CODVENTA", codventa, EmpCodigo)

        ' Removing the bindings leaves the loaded values as plain text, so later edits are not
        ' written back to the data set. Each TxtMoneda box then receives its own text through
        ' TextoSQL.
        LimpiarDatabinds()
        LimpiarDatabindsMoneda()
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        TxtMoneda2.TextoSQL(TxtMoneda2.Text)
        TxtMoneda17.TextoSQL(TxtMoneda17.Text)

        CargarDetalle()

        ' A MODALIDADPAGO equal to CondVenta.Contado checks RadioButton2, and any other value
        ' checks RadioButton1. The lookups later read RadioButton1 to choose the system.
        If TextBox13.Text = CondVenta.Contado Then
            RadioButton1.Checked = False
            RadioButton2.Checked = True
        Else

            RadioButton1.Checked = True
            RadioButton2.Checked = False
        End If
        IvaPredeterminado()
    End Sub

    ''' <summary>
    ''' Runs the same steps as AsignarDataBinds, except that TextBox1 is not bound, so the sale
    ''' lookup uses whatever budget code TextBox1 already shows.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar_ant(ByVal parametro_busqueda As Long)
        LimpiarDatabinds()
        LimpiarDatabindsMoneda()

        dsMoverCambioCheques.Dispose()
        dsMoverCambioCheques.Clear()

        TextBox2.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCLIENTE"))
        TextBox2.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCLIENTE"))
        Label19.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NOMBRECLIENTE"))
        TextBox3.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMTIPOCOMPRO"))
        TextBox3.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCOMPROBANTE"))
        Label20.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESCOMPROBANTE"))
        TextBox4.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMPRESUPUESTO"))
        TextBox5.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.FECHAPRESUPUESTO"))
        TextBox6.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMMONEDA"))
        TextBox6.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODMONEDA"))
        Label21.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESMONEDA"))
        DecimalMoneda()

        DecimalCotizacion()
        TextBox7.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODVENDEDOR"))
        TextBox7.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMVENDEDOR"))
        Label29.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESVENDEDOR"))
        TextBox8.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.ESTADO"))
        TxtMoneda1.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.COTIZACION1"))
        TxtMoneda2.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.COTIZACION2"))
        TextBox11.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.TIPOVENTA"))
        TextBox13.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.MODALIDADPAGO"))
        TxtMoneda17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.PORCENTAJEDESCUENTO"))
        TextBox17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMSUCURSAL"))
        TextBox17.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODSUCURSAL"))
        Label31.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESSUCURSAL"))

        Dim codventa, codcomprob As Int64
        codventa = sentFuncion.Validar_Tabla("CODVENTAS", "CambioChequeS", "CODPRESUPUESTO", Val(TextBox1.Text.Trim), EmpCodigo)
        codcomprob = sentFuncion.Validar_Tabla("CODCOMPROBANTE", "VENTAS", "CODVENTA", codventa, EmpCodigo)

        Label23.Text = sentFuncion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprob, EmpCodigo)
        Label23.Text = Label23.Text.Trim & " " & sentFuncion.Descripcion_Tabla("NUMVENTA", "VENTAS", "CODVENTA", codventa, EmpCodigo)


        LimpiarDatabinds()
        LimpiarDatabindsMoneda()

        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        TxtMoneda2.TextoSQL(TxtMoneda2.Text)
        TxtMoneda17.TextoSQL(TxtMoneda17.Text)

        CargarDetalle()
        If TextBox13.Text = CondVenta.Contado Then
            RadioButton1.Checked = False
            RadioButton2.Checked = True
        Else

            RadioButton1.Checked = True
            RadioButton2.Checked = False
        End If
        IvaPredeterminado()
    End Sub

    ''' <summary>
    ''' Loads an exchange already recorded for the given bank code and cheque number. This includes
    ''' its exchange code and number in TextBox26 and its date in Fecha3.
    ''' </summary>
    Private Sub AsignarDataBindsBuscarRegistroExistente(ByVal codBanco As Long, ByVal numCheque As String)

        ' Every control that is bound below is cleared first, because adding a second binding to
        ' the same property raises an error.
        TextBox17.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        TextBox18.DataBindings.Clear()
        TextBox12.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox7.DataBindings.Clear()
        TextBox14.DataBindings.Clear()
        TextBox16.DataBindings.Clear()
        TextBox23.DataBindings.Clear()
        TextBox25.DataBindings.Clear()
        TextBox26.DataBindings.Clear()

        TxtMoneda17.DataBindings.Clear()

        Label31.DataBindings.Clear()
        Label20.DataBindings.Clear()
        Label19.DataBindings.Clear()
        Label29.DataBindings.Clear()
        Label21.DataBindings.Clear()

        Fecha3.DataBindings.Clear()

        ' RadioButton1 selects the administrative system and anything else selects sales. The
        ' value stays in the shared sistema field, which Grabar later uses.
        If RadioButton1.Checked Then
            sistema = SistemaTransferencia.administrativo
        Else
            sistema = SistemaTransferencia.ventas
        End If

        dsMoverCambioCheques.Dispose()
        dsMoverCambioCheques.Clear()

        ' numCheque comes before codBanco in this call, the reverse of this method's own parameter
        ' order.
        dsMoverCambioCheques = sentCambioEstadoChequeRecibido2018.DsRecorrerDescripcionRegistroExistente(numCheque, codBanco, EmpCodigo, sistema)

        TextBox17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMBANCO"))
        Label31.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESBANCO"))
        TextBox4.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCHEQUE"))
        TxtMoneda17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.IMPORTE"))
        TextBox2.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCLIENTE"))
        TextBox2.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCLIENTE"))
        Label19.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.CLIENTE"))
        TextBox6.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMMONEDA"))
        Label21.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESMONEDA"))
        TextBox5.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.FECHAINGRESO"))
        TextBox18.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.FECHAVENCIMIENTO"))
        TextBox3.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODESTADO"))
        TextBox3.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMESTADO"))
        Label20.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESESTADO"))
        TextBox14.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.LIBRADOR"))
        TextBox7.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODLIBRADOR"))
        TextBox7.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMLIBRADOR"))
        Label29.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESLIBRADOR"))
        TextBox23.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.COMISIONABLE"))
        TextBox25.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCAJA"))
        TextBox26.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCAMBIO"))
        TextBox26.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCAMBIO"))
        Fecha3.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.FECHACAMBIO"))

        ' The COMISIONABLE text is compared with 1 by numeric conversion; 1 checks CheckBox1 and
        ' any other number clears it.
        If TextBox23.Text = 1 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' Disabling keeps the loaded commission flag from being changed on screen; Grabar still
        ' reads it into comi.
        CheckBox1.Enabled = False

        DecimalMoneda()

        ' DecimalMoneda runs while the amount is still bound; the binding is then removed, and the
        ' plain text is passed to TextoText.
        TxtMoneda17.DataBindings.Clear()

        TxtMoneda17.TextoText(TxtMoneda17.Text)

    End Sub

    ''' <summary>
    ''' Follows the same loading pattern for a cheque to be exchanged, using DsRecorrerDescripcion.
    ''' Instead of TextBox26 and Fecha3, it fills TextBox28 with CODCAMBIO_REF.
    ''' </summary>
    Private Sub AsignarDataBindsBuscarCodigo(ByVal codbanco As Long, ByVal numcheque As String)

        TextBox17.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        TextBox18.DataBindings.Clear()
        TextBox12.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox7.DataBindings.Clear()
        TextBox14.DataBindings.Clear()
        TextBox16.DataBindings.Clear()
        TextBox23.DataBindings.Clear()
        TextBox25.DataBindings.Clear()
        TextBox28.DataBindings.Clear()

        TxtMoneda17.DataBindings.Clear()

        Label31.DataBindings.Clear()
        Label20.DataBindings.Clear()
        Label19.DataBindings.Clear()
        Label29.DataBindings.Clear()
        Label21.DataBindings.Clear()

        If RadioButton1.Checked Then
            sistema = SistemaTransferencia.administrativo
        Else
            sistema = SistemaTransferencia.ventas
        End If

        dsMoverCambioCheques.Dispose()
        dsMoverCambioCheques.Clear()

        dsMoverCambioCheques = sentCambioEstadoChequeRecibido2018.DsRecorrerDescripcion(numcheque, codbanco, EmpCodigo, sistema)
        TextBox17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMBANCO"))
        Label31.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESBANCO"))
        TextBox4.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCHEQUE"))
        TxtMoneda17.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.IMPORTE"))
        TextBox2.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCLIENTE"))
        TextBox2.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCLIENTE"))
        Label19.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.CLIENTE"))
        TextBox6.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMMONEDA"))
        Label21.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESMONEDA"))
        TextBox5.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.FECHAINGRESO"))
        TextBox18.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.FECHAVENCIMIENTO"))
        TextBox3.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODESTADO"))
        TextBox3.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMESTADO"))
        Label20.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESESTADO"))
        TextBox14.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.LIBRADOR"))
        TextBox7.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODLIBRADOR"))
        TextBox7.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMLIBRADOR"))
        Label29.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.DESLIBRADOR"))
        TextBox23.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.COMISIONABLE"))
        TextBox25.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.NUMCAJA"))
        ' CODCAMBIO_REF goes into both Tag and Text of TextBox28. Outside the administrative
        ' system, Grabar calls VentasAfectadas when this Tag is not 0.
        TextBox28.DataBindings.Add(New Binding("Tag", dsMoverCambioCheques, "Table.CODCAMBIO_REF"))
        TextBox28.DataBindings.Add(New Binding("Text", dsMoverCambioCheques, "Table.CODCAMBIO_REF"))

        If TextBox23.Text = 1 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        CheckBox1.Enabled = False

        If TextBox28.Text = 1 Or TextBox28.Tag = 1 Then
        End If

        DecimalMoneda()

        ' As in the existing-record lookup, the amount binding is dropped after DecimalMoneda so
        ' that TextoText works on the plain loaded value.
        TxtMoneda17.DataBindings.Clear()

        TxtMoneda17.TextoText(TxtMoneda17.Text)

    End Sub

End Class
