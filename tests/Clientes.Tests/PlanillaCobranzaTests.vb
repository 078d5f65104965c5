Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Linq
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Procesos > Planilla de Cobranza y Caja: a sheet saved through the screen with the currencies the
''' program reads from its OndaNet.xml, on rows of a company of its own (952) named as the seed's
''' currencies, written here and removed afterwards.
''' </summary>
Public Class PlanillaCobranzaTests
    Implements IDisposable

    Private ReadOnly empresa As Long = Principal.EmpCodigo
    Private ReadOnly sucursal As Long = Principal.SucCodigo
    Private ReadOnly usuario As Long = Principal.UsuCodigo

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.Iniciar()
        Principal.EmpCodigo = 952
        Principal.SucCodigo = 952
        Principal.UsuCodigo = 952
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9521, 952, 'GS', 'GUARANIES', 0, 1)",
                 "INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9522, 952, 'US$', 'DOLARES', 2, 0)",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (952, 952, 'S52', 'SUCURSAL CINCUENTA')",
                 "INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (9521, 952, 'C52', 'COBRADOR CINCUENTA')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODCOBRADOR) VALUES (9521, 952, '9521', 'PRUEBA', 'CINCUENTA', 9521)",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9521, 952, 'F52', 'FACTURA CREDITO')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9522, 952, 'PL52', 'PLANILLA')",
                 "INSERT INTO TIPOCOMPROBANTE (CODCOMPROBANTE, CODEMPRESA, NUMTIPOCOMPRO, DESCOMPROBANTE) VALUES (9523, 952, 'PAG', 'PAGARE')",
                 "INSERT INTO VENTAS (CODVENTA, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODMONEDA, CODCOMPROBANTE, NUMVENTA, FECHAVENTA, COTIZACION1) VALUES (9521, 952, 952, 9521, 9521, 9521, '001-9521', '2031-03-02', 1)",
                 "INSERT INTO FACTURACOBRAR (CODVENTA, CODEMPRESA, CODNUMEROCUOTA, IMPORTECUOTA, SALDOCUOTA, FECHAVCTO) VALUES (9521, 952, 1, 150000, 150000, '2031-04-10')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
        Principal.EmpCodigo = empresa
        Principal.SucCodigo = sucursal
        Principal.UsuCodigo = usuario
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM DOCUMENTOSENTREGADOS WHERE CODEMPRESA = 952", "DELETE FROM DETPC WHERE CODEMPRESA = 952",
                "DELETE FROM PAGARECUOTAS WHERE CODPAGARE IN (SELECT CODPAGARE FROM PAGARE WHERE CODEMPRESA = 952)", "DELETE FROM PAGAREFACTURA WHERE CODEMPRESA = 952",
                "DELETE FROM PAGAREDEUDORES WHERE CODEMPRESA = 952", "DELETE FROM PAGARE WHERE CODEMPRESA = 952", "DELETE FROM AUDITORIAMOVIMIENTOS WHERE EMPRESA = 952",
                "DELETE FROM FACTURACOBRAR WHERE CODEMPRESA = 952", "DELETE FROM VENTAS WHERE CODEMPRESA = 952", "DELETE FROM CLIENTES WHERE CODEMPRESA = 952",
                "DELETE FROM COBRADOR WHERE CODEMPRESA = 952", "DELETE FROM SUCURSAL WHERE CODEMPRESA = 952", "DELETE FROM TIPOCOMPROBANTE WHERE CODEMPRESA = 952",
                "DELETE FROM MONEDA WHERE CODEMPRESA = 952"}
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

    Private Shared Function Campo(ByVal pantalla As Form, ByVal nombre As String) As Control
        Return pantalla.Controls.Find(nombre, True)(0)
    End Function

    ''' <summary>
    ''' Clicks the named button of the screen (also the image buttons, which are no Button).
    ''' </summary>
    Private Shared Sub Pulsar(ByVal pantalla As Form, ByVal nombre As String)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Campo(pantalla, nombre), New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub Escribir(ByVal pantalla As Form, ByVal ParamArray valores() As String)
        For Each valor As String In valores
            Dim partes() As String = valor.Split("="c)
            Campo(pantalla, partes(0)).Text = partes(1)
        Next
    End Sub

    <Fact>
    Public Sub DocumentosEntregados_SavesThePagareInTheLocalCurrency()
        Dim planilla As New DocumentosEntregados
        planilla.Show()
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
        ' Says No to printing the sheet.
        AddHandler reloj.Tick, Sub()
                                   For Each abierta As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If abierta.Modal AndAlso abierta.GetType().Name = "MessageBoxForm" Then abierta.DialogResult = DialogResult.No
                                   Next
                               End Sub
        Try
            Pulsar(planilla, "cmdNuevo")
            CType(Campo(planilla, "RadioButton1"), RadioButton).Checked = True
            Campo(planilla, "TextBox2").Tag = 9521
            Campo(planilla, "TextBox3").Tag = 9522
            Campo(planilla, "TextBox9").Tag = 9521
            Escribir(planilla, "TextBox2=C52", "TextBox3=PL52", "TextBox4=52", "Fecha1=02/03/2031", "TxtMoneda1=1", "TextBox9=F52", "TextBox6=001-9521", "TextBox5=1")
            Pulsar(planilla, "CmdGrabar1")
            Campo(planilla, "TextBox12").Tag = 9521
            Escribir(planilla, "TextBox12=9521", "Fecha4=01/04/2031", "TxtMoneda2=1")
            reloj.Start()
            Pulsar(planilla, "cmdGrabar")
        Finally
            reloj.Dispose()
            planilla.Close()
        End Try
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using cmd As New SqlCommand("SELECT CODMONEDA FROM PAGARE WHERE CODEMPRESA = 952", cnn)
                Assert.Equal(9521D, CDec(cmd.ExecuteScalar()))
            End Using
        Finally
            cnn.Close()
        End Try
    End Sub

End Class
