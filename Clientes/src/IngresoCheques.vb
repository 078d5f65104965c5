''' <summary>
''' Ingreso de Cheques: a cheque received from a client (bank, number, drawer, dates, state,
''' amount and currency), saved by sentIngresoCheques as a collection with its cheque row;
''' browsed by bank and number, modified and deleted.
''' </summary>
Public Class IngresoCheques
    Inherits System.Windows.Forms.Form

    Private sentIngresoCheques As New sentIngresoCheques.IngresoCheque
    Private sentFuncion As New Funcion.Funcion
    Private dsCodigo As DataSet
    Private CargarDatos As Boolean = True
    ' Collection of the cheque on screen, 0 for a new one.
    Private codCobranza As Long

    Public Sub New()
        MyBase.New()
        InitializeComponent()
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

    Private Sub IngresoCheques_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Texto()
        Limpiar()
        VerificarDatos()
        HabilitarBotones()
        cmdNuevo.Focus()
    End Sub

    Public Sub Texto()
        Tool.SetToolTip(Me.cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(Me.cmdModificar, "Modifica el registro actual")
        Tool.SetToolTip(Me.cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(Me.cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(Me.cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(Me.cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(Me.cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(Me.cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(Me.cmdBuscarCodigo, "Busca registros")
        Tool.SetToolTip(Me.TextBox1, "* Busca Bancos")
        Tool.SetToolTip(Me.TextBox3, "* Busca Clientes")
    End Sub

    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True : cmdModificar.Enabled = True : cmdGrabar.Enabled = False : cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True : cmdBuscarCodigo.Enabled = True
        cmdPrimero.Enabled = True : cmdAnterior.Enabled = True : cmdSiguiente.Enabled = True : cmdUltimo.Enabled = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False : cmdModificar.Enabled = False : cmdGrabar.Enabled = True : cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False : cmdBuscarCodigo.Enabled = False
        cmdPrimero.Enabled = False : cmdAnterior.Enabled = False : cmdSiguiente.Enabled = False : cmdUltimo.Enabled = False
    End Sub

    ''' <summary>
    ''' Empty cheque taken in today, in the company's default currency and state, at rate 1.
    ''' </summary>
    Public Sub Limpiar()
        For Each caja As Control In New Control() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, Label21, Label22, Label23, Label24, Label25, Label26}
            caja.Text = "" : caja.Tag = 0
        Next
        codCobranza = 0
        Fecha1.Text = Now.ToShortDateString : Fecha2.Text = Now.ToShortDateString : Fecha3.Text = ""
        Predeterminado(TextBox8, Label26, "CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA")
        Predeterminado(TextBox5, Label24, "CODESTADO", "NUMESTADO", "DESESTADO", "ESTADOCHEQUE")
        DecimalMoneda()
        TxtMoneda1.Text = ""
        TxtMoneda2.TxtMonedaDecimales = 2 : TxtMoneda2.TextoSQL("1")
        TxtMoneda3.TxtMonedaDecimales = 2 : TxtMoneda3.TextoSQL("1")
        TextBox1.ReadOnly = False : TextBox2.ReadOnly = False
    End Sub

    Private Sub Predeterminado(ByVal caja As TextBox, ByVal descripcion As Label, ByVal campoCod As String, ByVal campoNum As String, ByVal campoDes As String, ByVal tabla As String)
        Dim dsPredeterminado As DataSet = sentFuncion.Predeterminado(campoCod, campoNum, campoDes, tabla, EmpCodigo, "PRIORIDAD")
        If dsPredeterminado.Tables(0).Rows.Count > 0 Then
            caja.Tag = dsPredeterminado.Tables(0).Rows(0).Item(campoCod)
            caja.Text = dsPredeterminado.Tables(0).Rows(0).Item(campoNum).ToString
            descripcion.Text = dsPredeterminado.Tables(0).Rows(0).Item(campoDes).ToString
        End If
    End Sub

    Private Sub DecimalMoneda()
        TxtMoneda1.TxtMonedaDecimales = Val(sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox8.Tag, EmpCodigo))
    End Sub

    ''' <summary>
    ''' Looks the number typed in caja up in tabla: its code goes to caja.Tag, its description to
    ''' the label; an unknown number leaves both empty.
    ''' </summary>
    Private Sub Codigo(ByVal caja As TextBox, ByVal descripcion As Label, ByVal campoCod As String, ByVal tabla As String, ByVal campoNum As String, ByVal campoDes As String)
        If caja.Text.Trim = "" Then
            caja.Tag = 0 : descripcion.Text = ""
            Exit Sub
        End If
        caja.Tag = Val(sentFuncion.Validar_Tabla(campoCod, tabla, campoNum, caja.Text.Trim, EmpCodigo))
        If Val(caja.Tag) = 0 Then
            descripcion.Text = ""
            Mensaje("Código inexistente. Favor Verifique....")
        Else
            descripcion.Text = sentFuncion.Descripcion_Tabla(campoDes, tabla, campoCod, caja.Tag, EmpCodigo)
        End If
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Codigo(TextBox1, Label21, "CODBANCO", "BANCO", "NUMBANCO", "DESBANCO")
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        Codigo(TextBox3, Label22, "CODCLIENTE", "CLIENTES", "NUMCLIENTE", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)")
        If Val(TextBox3.Tag) <> 0 And TextBox4.Text.Trim = "" Then
            ' The client's own collector is proposed.
            TextBox4.Tag = Val(sentFuncion.Descripcion_Tabla("ISNULL(CODCOBRADOR,0)", "CLIENTES", "CODCLIENTE", TextBox3.Tag, EmpCodigo))
            If Val(TextBox4.Tag) <> 0 Then
                TextBox4.Text = sentFuncion.Descripcion_Tabla("NUMCOBRADOR", "COBRADOR", "CODCOBRADOR", TextBox4.Tag, EmpCodigo)
                Label23.Text = sentFuncion.Descripcion_Tabla("DESCOBRADOR", "COBRADOR", "CODCOBRADOR", TextBox4.Tag, EmpCodigo)
            End If
        End If
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        Codigo(TextBox4, Label23, "CODCOBRADOR", "COBRADOR", "NUMCOBRADOR", "DESCOBRADOR")
    End Sub

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        Codigo(TextBox5, Label24, "CODESTADO", "ESTADOCHEQUE", "NUMESTADO", "DESESTADO")
    End Sub

    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        Codigo(TextBox6, Label25, "CODFORCOBRO", "TIPOFORMACOBRO", "NUMFORCOBRO", "DESFORCOBRO")
    End Sub

    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated
        Codigo(TextBox8, Label26, "CODMONEDA", "MONEDA", "NUMMONEDA", "DESMONEDA")
        DecimalMoneda()
        Dim dsCotizacion As DataSet = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox8.Tag, Fecha1.Text)
        If dsCotizacion.Tables(0).Rows.Count > 0 Then
            TxtMoneda2.TextoSQL(dsCotizacion.Tables(0).Rows(0).Item("Cotizacion1Venta").ToString)
            TxtMoneda3.TextoSQL(dsCotizacion.Tables(0).Rows(0).Item("Cotizacion2Venta").ToString)
        End If
    End Sub

    ''' <summary>
    ''' "*" in a code box opens the search of its table; Enter moves on.
    ''' </summary>
    Private Sub Codigos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress, TextBox8.KeyPress
        Dim caja As TextBox = CType(sender, TextBox)
        If Asc(e.KeyChar) = 13 Then
            Me.SelectNextControl(caja, True, True, True, True)
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 42 Then
            If caja Is TextBox1 Then
                MdBuscador.Buscar_Tabla("BANCO", "DESBANCO", "CODBANCO", "NUMBANCO", "Buscar Bancos", "", "", "", "", "", "", "", "", "", "", "", "")
            ElseIf caja Is TextBox3 Then
                Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            ElseIf caja Is TextBox4 Then
                MdBuscador.Buscar_Tabla("COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "Buscar Cobrador", "", "", "", "", "", "", "", "", "", "", "", "")
            ElseIf caja Is TextBox5 Then
                MdBuscador.Buscar_Tabla("ESTADOCHEQUE", "DESESTADO", "CODESTADO", "NUMESTADO", "Buscar Estado de Cheque", "", "", "", "", "", "", "", "", "", "", "", "")
            ElseIf caja Is TextBox6 Then
                MdBuscador.Buscar_Tabla("TIPOFORMACOBRO", "DESFORCOBRO", "CODFORCOBRO", "NUMFORCOBRO", "Buscar Forma de Cobro", "", "", "", "", "", "", "", "", "", "", "", "")
            Else
                MdBuscador.Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            End If
            If MdBuscador.Campo_clave_tablas <> "0" Then
                caja.Text = MdBuscador.Campo_numero_tablas
                caja.Focus()
                Me.SelectNextControl(caja, True, True, True, True)
            End If
            e.Handled = True
        End If
    End Sub

#Region " Menu Superior "
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Limpiar()
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar"
        TextBox1.Focus()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If codCobranza = 0 Then
            Mensaje("No ha seleccionado registro para modificar...")
            Exit Sub
        End If
        ' Bank and number identify the cheque and stay as they are.
        TextBox1.ReadOnly = True : TextBox2.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
        TextBox3.Focus()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        If MsgBox("¿Desea cancelar la operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ingreso de Cheques") = MsgBoxResult.Yes Then
            Limpiar()
            HabilitarBotones()
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If codCobranza = 0 Then
            Mensaje("No ha seleccionado registro para eliminar...")
            Exit Sub
        End If
        If MsgBox("¿Está seguro de eliminar este Cheque?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Cheque") = MsgBoxResult.Yes Then
            If sentIngresoCheques.Eliminar(Val(TextBox1.Tag), TextBox2.Text.Trim, codCobranza, Val(TextBox8.Tag), Val(TextBox6.Tag)) Then
                Mensaje("Registro Eliminado exitosamente...")
                Limpiar()
                CargarDatos = True
                VerificarDatos()
            Else
                Mensaje("Registro No fue Eliminado")
            End If
        End If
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
        MdBuscador.Buscar_Tabla("CHEQUERECIBIDO CR INNER JOIN COBRANZAS C ON C.CODCOBRANZA = CR.CODCOBRANZA INNER JOIN CLIENTES CL ON CL.CODCLIENTE = C.CODCLIENTE", "RTRIM(CL.APELLIDO) + ' ' + RTRIM(CL.NOMBRE)", "CR.CODBANCO", "RTRIM(CR.NUMCHEQUE)", "Buscar Cheques", "CR.CODEMPRESA =", "", "", "CONVERT(VARCHAR(10),CR.FECHAVCTO,103)", "Vencimiento", "CR.IMPORTE", "Importe", "", "", "", "", "")
        If Val(MdBuscador.Campo_clave_tablas) <> 0 Then
            Mostrar(MdBuscador.Campo_numero_tablas, Val(MdBuscador.Campo_clave_tablas))
        End If
    End Sub
#End Region

#Region " Mantención "
    Public Function Validaciones() As Boolean
        For Each requerido As Object() In New Object()() {
                New Object() {TextBox1, "Ingrese el Banco"}, New Object() {TextBox3, "Ingrese el Cliente"}, New Object() {TextBox4, "Ingrese el Cobrador"},
                New Object() {TextBox5, "Ingrese el Estado del Cheque"}, New Object() {TextBox6, "Ingrese la Forma de Cobro"}, New Object() {TextBox8, "Ingrese la Moneda"}}
            Dim caja As TextBox = CType(requerido(0), TextBox)
            If Val(caja.Tag) = 0 Then
                Mensaje(CStr(requerido(1)))
                caja.Focus() : Return False
            End If
        Next
        If TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese el Número de Cheque")
            TextBox2.Focus() : Return False
        End If
        For Each fecha As Fecha.Fecha In New Fecha.Fecha() {Fecha1, Fecha2, Fecha3}
            If fecha.FechaCadena = "" Then
                Mensaje(If(fecha.Mensaje <> "0", fecha.Mensaje, "Ingrese la Fecha"))
                fecha.Focus() : Return False
            End If
        Next
        If TxtMoneda1.TxtMonedaBase = "" OrElse CDec(TxtMoneda1.Text) <= 0 Then
            Mensaje("Ingrese el Importe del Cheque")
            TxtMoneda1.Focus() : Return False
        End If
        If cmdGrabar.Text = "&Grabar" And sentFuncion.DsRecorrerTabla("CODBANCO", "CHEQUERECIBIDO", "NUMCHEQUE", TextBox2.Text.Trim, EmpCodigo).Tables(0).Select("NUMCODIGO = '" & Val(TextBox1.Tag) & "'").Length > 0 Then
            Mensaje("El Cheque ya fue ingresado para este Banco...")
            TextBox2.Focus() : Return False
        End If
        Return True
    End Function

    Public Sub Grabar()
        If Not Validaciones() Then Exit Sub
        Dim guardado As Boolean
        If cmdGrabar.Text = "&Grabar Mod." Then
            guardado = sentIngresoCheques.Modificar(codCobranza, Val(TextBox1.Tag), TextBox2.Text.Trim, SucCodigo, Val(TextBox3.Tag), Val(TextBox4.Tag), Fecha1.FechaCadena, Fecha2.FechaCadena, Fecha3.FechaCadena,
                                                    Val(TextBox5.Tag), Val(TextBox6.Tag), TextBox7.Text.Trim, CDec(TxtMoneda1.Text), Val(TextBox8.Tag), CDec(TxtMoneda2.Text), CDec(TxtMoneda3.Text), UsuCodigo, EmpCodigo)
        Else
            ' Amounts and rates go in as SQL numbers (point for decimals).
            guardado = sentIngresoCheques.Insertar(Val(TextBox1.Tag), TextBox2.Text.Trim, SucCodigo, Val(TextBox3.Tag), Val(TextBox4.Tag), Fecha1.FechaCadena, Fecha2.FechaCadena, Fecha3.FechaCadena,
                                                   Val(TextBox5.Tag), Val(TextBox6.Tag), TextBox7.Text.Trim, TxtMoneda1.TxtMonedaBase.Replace(",", "."), Val(TextBox8.Tag),
                                                   TxtMoneda2.TxtMonedaBase.Replace(",", "."), TxtMoneda3.TxtMonedaBase.Replace(",", "."), UsuCodigo, EmpCodigo)
        End If
        If guardado Then
            Mensaje("Registro guardado correctamente...")
            HabilitarBotones()
            CargarDatos = True
            Mostrar(TextBox2.Text.Trim, Val(TextBox1.Tag))
        Else
            Mensaje("El registro no se ha guardado...")
        End If
    End Sub

    Public Sub VerificarDatos()
        If CargarDatos Then
            dsCodigo = sentIngresoCheques.DsRecorrerCodigo(EmpCodigo)
            CargarDatos = False
        End If
    End Sub

    Private Sub AsignarDataBinds()
        If Me.BindingContext(dsCodigo, "Table").Count = 0 Then Exit Sub
        Dim fila As DataRowView = CType(Me.BindingContext(dsCodigo, "Table").Current, DataRowView)
        Mostrar(fila("NUMCHEQUE").ToString.Trim, Val(fila("CODBANCO")))
    End Sub

    ''' <summary>
    ''' Shows the cheque of the bank with that number.
    ''' </summary>
    Private Sub Mostrar(ByVal numcheque As String, ByVal codbanco As Long)
        Dim dsCheque As DataSet = sentIngresoCheques.DsRecorrerDescripcion(numcheque, codbanco, EmpCodigo)
        If dsCheque.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = dsCheque.Tables(0).Rows(0)
        codCobranza = Val(fila("CODCOBRANZA"))
        TextBox1.Tag = fila("CODBANCO") : TextBox1.Text = fila("NUMBANCO").ToString : Label21.Text = fila("DESBANCO").ToString
        TextBox2.Text = fila("NUMCHEQUE").ToString
        TextBox3.Tag = fila("CODCLIENTE") : TextBox3.Text = fila("NUMCLIENTE").ToString : Label22.Text = fila("CLIENTE").ToString
        TextBox4.Tag = fila("CODCOBRADOR") : TextBox4.Text = fila("NUMCOBRADOR").ToString : Label23.Text = fila("DESCOBRADOR").ToString
        Fecha1.Text = fila("FECHAINGRESO").ToString : Fecha2.Text = fila("FECHAPROCESO").ToString : Fecha3.Text = fila("FECHAVENCIMIENTO").ToString
        TextBox5.Tag = fila("CODESTADO") : TextBox5.Text = fila("NUMESTADO").ToString : Label24.Text = fila("DESESTADO").ToString
        TextBox6.Tag = fila("CODFORCOBRO") : TextBox6.Text = fila("NUMFORCOBRO").ToString : Label25.Text = fila("DESFORCOBRO").ToString
        TextBox7.Text = fila("LIBRADOR").ToString
        TextBox8.Tag = fila("CODMONEDA") : TextBox8.Text = fila("NUMMONEDA").ToString : Label26.Text = fila("DESMONEDA").ToString
        DecimalMoneda()
        TxtMoneda1.TextoSQL(fila("IMPORTE").ToString)
        TxtMoneda2.TextoSQL(fila("COTIZACION1").ToString) : TxtMoneda3.TextoSQL(fila("COTIZACION2").ToString)
        TextBox1.ReadOnly = False : TextBox2.ReadOnly = False
    End Sub
#End Region

End Class
