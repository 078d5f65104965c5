Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Movimientos > Cheques > Ingreso: the cheques received browsed through the screen, on rows of a
''' company of its own (951) written here and removed afterwards.
''' </summary>
Public Class ChequesTests
    Implements IDisposable

    Private ReadOnly empresa As Long = Principal.EmpCodigo
    Private ReadOnly sucursal As Long = Principal.SucCodigo

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Principal.EmpCodigo = 951
        Principal.SucCodigo = 951
        Ejecutar(Borrado)
        Ejecutar({"INSERT INTO MONEDA (CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES (9511, 951, 'G51', 'GUARANI', 0, 1)",
                 "INSERT INTO SUCURSAL (CODSUCURSAL, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL) VALUES (951, 951, 'S51', 'SUCURSAL CINCUENTA')",
                 "INSERT INTO BANCO (CODBANCO, CODEMPRESA, NUMBANCO, DESBANCO) VALUES (9511, 951, 'B51', 'BANCO CINCUENTA')",
                 "INSERT INTO COBRADOR (CODCOBRADOR, CODEMPRESA, NUMCOBRADOR, DESCOBRADOR) VALUES (9511, 951, 'C51', 'COBRADOR CINCUENTA')",
                 "INSERT INTO CLIENTES (CODCLIENTE, CODEMPRESA, NUMCLIENTE, APELLIDO, NOMBRE, CODCOBRADOR) VALUES (9511, 951, '9511', 'PRUEBA', 'CINCUENTA', 9511)",
                 "INSERT INTO ESTADOCHEQUE (CODESTADO, CODEMPRESA, NUMESTADO, DESESTADO, PRIORIDAD) VALUES (9511, 951, 'E51', 'EN CARTERA', 1)",
                 "INSERT INTO TIPOFORMACOBRO (CODFORCOBRO, CODEMPRESA, NUMFORCOBRO, DESFORCOBRO) VALUES (9511, 951, 'CH51', 'CHEQUE')"})
        For Each numero As Integer In New Integer() {1001, 1002}
            Ejecutar({"INSERT INTO COBRANZAS (CODCOBRANZA, CODEMPRESA, CODSUCURSAL, CODCLIENTE, CODCOBRADOR, CODFORCOBRO, CODMONEDA, MON_CODMONEDA, FECHACOBRO, FECHAPROCESO, IMPORTECOBRO) " &
                     "VALUES (@p0, 951, 951, 9511, 9511, 9511, 9511, 9511, '2031-03-02', '2031-03-02', 100000)",
                     "INSERT INTO CHEQUERECIBIDO (NUMCHEQUE, CODBANCO, CODCOBRANZA, CODEMPRESA, CODSUCURSAL, CODESTADO, CODFORCOBRO, CODMONEDA, FECHAVCTO, IMPORTE, COTIZACION1, COTIZACION2, LIBRADOR) " &
                     "VALUES (@p1, 9511, @p0, 951, 951, 9511, 9511, 9511, '2031-04-02', 100000, 1, 1, @p2)"}, 9510000 + numero, CStr(numero), "LIBRADOR " & numero)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
        Principal.EmpCodigo = empresa
        Principal.SucCodigo = sucursal
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM CHEQUERECIBIDO WHERE CODEMPRESA = 951", "DELETE FROM COBRANZAS WHERE CODEMPRESA = 951", "DELETE FROM CLIENTES WHERE CODEMPRESA = 951",
                "DELETE FROM COBRADOR WHERE CODEMPRESA = 951", "DELETE FROM BANCO WHERE CODEMPRESA = 951", "DELETE FROM ESTADOCHEQUE WHERE CODEMPRESA = 951",
                "DELETE FROM TIPOFORMACOBRO WHERE CODEMPRESA = 951", "DELETE FROM SUCURSAL WHERE CODEMPRESA = 951", "DELETE FROM MONEDA WHERE CODEMPRESA = 951"}
        End Get
    End Property

    Private Shared Sub Ejecutar(ByVal sentencias() As String, ByVal ParamArray valores() As Object)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    For i As Integer = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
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

    Private Shared Sub Pulsar(ByVal pantalla As Form, ByVal nombre As String)
        CType(Campo(pantalla, nombre), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub IngresoCheques_FirstIsStillTheLowestNumberAfterItWasChanged()
        Dim ingreso As New IngresoCheques
        ingreso.Show()
        Try
            Pulsar(ingreso, "cmdPrimero")
            Assert.Equal("1001", Campo(ingreso, "TextBox2").Text)
            Pulsar(ingreso, "cmdModificar")
            Campo(ingreso, "TextBox7").Text = "LIBRADOR CAMBIADO"
            Pulsar(ingreso, "cmdGrabar")
            Pulsar(ingreso, "cmdPrimero")
            Assert.Equal("1001", Campo(ingreso, "TextBox2").Text)
            Assert.Equal("LIBRADOR CAMBIADO", Campo(ingreso, "TextBox7").Text)
        Finally
            ingreso.Close()
        End Try
    End Sub

End Class
