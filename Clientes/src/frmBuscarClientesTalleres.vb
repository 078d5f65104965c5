' Sets up a client search window that is kept as one shared instance: the Instance property
' creates it on the first request and afterwards brings the existing one forward. The constructor
' takes its starting state from Proyecto.Acceso.Get_16place, keeps the connection and utilities
' objects it is given, builds the controls and scales the form to the primary screen. It then
' tests the connection string for several substrings, which can replace hayPrecio with another
' stored value. Last, it colours the form from the connection and the utilities object's disk and
' processor values, so both objects must be set before that step.
Imports ConexionBD.ConexionBD
Imports Utilidades.Utilidades1
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBuscarClientesTalleres
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the form handed out by Instance; once set, later calls reuse it instead of building a
    ''' new one.
    ''' </summary>
    Private Shared _instance As frmBuscarClientesTalleres
    ''' <summary>
    ''' Starts from the value stored at 9732. It is replaced by the value at 9764 when the
    ''' connection string contains Labores, or contains Instancia together with Agencia or
    ''' StrServicios.
    ''' </summary>
    Private hayPrecio As Boolean
    Private Ut As Utilidades.Utilidades1

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents txtPoblacion As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridClientes As System.Windows.Forms.DataGridView
    Friend WithEvents frGarraVio As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtLicencia As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtProcesador As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDisco As System.Windows.Forms.TextBox
    Friend WithEvents lblSelProd As System.Windows.Forms.Label
    Friend WithEvents lblListaProd As System.Windows.Forms.Label

    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblNoHayDatos As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tmrResalto As System.Windows.Forms.Timer
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevaBusqueda As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtContacto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCIF As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMatricula As System.Windows.Forms.TextBox
    Friend WithEvents nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents telefono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Matricula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cli As System.Windows.Forms.DataGridViewTextBoxColumn

    Private DB As ConexionBD.ConexionBD

    ''' <summary>
    ''' Starts from the value read at 9736 in the constructor; being public, code outside the form
    ''' can read or change it.
    ''' </summary>
    Public codigoSeleccionado As Long
    Public NuevoCliente As Boolean

    Private cliAdaptador As OleDbDataAdapter
    Private cliDataSet As DataSet
    ''' <summary>
    ''' These fields are given their starting values in the constructor, each from its own
    ''' Get_16place position.
    ''' </summary>
    Dim nCod As Integer
    Dim prod_CodLicencia As Integer
    Dim min_codigo As Integer
    Dim TieneLicencia As Boolean

    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1) As frmBuscarClientesTalleres
        Get
            ' The first call builds the form with the given arguments. On later calls the
            ' arguments are ignored and the existing form is activated instead.
            If _instance Is Nothing Then
                _instance = New frmBuscarClientesTalleres(_bd, _ut)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' The stored values are read before InitializeComponent, so they are in place before any
    ''' control exists.
    ''' </summary>
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1)

        hayPrecio = CBool(Proyecto.Acceso.Get_16place(9732))
        ' Long.Parse throws if the stored value is not a whole number, so construction fails
        ' rather than falling back to zero.
        codigoSeleccionado = Long.Parse(Proyecto.Acceso.Get_16place(9736))
        NuevoCliente = CBool(Proyecto.Acceso.Get_16place(9740))
        nCod = Proyecto.Acceso.Get_16place(9744)
        prod_CodLicencia = Proyecto.Acceso.Get_16place(9748)
        min_codigo = Proyecto.Acceso.Get_16place(9752)
        TieneLicencia = CBool(Proyecto.Acceso.Get_16place(9756))
        ' Inicializar el formulario
        DB = _bd
        ' Points conexionDatos and conexion at the same connection object passed in, so they use
        ' the same connection as this form from the start.
        conexionDatos = DB : conexion = DB
        Ut = _ut
        InitializeComponent()

        Dim al As New Redimensionar.Redimensionar
        ' Runs after InitializeComponent so that the designed Width and Height already exist. They
        ' are passed with the primary screen's working-area size for rescaling.
        al.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        'añadida nueva licencia 06/07/2014
        'comprobamos que tipo de licencia tenemos activado
        'si es Licencia de labores o expansion
        If LCase(DB.conexion.ConnectionString).Contains(Instancia) = True Or LCase(DB.conexion.ConnectionString).Contains(Labores) = True Then
            'comprobamos si es licencia de labores o exapansion
            If LCase(DB.conexion.ConnectionString).Contains(Labores) = True Or LCase(DB.conexion.ConnectionString).Contains(Agencia) = True Or LCase(DB.conexion.ConnectionString).Contains(StrServicios) = True Then
                'en caso de licencia agencia
                hayPrecio = CBool(Proyecto.Acceso.Get_16place(9764))
            End If
        ElseIf UCase(DB.conexion.ConnectionString).Contains(Retail) = True Then
        End If
        'color multilicencia de componentes
        Dim co As New Redimensionar.Colorear(DB.conexion, Ut.disco_num, Ut.proc)
        ' Runs last, after the connection-string tests above may have replaced hayPrecio. It reads
        ' DB.conexion and Ut, which are both assigned earlier in the constructor.
        co.ColorearFormulario(Me)

    End Sub

End Class
