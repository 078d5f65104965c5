Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Archivos > Tablas: each screen adds a row through its own Nuevo and Grabar and shows it back
''' read from the database; a seller is changed on rows of a company of its own (953), written in its
''' test and removed before and after.
''' </summary>
Public Class ArchivosTablasTests
    Implements IDisposable

    Private ReadOnly abiertos As New List(Of Form)

    Private Shared ReadOnly Borrado As String() = {"DELETE FROM AUDITORIATABLAS WHERE EMPRESA = 953", "DELETE FROM VENDEDOR WHERE CODEMPRESA = 953", "DELETE FROM USUARIO WHERE CODEMPRESA = 953"}

    Public Sub New()
        Principal.Iniciar()
        Ejecutar(Borrado)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In abiertos
            frm.Close()
            frm.Dispose()
        Next
        Ejecutar(Borrado)
    End Sub

    Private Shared Sub Ejecutar(ByVal ParamArray sentencias() As String)
        For Each sentencia As String In sentencias
            Principal.funcion.ExecuteScalar(sentencia)
        Next
    End Sub

    ' A code no earlier run used, since a code that exists is refused.
    Private Shared Function Codigo(ByVal letra As String) As String
        Return letra & (DateTime.Now.Ticks \ 10000 Mod 10000).ToString("0000")
    End Function

    ' Shows the screen and starts a new row.
    Private Sub Nuevo(ByVal frm As Form, ByVal cmdNuevo As Button)
        abiertos.Add(frm)
        frm.Show()
        cmdNuevo.PerformClick()
    End Sub

    ' A row the screen under test looks up, with the next key of its table; returns the key.
    Private Shared Function Fila(ByVal tabla As String, ByVal clave As String, ByVal columnas As String, ByVal ParamArray valores() As Object) As Long
        Dim cnn As SqlConnection = New BD.ABD().Abrir
        Try
            Dim codigo As Long = Principal.funcion.MaximoMas1(clave, tabla, cnn)
            Dim nombres() As String = columnas.Split(","c)
            Dim sql As String = "INSERT INTO " & tabla & "(" & clave & ", CODEMPRESA"
            Dim param As String = "@CLAVE, @EMPRESA"
            For i As Integer = 0 To nombres.Length - 1
                sql &= ", " & nombres(i).Trim
                param &= ", @P" & i
            Next
            Dim cmd As New SqlCommand(sql & ") VALUES (" & param & ")", cnn)
            cmd.Parameters.AddWithValue("@CLAVE", codigo)
            cmd.Parameters.AddWithValue("@EMPRESA", Principal.EmpCodigo)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@P" & i, valores(i))
            Next
            cmd.ExecuteNonQuery()
            Return codigo
        Finally
            cnn.Close()
        End Try
    End Function

    Private Shared Function Existe(ByVal clave As String, ByVal tabla As String, ByVal numero As String, ByVal valor As String) As Boolean
        Return Val(Principal.funcion.Validar_Tabla(clave, tabla, numero, valor, Principal.EmpCodigo)) <> 0
    End Function

    <Fact>
    Public Sub Menu_ArchivosTablas_AbreCadaPantalla()
        Using m As New MDIClientes2
            m.Show()
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {m.ZonaToolStripMenuItem, m.CiudadToolStripMenuItem, m.SucursalToolStripMenuItem,
                    m.ToolStripMenuItem8, m.ToolStripMenuItem9, m.ToolStripMenuItem10, m.ToolStripMenuItem17, m.ToolStripMenuItem18, m.ToolStripMenuItem19,
                    m.ToolStripMenuItem20, m.ToolStripMenuItem21, m.ToolStripMenuItem22, m.ToolStripMenuItem23, m.ZonaToolStripMenuItem}
                item.PerformClick()
            Next
            Dim nombres As New List(Of String)
            For Each hijo As Form In m.MdiChildren
                nombres.Add(hijo.Name)
            Next
            nombres.Sort()
            Assert.Equal(New String() {"Banco", "CargoContacto", "Ciudad", "ClientesCtaBancaria", "Cobrador", "EstadoCheque", "EstadoCivil", "NombreContacto2",
                                       "Sucursal", "TipoCliente", "TipoComprobante", "Vendedor", "Zona"}, nombres.ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub EstadoCheque_GrabaUnEstadoNuevo()
        Dim c As String = Codigo("E")
        Dim frm As New EstadoCheque
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "RECHAZADO " & c
        frm.cmdGrabar.PerformClick()
        Assert.True(Existe("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", c))
        Assert.Equal("RECHAZADO " & c, frm.TextBox3.Text)
        Assert.True(frm.Si.Checked)
    End Sub

    <Fact>
    Public Sub Zona_GrabaUnaZonaDeUnaCiudad()
        Dim c As String = Codigo("Z")
        Dim depto As Long = Fila("DEPARTAMENTO", "CODDEPARTAMENTO", "NUMDEPARTAMENTO, DESDEPARTAMENTO", "D" & c, "CENTRAL " & c)
        Fila("CIUDAD", "CODCIUDAD", "NUMCIUDAD, DESCIUDAD, CODDEPARTAMENTO", c, "LUQUE " & c, depto)
        Dim frm As New Zona
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "NORTE " & c
        frm.TextBox4.Text = c
        frm.TextBox4.Tag = Principal.funcion.Validar_Tabla("CODCIUDAD", "CIUDAD", "NUMCIUDAD", c, Principal.EmpCodigo)
        frm.cmdGrabar.PerformClick()
        Assert.Equal(c, frm.TextBox2.Text)
        Assert.Equal("LUQUE " & c, frm.Label4.Text)
    End Sub

    <Fact>
    Public Sub Ciudad_GrabaUnaCiudadDeUnDepartamento()
        Dim c As String = Codigo("C")
        Dim depto As Long = Fila("DEPARTAMENTO", "CODDEPARTAMENTO", "NUMDEPARTAMENTO, DESDEPARTAMENTO", c, "ITAPUA " & c)
        Dim frm As New Ciudad
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "ENCARNACION " & c
        frm.TextBox4.Text = c
        frm.TextBox4.Tag = depto
        frm.cmdGrabar.PerformClick()
        Assert.Equal(c, frm.TextBox2.Text)
        Assert.Equal("ITAPUA " & c, frm.Label4.Text)
    End Sub

    <Fact>
    Public Sub Sucursal_GrabaUnaSucursalConSuZona()
        Dim c As String = Codigo("S")
        Dim zona As Long = Fila("ZONA", "CODZONA", "NUMZONA, DESZONA", c, "SUR " & c)
        Dim frm As New Sucursal
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "CASA CENTRAL " & c
        frm.TextBox4.Text = "AVDA. ESPAÑA 123"
        frm.TextBox6.Text = c
        frm.TextBox6.Tag = zona
        frm.cmdGrabar.PerformClick()
        Assert.Equal("AVDA. ESPAÑA 123", frm.TextBox4.Text)
        Assert.Equal("SUR " & c, frm.Label6.Text)
    End Sub

    <Fact>
    Public Sub EstadoCivil_GrabaUnEstadoCivil()
        Dim c As String = Codigo("V")
        Dim frm As New EstadoCivil
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "CASADO " & c
        frm.cmdGrabar.PerformClick()
        ' The screen goes to the last code in order of number, not to the newest row.
        Assert.Equal("CASADO " & c, Principal.funcion.Descripcion_Tabla("DESCIVIL", "ESTADOCIVIL", "NUMCIVIL", c, Principal.EmpCodigo))
    End Sub

    <Fact>
    Public Sub TipoCliente_GrabaUnTipoDeCliente()
        Dim c As String = Codigo("T")
        Dim frm As New TipoCliente
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "MAYORISTA " & c
        frm.cmdGrabar.PerformClick()
        Assert.True(Existe("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", c))
        Assert.Equal("MAYORISTA " & c, frm.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub Cobrador_GrabaUnCobradorConSuUsuario()
        Dim c As String = Codigo("B")
        Dim frm As New Cobrador
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "JUAN PEREZ " & c
        frm.TextBox4.Text = CStr(Principal.UsuCodigo)
        frm.TextBox4.Tag = Principal.UsuCodigo
        frm.cmdGrabar.PerformClick()
        Assert.Equal("JUAN PEREZ " & c, frm.TextBox3.Text)
        Assert.Equal(CStr(Principal.UsuCodigo), frm.TextBox4.Text)
        Assert.Equal(Principal.UsuDescripcion.Trim, frm.Label4.Text.Trim)
    End Sub

    <Fact>
    Public Sub Vendedor_GrabaUnVendedorConSuSucursal()
        Dim c As String = Codigo("N")
        Dim suc As Long = Fila("SUCURSAL", "CODSUCURSAL", "NUMSUCURSAL, DESSUCURSAL", c, "DEPOSITO " & c)
        Dim frm As New Vendedor
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "ANA GOMEZ " & c
        frm.TextBox6.Text = "0981 123456"
        frm.TextBox8.Text = c
        frm.TextBox8.Tag = suc
        frm.cmdGrabar.PerformClick()
        Assert.Equal("0981 123456", frm.TextBox6.Text)
        Assert.Equal("DEPOSITO " & c, frm.Label12.Text)
        Assert.Equal("", frm.TextBox7.Text)
    End Sub

    <Fact>
    Public Sub Vendedor_ClearingTheUserSavesTheSellerWithNone()
        Principal.EmpCodigo = 953
        Ejecutar("INSERT INTO USUARIO (CODUSUARIO, CODEMPRESA, NUMUSUARIO, DESUSUARIO) VALUES (9531, 953, '9531', 'USUARIO CINCUENTA')",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR, USUARIO) VALUES (9531, 953, 'V53', 'VENDEDOR CINCUENTA', 9531)")
        Dim frm As New Vendedor
        abiertos.Add(frm)
        frm.Show()
        frm.cmdPrimero.PerformClick()
        Assert.Equal("9531", frm.TextBox10.Text)
        frm.cmdModificar.PerformClick()
        frm.TextBox10.Text = ""
        Assert.True(frm.ValidateChildren())
        frm.cmdGrabar.PerformClick()
        Assert.Equal(DBNull.Value, Principal.funcion.ExecuteScalar("SELECT USUARIO FROM VENDEDOR WHERE CODVENDEDOR = 9531"))
    End Sub

    <Fact>
    Public Sub CargoContacto_GrabaUnCargo()
        Dim c As String = Codigo("G")
        Dim frm As New CargoContacto
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "GERENTE " & c
        frm.cmdGrabar.PerformClick()
        Assert.True(Existe("CODCARGO", "CARGOCONTACTO", "NUMCARGO", c))
        Assert.Equal("GERENTE " & c, frm.TextBox3.Text)
    End Sub

    ' A code typed again is refused as it leaves the field, and Grabar then stops on the empty code.
    <Fact>
    Public Sub CargoContacto_NoGrabaUnCodigoQueYaExiste()
        Dim c As String = Codigo("H")
        Dim frm As New CargoContacto
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "CONTADOR " & c
        frm.cmdGrabar.PerformClick()
        frm.cmdNuevo.PerformClick()
        frm.TextBox2.Text = c
        GetType(Control).GetMethod("OnValidated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.TextBox2, New Object() {EventArgs.Empty})
        frm.TextBox3.Text = "OTRO " & c
        frm.cmdGrabar.PerformClick()
        Assert.Equal("", frm.TextBox2.Text)
        Assert.True(frm.cmdGrabar.Enabled)
        Assert.Equal("CONTADOR " & c, Principal.funcion.Descripcion_Tabla("MAX(DESCARGO)", "CARGOCONTACTO", "NUMCARGO", c, Principal.EmpCodigo))
        Assert.Equal("1", Principal.funcion.Descripcion_Tabla("COUNT(*)", "CARGOCONTACTO", "NUMCARGO", c, Principal.EmpCodigo))
    End Sub

    <Fact>
    Public Sub NombreContacto2_GrabaElContactoDeUnCliente()
        Dim c As String = Codigo("K")
        Dim cargo As Long = Fila("CARGOCONTACTO", "CODCARGO", "NUMCARGO, DESCARGO", c, "COMPRAS " & c)
        Dim cliente As Long = Fila("CLIENTES", "CODCLIENTE", "NUMCLIENTE, APELLIDO, NOMBRE", c, "BENITEZ", "ROSA")
        Dim frm As New NombreContacto2
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "CARLOS DIAZ " & c
        frm.TextBox4.Text = c
        frm.TextBox4.Tag = cargo
        frm.TextBox5.Text = c
        frm.TextBox5.Tag = cliente
        frm.cmdGrabar.PerformClick()
        Assert.Equal("CARLOS DIAZ " & c, frm.TextBox3.Text)
        Assert.Equal("COMPRAS " & c, frm.Label5.Text)
        Assert.Equal("BENITEZ, ROSA", frm.Label6.Text)
    End Sub

    <Fact>
    Public Sub Banco_GrabaUnBanco()
        Dim c As String = Codigo("A")
        Dim frm As New Banco
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "BANCO REGIONAL " & c
        frm.cmdGrabar.PerformClick()
        Assert.True(Existe("CODBANCO", "BANCO", "NUMBANCO", c))
        Assert.Equal("BANCO REGIONAL " & c, frm.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub TipoComprobante_GrabaUnTipoDeComprobante()
        Dim c As String = Codigo("F")
        Dim frm As New TipoComprobante
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = c
        frm.TextBox3.Text = "FACTURA CREDITO " & c
        frm.cmdGrabar.PerformClick()
        Assert.True(Existe("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", c))
        Assert.Equal("FACTURA CREDITO " & c, frm.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub ClientesCtaBancaria_GrabaLaCuentaDeUnCliente()
        Dim c As String = Codigo("Q")
        Dim banco As Long = Fila("BANCO", "CODBANCO", "NUMBANCO, DESBANCO", c, "BANCO FAMILIAR " & c)
        Dim cliente As Long = Fila("CLIENTES", "CODCLIENTE", "NUMCLIENTE, APELLIDO, NOMBRE", c, "OJEDA", "LUIS")
        Dim frm As New ClientesCtaBancaria
        Nuevo(frm, frm.cmdNuevo)
        frm.TextBox2.Text = "200-" & c
        frm.TextBox3.Text = "LUIS OJEDA"
        frm.TextBox4.Text = c
        frm.TextBox4.Tag = cliente
        frm.TextBox5.Text = c
        frm.TextBox5.Tag = banco
        frm.cmdGrabar.PerformClick()
        Assert.Equal("200-" & c, frm.TextBox2.Text)
        Assert.Equal("OJEDA, LUIS", frm.Label5.Text)
        Assert.Equal("BANCO FAMILIAR " & c, frm.Label6.Text)
    End Sub

End Class
