''' <summary>
''' Aplicar recibo de anticipos: lo que un cobro no aplicó (SALDOCOBRO) se aplica a las cuotas
''' pendientes del mismo cliente y moneda (FACTURAAFECTADA, baja SALDOCUOTA) con
''' SentCobroRetencion.Modificar. Se recorren los cobros con anticipo; Buscar encuentra cualquier
''' cobro, y Eliminar deshace las aplicaciones del cobro en pantalla.
''' </summary>
Partial Public Class AplicarReciboCliente
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentCobro As New SentCobroRetencion.CobroRetencion
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    Dim dtFacturas As New DataTable

#Region "Procedimientos para manipular el formulario"
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = 27 Then Me.Close()
    End Sub
    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
        TxtMoneda3.ReadOnly = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
        TxtMoneda3.ReadOnly = False
    End Sub
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If (mensaje_desplegar <> "0") Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If
    End Sub
    Public Sub VerificarDatos()
        If CargarDatos Then
            ds.Clear()
            ds = sentCobro.DsRecorrerAnticipos(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        For Each txt As TextBox In New TextBox() {TextBox2, TextBox3, TextBox4, TextBox5, TextBox6}
            txt.Text = ""
            txt.Tag = 0
        Next
        For Each lbl As Label In New Label() {Label11, Label12, Label13}
            lbl.Text = ""
        Next
        For Each caja As TxtMoneda.TxtMoneda In New TxtMoneda.TxtMoneda() {TxtMoneda1, TxtMoneda2, TxtMoneda3}
            caja.TxtMonedaDecimales = 0
            caja.TextoSQL("0")
        Next
        dtFacturas = New DataTable
        MostrarFacturas()
    End Sub
    Public Sub texto()
        Label1.Text = "Recibo"
        Label2.Text = "Fecha"
        Label3.Text = "Cliente"
        Label4.Text = "Moneda"
        Label5.Text = "Importe"
        Label6.Text = "Anticipo"
        Label7.Text = "A Aplicar"
        cmdNuevo.Text = "&Aplicar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Desaplicar"
        cmdBuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

        Tool.SetToolTip(cmdNuevo, "Aplica el anticipo del recibo a las cuotas pendientes")
        Tool.SetToolTip(cmdGrabar, "Graba la aplicación")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(cmdEliminar, "Deshace las aplicaciones del recibo")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer recibo con anticipo")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el recibo anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente recibo al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último recibo con anticipo")
        Tool.SetToolTip(cmdBuscar, "Busca recibos")

        TextBox1.Visible = False
    End Sub
    Private Sub AplicarReciboCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        texto()
        HabilitarBotones()
        VerificarDatos()
        cmdNuevo.Focus()
    End Sub
#End Region

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Primero()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub

    ''' <summary>
    ''' Empieza a aplicar el anticipo del recibo en pantalla: las cuotas pendientes del cliente y
    ''' lo que se aplica a cada una, de la más antigua a la más nueva.
    ''' </summary>
    Public Sub Nuevo()
        If Val(TextBox1.Text) = 0 Then Exit Sub
        If Importe(TxtMoneda2) <= 0 Then
            Mensaje("El recibo no tiene anticipo para aplicar")
            Exit Sub
        End If
        dtFacturas = sentCobro.DsFacturasPendientes(Val(TextBox5.Tag), Val(TextBox6.Tag), Principal.EmpCodigo)
        If dtFacturas.Rows.Count = 0 Then
            Mensaje("El cliente no tiene cuotas pendientes en la moneda del recibo")
            dtFacturas = sentCobro.DsFacturasAfectadas(Val(TextBox1.Text))
            MostrarFacturas()
            Exit Sub
        End If
        DeshabilitarBotones()
        TxtMoneda3.TextoSQL(TxtMoneda2.TxtMonedaBase)
        Distribuir()
        MostrarFacturas()
        TxtMoneda3.Focus()
    End Sub

    Public Sub Grabar()
        DataGridView1.EndEdit()
        If Aplicado() = 0 Then Distribuir()
        For Each fila As DataRow In dtFacturas.Rows
            If CDec(fila("apagar")) < 0 Or CDec(fila("apagar")) > CDec(fila("saldo")) Then
                Mensaje("La cuota " & fila("cuota") & " de " & fila("numventa") & " no puede pagar más que su saldo")
                Exit Sub
            End If
        Next
        If Aplicado() = 0 Then
            Mensaje("No hay nada que aplicar")
            Exit Sub
        End If
        If Aplicado() > Importe(TxtMoneda2) Then
            Mensaje("Lo aplicado supera el anticipo del recibo")
            Exit Sub
        End If
        Dim fila0 As DataRow = DsMover.Tables(0).Rows(0)
        If sentCobro.Modificar(Val(TextBox1.Text), fila0("NUMCOMPROBANTE") & "", Principal.UsuCodigo, Principal.EmpCodigo, fila0("CODSUCURSAL"),
                               fila0("CODMONEDA"), fila0("CODCOMPROBANTE"), fila0("CODCOBRADOR"), fila0("CODCLIENTE"), fila0("CODFORCOBRO"),
                               Trim(fila0("TIPCOBRO") & ""), CInt(fila0("IMPORTECOBRO")), CInt(Importe(TxtMoneda2) - Aplicado()), CInt(fila0("TOTALDESCUENTO")),
                               CInt(fila0("COTIZACION1")), CInt(fila0("COTIZACION2")), Format(fila0("FECHACOBRO"), "dd/MM/yyyy"), dtFacturas) = True Then
            Mensaje("Recibo aplicado correctamente")
        Else
            Mensaje("El recibo no se ha aplicado")
            Exit Sub
        End If
        Dim codigo As Long = Val(TextBox1.Text)
        HabilitarBotones()
        CargarDatos = True
        VerificarDatos()
        AsignarDataBindsBuscarCodigo(codigo)
        cmdNuevo.Focus()
    End Sub

    Public Sub Cancelar()
        Dim codigo As Long = Val(TextBox1.Text)
        HabilitarBotones()
        AsignarDataBindsBuscarCodigo(codigo)
        cmdNuevo.Focus()
    End Sub

    ''' <summary>
    ''' Deshace todas las aplicaciones del recibo: las cuotas recuperan lo pagado y el recibo
    ''' vuelve a tener todo su importe como anticipo.
    ''' </summary>
    Public Sub Eliminar()
        If Val(TextBox1.Text) = 0 Then Exit Sub
        Dim dlg As New frmMensaje
        dlg.lblMensaje.Text = "Esta seguro de deshacer las aplicaciones del recibo?"
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
            Dim codigo As Long = Val(TextBox1.Text)
            If sentCobro.Desaplicar(codigo, False) Then
                CargarDatos = True
                VerificarDatos()
                AsignarDataBindsBuscarCodigo(codigo)
                Mensaje("Aplicaciones eliminadas")
            Else
                Mensaje("Las aplicaciones no fueron eliminadas")
            End If
        End If
        cmdNuevo.Focus()
    End Sub

    Public Sub Primero()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = 0
        AsignarDataBinds(ds)
    End Sub

    Public Sub Anterior()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position -= 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Siguiente()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position += 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Ultimo()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = Me.BindingContext(ds, "Table").Count - 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Buscar()
        MdBuscador.Buscar_Tabla("COBRANZAS CO INNER JOIN CLIENTES C ON C.CODCLIENTE = CO.CODCLIENTE",
                                "RTRIM(C.APELLIDO) + ', ' + RTRIM(C.NOMBRE)", "CO.CODCOBRANZA", "RTRIM(CO.NUMCOMPROBANTE)",
                                "Buscar Recibo", "CO.CODEMPRESA = ",
                                "", "", "CO.SALDOCOBRO", "Anticipo", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            AsignarDataBindsBuscarCodigo(Val(MdBuscador.Campo_clave_tablas))
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        TextBox1.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Text", ds, "Table.CODCOBRANZA"))
        TextBox1.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Text))
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)
        Limpiar()
        If parametro_busqueda = 0 Then Exit Sub
        DsMover = sentCobro.DsRecorrerDescripcion(parametro_busqueda, Principal.EmpCodigo)
        If DsMover.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Tables(0).Rows(0)
        TextBox1.Text = parametro_busqueda
        TextBox2.Text = Trim(fila("NUMTIPOCOMPRO") & "")
        TextBox3.Text = Trim(fila("NUMCOMPROBANTE") & "")
        Label11.Text = fila("DESCOMPROBANTE") & ""
        TextBox4.Text = Format(fila("FECHACOBRO"), "dd/MM/yyyy")
        TextBox5.Tag = fila("CODCLIENTE")
        TextBox5.Text = Trim(fila("NUMCLIENTE") & "")
        Label12.Text = fila("NOMBRES") & ""
        TextBox6.Tag = fila("CODMONEDA")
        TextBox6.Text = Trim(fila("NUMMONEDA") & "")
        Label13.Text = fila("DESMONEDA") & ""
        TxtMoneda1.TextoSQL(fila("IMPORTECOBRO") & "")
        TxtMoneda2.TextoSQL(fila("SALDOCOBRO") & "")
        TxtMoneda3.TextoSQL("0")
        dtFacturas = sentCobro.DsFacturasAfectadas(parametro_busqueda)
        MostrarFacturas()
    End Sub

#Region "Cuotas"
    Private Sub MostrarFacturas()
        DataGridView1.DataSource = dtFacturas
        For Each columna As DataGridViewColumn In DataGridView1.Columns
            columna.ReadOnly = columna.Name <> "apagar" Or Not cmdGrabar.Enabled
        Next
    End Sub

    ''' <summary>
    ''' Reparte lo que se aplica sobre las cuotas, la más antigua primero.
    ''' </summary>
    Public Sub Distribuir()
        Dim resto As Decimal = Math.Min(Importe(TxtMoneda3), Importe(TxtMoneda2))
        For Each fila As DataRow In dtFacturas.Rows
            Dim apagar As Decimal = Math.Min(resto, CDec(fila("saldo")))
            fila("apagar") = apagar
            resto -= apagar
        Next
    End Sub

    Private Function Aplicado() As Decimal
        Dim suma As Decimal = 0
        For Each fila As DataRow In dtFacturas.Rows
            suma += CDec(fila("apagar"))
        Next
        Return suma
    End Function

    Private Function Importe(ByVal caja As TxtMoneda.TxtMoneda) As Decimal
        If caja.TxtMonedaBase.Trim = "" Then Return 0
        Return CDec(caja.TxtMonedaBase)
    End Function

    Private Sub TxtMoneda3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda3.Validated
        If cmdGrabar.Enabled Then Distribuir()
    End Sub

    Private Sub TxtMoneda3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda3.KeyPress
        If Asc(e.KeyChar) = 13 Then
            DataGridView1.Focus()
            e.Handled = True
        End If
    End Sub
#End Region

End Class
