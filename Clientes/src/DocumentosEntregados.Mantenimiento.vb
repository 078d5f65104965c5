' Maintains the planillas that hand documents to a cobrador or a repartidor. It validates and
' saves the header, the detail rows and the pagaré, deletes planillas that have no devolución or
' cobranza against them, and browses or searches the stored planillas. dtCodigo holds the list of
' planilla keys that the navigation methods move through, and the CargarDatos flag tells
' VerificarDatos to reload that list before the next move. Every display path fills the controls
' through temporary bindings and then removes them. It then loads the detail grid and the pagaré
' data from the keys left in TextBox3.Tag and TextBox4.Text.
Partial Public Class DocumentosEntregados
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Saving takes two calls when no pagaré has been entered: the first call opens Panel1 with
    ''' defaults and returns, and a later call with TextBox12 and TxtMoneda2 filled does the insert
    ''' or update. When the button reads "&amp;Grabar Mod." the field checks are skipped; otherwise
    ''' any missing field shows a message, focuses that control and leaves without saving.
    ''' </summary>
    Public Sub Grabar()
        Dim rep As Integer
        If cmdGrabar.Text <> "&Grabar Mod." Then
            ' rep records who the planilla is for: 1 when RadioButton2 (repartidor) is checked, 0
            ' when RadioButton1 (cobrador) is checked. It is passed unchanged to Insertar or
            ' Modificar.
            If Me.RadioButton2.Checked = True Then
                rep = 1
                If TextBox2.Text.Length = 0 Then
                    Mensaje("Ingrese código de Repartidor")
                    TextBox2.Focus() : Exit Sub
                End If
            End If
            If Me.RadioButton1.Checked = True Then
                rep = 0
                If TextBox2.Text.Length = 0 Then
                    Mensaje("Ingrese código de Cobrador")
                    TextBox2.Focus() : Exit Sub
                End If
            End If
            If TextBox3.Text.Length = 0 Then
                Mensaje("Ingrese Tipo de Comprobante")
                TextBox3.Focus() : Exit Sub
            End If

            If TextBox4.Text = "" Then
                Mensaje("Ingrese Número de Comprobante")
                TextBox4.Focus() : Exit Sub
            End If
            If Fecha1.Text.Length = 0 Then
                Mensaje("Ingrese Fecha de Entrega")
                Fecha1.Focus() : Exit Sub
            End If

            ' A planilla with no detail rows is refused, so at least one line must be in the grid
            ' before saving.
            If detDocumentosEntregados.Rows.Count = 0 Then
                Mensaje("Carge al menos un Tipo de Débito para el Cobrador o Repartidor...")
                TextBox9.Focus() : Exit Sub
            End If
        End If
        Mensaje(TextBox6.Text)
        Dim monedabase As String
        Dim cta As Long
        ' The cotización is checked on every call, including the "&Grabar Mod." path that skips
        ' the checks above.
        If TxtMoneda1.TxtMonedaBase = "" Then
            Mensaje("Ingrese la Cotización")
            TxtMoneda1.Focus() : Exit Sub
        End If
        ' Without a pagaré client or amount nothing is saved. Panel1 is shown so they can be
        ' entered, the pagaré number is seeded with the planilla number, and the due date defaults
        ' to Fecha1 plus 30 days.
        If TextBox12.Text = "" Or TxtMoneda2.Text = "" Then
            Mensaje("Ingrese el Pagare .. Para esta Planilla")
            Panel1.Visible = True
            TextBox12.Focus()
            Label24.Text = TextBox4.Text
            Fecha4.Text = CDate(Fecha1.Text).AddDays(30)
            TotalPlanilla()
        Else
            TotalPlanilla()
            ' monedabase is the currency key looked up from MONEDA1. cta is the pagaré key already
            ' stored on this planilla, found by comprobante type key and planilla number.
            monedabase = funcion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", MONEDA1, EmpCodigo)
            cta = SentFuncion.Validar_Tabla("CODPAGARE", "DOCUMENTOSENTREGADOS", "CODCOMPROBANTE = " & Val(TextBox3.Tag) & " AND NUMEROPLANILLA ", Val(TextBox4.Text), EmpCodigo)
            ' Only a button reading "&NUEVO" inserts; any other text, including "&Grabar Mod.",
            ' goes to Modificar.
            If Me.cmdGrabar.Text = "&NUEVO" Then
                If SentDocumentosEntregados.Insertar(EmpCodigo, UsuCodigo, TextBox2.Tag, TextBox3.Tag, Fecha1.Text, TextBox4.Text, TextBox3.Tag, SucCodigo, IpMaquina, rep, TextBox11.Text, detDocumentosEntregados, TxtMoneda1.Text, TextBox12.Tag, Label24.Text, Fecha4.FechaCadena, TxtMoneda2.TxtMonedaBase, monedabase) = True Then
                    Mensaje("Registro guardado correctamente...")
                Else
                    ' On a failed save the method returns before the buttons, the reload flag and
                    ' the print prompt, so the entered data stays on the form.
                    Mensaje("El registro no se ha guardado...") : Exit Sub
                End If

            Else

                ' Modificar also receives filadel, filacomp and the stored pagaré key cta, none of
                ' which Insertar gets.
                If SentDocumentosEntregados.Modificar(EmpCodigo, UsuCodigo, TextBox2.Tag, TextBox3.Tag, TextBox4.Text, TextBox6.Text, rep, TextBox11.Text, filadel, filacomp, detDocumentosEntregados, TxtMoneda1.Text, Fecha1.Text, TextBox12.Tag, Label24.Text, Fecha4.FechaCadena, TxtMoneda2.TxtMonedaBase, monedabase, SucCodigo, cta) = True Then
                    Mensaje("Registro guardado correctamente...")
                Else
                    Mensaje("El registro no se ha guardado...") : Exit Sub
                End If
            End If
            ' After a successful save the list is marked for reload, so the next VerificarDatos
            ' brings the saved planilla into navigation. The user is offered a print, and the key
            ' fields are made editable again.
            HabilitarBotones()
            CargarDatos = True
            'imprimir
            ImprimirComprobante()
            'habilitar
            TextBox2.ReadOnly = False
            TextBox3.ReadOnly = False
            TextBox4.ReadOnly = False
        End If



    End Sub
    ''' <summary>
    ''' Only a Yes answer runs InformeDocumentosEntregados; No returns without printing.
    ''' </summary>
    Private Sub ImprimirComprobante()
        If MsgBox("¿Desea Imprimir la Planilla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Planilla Cobrador/Repartidor") = MsgBoxResult.Yes Then
            Call InformeDocumentosEntregados()
        End If
    End Sub

    ''' <summary>
    ''' The caption reset from "&amp;Grabar Mod." to "&amp;Grabar", the list reload and Limpiar
    ''' happen only on confirmation. Focus goes to cmdNuevo whichever answer is given.
    ''' </summary>
    Public Sub Cancelar()
        If MsgBox("¿Desea cancelar la operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Planilla Cobrador/Repartidor") = MsgBoxResult.Yes Then
            Mensaje("Operación Cancelada")
            If Me.cmdGrabar.Text = "&Grabar Mod." Then
                Me.cmdGrabar.Text = "&Grabar"
            End If
            TextBox2.ReadOnly = False
            HabilitarBotones()
            CargarDatos = True
            VerificarDatos()
            Limpiar()
        End If
        cmdNuevo.Focus()
    End Sub
    Public Sub Eliminar()
        ' A missing type key or a missing number counts as no selection; both are needed for
        ' the delete to go on.
        If TextBox3.Tag = 0 Or TextBox4.Text.Trim.Length = 0 Then
            Mensaje("No ha seleccionado registro para eliminar...")
            Exit Sub
        End If

        Dim NUMDEVOLUCION As Long
        Dim NUMVENTA As Long
        ' Deletion is blocked when a devolución refers to this planilla number or a cobranza
        ' refers to this comprobante type and planilla. The devolución check matches on the
        ' planilla number alone.
        NUMDEVOLUCION = SentFuncion.Validar_Tabla("CODCOMPROBANTE", "DOCUMENTOSDEVUELTOS", "NUMEROPLANILLA_ENTREGA", Val(TextBox4.Text), EmpCodigo)
        If NUMDEVOLUCION > 0 Then
            Mensaje("Planilla de entrega no se puede eliminar...Existe una devolución de la misma....")
            Exit Sub
        End If
        NUMVENTA = SentFuncion.Validar_Tabla("CODCOBRANZA", "COBRANZAS", "CODCOMPROBANTEPLA = " & Val(TextBox3.Tag) & " AND NUMEROPLANILLA", Val(TextBox4.Text), EmpCodigo)
        If NUMVENTA > 0 Then
            Mensaje("La Planilla no se puede eliminar...Existe un Recibo Asociado a la misma....")
            Exit Sub
        End If
        If MsgBox("¿Está seguro de eliminar esta Planilla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Planilla") = MsgBoxResult.Yes Then
            If SentDocumentosEntregados.Eliminar(TextBox3.Tag, TextBox4.Text, EmpCodigo, SucCodigo, UsuCodigo, TextBox2.Tag, Fecha1.Text, detDocumentosEntregados) = True Then
                Mensaje("Registro Eliminado exitosamente...")

                Limpiar()
                CargarDatos = True
                VerificarDatos()
                ' After a delete the position goes to the last sheet of the list.
                Me.BindingContext(dtCodigo).Position = Me.BindingContext(dtCodigo).Count - 1
            Else
                Mensaje("Registro No fue Eliminado")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each navigation method first calls VerificarDatos, so a pending reload of dtCodigo happens
    ''' before the position changes, and then redisplays the row at the new position.
    ''' </summary>
    Public Sub Primero()
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position = 0
        AsignarDataBinds()

    End Sub

    Public Sub Anterior()
        VerificarDatos()
        ' The binding manager keeps Position inside the list, so stepping back from the first row
        ' leaves it on the first row.
        Me.BindingContext(dtCodigo).Position -= 1
        AsignarDataBinds()
    End Sub

    Public Sub Siguiente()
        VerificarDatos()
        ' Likewise, stepping past the last row leaves it on the last row.
        Me.BindingContext(dtCodigo).Position += 1
        AsignarDataBinds()
    End Sub

    Public Sub Ultimo()
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position = Me.BindingContext(dtCodigo).Count - 1
        AsignarDataBinds()
    End Sub
    'funciones 
    Public Sub Buscar()
        ' The search lists one entry per comprobante type and planilla number. It shows the
        ' planilla date and the cobrador and repartidor names through MAX aggregates, and NULL
        ' names appear as empty text.
        MdBuscador.Buscar_Tabla("DOCUMENTOSENTREGADOS D LEFT OUTER JOIN COBRADOR C ON D.CODCOBRADOR = C.CODCOBRADOR LEFT OUTER JOIN CHOFERES CH ON D.CODCHOFER = CH.CODCHOFER ", "MAX(CONVERT(VARCHAR(10),D.FECHAPLANILLA,103))", "CODCOMPROBANTE", "CAST(D.NUMEROPLANILLA AS VARCHAR)", "Buscar Documentos Entregados", "D.CODEMPRESA = ", "D.CODCOMPROBANTE,D.NUMEROPLANILLA", "", "ISNULL(MAX(RTRIM(C.DESCOBRADOR)),'')", "Cobrador", "ISNULL(MAX(RTRIM(CH.DESCHOFER)),'')", "Repartidor", "", "", "", "", "")
        ' A planilla is loaded only when both the type key and the number come back nonzero;
        ' otherwise the form is left as it was.
        If Val(MdBuscador.Campo_clave_tablas) <> 0 And Val(MdBuscador.Campo_numero_tablas) <> 0 Then
            AsignarDataBindsBuscar(Val(MdBuscador.Campo_clave_tablas), Val(MdBuscador.Campo_numero_tablas))
        End If
    End Sub
    ''' <summary>
    ''' Reloads dtCodigo only while CargarDatos is set, shows the current row and clears the flag.
    ''' With the flag clear it does nothing, so callers set the flag after any change to the list.
    ''' </summary>
    Public Sub VerificarDatos()
        If CargarDatos = True Then
            dtCodigo.Rows.Clear()
            dtCodigo = SentDocumentosEntregados.DsRecorrerCodigo(EmpCodigo)
            AsignarDataBinds()
            CargarDatos = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the planilla at the current position of dtCodigo. The type key and number come from
    ''' dtCodigo and the rest comes from a header query. All bindings are removed once the values
    ''' are in the controls, so later edits are not written back to either source.
    ''' </summary>
    Private Sub AsignarDataBinds()
        LimpiarDataBinds()
        TextBox3.DataBindings.Add(New Binding("Tag", dtCodigo, "CODCOMPROBANTE"))
        TextBox4.DataBindings.Add(New Binding("Text", dtCodigo, "NUMERO"))
        ' With no planilla number there is nothing to query, so the rest of the form keeps its
        ' previous content.
        If TextBox4.Text.Trim.Length = 0 Then
            Exit Sub
        End If
        myDataSet.Dispose()
        myDataSet.Clear()
        myDataSet = SentDocumentosEntregados.DsRecorrerDescripcion(Val(TextBox3.Tag), Val(TextBox4.Text), EmpCodigo)
        TextBox2.DataBindings.Add(New Binding("Tag", myDataSet, "Table.REPARTIDOR"))
        TextBox2.DataBindings.Add(New Binding("Text", myDataSet, "Table.NUMREPARTIDOR"))
        Label7.DataBindings.Add(New Binding("Text", myDataSet, "Table.DESREPARTIDOR"))
        Dim CODCOBRADOR As Long
        ' A stored cobrador key of 0 (NULL counts as 0) marks a repartidor planilla and selects
        ' RadioButton2. Any other value selects RadioButton1, which matches the rep values used in
        ' Grabar.
        CODCOBRADOR = SentFuncion.Validar_Tabla("ISNULL(CODCOBRADOR,0)", "DOCUMENTOSENTREGADOS", "CODCOMPROBANTE = " & Val(TextBox3.Tag) & " AND NUMEROPLANILLA ", Val(TextBox4.Text), EmpCodigo)
        If CODCOBRADOR = 0 Then

            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If


        ' The visible type number is bound here, while TextBox3.Tag keeps the type key taken from
        ' dtCodigo.
        TextBox3.DataBindings.Add(New Binding("Text", myDataSet, "Table.NUMTIPOCOMPRO"))
        Label11.DataBindings.Add(New Binding("Text", myDataSet, "Table.DESCOMPROBANTE"))
        Fecha1.DataBindings.Add(New Binding("Text", myDataSet, "Table.FECHAPLANILLA"))
        TxtMoneda1.DataBindings.Add(New Binding("Text", myDataSet, "Table.COTIZACION"))
        TextBox1.DataBindings.Add(New Binding("Text", myDataSet, "Table.RENDIDO"))
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        ' Dropping the bindings leaves plain values in the controls. LlenarDetalle and the pagaré
        ' lookup below read their keys from TextBox3.Tag and TextBox4.Text.
        LimpiarDataBinds()
        LlenarDetalle()
        Dim Cta As Long
        ' When a pagaré is linked, the method loads its client key and number, the pagaré number,
        ' the due date as dd/mm/yyyy and the balance. With none, these fields are reset so values
        ' from the previous planilla do not remain.
        Cta = funcion.Validar_Tabla("CODPAGARE", "DOCUMENTOSENTREGADOS", "CODCOMPROBANTE = " & Val(TextBox3.Tag) & " AND NUMEROPLANILLA", Val(TextBox4.Text), EmpCodigo)
        If Cta > 0 Then
            TextBox12.Tag = funcion.Descripcion_Tabla("CODCLIENTE", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            TextBox12.Text = funcion.Descripcion_Tabla("NUMCLIENTE", "CLIENTES", "CODCLIENTE", TextBox12.Tag, EmpCodigo)
            Label24.Text = funcion.Descripcion_Tabla("NUMPAGARE", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            Fecha4.Text = funcion.Descripcion_Tabla("ISNULL(CONVERT(VARCHAR(10),FECHAVCTO,103),'')", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            TxtMoneda2.Text = funcion.Descripcion_Tabla("SALDOPAGARE", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            TxtMoneda2.TextoSQL(TxtMoneda2.Text)
        Else
            TextBox12.Tag = 0
            TextBox12.Text = ""
            Label24.Text = ""
            Fecha4.ResetText()
            TxtMoneda2.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Clears only the header bindings; TextBox12, Label24, Fecha4 and TxtMoneda2 are filled by
    ''' plain assignment and are not touched.
    ''' </summary>
    Private Sub LimpiarDataBinds()
        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        Fecha1.DataBindings.Clear()
        Label7.DataBindings.Clear()
        Label11.DataBindings.Clear()
        TxtMoneda1.DataBindings.Clear()

    End Sub
    ''' <summary>
    ''' Reads the detail rows for the keys in TextBox3.Tag and TextBox4.Text and hands each row,
    ''' through the form fields, to MakeDatasetDocumentosEntregados. It then styles and shows the
    ''' grid.
    ''' </summary>
    Private Sub LlenarDetalle()
        ' After a header load myDataSet holds only the header table, so this branch builds a fresh
        ' DataSet that includes the detail table. When the detail table is already present, only
        ' the reader is reopened.
        If myDataSet.Tables.Contains("detDocumentosEntregados") = False Then
            myDataSet = New DataSet
            drDetalle = SentDocumentosEntregados.DrCargarDetalleDocumentosEntregados(Val(TextBox3.Tag), TextBox4.Text)
            MakeTableDocumentosEntregados()
            myDataSet.Tables.Add(detDocumentosEntregados)
        Else
            drDetalle = SentDocumentosEntregados.DrCargarDetalleDocumentosEntregados(Val(TextBox3.Tag), TextBox4.Text)
        End If
        Try
            While drDetalle.Read
                codcomprobante = drDetalle("CODCOMPROBANTE")
                comprobante = drDetalle("NUMTIPOCOMPRO")
                nummoneda = drDetalle("NUMMONEDA")
                codmoneda = drDetalle("CODMONEDA")
                observacion = drDetalle("OBSERVACION")
                ' TextBox7.Tag gets the row's currency before DecimalMoneda runs. The amount
                ' passes through TxtMoneda3 formatting before it is read back as Decimal, and
                ' TxtMoneda3 is then emptied.
                TextBox7.Tag = codmoneda : DecimalMoneda()
                TxtMoneda3.Text = drDetalle("IMPORTE") : TxtMoneda3.TextoSQL(TxtMoneda3.Text)
                importe = CDec(TxtMoneda3.Text) : TxtMoneda3.Text = ""
                numcliente = drDetalle("NUMCLIENTE")
                cliente = drDetalle("CLIENTE")
                numventa = drDetalle("NUMVENTA")
                codventa = drDetalle("CODVENTA")
                codnumerocuota = drDetalle("NUMEROCUOTA")
                MakeDatasetDocumentosEntregados()
            End While
        Catch ex As Exception
            ' A read error is shown in full and ends the loop, and the rows already processed are
            ' kept. Finally closes the reader on both paths.
            MsgBox(ex.ToString)
        Finally
            drDetalle.Close()
        End Try
        ' The grid is styled and shown even when reading failed.
        MakeStyleDetalle()
        Mostrar_datagrid()

    End Sub
    ''' <summary>
    ''' Gives the same display as AsignarDataBinds, but for the keys picked in the search. Every
    ''' binding, including the type key and number, comes from the header query, so the position in
    ''' dtCodigo does not move.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal CodComprobante As Long, ByVal NumeroPlanilla As Long)
        LimpiarDataBinds()
        myDataSet.Dispose()
        myDataSet.Clear()
        myDataSet = SentDocumentosEntregados.DsRecorrerDescripcion(Val(CodComprobante), Val(NumeroPlanilla), EmpCodigo)
        TextBox2.DataBindings.Add(New Binding("Tag", myDataSet, "Table.REPARTIDOR"))
        TextBox2.DataBindings.Add(New Binding("Text", myDataSet, "Table.NUMREPARTIDOR"))
        Label7.DataBindings.Add(New Binding("Text", myDataSet, "Table.DESREPARTIDOR"))
        TextBox3.DataBindings.Add(New Binding("Tag", myDataSet, "Table.CODCOMPROBANTE"))
        TextBox3.DataBindings.Add(New Binding("Text", myDataSet, "Table.NUMTIPOCOMPRO"))
        Label11.DataBindings.Add(New Binding("Text", myDataSet, "Table.DESCOMPROBANTE"))
        TextBox4.DataBindings.Add(New Binding("Text", myDataSet, "Table.NUMERO"))
        Dim CODCOBRADOR As Long
        CODCOBRADOR = SentFuncion.Validar_Tabla("ISNULL(CODCOBRADOR,0)", "DOCUMENTOSENTREGADOS", "CODCOMPROBANTE = " & Val(TextBox3.Tag) & " AND NUMEROPLANILLA ", Val(TextBox4.Text), EmpCodigo)
        ' Uses the same rule as AsignarDataBinds: a cobrador key of 0 selects the repartidor
        ' option.
        If CODCOBRADOR = 0 Then

            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If

        Fecha1.DataBindings.Add(New Binding("Text", myDataSet, "Table.FECHAPLANILLA"))
        TxtMoneda1.DataBindings.Add(New Binding("Text", myDataSet, "Table.COTIZACION"))
        TextBox1.DataBindings.Add(New Binding("Text", myDataSet, "Table.RENDIDO"))
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        ' As in AsignarDataBinds, the bindings are dropped before the detail and pagaré data are
        ' read from the keys left in the controls.
        LimpiarDataBinds()
        LlenarDetalle()
        Dim Cta As Long
        Cta = funcion.Validar_Tabla("CODPAGARE", "DOCUMENTOSENTREGADOS", "CODCOMPROBANTE = " & Val(TextBox3.Tag) & " AND NUMEROPLANILLA", Val(TextBox4.Text), EmpCodigo)
        If Cta > 0 Then
            TextBox12.Tag = funcion.Descripcion_Tabla("CODCLIENTE", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            TextBox12.Text = funcion.Descripcion_Tabla("NUMCLIENTE", "CLIENTES", "CODCLIENTE", TextBox12.Tag, EmpCodigo)
            Label24.Text = funcion.Descripcion_Tabla("NUMPAGARE", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            Fecha4.Text = funcion.Descripcion_Tabla("ISNULL(CONVERT(VARCHAR(10),FECHAVCTO,103),'')", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            TxtMoneda2.Text = funcion.Descripcion_Tabla("SALDOPAGARE", "PAGARE", "CODPAGARE", Cta, EmpCodigo)
            TxtMoneda2.TextoSQL(TxtMoneda2.Text)
        Else
            TextBox12.Tag = 0
            TextBox12.Text = ""
            Label24.Text = ""
            Fecha4.ResetText()
            TxtMoneda2.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Enter moves to TextBox3. An asterisk opens a search over CHOFERES when RadioButton2 is
    ''' checked, or over COBRADOR otherwise, and fills the key, number and name when a nonzero key
    ''' comes back.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            TextBox3.Focus()
        End If
        If KeyAscii = 42 Then
            If Me.RadioButton2.Checked = True Then

                MdBuscador.Buscar_Tabla("CHOFERES", "DESCHOFER", "CODCHOFER", "NUMCHOFER", "Buscar Repartidor ", "", "", "", "", "", "", "", "", "", "", "", "")
                If CDbl(MdBuscador.Campo_clave_tablas) <> 0 Then
                    TextBox2.Tag = MdBuscador.Campo_clave_tablas
                    TextBox2.Text = MdBuscador.Campo_numero_tablas
                    Label7.Text = funcion.Descripcion_Tabla("DESCHOFER", "CHOFERES", "CODCHOFER", MdBuscador.Campo_clave_tablas, EmpCodigo)
                End If
            Else
                MdBuscador.Buscar_Tabla("COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "Buscar Cobrador", "", "", "", "", "", "", "", "", "", "", "", "")
                If CDbl(MdBuscador.Campo_clave_tablas) <> 0 Then
                    TextBox2.Tag = MdBuscador.Campo_clave_tablas
                    TextBox2.Text = MdBuscador.Campo_numero_tablas
                    Label7.Text = funcion.Descripcion_Tabla("DESCOBRADOR", "COBRADOR", "CODCOBRADOR", MdBuscador.Campo_clave_tablas, EmpCodigo)
                End If

            End If

            ' Zeroing KeyAscii marks the key as handled, so the asterisk is never typed into the
            ' box.
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If


    End Sub
    '
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress

        ' Enter moves to TextBox4. An asterisk opens the comprobante type search and is never
        ' typed, and a description lookup that returns "0" is shown as empty.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            TextBox4.Focus()
        End If
        If KeyAscii = 42 Then
            MdBuscador.Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar TipoComprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If CDbl(MdBuscador.Campo_clave_tablas) <> 0 Then
                TextBox3.Tag = MdBuscador.Campo_clave_tablas
                TextBox3.Text = MdBuscador.Campo_numero_tablas
                Label11.Text = funcion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", MdBuscador.Campo_clave_tablas, EmpCodigo)
                If Label11.Text = "0" Then Label11.Text = ""
                e.Handled = True
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Only Enter has an effect here, moving focus to Fecha1; every other key is typed
        ' normally.
        If KeyAscii = 13 Then
            Fecha1.Focus()
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        Dim cadena2 As Object
        ' Only slash, digits, Enter, asterisk and backspace get through; any other key becomes 0
        ' and is suppressed. For example, a letter is dropped, while an asterisk replaces the text
        ' with today's short date.
        cadena2 = "/0123456789" & Chr(13) & "*" & Chr(8)

        If InStr(cadena2, e.KeyChar) = 0 Then
            KeyAscii = 0
        End If

        If KeyAscii = 13 Then
            TxtMoneda1.Focus()
        End If
        If KeyAscii = 42 Then
            Fecha1.Text = Now.ToShortDateString
            e.Handled = True
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

End Class
