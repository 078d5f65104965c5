Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Archivos > Tablas: each screen adds a row through its own Nuevo and Grabar and shows it back
''' read from the database.
''' </summary>
Public Class Issue7Tests
    Implements IDisposable

    Private ReadOnly abiertos As New List(Of Form)

    Public Sub New()
        Principal.Iniciar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In abiertos
            frm.Close()
            frm.Dispose()
        Next
    End Sub

    ' A code no earlier run used, since a code that exists is refused.
    Private Shared Function Codigo(ByVal letra As String) As String
        Return letra & (DateTime.Now.Ticks \ 10000 Mod 10000).ToString("0000")
    End Function

    ' A control of the screen, by its name.
    Private Shared Function Campo(ByVal frm As Form, ByVal nombre As String) As Control
        Return frm.Controls(nombre)
    End Function

    Private Shared Function Boton(ByVal frm As Form, ByVal nombre As String) As Button
        Return CType(frm.Controls(nombre), Button)
    End Function

    ' Shows the screen and starts a new row.
    Private Sub Nuevo(ByVal frm As Form)
        abiertos.Add(frm)
        frm.Show()
        Boton(frm, "cmdNuevo").PerformClick()
    End Sub

    ' A row the screen under test looks up, with the next key of its table; returns the key.
    Private Shared Function Fila(ByVal tabla As String, ByVal clave As String, ByVal columnas As String, ByVal ParamArray valores() As Object) As Long
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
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
    Public Sub EstadoCheque_GrabaUnEstadoNuevo()
        Dim c As String = Codigo("E")
        Dim frm As New EstadoCheque
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "RECHAZADO " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.True(Existe("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", c))
        Assert.Equal("RECHAZADO " & c, Campo(frm, "TextBox3").Text)
        Assert.True(CType(Campo(frm, "Si"), RadioButton).Checked)
    End Sub

    <Fact>
    Public Sub Zona_GrabaUnaZonaDeUnaCiudad()
        Dim c As String = Codigo("Z")
        Dim depto As Long = Fila("DEPARTAMENTO", "CODDEPARTAMENTO", "NUMDEPARTAMENTO, DESDEPARTAMENTO", "D" & c, "CENTRAL " & c)
        Fila("CIUDAD", "CODCIUDAD", "NUMCIUDAD, DESCIUDAD, CODDEPARTAMENTO", c, "LUQUE " & c, depto)
        Dim frm As New Zona
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "NORTE " & c
        Campo(frm, "TextBox4").Text = c
        Campo(frm, "TextBox4").Tag = Principal.funcion.Validar_Tabla("CODCIUDAD", "CIUDAD", "NUMCIUDAD", c, Principal.EmpCodigo)
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal(c, Campo(frm, "TextBox2").Text)
        Assert.Equal("LUQUE " & c, Campo(frm, "Label4").Text)
    End Sub

    <Fact>
    Public Sub Ciudad_GrabaUnaCiudadDeUnDepartamento()
        Dim c As String = Codigo("C")
        Dim depto As Long = Fila("DEPARTAMENTO", "CODDEPARTAMENTO", "NUMDEPARTAMENTO, DESDEPARTAMENTO", c, "ITAPUA " & c)
        Dim frm As New Ciudad
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "ENCARNACION " & c
        Campo(frm, "TextBox4").Text = c
        Campo(frm, "TextBox4").Tag = depto
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal(c, Campo(frm, "TextBox2").Text)
        Assert.Equal("ITAPUA " & c, Campo(frm, "Label4").Text)
    End Sub

    <Fact>
    Public Sub Sucursal_GrabaUnaSucursalConSuZona()
        Dim c As String = Codigo("S")
        Dim zona As Long = Fila("ZONA", "CODZONA", "NUMZONA, DESZONA", c, "SUR " & c)
        Dim frm As New Sucursal
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "CASA CENTRAL " & c
        Campo(frm, "TextBox4").Text = "AVDA. ESPAÑA 123"
        Campo(frm, "TextBox6").Text = c
        Campo(frm, "TextBox6").Tag = zona
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal("AVDA. ESPAÑA 123", Campo(frm, "TextBox4").Text)
        Assert.Equal("SUR " & c, Campo(frm, "Label6").Text)
    End Sub

    <Fact>
    Public Sub EstadoCivil_GrabaUnEstadoCivil()
        Dim c As String = Codigo("V")
        Dim frm As New EstadoCivil
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "CASADO " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.True(Existe("CODCIVIL", "ESTADOCIVIL", "NUMCIVIL", c))
        Assert.Equal("CASADO " & c, Campo(frm, "TextBox3").Text)
    End Sub

    <Fact>
    Public Sub TipoCliente_GrabaUnTipoDeCliente()
        Dim c As String = Codigo("T")
        Dim frm As New TipoCliente
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "MAYORISTA " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.True(Existe("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", c))
        Assert.Equal("MAYORISTA " & c, Campo(frm, "TextBox3").Text)
    End Sub

    <Fact>
    Public Sub Cobrador_GrabaUnCobradorConSuUsuario()
        Dim c As String = Codigo("B")
        Dim frm As New Cobrador
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "JUAN PEREZ " & c
        Campo(frm, "TextBox4").Text = CStr(Principal.UsuCodigo)
        Campo(frm, "TextBox4").Tag = Principal.UsuCodigo
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal("JUAN PEREZ " & c, Campo(frm, "TextBox3").Text)
        Assert.Equal(CStr(Principal.UsuCodigo), Campo(frm, "TextBox4").Text)
        Assert.Equal(Principal.UsuDescripcion.Trim, Campo(frm, "Label4").Text.Trim)
    End Sub

    <Fact>
    Public Sub Vendedor_GrabaUnVendedorConSuSucursal()
        Dim c As String = Codigo("N")
        Dim suc As Long = Fila("SUCURSAL", "CODSUCURSAL", "NUMSUCURSAL, DESSUCURSAL", c, "DEPOSITO " & c)
        Dim frm As New Vendedor
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "ANA GOMEZ " & c
        Campo(frm, "TextBox6").Text = "0981 123456"
        Campo(frm, "TextBox8").Text = c
        Campo(frm, "TextBox8").Tag = suc
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal("0981 123456", Campo(frm, "TextBox6").Text)
        Assert.Equal("DEPOSITO " & c, Campo(frm, "Label12").Text)
        Assert.Equal("", Campo(frm, "TextBox7").Text)
    End Sub

    <Fact>
    Public Sub CargoContacto_GrabaUnCargo()
        Dim c As String = Codigo("G")
        Dim frm As New CargoContacto
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "GERENTE " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.True(Existe("CODCARGO", "CARGOCONTACTO", "NUMCARGO", c))
        Assert.Equal("GERENTE " & c, Campo(frm, "TextBox3").Text)
    End Sub

    ' A code typed again is refused as it leaves the field, and Grabar then stops on the empty code.
    <Fact>
    Public Sub CargoContacto_NoGrabaUnCodigoQueYaExiste()
        Dim c As String = Codigo("H")
        Dim frm As New CargoContacto
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "CONTADOR " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Boton(frm, "cmdNuevo").PerformClick()
        Campo(frm, "TextBox2").Text = c
        GetType(Control).GetMethod("OnValidated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Campo(frm, "TextBox2"), New Object() {EventArgs.Empty})
        Campo(frm, "TextBox3").Text = "OTRO " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal("", Campo(frm, "TextBox2").Text)
        Assert.True(Campo(frm, "cmdGrabar").Enabled)
        Assert.Equal("CONTADOR " & c, Principal.funcion.Descripcion_Tabla("MAX(DESCARGO)", "CARGOCONTACTO", "NUMCARGO", c, Principal.EmpCodigo))
        Assert.Equal("1", Principal.funcion.Descripcion_Tabla("COUNT(*)", "CARGOCONTACTO", "NUMCARGO", c, Principal.EmpCodigo))
    End Sub

    <Fact>
    Public Sub NombreContacto2_GrabaElContactoDeUnCliente()
        Dim c As String = Codigo("K")
        Dim cargo As Long = Fila("CARGOCONTACTO", "CODCARGO", "NUMCARGO, DESCARGO", c, "COMPRAS " & c)
        Dim cliente As Long = Fila("CLIENTES", "CODCLIENTE", "NUMCLIENTE, APELLIDO, NOMBRE", c, "BENITEZ", "ROSA")
        Dim frm As New NombreContacto2
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "CARLOS DIAZ " & c
        Campo(frm, "TextBox4").Text = c
        Campo(frm, "TextBox4").Tag = cargo
        Campo(frm, "TextBox5").Text = c
        Campo(frm, "TextBox5").Tag = cliente
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal("CARLOS DIAZ " & c, Campo(frm, "TextBox3").Text)
        Assert.Equal("COMPRAS " & c, Campo(frm, "Label5").Text)
        Assert.Equal("BENITEZ, ROSA", Campo(frm, "Label6").Text)
    End Sub

    <Fact>
    Public Sub Banco_GrabaUnBanco()
        Dim c As String = Codigo("A")
        Dim frm As New Banco
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "BANCO REGIONAL " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.True(Existe("CODBANCO", "BANCO", "NUMBANCO", c))
        Assert.Equal("BANCO REGIONAL " & c, Campo(frm, "TextBox3").Text)
    End Sub

    <Fact>
    Public Sub TipoComprobante_GrabaUnTipoDeComprobante()
        Dim c As String = Codigo("F")
        Dim frm As New TipoComprobante
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = c
        Campo(frm, "TextBox3").Text = "FACTURA CREDITO " & c
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.True(Existe("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", c))
        Assert.Equal("FACTURA CREDITO " & c, Campo(frm, "TextBox3").Text)
    End Sub

    <Fact>
    Public Sub ClientesCtaBancaria_GrabaLaCuentaDeUnCliente()
        Dim c As String = Codigo("Q")
        Dim banco As Long = Fila("BANCO", "CODBANCO", "NUMBANCO, DESBANCO", c, "BANCO FAMILIAR " & c)
        Dim cliente As Long = Fila("CLIENTES", "CODCLIENTE", "NUMCLIENTE, APELLIDO, NOMBRE", c, "OJEDA", "LUIS")
        Dim frm As New ClientesCtaBancaria
        Nuevo(frm)
        Campo(frm, "TextBox2").Text = "200-" & c
        Campo(frm, "TextBox3").Text = "LUIS OJEDA"
        Campo(frm, "TextBox4").Text = c
        Campo(frm, "TextBox4").Tag = cliente
        Campo(frm, "TextBox5").Text = c
        Campo(frm, "TextBox5").Tag = banco
        Boton(frm, "cmdGrabar").PerformClick()
        Assert.Equal("200-" & c, Campo(frm, "TextBox2").Text)
        Assert.Equal("OJEDA, LUIS", Campo(frm, "Label5").Text)
        Assert.Equal("BANCO FAMILIAR " & c, Campo(frm, "Label6").Text)
    End Sub

End Class
