Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' The screens the main window's first two menu pieces open, each driven through its own buttons
''' against the database stand-in (scripts/db.sh start), company 1 and user 1 of the seed.
''' </summary>
Public Class Issue6Tests

    Private ReadOnly marca As String = Now.ToString("HHmmssff")

    Public Sub New()
        Clientes.Principal.EmpCodigo = 1
        Clientes.Principal.UsuCodigo = 1
        Clientes.Principal.EmpDescripcion = "EMPRESA"
    End Sub

    Private Shared Function Leer(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Dim tabla As New DataTable
            tabla.Load(cmd.ExecuteReader())
            Return tabla
        Finally
            cnn.Close()
        End Try
    End Function

    <Fact>
    Public Sub Pais_NuevoGrabarYModificar_GuardaElPaisDeLaEmpresa()
        Using f As New Clientes.Pais
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox2.Text = "P" & marca
            f.TextBox3.Text = "PARAGUAY"
            f.cmdGrabar.PerformClick()
            Dim codigo As Long = Val(f.TextBox1.Text)
            Assert.NotEqual(0L, codigo)
            f.cmdModificar.PerformClick()
            f.TextBox3.Text = "PARAGUAY MOD"
            f.cmdGrabar.PerformClick()
            Dim filas As DataTable = Leer("SELECT RTRIM(DESPAIS) AS D, CODEMPRESA FROM PAIS WHERE NUMPAIS = @p0", "P" & marca)
            Assert.Equal(1, filas.Rows.Count)
            Assert.Equal("PARAGUAY MOD", filas.Rows(0)("D").ToString)
            Assert.Equal(1L, CLng(filas.Rows(0)("CODEMPRESA")))
        End Using
    End Sub

    <Fact>
    Public Sub Departamento_Grabar_GuardaElDepartamentoConElPaisTecleado()
        Dim codPais As Long = New SentPais.Pais().Insertar(0, 1, "1", "DP" & marca, "PAIS DEL DEPARTAMENTO", "0")
        Using f As New Clientes.Departamento
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox2.Text = "D" & marca
            f.TextBox3.Text = "CENTRAL"
            f.TextBox4.Text = "DP" & marca
            f.cmdGrabar.PerformClick()
            Assert.Equal("PAIS DEL DEPARTAMENTO", f.Label5.Text)
        End Using
        Dim filas As DataTable = Leer("SELECT RTRIM(DESDEPARTAMENTO) AS D, CODPAIS FROM DEPARTAMENTO WHERE NUMDEPARTAMENTO = @p0", "D" & marca)
        Assert.Equal("CENTRAL", filas.Rows(0)("D").ToString)
        Assert.Equal(codPais, CLng(filas.Rows(0)("CODPAIS")))
    End Sub

    <Fact>
    Public Sub Codeudores_Grabar_GuardaElCodeudorPorCedula()
        Dim civil As String = "C" & marca
        Leer("INSERT INTO ESTADOCIVIL (CODCIVIL, CODEMPRESA, NUMCIVIL, DESCIVIL) SELECT ISNULL(MAX(CODCIVIL), 0) + 1, 1, @p0, 'CASADO' FROM ESTADOCIVIL", civil)
        Using f As New Clientes.Codeudores
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox1.Text = "9" & marca
            f.TextBox2.Text = "JUAN"
            f.TextBox3.Text = "PEREZ"
            f.TextBox4.Text = "ASUNCION"
            f.Fecha1.Text = "05/03/1980"
            f.TextBox5.Text = civil
            f.cmdGrabar.PerformClick()
            Assert.Equal("CASADO", f.Label7.Text)
        End Using
        Dim filas As DataTable = New SentCodeudores.SentCodeudores().DsRecorrerDescripcion("9" & marca, 1).Tables(0)
        Assert.Equal("PEREZ", filas.Rows(0)("APELLIDO").ToString)
        Assert.Equal(New Date(1980, 3, 5), CDate(filas.Rows(0)("FECHANACIMIENTO")).Date)
    End Sub

    <Fact>
    Public Sub Cliente_NuevoYModificar_GuardaLosDatosDelCliente()
        Using f As New Clientes.Cliente
            f.Show()
            f.cmdNuevo.PerformClick()
            f.TextBox2.Text = "K" & marca
            f.TextBox3.Text = "ANA"
            f.TextBox4.Text = "GOMEZ"
            f.TextBox6.Text = "80012345-6"
            f.TextBox18.Text = "1.500.000"
            f.Fecha1.Text = "01/02/2026"
            f.ComboBox1.Text = "CREDITO"
            f.cmdGrabar.PerformClick()
            Dim codigo As Long = Val(f.TextBox1.Text)
            Assert.NotEqual(0L, codigo)
            f.cmdModificar.PerformClick()
            f.TextBox7.Text = "MCAL LOPEZ 123"
            f.cmdGrabar.PerformClick()
            Dim fila As DataRow = New SentClientes.Clientes().DsRecorrerDescripcion(codigo, 1).Tables(0).Rows(0)
            Assert.Equal("MCAL LOPEZ 123", fila("DIRECCION").ToString)
            Assert.Equal(1500000D, CDec(fila("LIMCREDITO")))
            Assert.Equal("01/02/2026", fila("FECHAINGRESO").ToString)
            Assert.Equal("CREDITO", fila("CONDICIONVENTA").ToString)
        End Using
    End Sub

End Class
