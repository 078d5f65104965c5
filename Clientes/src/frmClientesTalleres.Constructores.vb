' Builds the client/workshop form and gives callers one shared instance of it. Instance creates
' the form on the first request and afterwards only brings the existing window forward. Both
' constructors store the database, utility and permission objects, prepare the reports connection
' and then call inicio. inicio relies on cf and C_ut already being set, and reads the newest call
' record. It then sizes and colours the form and sets the empty-list text and display flags from
' the connection string.
Imports System.Data.OleDb
Imports System.ComponentModel

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Private vieneCaja As Boolean = False
    ''' <summary>
    ''' Default empty-list text; inicio swaps it to a vehicles or stores wording depending on the
    ''' connected database.
    ''' </summary>
    Dim numClientes As String = "No hay clientes"
    Private numVeces As Long = 0
    Private filtrarUltimaFecha_Cliente As Boolean = False
    Private GestionFacturacionElectronica As Boolean = False
    Dim tipo_Venta As String = ""
    Private ControlAgenda As Boolean = False
    Private campos As String = ""

    ''' <summary>
    ''' Client code handed in by the caller; the parameterised constructor leaves it at -1 when no
    ''' client is given.
    ''' </summary>
    Public codigo As Long = 0

    Private mostrarTodosLosClientes As Boolean = False
    Private vistaDatos As Boolean = True
    Private ancho_abjunto As Double = 0
    Private iLong As Integer = 0
    Private iFila As Integer = 0
    Private servir As Boolean = False
    Private iColumna As Integer = 0
    Private iTotal As Integer = 0
    Private bsClientes As BindingSource = New BindingSource()
    Private controlCheckBox As Boolean = False
    Dim ocultarBotones As Boolean = False
    Private campos_particular As String = ""
    Private isACCTD As String = "No"
    Private haGrabado As Boolean = False

    Dim _PermisoEmpleado As PermisosEmpleado.PermisosEmpleado
    Dim C_ut As Utilidades.Utilidades1
    Private conexionInformes As OleDbConnection
    Dim ColorLllamadas As Redimensionar.Colorear

    ''' <summary>
    ''' Single shared form kept by Instance; a second request reuses it instead of opening another
    ''' window.
    ''' </summary>
    Private Shared instancia As frmClientesTalleres
    Private cf As ConexionBD.ConexionBD

    ''' <summary>
    ''' The arguments only take effect when the form is first created; when instancia already exists
    ''' they are ignored and the open form is just activated.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD,
                                             ByVal _ut As Utilidades.Utilidades1,
                                             ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado,
                                             ByVal _vieneCaja As Boolean,
                                             Optional ByVal _codCliente As Long = -1,
                                             Optional ByVal _tipo_Venta As String = "",
                                             Optional ByVal _ocultarBotones As Boolean = False) As frmClientesTalleres
        Get
            If (instancia Is Nothing) Then
                instancia = New frmClientesTalleres(_bd,
                                                    _ut,
                                                    _empleadoAcceso,
                                                    _vieneCaja,
                                                    _codCliente,
                                                    _tipo_Venta,
                                                    _ocultarBotones)
            Else
                instancia.Activate()
            End If
            Return instancia
        End Get
    End Property

    ''' <summary>
    ''' Dependencies are assigned before AbroConexionInformes and inicio because inicio reads
    ''' cf.conexion and C_ut.disco_num.
    ''' </summary>
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, ByVal _vieneCaja As Boolean, Optional ByVal _codCliente As Long = -1, Optional ByVal _tipo_Venta As String = "", Optional ByVal _ocultarBotones As Boolean = False)

        InitializeComponent()

        cf = _bd
        C_ut = _ut
        codigo = _codCliente

        _PermisoEmpleado = _empleadoAcceso

        vieneCaja = _vieneCaja

        tipo_Venta = _tipo_Venta
        ocultarBotones = _ocultarBotones

        AbroConexionInformes()
        inicio()


    End Sub

    ''' <summary>
    ''' Builds its own dependencies instead of receiving them: a connection from
    ''' ConexionBD.AbrirConexion, utilities for the Clientes_Ventas module, and permissions for the
    ''' current idUsuario on Llamadas.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        cf = ConexionBD.ConexionBD.AbrirConexion
        C_ut = New Utilidades.Utilidades1(cf.conexion, "Clientes_Ventas", "No tiene acceso a este módulo", "Permiso denegado", Application.StartupPath)

        _PermisoEmpleado = New PermisosEmpleado.PermisosEmpleado(idUsuario, "Llamadas")

        vieneCaja = False


        If LCase(cf.conexion.ConnectionString).Contains("empresagamma") Or LCase(cf.conexion.ConnectionString).Contains("empresadelta") Or LCase(cf.conexion.ConnectionString).Contains("revisiones") Then
            codigo = 0
        Else
            codigo = 0
        End If

        AbroConexionInformes()

        inicio()

    End Sub
    ''' <summary>
    ''' Fixes regAz and regSM at 400x300 before the whole form is scaled from its own size to the
    ''' primary screen's working area, so both controls are scaled along with it.
    ''' </summary>
    Private Sub inicio()
        numVeces = sacoUltimasLlamadas()
        redimensiones()
        regAz.Size = New Drawing.Size(400, 300)
        regSM.Size = New Drawing.Size(400, 300)

        Dim RedimensClientes As New Redimensionar.Redimensionar
        RedimensClientes.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        cargarControles()

        ColorLllamadas = New Redimensionar.Colorear(cf.conexion, C_ut.disco_num, C_ut.proc)
        ColorLllamadas.ColorearFormulario(Me)

        ' Branches are tested in order and the first matching database name wins; the lower- and
        ' upper-case comparisons both ignore case, so the result depends only on the text searched
        ' for.
        If LCase(cf.conexion.ConnectionString).Contains("empresaalfa") Then
            numClientes = "No hay vehiculos"
            mostrarTodosLosClientes = True
        ElseIf UCase(cf.conexion.ConnectionString).Contains("EMPRESABETA") Then
            mostrarTodosLosClientes = True
            numClientes = "No hay tiendas"
        ElseIf LCase(cf.conexion.ConnectionString).Contains("empresagamma") Or LCase(cf.conexion.ConnectionString).Contains("empresadelta") Or LCase(cf.conexion.ConnectionString).Contains("revisiones") Then
            ' Only this branch sets the SS user names and turns on electronic invoicing
            ' management.
            usuarioSSoma = "USUARIO_SS"
            usuarioSS = usuarioSSoma

            numClientes = "No hay vehiculos"
            mostrarTodosLosClientes = True
            GestionFacturacionElectronica = True
        Else
            numClientes = "No hay clientes"
        End If

        colores()
    End Sub

    ''' <summary>
    ''' Orders the call log newest first but reads only the first row, so the result is the Codigo
    ''' of the latest call, or 0 when the table is empty; the reader is closed before returning.
    ''' </summary>
    Private Function sacoUltimasLlamadas() As Long
        Dim usu As Long = 0

        Dim _sql As String = "Select TOP 15 * from tbRegistro_Llamadas order by Fecha DESC"

        Dim wsDatosUsu = cf.ConsultaBD_DataTableReader(_sql)
        If wsDatosUsu.Read Then
            usu = wsDatosUsu("Codigo")

        End If
        wsDatosUsu.Close()

        Return usu
    End Function


    Private Sub colores()
        frLlamamos.BackColor = Color.FromArgb(96, 159, 223)
        frLlamaCliente.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Points an ACE OLE DB connection at Informes\bbdd.accdb under the application folder; the
    ''' connection is created here but not opened.
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim parametrosConexion As String

        parametrosConexion = "Provider=Microsoft.Ace.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Informes\bbdd.accdb"

        conexionInformes = New OleDbConnection(parametrosConexion)

    End Sub

#End Region


End Class
