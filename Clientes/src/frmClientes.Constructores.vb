' Builds the customer form and wires it to the shared database and utility objects it receives or
' creates. Both constructors fill the connection, utilities and permission fields first, then
' create the reports connection and call Inicializar, which needs those fields set. Inicializar
' reads the workshop value, builds the controls, scales and colours them, then sets the touch and
' server flags from the connection string. Instance keeps one shared form and reuses it on later
' calls.
Imports System.Data.OleDb
Imports ConexionBD
Imports Utilidades
Imports PermisosEmpleado
Imports Redimensionar
Imports ImpresionVentas

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private abierto As Boolean = False
    Private bVieneCaja As Boolean = False
    Private empleadoAcceso As PermisosEmpleado.PermisosEmpleado
    Private cUT As Utilidades.Utilidades1
    Private accesoTactil As String = ""
    Private taller As Long = 0
    Private usuarioTel As Boolean = False
    Private conexionRemota As Boolean = False
    Private conexionInformes As OleDbConnection
    Private coloreador As Redimensionar.Colorear
    ''' <summary>
    ''' Holds the single form handed out by Instance; once set, later calls return it instead of
    ''' building a new one.
    ''' </summary>
    Private Shared _instancia As frmClientes
    Private cBD As ConexionBD.ConexionBD
    Private tipoVenta As String = ""
    Private cargando As Boolean = False
    Private laMarcaSelecc As String = ""
    ''' <summary>
    ''' Public so callers can read the selected customer; the full constructor stores -1 here when
    ''' no customer code is passed.
    ''' </summary>
    Public codigo As Long = 0
    Private conexionServidor As Boolean = False
    Private esPagableConTarjeta As Boolean = False
    Private importe As Double = 0
    Private accesoActivarPasarela As Integer = 0
    Private filaActual As Integer = 0
    Private regionFacturar As Boolean = False
    Private columnaActual As Integer = 0
    Private usaRegion As Boolean = False
    Private formaPago As String = ""
    Private facturaPVSoloIvaIncluidoEnPV As Boolean = False
    Private facturacionPVMostrarPrecioIvaConVVAT As Boolean = False

    ''' <summary>
    ''' Stores every argument before Inicializar runs, because ObtenerTaller and the colouring code
    ''' read cBD and cUT.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, _vieneCaja As Boolean, Optional _codCliente As Long = -1, Optional _tipo_Venta As String = "")
        cBD = _bd
        cUT = _ut
        codigo = _codCliente
        empleadoAcceso = _empleadoAcceso
        bVieneCaja = _vieneCaja
        tipoVenta = _tipo_Venta
        If bVieneCaja And codigo = 0 Then abierto = False
        AbroConexionInformes()
        Inicializar()
    End Sub

    ''' <summary>
    ''' Opens its own connection and builds default utilities and an employee permission object with
    ''' code 0, so the form can start without a caller.
    ''' </summary>
    Public Sub New()
        cBD = ConexionBD.ConexionBD.AbrirConexion()
        cUT = New Utilidades.Utilidades1(cBD.conexion, "", "", "", Application.StartupPath)
        empleadoAcceso = New PermisosEmpleado.PermisosEmpleado(CStr(0), "")
        bVieneCaja = False
        If LCase(cBD.conexion.ConnectionString).Contains("") Or LCase(cBD.conexion.ConnectionString).Contains("") Or LCase(cBD.conexion.ConnectionString).Contains("") Then
            codigo = 0
        Else
            codigo = 0
        End If
        AbroConexionInformes()
        Inicializar()
    End Sub

    ''' <summary>
    ''' Arguments are used only when the form is first built; after that, new values are ignored and
    ''' the existing form is just activated and returned.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, _empleadoAcceso As PermisosEmpleado.PermisosEmpleado, _vieneCaja As Boolean, Optional _codCliente As Long = -1, Optional _tipo_Venta As String = "") As frmClientes
        Get
            If _instancia Is Nothing Then
                _instancia = New frmClientes(_bd, _ut, _empleadoAcceso, _vieneCaja, _codCliente, _tipo_Venta)
            Else
                _instancia.Activate()
            End If
            Return _instancia
        End Get
    End Property

    ''' <summary>
    ''' ObtenerTaller runs before InitializeComponent because it only queries the database, while
    ''' the resizing and colouring steps need the controls to exist first.
    ''' </summary>
    Private Sub Inicializar()
        taller = ObtenerTaller()
        InitializeComponent()
        ' A zero size keeps these two controls in place on the form while taking no visible space.
        regAz.Size = New Size(0, 0)
        regSM.Size = New Size(0, 0)
        Dim redimension As New Redimensionar.Redimensionar()
        ' Scales the form from its designed width and height to the primary screen's working area.
        redimension.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        ConfigurarFormulario()
        coloreador = New Redimensionar.Colorear(cBD.conexion, cUT.disco_num, cUT.proc)
        coloreador.ColorearFormulario(Me)
        ' Only the first matching test applies. The third branch also resets Globales.tipoConexion
        ' and copies it into tipoConexionInicial, so both start equal.
        If LCase(cBD.conexion.ConnectionString).Contains("") Then
            accesoTactil = ""
            conexionServidor = False
        ElseIf UCase(cBD.conexion.ConnectionString).Contains("") Then
            conexionServidor = False
            accesoTactil = ""
        ElseIf LCase(cBD.conexion.ConnectionString).Contains("") Or LCase(cBD.conexion.ConnectionString).Contains("") Or LCase(cBD.conexion.ConnectionString).Contains("") Then
            Globales.tipoConexion = ""
            Globales.tipoConexionInicial = Globales.tipoConexion
            accesoTactil = ""
            conexionServidor = False
            conexionRemota = False
        Else
            accesoTactil = ""
        End If
        ColorearPaneles()
    End Sub

    ''' <summary>
    ''' Returns 0 when the query gives no row, otherwise the first row's value converted with CLng.
    ''' </summary>
    Private Function ObtenerTaller() As Long
        Dim resultado As Long = 0
        Dim sql As String = ""
        Dim lector As DataTableReader = cBD.ConsultaBD_DataTableReader(sql)
        If lector.Read() Then resultado = CLng(lector(""))
        lector.Close()
        Return resultado
    End Function

    Private Sub ColorearPaneles()
        frLlamamos.BackColor = Color.FromArgb(0, 0, 0)
        frLlamaCliente.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Only builds the connection object around the startup folder; nothing here opens it.
    ''' </summary>
    Public Sub AbroConexionInformes()
        Dim cadena As String = "" & Application.StartupPath & ""
        conexionInformes = New OleDbConnection(cadena)
    End Sub
End Class
