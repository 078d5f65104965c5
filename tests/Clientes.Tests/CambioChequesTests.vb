Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' The cheque exchanges of MdiClientes (Varios Cheques por Varios, Un Cheque por Varios) through
''' the screens' own code, on rows of a company of their own (981) written here and removed
''' afterwards. The cheque payment form has the code 2 and a number other than "CHE".
''' </summary>
Public Class CambioChequesTests
    Implements IDisposable

    ' What the search dialog is answered with.
    Private filtro As String

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 981
        Principal.UsuCodigo = 1
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9811, 981, 'G98', 'GUARANI', 0, 1)",
                 "INSERT INTO BANCO (CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES (9811, 981, 'B98', 'BANCO NOVENTA Y OCHO')",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO) VALUES (9811, 981, 'E98', 'EN CARTERA'), (9812, 981, '0', 'RECIBIDO')",
                 "INSERT INTO LIBRADOR (CODLIBRADOR, CODEMPRESA, NUMLIBRADOR, DESLIBRADOR) VALUES (9811, 981, 'L98', 'LIBRADOR NUEVO')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9811, 981, 'CC8', 'CAMBIO DE CHEQUES')",
                 "INSERT INTO TIPOFORMACOBRO (CODFORCOBRO, CODEMPRESA, NUMFORCOBRO, DESFORCOBRO) VALUES (2, 981, 'CH8', 'CHEQUE')",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR) VALUES (9811, 981, 'V98', 'VENDEDOR')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODVENDEDOR, RUC) VALUES (9811, 981, 'C98', 'OCHO', 'ANA', 9811, '800-1')",
                 "INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODCLIENTE, CODMONEDA, CODFORCOBRO, NUMCOMPROBANTE, FECHACOBRO, IMPORTECOBRO, SALDOCOBRO) VALUES (9811, 981, 9811, 9811, 2, 'REC-98', '2026-03-05', 100000, 0)",
                 "INSERT INTO FACTURAAFECTADA (CODAFECTADA, CODEMPRESA, CODCOBRANZA, CODVENTA, CODNUMEROCUOTA, IMPORTE) VALUES (9811, 981, 9811, 9811, 1, 100000)",
                 "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODESTADO, CODMONEDA, FECHAVCTO, FECHA_INGRESO, IMPORTE, LIBRADOR) VALUES " &
                 "('CH981', 9811, 9811, 981, 9811, 9811, '2026-06-01', '2026-03-05', 60000, 'LIBRADOR UNO'), ('CH982', 9811, 9811, 981, 9811, 9811, '2026-06-15', '2026-03-05', 40000, 'LIBRADOR DOS')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM CAMBIOCHEQUEFACTURAAFECTADA WHERE CODCAMBIO IN (SELECT CODCAMBIO FROM CAMBIOCHEQUE WHERE CODEMPRESA = 981)",
                "DELETE FROM CAMBIOCHEQUEDET WHERE CODCAMBIO IN (SELECT CODCAMBIO FROM CAMBIOCHEQUE WHERE CODEMPRESA = 981)", "DELETE FROM CAMBIOCHEQUE WHERE CODEMPRESA = 981",
                "DELETE FROM CHEQUERECIBIDO WHERE CODEMPRESA = 981", "DELETE FROM FACTURAAFECTADA WHERE CODEMPRESA = 981", "DELETE FROM COBRANZAS WHERE CODEMPRESA = 981",
                "DELETE FROM CLIENTES WHERE CODEMPRESA = 981", "DELETE FROM VENDEDOR WHERE CODEMPRESA = 981", "DELETE FROM TIPOFORMACOBRO WHERE CODEMPRESA = 981", "DELETE FROM TIPOCOMPROBANTE WHERE CODEMPRESA = 981",
                "DELETE FROM LIBRADOR WHERE CODEMPRESA = 981", "DELETE FROM ESTADOCHEQUE WHERE CODEMPRESA = 981", "DELETE FROM BANCO WHERE CODEMPRESA = 981",
                "DELETE FROM MONEDA WHERE CODEMPRESA = 981"}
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
    ''' Answers the dialogs the screen opens: picks in the search the row filtro filters to, says
    ''' Yes to the question and closes message boxes.
    ''' </summary>
    Private Function Responder() As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If TypeOf f Is Buscar Then
                                       f.Controls.Find("txtFiltro", True)(0).Text = filtro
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

    ' Types into the named fields without leaving them (a value "text|tag" also gives the code).
    Private Shared Sub Escribir(ByVal f As Form, ByVal ParamArray campos() As String)
        For Each campo As String In campos
            Dim partes() As String = campo.Split("="c)
            Dim c As Control = f.Controls.Find(partes(0), True)(0)
            c.Text = partes(1).Split("|"c)(0)
            If partes(1).Contains("|") Then c.Tag = partes(1).Split("|"c)(1)
        Next
    End Sub

    Private Shared Function Estado(ByVal cheque As String) As String
        Return Principal.funcion.Descripcion_Tabla("CODESTADO", "CHEQUERECIBIDO", "NUMCHEQUE", cheque, 981)
    End Function

    <Fact>
    Public Sub CambioChequesVarios_ExchangesTwoChequesForTwoNewOnes()
        Dim t As System.Windows.Forms.Timer = Responder()
        Dim f As New CambioChequesVarios
        Try
            f.Show()
            Escribir(f, "TextBox38=CC8")
            filtro = "CH981"
            CType(f.Controls.Find("cmdBuscar", True)(0), Button).PerformClick()
            filtro = "CH982"
            Pulsar(f.Controls.Find("Volcar3", True)(0))
            For Each numero As String In New String() {"N981", "N982"}
                Escribir(f, "TextBox35=CH8", "TxtMoneda6=50.000", "TextBox9=B98", "TextBox19=" & numero, "TextBox15=G98", "Fecha1=05/07/2026", "Fecha2=10/07/2026", "TextBox21=L98")
                CType(f.Controls.Find("CheckBox2", True)(0), CheckBox).Checked = (numero = "N981")
                Pulsar(f.Controls.Find("Volcar4", True)(0))
            Next
            CType(f.Controls.Find("cmdGrabar", True)(0), Button).PerformClick()
            Assert.Equal("5", Estado("CH981"))
            Assert.Equal("5", Estado("CH982"))
            Assert.Equal("9812", Estado("N981"))
            Assert.Equal("9812", Estado("N982"))
            Assert.Equal("9811", Principal.funcion.Descripcion_Tabla("CODCOBRANZA", "CHEQUERECIBIDO", "NUMCHEQUE", "N982", 981))
            ' Only the new cheque with interest is commissionable.
            Assert.Equal("1", Principal.funcion.Descripcion_Tabla("COMISIONABLE", "CHEQUERECIBIDO", "NUMCHEQUE", "N981", 981))
            Assert.Equal("0", Principal.funcion.Descripcion_Tabla("COMISIONABLE", "CHEQUERECIBIDO", "NUMCHEQUE", "N982", 981))
            Dim cambio As String = Principal.funcion.Descripcion_Tabla("CODCAMBIO", "CAMBIOCHEQUE", "NUMCHEQUE", "CH981", 981)
            Assert.Equal(cambio, Principal.funcion.Descripcion_Tabla("CODCAMBIO", "CAMBIOCHEQUE", "NUMCHEQUE", "CH982", 981))
            Assert.Equal(100000D, CDec(Principal.funcion.Descripcion_Tabla("TOTAL", "CAMBIOCHEQUE", "NUMCHEQUE", "CH982", 981).Replace(".", ",")))
            Assert.Equal("1", Principal.funcion.Descripcion_Tabla("NUMCAMBIO", "CAMBIOCHEQUE", "NUMCHEQUE", "CH982", 981))
            Assert.Equal(cambio, Principal.funcion.Descripcion_Tabla_Especial("CODCAMBIO", "CAMBIOCHEQUEDET", "NUMCHEQUE", "N981"))
            Assert.Equal(cambio, Principal.funcion.Descripcion_Tabla_Especial("CODCAMBIO", "CAMBIOCHEQUEDET", "NUMCHEQUE", "N982"))
            Assert.Equal("9811", Principal.funcion.Descripcion_Tabla_Especial("CODVENTA", "CAMBIOCHEQUEFACTURAAFECTADA", "CODCAMBIO", cambio))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CambioChequesVarios_RefusesALineWithoutPaymentForm()
        Dim t As System.Windows.Forms.Timer = Responder()
        Dim f As New CambioChequesVarios
        Try
            f.Show()
            filtro = "CH981"
            CType(f.Controls.Find("cmdBuscar", True)(0), Button).PerformClick()
            Escribir(f, "TextBox35=", "TxtMoneda6=60.000", "Fecha2=10/07/2026")
            Pulsar(f.Controls.Find("Volcar4", True)(0))
            Assert.Equal(0, CType(CType(f.Controls.Find("dgDetalle", True)(0), DataGrid).DataSource, DataView).Count)
            CType(f.Controls.Find("cmdGrabar", True)(0), Button).PerformClick()
            Assert.Equal("9811", Estado("CH981"))
            Assert.Equal("0", Principal.funcion.Descripcion_Tabla("CODCAMBIO", "CAMBIOCHEQUE", "NUMCHEQUE", "CH981", 981))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ImprimirChequesCambiados_StarFindsTheExchangeOfTheOldCheque()
        Ejecutar("INSERT INTO CAMBIOCHEQUE (CODCAMBIO, CODEMPRESA, NUMCAMBIO, NUMCHEQUE, CODBANCO, FECHACAMBIO, TOTAL) VALUES (98101, 981, '98', 'CH981', 9811, '2026-03-10', 60000)",
                 "INSERT INTO CAMBIOCHEQUEDET (CODCAMBIO, NUMCHEQUE, CODBANCO, FECHAVCTO, IMPORTE) VALUES (98101, 'N984', 9811, '2026-07-10', 60000)")
        Dim t As System.Windows.Forms.Timer = Responder()
        Dim f As New ImprimirChequesCambiados
        Try
            f.Show()
            filtro = "CH981"
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TextBox1, New Object() {New KeyPressEventArgs("*"c)})
            Assert.Equal("98101", CStr(f.TextBox1.Tag))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CambioCheque_StoresTheNewChequeOfTheExchange()
        Dim t As System.Windows.Forms.Timer = Responder()
        Dim f As New CambioCheque
        Try
            f.Show()
            filtro = "CH981"
            CType(f.Controls.Find("RadioButton2", True)(0), RadioButton).Checked = True
            CType(f.Controls.Find("cmdBuscar", True)(0), Button).PerformClick()
            f.Controls.Find("TextBox24", True)(0).CausesValidation = False
            Escribir(f, "TextBox24=CH8|2", "TxtMoneda6=60.000", "TextBox9=B98|9811", "TextBox19=N983", "TextBox15=G98|9811", "Fecha1=05/07/2026", "Fecha2=10/07/2026",
                     "TextBox22=0|9812", "TextBox21=L98|9811", "TextBox20=LIBRADOR NUEVO")
            Pulsar(f.Controls.Find("Volcar2", True)(0))
            CType(f.Controls.Find("cmdGrabar", True)(0), Button).PerformClick()
            Assert.Equal("5", Estado("CH981"))
            Assert.Equal("9812", Estado("N983"))
            Assert.Equal("9811", Principal.funcion.Descripcion_Tabla("CODBANCO", "CHEQUERECIBIDO", "NUMCHEQUE", "N983", 981))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CambioCheque_KeepsTheLineWhoseChequeNumberIsMissing()
        Dim t As System.Windows.Forms.Timer = Responder()
        Dim f As New CambioCheque
        Try
            f.Show()
            filtro = "CH981"
            CType(f.Controls.Find("RadioButton2", True)(0), RadioButton).Checked = True
            CType(f.Controls.Find("cmdBuscar", True)(0), Button).PerformClick()
            f.Controls.Find("TextBox24", True)(0).CausesValidation = False
            Escribir(f, "TextBox24=CH8|2", "TxtMoneda6=60.000", "TextBox9=B98|9811", "TextBox19=", "TextBox21=L98|9811", "txtFocus=linea")
            ' Enter on the drawer's name: txtFocus gets the focus with "linea".
            GetType(Control).GetMethod("OnGotFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls.Find("txtFocus", True)(0), New Object() {EventArgs.Empty})
            Assert.Equal("B98", f.Controls.Find("TextBox9", True)(0).Text)
            Assert.Equal("L98", f.Controls.Find("TextBox21", True)(0).Text)
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    ' A blank due date, then a blank entry date (left and added): each is refused with a message.
    <Fact>
    Public Sub CambioCheque_RefusesTheLineWhoseDateIsBlank()
        Dim t As System.Windows.Forms.Timer = Responder()
        Dim f As New CambioCheque
        Try
            f.Show()
            filtro = "CH981"
            CType(f.Controls.Find("RadioButton2", True)(0), RadioButton).Checked = True
            CType(f.Controls.Find("cmdBuscar", True)(0), Button).PerformClick()
            f.Controls.Find("TextBox24", True)(0).CausesValidation = False
            Escribir(f, "TextBox24=CH8|2", "TxtMoneda6=60.000", "TextBox9=B98|9811", "TextBox19=N983", "TextBox15=G98|9811", "Fecha1=05/07/2026", "Fecha2=",
                     "TextBox22=0|9812", "TextBox21=L98|9811", "TextBox20=LIBRADOR NUEVO")
            Pulsar(f.Controls.Find("Volcar2", True)(0))
            Escribir(f, "Fecha1=", "Fecha2=10/07/2026")
            GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls.Find("Fecha2", True)(0), New Object() {EventArgs.Empty})
            Pulsar(f.Controls.Find("Volcar2", True)(0))
            Assert.Equal(0, CType(CType(f.Controls.Find("dgDetalle", True)(0), DataGrid).DataSource, DataView).Count)
            Assert.Equal("N983", f.Controls.Find("TextBox19", True)(0).Text)
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

End Class
