Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' The cheque exchange, the taxpayer look-up and the sheet of overdue invoices, each job through
''' the screen's own code, on rows of a company of their own (930) written here and removed
''' afterwards.
''' </summary>
Public Class CambioChequeRucFacturasVencidasTests
    Implements IDisposable

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 930
        Principal.UsuCodigo = 1
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9301, 930, 'G93', 'GUARANI', 0, 1)",
                 "INSERT INTO BANCO (CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES (9301, 930, 'B93', 'BANCO NOVENTA Y TRES')",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO) VALUES (9301, 930, 'E93', 'EN CARTERA')",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES (9301, 930, 'V93', 'VENDEDOR NOVENTA')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODVENDEDOR, RUC) VALUES (9301, 930, 'C93', 'PRIMERO', 'ANA', 9301, '800-1')",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODMONEDA, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO) VALUES (9301, 930, 9301, 9301, 'REC-93', '2026-03-05', 70000, 0)",
                 "INSERT INTO FACTURAAFECTADA (CODAFECTADA, CODEMPRESA, CODCOBRANZA, CODVENTA, CODNUMEROCUOTA, IMPORTE) VALUES (9301, 930, 9301, 9301, 1, 70000)",
                 "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, FECHA_INGRESO, IMPORTE, LIBRADOR) VALUES ('CH931', 9301, 9301, 930, 9301, 9301, '2026-06-01', '2026-03-05', 70000, 'LIBRADOR UNO')",
                 "INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODCLIENTE, CODVENDEDOR, CODMONEDA, NUMVENTA, FECHAVENTA) VALUES (9301, 930, 9301, 9301, 9301, '001-9301', '2026-01-02')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9301, 930, 1, 150000, 50000, '2026-03-10')",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9301, 930, 2, 150000, 150000, '2026-06-10')",
                 "INSERT INTO LISTARUC (NUMRUC, CODIGO, DENOMINACION, FECHABASE) VALUES ('4567893', '1', 'GOMEZ ROJAS, MARIA LUISA', '2026-01-01')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM CAMBIOCHEQUEFACTURAAFECTADA WHERE CODCAMBIO IN (SELECT CODCAMBIO FROM CAMBIOCHEQUE WHERE CODEMPRESA = 930)",
                "DELETE FROM CAMBIOCHEQUEDET WHERE CODCAMBIO IN (SELECT CODCAMBIO FROM CAMBIOCHEQUE WHERE CODEMPRESA = 930)", "DELETE FROM CAMBIOCHEQUE WHERE CODEMPRESA = 930",
                "DELETE FROM CHEQUERECIBIDO WHERE CODEMPRESA = 930", "DELETE FROM FACTURAAFECTADA WHERE CODEMPRESA = 930", "DELETE FROM COBRANZAS WHERE CODEMPRESA = 930",
                "DELETE FROM FACTURACOBRAR WHERE CODEMPRESA = 930", "DELETE FROM VENTAS WHERE CODEMPRESA = 930", "DELETE FROM CLIENTES WHERE CODEMPRESA = 930",
                "DELETE FROM VENDEDOR WHERE CODEMPRESA = 930", "DELETE FROM ESTADOCHEQUE WHERE CODEMPRESA = 930", "DELETE FROM BANCO WHERE CODEMPRESA = 930",
                "DELETE FROM MONEDA WHERE CODEMPRESA = 930", "DELETE FROM LISTARUC WHERE NUMRUC = '4567893'"}
        End Get
    End Property

    Private Shared Sub Ejecutar(ByVal ParamArray sentencias() As String)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Answers the dialogs the screen opens: picks in the search the row texto filters to, says
    ''' Yes to the question and closes message boxes.
    ''' </summary>
    Private Shared Function Responder(ByVal texto As String) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If TypeOf f Is Buscar Then
                                       f.Controls.Find("txtFiltro", True)(0).Text = texto
                                       CType(f.Controls.Find("cmdAceptar", True)(0), Button).PerformClick()
                                   ElseIf TypeOf f Is frmMensaje Then
                                       CType(f.Controls.Find("cmdSi", True)(0), Button).PerformClick()
                                   ElseIf f.GetType().Name.Contains("MessageBox") Then
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Sub Pulsar(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CambioCheque_ExchangesTheChequeForCash()
        Dim t As System.Windows.Forms.Timer = Responder("CH931")
        Dim f As New CambioCheque
        Try
            f.Show()
            ' The cheque was received in a collection (CHEQUERECIBIDO), not at the cash register.
            CType(f.Controls.Find("RadioButton2", True)(0), RadioButton).Checked = True
            CType(f.Controls.Find("cmdBuscar", True)(0), Button).PerformClick()
            Assert.Equal("B93", f.Controls.Find("TextBox17", True)(0).Text.Trim)
            ' The new line: 70.000 in cash (payment form 1) due on 10/07/2026, added by its picture.
            Dim forma As Control = f.Controls.Find("TextBox24", True)(0)
            ' The line is typed in without leaving the fields: under Mono a message box takes the
            ' focus, and the empty payment form the screen focuses would ask again without end.
            forma.CausesValidation = False
            forma.Text = "EFE"
            forma.Tag = 1
            f.Controls.Find("TxtMoneda6", True)(0).Text = "70.000"
            f.Controls.Find("Fecha2", True)(0).Text = "10/07/2026"
            Pulsar(f.Controls.Find("Volcar2", True)(0))
            CType(f.Controls.Find("cmdGrabar", True)(0), Button).PerformClick()
            Assert.Equal("5", Principal.funcion.Descripcion_Tabla("CODESTADO", "CHEQUERECIBIDO", "NUMCHEQUE", "CH931", 930))
            Dim cambio As String = Principal.funcion.Descripcion_Tabla("CODCAMBIO", "CAMBIOCHEQUE", "NUMCHEQUE", "CH931", 930)
            Assert.Equal(70000D, CDec(Principal.funcion.Descripcion_Tabla("TOTAL", "CAMBIOCHEQUE", "NUMCHEQUE", "CH931", 930).Replace(".", ",")))
            Assert.Equal("10/07/2026", Principal.funcion.Descripcion_Tabla_Especial("CONVERT(VARCHAR(10), FECHAVCTO, 103)", "CAMBIOCHEQUEDET", "CODCAMBIO", cambio))
            Assert.Equal("9301", Principal.funcion.Descripcion_Tabla_Especial("CODVENTA", "CAMBIOCHEQUEFACTURAAFECTADA", "CODCAMBIO", cambio))
        Finally
            ' Mono validates every field as the window closes; the timer answers what they say.
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RUC_SET_SplitsTheTaxpayersNameWhenNotYetAClient()
        Dim f As New RUC_SET
        Try
            f.Show()
            Dim ruc As Control = f.Controls.Find("TextBox4", True)(0)
            ruc.Text = "4567893-1"
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ruc, New Object() {New KeyPressEventArgs(ChrW(13))})
            Assert.Equal("MARIA LUISA", f.Controls.Find("TextBox2", True)(0).Text)
            Assert.Equal("GOMEZ ROJAS", f.Controls.Find("TextBox3", True)(0).Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProcesarFacturasVencidas_ListsTheSellersInstalmentsDueInTheMonth()
        Dim f As New frmProcesarFacturasVencidas
        Try
            f.Show()
            CType(f.Controls.Find("txtAno", True)(0), NumericUpDown).Value = 2026
            CType(f.Controls.Find("txtMes", True)(0), NumericUpDown).Value = 3
            f.Controls.Find("txtDesdeVendedor", True)(0).Text = "V93"
            CType(f.Controls.Find("cmdVerificar", True)(0), Button).PerformClick()
            Assert.Equal("1", f.Controls.Find("txtCantidadFacturas", True)(0).Text)
            Assert.Equal("50.000", f.Controls.Find("txtSaldoFacturas", True)(0).Text)
        Finally
            f.Close()
        End Try
    End Sub

End Class
