Imports System.Data.SqlClient

''' <summary>
''' Consulta de Documentos: everything about one debit (sale) of a client: its client, branch,
''' currency, seller and zone, amount and balance, the delivery and return sheets it went out and
''' came back on, its instalments, the collections paid on it and its sheet movements.
''' </summary>
Public Class ConsultaDebitoCliente
    Inherits System.Windows.Forms.Form

    Private SentDocumentosEntregados As New Global.SentDocumentosEntregados.SentDocumentosEntregados
    Private sentPagare As New SentPagare.Pagare
    Private sentFuncion As New Funcion.Funcion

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

    Private Sub ConsultaDebitoCliente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Tool.SetToolTip(Me.cmdMovimiento, "Consulta el Documento")
        Tool.SetToolTip(Me.cmdLimpiar, "Limpia los datos")
        Limpiar()
    End Sub

    Public Sub Limpiar()
        For Each caja As TextBox In New TextBox() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13}
            caja.Text = ""
            caja.ReadOnly = caja IsNot TextBox1 And caja IsNot TextBox2
        Next
        TextBox1.Tag = 0 : Label21.Text = ""
        dgCuotas.DataSource = Nothing : dgPagos.DataSource = Nothing : dgMovimientos.DataSource = Nothing
        TextBox1.Focus()
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        TextBox1.Tag = Val(sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox1.Text.Trim, EmpCodigo))
        Label21.Text = If(Val(TextBox1.Tag) = 0, "", sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", TextBox1.Tag, EmpCodigo))
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Asc(e.KeyChar) = 13 Then
            TextBox2.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 42 Then
            MdBuscador.Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(MdBuscador.Campo_clave_tablas)
                TextBox1.Text = MdBuscador.Campo_numero_tablas
                Label21.Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cmdMovimiento.PerformClick()
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 42 Then
            MdBuscador.Buscar_Tabla("VENTAS V INNER JOIN CLIENTES C ON C.CODCLIENTE = V.CODCLIENTE", "RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE)", "V.CODVENTA", "V.NUMVENTA", "Buscar Documentos", "V.CODCOMPROBANTE = @CodComprobante AND V.CODEMPRESA =", "", "", "CONVERT(VARCHAR(10),V.FECHAVENTA,103)", "Fecha", "", "", "", "", "", "", "", "@CodComprobante", Val(TextBox1.Tag))
            If MdBuscador.Campo_clave_tablas <> "0" Then
                TextBox2.Text = MdBuscador.Campo_numero_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub cmdMovimiento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMovimiento.Click
        Dim codventa As Long = Val(MdBuscador.LeerTabla("SELECT ISNULL(MAX(CODVENTA), 0) FROM VENTAS WHERE CODCOMPROBANTE = @CodComprobante AND NUMVENTA = @NumVenta AND CODEMPRESA = @EmpCodigo", "@CodComprobante", Val(TextBox1.Tag), "@NumVenta", TextBox2.Text.Trim).Rows(0)(0))
        If codventa = 0 Then
            Mensaje("Documento inexistente. Favor Verifique....")
            TextBox2.Focus()
            Exit Sub
        End If
        Consultar(codventa)
    End Sub

    ''' <summary>
    ''' Fills the screen with the debit's data, instalments, payments and movements.
    ''' </summary>
    Private Sub Consultar(ByVal codventa As Long)
        Dim datos As DataTable = SentDocumentosEntregados.DtCargarDetalleConsultaDebitosClientes(codventa, EmpCodigo)
        If datos Is Nothing OrElse datos.Rows.Count = 0 Then
            Mensaje("El Documento no tiene Cuotas a Cobrar...")
            Exit Sub
        End If
        Dim fila As DataRow = datos.Rows(0)
        TextBox3.Text = fila("NUMCLIENTE").ToString & " - " & fila("CLIENTE").ToString
        TextBox4.Text = fila("DESSUCURSAL").ToString
        TextBox5.Text = fila("DESMONEDA").ToString
        TextBox6.Text = fila("FECHAMOVIMIENTO").ToString
        TextBox7.Text = fila("DESVENDEDOR").ToString
        TextBox8.Text = fila("DESZONA").ToString & " - " & fila("DESCIUDAD").ToString
        TextBox9.Text = CDec(fila("IMPORTE")).ToString("N" & CANDECIMALESIMPORTE)
        TextBox10.Text = CDec(fila("SALDO")).ToString("N" & CANDECIMALESIMPORTE)
        TextBox11.Text = fila("FECHAVENCIMIENTO").ToString
        TextBox12.Text = Trim(fila("NUMTIPOCOMPROPLANILLA").ToString & " " & fila("NUMEROPLANILLA").ToString & " " & fila("DESCOBRADOR").ToString)
        Dim devuelta As DataTable = SentDocumentosEntregados.DtCargarDetalleConsultaDebitosClientes1(codventa, EmpCodigo)
        If devuelta IsNot Nothing AndAlso devuelta.Rows.Count > 0 Then
            TextBox13.Text = Trim(devuelta.Rows(0).Item("NUMTIPOCOMPROPLANILLA").ToString & " " & devuelta.Rows(0).Item("NUMEROPLANILLA").ToString)
        End If
        dgCuotas.DataSource = sentPagare.Ventas_Debitos_Cuotas({codventa}, EmpCodigo).Tables(0)
        dgPagos.DataSource = Leer(SentDocumentosEntregados.DrCargarGrillaPagos(codventa, EmpCodigo))
        dgMovimientos.DataSource = Leer(SentDocumentosEntregados.DrCargarGrillaMovimiento(codventa, EmpCodigo))
    End Sub

    Private Function Leer(ByVal lector As SqlDataReader) As DataTable
        Dim tabla As New DataTable
        Try
            tabla.Load(lector)
        Finally
            lector.Close()
        End Try
        Return tabla
    End Function

End Class
