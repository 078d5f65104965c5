Imports System.Data.SqlClient

''' <summary>
''' Generación de Pagaré: a promissory note (or one note a instalment) for a client, over invoices
''' whose balance it takes on or on its own, with its instalments and co-debtors. SentPagare
''' writes it; the notes of an operation are browsed by operation number and printed.
''' </summary>
Partial Public Class Pagare
    Inherits System.Windows.Forms.Form

#Region " Declaraciones "
    Private sentPagare As New SentPagare.Pagare
    Private sentInformes As New SentInformes.Informes
    Private sentFuncion As New Funcion.Funcion
    Private detFactura As DataTable
    Private detCuotaPagare As DataTable
    Private detCodeudor As DataTable
    Private detFacturaAfectada As DataTable
    Private dsCodigo As DataSet
    Private CargarDatos As Boolean = True
    Private CandecimalPagare As Integer
#End Region

#Region " Formulario "
    Private Sub Pagare_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        VerificarDatos()
        HabilitarBotones()
        cmdNuevo.Focus()
    End Sub

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim gradientBrush As System.Drawing.Brush = Nothing
        Try
            gradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(gradientBrush, Me.ClientRectangle)
        Catch
        Finally
            If gradientBrush IsNot Nothing Then gradientBrush.Dispose()
        End Try
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
            WinPopup1.BringToFront()
        End If
    End Sub

    Public Sub Texto()
        Label6.Text = "" : Label7.Text = "" : Label26.Text = "" : Label5.Text = "Cotización 2"
        Label15.Text = "Primer Vencimiento" : Label14.Text = "Cuotas"
        Label9.Text = "Tipo Comprobante" : Label10.Text = "Número" : Label11.Text = "Moneda"
        Label12.Text = "Saldo" : Label23.Text = "Cotización" : Label24.Text = "Importe Pagaré"
        Label13.Text = "" : Label19.Text = ""
        Label16.Text = "Cuota" : Label17.Text = "Vencimiento" : Label18.Text = "Importe"
        Label20.Text = "Cédula" : Label21.Text = ""
        CheckBox1.Text = "Generar Nº"
        TextBox1.Visible = False
        Tool.SetToolTip(Me.cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(Me.cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(Me.cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(Me.cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(Me.cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(Me.cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(Me.cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(Me.cmdBuscarCodigo, "Busca registros")
    End Sub

    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True : cmdGrabar.Enabled = False : cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True : cmdBuscarCodigo.Enabled = True : cmdImprimir.Enabled = True
        cmdPrimero.Enabled = True : cmdAnterior.Enabled = True : cmdSiguiente.Enabled = True : cmdUltimo.Enabled = True
        Acepta1.Enabled = False : Borra1.Enabled = False : Acepta2.Enabled = False : Acepta3.Enabled = False : Borrar3.Enabled = False
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False : cmdGrabar.Enabled = True : cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False : cmdBuscarCodigo.Enabled = False : cmdImprimir.Enabled = False
        cmdPrimero.Enabled = False : cmdAnterior.Enabled = False : cmdSiguiente.Enabled = False : cmdUltimo.Enabled = False
        Acepta1.Enabled = True : Borra1.Enabled = True : Acepta2.Enabled = True : Acepta3.Enabled = True : Borrar3.Enabled = True
    End Sub

    ''' <summary>
    ''' Empty note in the company's default currency, dated today, with its voucher type PAG.
    ''' </summary>
    Public Sub Limpiar()
        TextBox1.Text = "" : TextBox2.Text = "" : TextBox2.Tag = 0 : Label6.Text = ""
        TextBox13.Text = "PAG" : TextBox13.Tag = sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", "PAG", EmpCodigo)
        Label26.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", "PAG", EmpCodigo)
        If Label26.Text = "0" Then Label26.Text = ""
        TextBox3.Text = Now.ToShortDateString : TextBox15.Text = "" : CheckBox1.Checked = True
        Dim dsMoneda As DataSet = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")
        If dsMoneda.Tables(0).Rows.Count > 0 Then
            TextBox4.Tag = dsMoneda.Tables(0).Rows(0).Item("CODMONEDA")
            TextBox4.Text = dsMoneda.Tables(0).Rows(0).Item("NUMMONEDA").ToString
            Label7.Text = dsMoneda.Tables(0).Rows(0).Item("DESMONEDA").ToString
        Else
            TextBox4.Tag = 0 : TextBox4.Text = "" : Label7.Text = ""
        End If
        canDecimales()
        TxtMoneda1.TxtMonedaDecimales = 2 : TxtMoneda1.TextoSQL("1")
        TxtMoneda2.TxtMonedaDecimales = 2 : TxtMoneda2.TextoSQL("1")
        TxtMoneda3.Text = "" : TextBox8.Text = "" : TextBox14.Text = CDate(TextBox3.Text).AddMonths(1).ToShortDateString
        NumericUpDown1.Value = 1
        CheckedListBox1.SetItemChecked(0, True) : CheckedListBox1.SetItemChecked(1, False)
        CheckedListBox2.SetItemChecked(0, True) : CheckedListBox2.SetItemChecked(1, False)
        CheckedListBox3.SetItemChecked(0, True) : CheckedListBox3.SetItemChecked(1, False) : CheckedListBox3.SetItemChecked(2, False)
        TextBox5.Text = "" : TextBox5.Tag = 0 : TextBox6.Text = "" : TextBox7.Text = "" : TxtMoneda4.Text = ""
        TxtMoneda6.Text = "" : TxtMoneda7.Text = "" : TxtMoneda8.Text = "" : Label13.Text = "" : Label19.Text = ""
        TextBox9.Text = "" : TextBox10.Text = "" : TxtMoneda5.Text = ""
        TextBox11.Text = "" : Label21.Text = ""
        MakeTables()
        Panel1.Visible = False : Panel2.Visible = False : Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Decimals of the note's currency for its amounts.
    ''' </summary>
    Private Sub canDecimales()
        CandecimalPagare = Val(sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox4.Tag, EmpCodigo))
        TxtMoneda3.TxtMonedaDecimales = CandecimalPagare
        TxtMoneda5.TxtMonedaDecimales = CandecimalPagare
        TxtMoneda7.TxtMonedaDecimales = CandecimalPagare
        TxtMoneda8.TxtMonedaDecimales = CandecimalPagare
    End Sub

    Private Sub MakeTables()
        detFactura = New DataTable("detFactura")
        For Each columna As String In New String() {"Codventa", "Comprobante", "NumVenta", "Moneda", "Saldo", "CotizacionDia", "CantidadDecimales", "Importe"}
            detFactura.Columns.Add(columna)
        Next
        detCuotaPagare = New DataTable("detCuotaPagare")
        For Each columna As String In New String() {"CUOTA", "Vencimiento", "Importe"}
            detCuotaPagare.Columns.Add(columna)
        Next
        detCodeudor = New DataTable("detCodeudor")
        For Each columna As String In New String() {"Cedula", "Nombre"}
            detCodeudor.Columns.Add(columna)
        Next
        detFacturaAfectada = New DataTable("detFacturaAfectada")
        DgFacturas.DataSource = detFactura
        DgCuotas.DataSource = detCuotaPagare
        DgCodeudor.DataSource = detCodeudor
    End Sub
#End Region

#Region " Menu Superior "
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Limpiar()
        DeshabilitarBotones()
        TextBox2.Focus()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        If MsgBox("¿Desea cancelar la operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pagaré") = MsgBoxResult.Yes Then
            Limpiar()
            HabilitarBotones()
            CargarDatos = True
            VerificarDatos()
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        VerificarDatos()
        Me.BindingContext(dsCodigo, "Table").Position = 0
        AsignarDataBinds()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        VerificarDatos()
        Me.BindingContext(dsCodigo, "Table").Position -= 1
        AsignarDataBinds()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        VerificarDatos()
        Me.BindingContext(dsCodigo, "Table").Position += 1
        AsignarDataBinds()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        VerificarDatos()
        Me.BindingContext(dsCodigo, "Table").Position = Me.BindingContext(dsCodigo, "Table").Count - 1
        AsignarDataBinds()
    End Sub

    Private Sub cmdBuscarCodigo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
        MdBuscador.Buscar_Tabla("PAGARE P INNER JOIN CLIENTES C ON C.CODCLIENTE = P.CODCLIENTE", "MAX(RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE))", "P.CODOPERACION", "MAX(P.NUMPAGARE)", "Buscar Pagaré", "P.CODEMPRESA =", "P.CODOPERACION", "", "MAX(CONVERT(VARCHAR(10),P.FECHAEMISION,103))", "Fecha", "", "", "", "", "", "", "")
        If Val(MdBuscador.Campo_clave_tablas) <> 0 Then
            Mostrar(Val(MdBuscador.Campo_clave_tablas))
        End If
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        If Val(TextBox1.Text) = 0 Then
            Mensaje("No ha seleccionado Pagaré para imprimir...")
            Exit Sub
        End If
        InformePagare()
    End Sub

    Private Sub cmdSustituir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSustituir.Click
        Panel1.Visible = True : Panel2.Visible = False : Panel3.Visible = False
        TextBox5.Focus()
    End Sub

    Private Sub cmdCuotas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCuotas.Click
        Panel1.Visible = False : Panel2.Visible = True : Panel3.Visible = False
        If cmdGrabar.Enabled Then GenerarCuotas()
    End Sub

    Private Sub cmdCodeudores_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCodeudores.Click
        Panel1.Visible = False : Panel2.Visible = False : Panel3.Visible = True
        TextBox11.Focus()
    End Sub
#End Region

#Region " Mantención "
    ''' <summary>
    ''' Which of the options of a list is checked: the first checked item, 0 when none.
    ''' </summary>
    Private Function Opcion(ByVal lista As CheckedListBox) As Integer
        If lista.CheckedIndices.Count = 0 Then Return 0
        Return lista.CheckedIndices(0)
    End Function

    Private Sub CheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck, CheckedListBox2.ItemCheck, CheckedListBox3.ItemCheck
        ' One option a list: checking an item unchecks the others.
        If e.NewValue = CheckState.Checked Then
            Dim lista As CheckedListBox = CType(sender, CheckedListBox)
            For i As Integer = 0 To lista.Items.Count - 1
                If i <> e.Index Then lista.SetItemChecked(i, False)
            Next
        End If
    End Sub

    Public Function Validaciones() As Boolean
        If Val(TextBox2.Tag) = 0 Then
            Mensaje("Ingrese el Cliente")
            TextBox2.Focus() : Return False
        End If
        If Val(TextBox13.Tag) = 0 Then
            Mensaje("Ingrese el Tipo de Comprobante")
            TextBox13.Focus() : Return False
        End If
        If Not IsDate(TextBox3.Text) Then
            Mensaje("Ingrese la Fecha del Pagaré")
            TextBox3.Focus() : Return False
        End If
        If Val(TextBox4.Tag) = 0 Then
            Mensaje("Ingrese la Moneda")
            TextBox4.Focus() : Return False
        End If
        If Not CheckBox1.Checked And Val(TextBox15.Text) = 0 Then
            Mensaje("Ingrese el Número del Pagaré")
            TextBox15.Focus() : Return False
        End If
        If Opcion(CheckedListBox1) = 1 And detFactura.Rows.Count = 0 Then
            Mensaje("Cargue las Facturas del Pagaré")
            cmdSustituir.Focus() : Return False
        End If
        If Opcion(CheckedListBox2) = 1 And detCodeudor.Rows.Count = 0 Then
            Mensaje("Cargue los Codeudores del Pagaré")
            cmdCodeudores.Focus() : Return False
        End If
        If TxtMoneda3.TxtMonedaBase = "" OrElse CDec(TxtMoneda3.Text) <= 0 Then
            Mensaje("Ingrese el Importe del Pagaré")
            TxtMoneda3.Focus() : Return False
        End If
        Return True
    End Function

    Public Sub Grabar()
        If Not Validaciones() Then Exit Sub
        If detCuotaPagare.Rows.Count = 0 Then GenerarCuotas()
        Dim total As Decimal = 0
        For Each fila As DataRow In detCuotaPagare.Rows
            total += CDec(fila("Importe"))
        Next
        If total <> CDec(TxtMoneda3.Text) Then
            Mensaje("La suma de las Cuotas no coincide con el Importe del Pagaré")
            cmdCuotas.Focus() : Exit Sub
        End If
        Dim tipo As Long = If(Opcion(CheckedListBox3) = 1, 1, 0)
        Dim vencimiento As String = detCuotaPagare.Rows(detCuotaPagare.Rows.Count - 1).Item("Vencimiento").ToString
        ' The rates and amount go into the note's row as written: a SQL number (point for decimals).
        Dim codigo As Long = sentPagare.Insertar(Val(TextBox13.Tag), Val(TextBox2.Tag), TextBox3.Text, Val(TextBox4.Tag), TxtMoneda1.TxtMonedaBase.Replace(",", "."), TxtMoneda2.TxtMonedaBase.Replace(",", "."),
                                                 TxtMoneda3.TxtMonedaBase.Replace(",", "."), vencimiento, TextBox8.Text.Trim, detFactura, detCuotaPagare, detCodeudor,
                                                 detFacturaAfectada, UsuCodigo, EmpCodigo, SucCodigo, CDec(TxtMoneda1.Text),
                                                 CandecimalPagare, IpMaquina, tipo, CandecimalPagare, CheckBox1.Checked, Val(TextBox15.Text))
        If codigo > 0 Then
            Mensaje("Registro guardado correctamente...")
            HabilitarBotones()
            CargarDatos = True
            Mostrar(Val(sentFuncion.Descripcion_Tabla("CODOPERACION", "PAGARE", "CODPAGARE", codigo, EmpCodigo)))
        Else
            Mensaje("El registro no se ha guardado...")
        End If
    End Sub

    Public Sub Eliminar()
        If Val(TextBox1.Text) = 0 Then
            Mensaje("No ha seleccionado registro para eliminar...")
            Exit Sub
        End If
        If MsgBox("¿Está seguro de eliminar este Pagaré?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Pagaré") = MsgBoxResult.Yes Then
            If sentPagare.Eliminar(Val(TextBox1.Text), EmpCodigo) Then
                Mensaje("Registro Eliminado exitosamente...")
                Limpiar()
                CargarDatos = True
                VerificarDatos()
            Else
                Mensaje("Registro No fue Eliminado")
            End If
        End If
    End Sub

    Public Sub VerificarDatos()
        If CargarDatos Then
            dsCodigo = sentPagare.DsRecorrerCodigo(EmpCodigo)
            CargarDatos = False
        End If
    End Sub

    Private Sub AsignarDataBinds()
        If Me.BindingContext(dsCodigo, "Table").Count = 0 Then Exit Sub
        Dim fila As DataRowView = CType(Me.BindingContext(dsCodigo, "Table").Current, DataRowView)
        Mostrar(Val(fila("CODOPERACION")))
    End Sub

    ''' <summary>
    ''' Shows the operation's notes: header, instalments, invoices and co-debtors.
    ''' </summary>
    Private Sub Mostrar(ByVal codoperacion As Long)
        Dim dsPagare As DataSet = sentPagare.DsRecorrerDescripcion(codoperacion, EmpCodigo)
        If dsPagare.Tables.Count = 0 OrElse dsPagare.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = dsPagare.Tables(0).Rows(0)
        MakeTables()
        TextBox1.Text = fila("CODOPERACION").ToString
        TextBox2.Tag = fila("CODCLIENTE") : TextBox2.Text = fila("NUMCLIENTE").ToString : Label6.Text = fila("NOMBRECLIENTE").ToString
        TextBox13.Tag = Val(fila("CODCOMPROBANTE").ToString) : TextBox13.Text = fila("NUMCOMPROBANTE").ToString : Label26.Text = fila("DESCOMPROBANTE").ToString
        TextBox3.Text = fila("FECHAEMISION").ToString : TextBox15.Text = fila("NUMPAGARE").ToString
        TextBox4.Tag = fila("CODMONEDA") : TextBox4.Text = fila("NUMMONEDA").ToString : Label7.Text = fila("DESMONEDA").ToString
        canDecimales()
        TxtMoneda1.TextoSQL(fila("COTIZACION1").ToString) : TxtMoneda2.TextoSQL(fila("COTIZACION2").ToString)
        TxtMoneda3.TextoSQL(fila("IMPORTE").ToString) : TextBox8.Text = fila("DESPAGARE").ToString
        Dim lector As SqlDataReader = sentPagare.DsRecorrerCuotas(codoperacion)
        Try
            While lector.Read
                detCuotaPagare.Rows.Add(lector("CUOTA").ToString.Trim, CDate(lector("VENCIMIENTO")).ToShortDateString, CDec(lector("IMPORTE")).ToString("N" & CandecimalPagare))
            End While
        Finally
            lector.Close()
        End Try
        lector = sentPagare.DsRecorrerFacturas(codoperacion, EmpCodigo)
        Try
            While lector.Read
                detFactura.Rows.Add(lector("CODVENTA"), lector("NUMTIPOCOMPRO").ToString.Trim, lector("NUMVENTA").ToString.Trim, lector("NUMMONEDA").ToString.Trim, lector("SALDO"), lector("COTIZACION1"), 0, lector("IMPORTE"))
            End While
        Finally
            lector.Close()
        End Try
        lector = sentPagare.DsRecorrerCodeudor(codoperacion)
        Try
            While lector.Read
                detCodeudor.Rows.Add(lector("CEDULA").ToString, lector("NOMBRE").ToString)
            End While
        Finally
            lector.Close()
        End Try
        CheckedListBox1.SetItemChecked(If(detFactura.Rows.Count > 0, 1, 0), True)
        CheckedListBox2.SetItemChecked(If(detCodeudor.Rows.Count > 0, 1, 0), True)
    End Sub
#End Region

#Region " Cabecera "
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then TextBox13.Focus()
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label6.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        TextBox2.Tag = Val(sentFuncion.Validar_Tabla("CODCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox2.Text.Trim, EmpCodigo))
        Label6.Text = If(Val(TextBox2.Tag) = 0, "", sentFuncion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", TextBox2.Tag, EmpCodigo))
    End Sub

    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated
        TextBox13.Tag = Val(sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text.Trim, EmpCodigo))
        Label26.Text = If(Val(TextBox13.Tag) = 0, "", sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", TextBox13.Tag, EmpCodigo))
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        TextBox4.Tag = Val(sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox4.Text.Trim, EmpCodigo))
        Label7.Text = If(Val(TextBox4.Tag) = 0, "", sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", TextBox4.Tag, EmpCodigo))
        canDecimales()
        Dim dsCotizacion As DataSet = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox4.Tag, TextBox3.Text)
        If dsCotizacion.Tables(0).Rows.Count > 0 Then
            TxtMoneda1.TextoSQL(dsCotizacion.Tables(0).Rows(0).Item("Cotizacion1Venta").ToString)
            TxtMoneda2.TextoSQL(dsCotizacion.Tables(0).Rows(0).Item("Cotizacion2Venta").ToString)
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        TextBox15.ReadOnly = CheckBox1.Checked
        If CheckBox1.Checked Then TextBox15.Text = ""
    End Sub
#End Region

#Region " Facturas "
    ''' <summary>
    ''' Adds the invoice typed in the panel: its balance, taken into the note's currency at the
    ''' invoice's rate, adds to the note's amount, and its instalments with a balance are the
    ''' ones the note takes on.
    ''' </summary>
    Private Sub Acepta1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Acepta1.Click
        TextBox5.Tag = Val(sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox5.Text.Trim, EmpCodigo))
        Dim codventa As Long = Val(MdBuscador.LeerTabla("SELECT ISNULL(MAX(CODVENTA), 0) FROM VENTAS WHERE CODCOMPROBANTE = @CodComprobante AND NUMVENTA = @NumVenta AND CODEMPRESA = @EmpCodigo", "@CodComprobante", Val(TextBox5.Tag), "@NumVenta", TextBox6.Text.Trim).Rows(0)(0))
        If codventa = 0 Then
            Mensaje("Factura inexistente. Favor Verifique....")
            TextBox6.Focus() : Exit Sub
        End If
        For Each cargada As DataRow In detFactura.Rows
            If Val(cargada("Codventa")) = codventa Then
                Mensaje("La Factura ya está cargada...")
                Exit Sub
            End If
        Next
        Dim venta As DataRow = sentPagare.Ventas_Debitos(codventa, EmpCodigo).Tables(0).Rows(0)
        If Val(TextBox2.Tag) <> 0 And Val(venta("CODCLIENTE")) <> Val(TextBox2.Tag) Then
            Mensaje("La Factura es de otro Cliente. Favor Verifique....")
            Exit Sub
        End If
        If CDec(venta("SALDO")) <= 0 Then
            Mensaje("La Factura no tiene Saldo...")
            Exit Sub
        End If
        Dim decimalesFactura As Integer = Val(sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", venta("CODMONEDA"), EmpCodigo))
        Dim cotizacionFactura As Decimal = CDec(venta("COTIZACION1"))
        If cotizacionFactura = 0 Then cotizacionFactura = 1
        Dim importe As Decimal = Math.Round(CDec(venta("SALDO")) * cotizacionFactura / CDec(TxtMoneda1.Text), CandecimalPagare)
        TextBox7.Text = venta("NUMMONEDA").ToString : Label13.Text = venta("NOMBRECLIENTE").ToString
        TxtMoneda4.TextoSQL(venta("SALDO").ToString) : TxtMoneda6.TextoSQL(cotizacionFactura.ToString) : TxtMoneda8.TextoText(importe.ToString)
        detFactura.Rows.Add(codventa, TextBox5.Text.Trim, TextBox6.Text.Trim, TextBox7.Text, venta("SALDO"), cotizacionFactura, decimalesFactura, importe)
        CargarFacturasAfectadas()
        CheckedListBox1.SetItemChecked(1, True)
        TextBox6.Text = ""
        TextBox6.Focus()
    End Sub

    Private Sub Borra1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Borra1.Click
        Dim posicion As Integer = DgFacturas.CurrentRowIndex
        If posicion < 0 Or posicion >= detFactura.Rows.Count Then Exit Sub
        detFactura.Rows.RemoveAt(posicion)
        CargarFacturasAfectadas()
    End Sub

    ''' <summary>
    ''' The instalments of the loaded invoices, and the note's amount as the sum of their part.
    ''' </summary>
    Private Sub CargarFacturasAfectadas()
        Dim total As Decimal = 0
        Dim ventas As New List(Of Long)
        For Each fila As DataRow In detFactura.Rows
            total += CDec(fila("Importe"))
            ventas.Add(Val(fila("Codventa")))
        Next
        If ventas.Count = 0 Then
            detFacturaAfectada = New DataTable("detFacturaAfectada")
        Else
            detFacturaAfectada = sentPagare.Ventas_Debitos_Cuotas(ventas, EmpCodigo).Tables(0)
        End If
        TxtMoneda7.TextoText(total.ToString)
        TxtMoneda3.TextoText(total.ToString)
        detCuotaPagare.Rows.Clear()
    End Sub
#End Region

#Region " Cuotas "
    ''' <summary>
    ''' Splits the note's amount into the chosen number of instalments, a month apart from the
    ''' first due date; the last one takes what rounding leaves.
    ''' </summary>
    Private Sub GenerarCuotas()
        detCuotaPagare.Rows.Clear()
        If TxtMoneda3.TxtMonedaBase = "" OrElse Not IsDate(TextBox14.Text) Then Exit Sub
        Dim total As Decimal = CDec(TxtMoneda3.Text)
        Dim cantidad As Integer = If(Opcion(CheckedListBox3) = 0, 1, CInt(NumericUpDown1.Value))
        Dim cuota As Decimal = Math.Round(total / cantidad, CandecimalPagare)
        Dim primero As Date = CDate(TextBox14.Text)
        For i As Integer = 1 To cantidad
            Dim importe As Decimal = If(i = cantidad, total - cuota * (cantidad - 1), cuota)
            detCuotaPagare.Rows.Add(i.ToString, primero.AddMonths(i - 1).ToShortDateString, importe.ToString("N" & CandecimalPagare))
        Next
    End Sub

    Private Sub DgCuotas_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgCuotas.CurrentCellChanged
        Dim posicion As Integer = DgCuotas.CurrentRowIndex
        If posicion < 0 Or posicion >= detCuotaPagare.Rows.Count Then Exit Sub
        TextBox9.Text = detCuotaPagare.Rows(posicion).Item("CUOTA").ToString
        TextBox10.Text = detCuotaPagare.Rows(posicion).Item("Vencimiento").ToString
        TxtMoneda5.TextoText(detCuotaPagare.Rows(posicion).Item("Importe").ToString)
    End Sub

    ''' <summary>
    ''' Changes the due date and amount of the instalment shown in the panel.
    ''' </summary>
    Private Sub Acepta2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Acepta2.Click
        If Not IsDate(TextBox10.Text) Then
            Mensaje("Ingrese el Vencimiento de la Cuota")
            TextBox10.Focus() : Exit Sub
        End If
        For Each fila As DataRow In detCuotaPagare.Rows
            If fila("CUOTA").ToString = TextBox9.Text Then
                fila("Vencimiento") = CDate(TextBox10.Text).ToShortDateString
                fila("Importe") = CDec(TxtMoneda5.Text).ToString("N" & CandecimalPagare)
            End If
        Next
    End Sub
#End Region

#Region " Codeudores "
    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress
        If Asc(e.KeyChar) = 42 Then
            MdBuscador.Buscar_Tabla("CODEUDORES", "RTRIM(NOMBRE) + ' ' + RTRIM(APELLIDO)", "CEDULA", "CEDULA", "Buscar Codeudores", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> "0" Then
                TextBox11.Text = MdBuscador.Campo_numero_tablas
                Label21.Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub Acepta3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Acepta3.Click
        Label21.Text = sentFuncion.Descripcion_Tabla("RTRIM(NOMBRE) + ' ' + RTRIM(APELLIDO)", "CODEUDORES", "CEDULA", TextBox11.Text.Trim, EmpCodigo)
        If Label21.Text = "0" Then
            Label21.Text = ""
            Mensaje("Codeudor inexistente. Favor Verifique....")
            TextBox11.Focus() : Exit Sub
        End If
        detCodeudor.Rows.Add(TextBox11.Text.Trim, Label21.Text)
        CheckedListBox2.SetItemChecked(1, True)
        TextBox11.Text = ""
    End Sub

    Private Sub Borrar3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Borrar3.Click
        Dim posicion As Integer = DgCodeudor.CurrentRowIndex
        If posicion < 0 Or posicion >= detCodeudor.Rows.Count Then Exit Sub
        detCodeudor.Rows.RemoveAt(posicion)
    End Sub
#End Region

#Region " Informe "
    ''' <summary>
    ''' The notes of the operation on screen, in the promissory-note layout.
    ''' </summary>
    Private Sub InformePagare()
        Dim Direccion As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\DsBalance.xsd"
        Principal.Ver = New VerInformes
        Principal.reporte = New impPagare_Nuevo
        Principal.reporte.SetDataSource(sentInformes.InfPagare(Direccion, EmpCodigo, EmpDescripcion, Val(TextBox1.Text)))
        Principal.Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Principal.Ver.MyCrystalReportViewer1.ReportSource = Principal.reporte
        Principal.Ver.Show()
    End Sub
#End Region

End Class
