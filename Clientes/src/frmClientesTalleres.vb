' Declares the instance fields of one part of a Windows Forms form class; the part shown holds
' only state and contains no methods. The fields fall into four groups: grid columns, buttons and
' a check box declared WithEvents; flags that record whether the form is loading, new or modified;
' the current customer's identifier and related values; and two database connection objects of
' different types, one an OleDbConnection and one a ConexionBD instance.
Imports Utilidades.Utilidades1
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports VisorRegistros.frmVisorRegistros
Imports Utilidades
Imports Redimensionar
Imports FacturacionElectronicaPV.clsFacturacionElectronicaPV
Imports VisorAzure.frmAzure
Imports System.Net.Mail
Imports ImpresionVentas.ClsImpresionVentas
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports GestionConocimiento
Imports Clientes.frmClientes
Imports ConexionBD

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private blnCargar As Boolean
    Private PermisosParaUsuario As PermisosEmpleado.PermisosEmpleado      'Permisos del usuario para esta pantalla
    ''' <summary>
    ''' Because the field shares its name with the imported Utilidades namespace, the unqualified
    ''' name Utilidades inside this class resolves to the field, not to the namespace.
    ''' </summary>
    Private Utilidades As Utilidades1
    Private sTituloVentana As String
    ''' <summary>
    ''' Dim at class level gives a Private field, so this behaves like the Private declarations
    ''' around it.
    ''' </summary>
    Dim nIDCliente As Long        'Guarda el codigo de Cliente a mostrar en la ficha
    Private ImagenModificadaCli As Boolean      'Indica cuando se ha modificado la imagen
    Private Nuevo As Boolean        'Va a ser un nuevo registro
    Private con As OleDbConnection      'Utilizo esta conexion para hacer Updates de campos Memo (Observaciones)
    Private Colorear As Redimensionar.Colorear

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The grid columns are declared WithEvents and Friend, so handlers can attach to them through
    ''' Handles clauses, and any code in the same assembly can reach them.
    ''' </summary>
    Friend WithEvents numero As DataGridViewTextBoxColumn
    Friend WithEvents tipoToString As DataGridViewTextBoxColumn
    Friend WithEvents NumPresuAsociado As DataGridViewTextBoxColumn
    Friend WithEvents NumOTAsociado As DataGridViewTextBoxColumn
    Friend WithEvents Num_factAsociado As DataGridViewTextBoxColumn
    Friend WithEvents codTipoAlbaran As DataGridViewTextBoxColumn
    Friend WithEvents fechaVenta As DataGridViewTextBoxColumn
    Friend WithEvents datoscliente As DataGridViewTextBoxColumn
    Friend WithEvents num_peritacion As DataGridViewTextBoxColumn
    Friend WithEvents Conceptos As DataGridViewTextBoxColumn
    Friend WithEvents MostrarFormaPago As DataGridViewImageColumn
    Friend WithEvents convertirOT As DataGridViewImageColumn
    Friend WithEvents convertirFactura As DataGridViewImageColumn
    Friend WithEvents convertirAlbaran As DataGridViewImageColumn
    Friend WithEvents cliente As DataGridViewTextBoxColumn
    Friend WithEvents estado As DataGridViewTextBoxColumn
    Friend WithEvents totalPresupuesto As DataGridViewTextBoxColumn
    Friend WithEvents valirpf As DataGridViewTextBoxColumn
    Friend WithEvents irpf_porcentaje As DataGridViewTextBoxColumn
    Friend WithEvents valrEquiv As DataGridViewTextBoxColumn
    Friend WithEvents rEquiv_porcentaje As DataGridViewTextBoxColumn
    Friend WithEvents Ver As DataGridViewImageColumn
    Friend WithEvents Enviar As DataGridViewImageColumn
    Friend WithEvents movimientos As DataGridViewImageColumn
    ''' <summary>
    ''' The two buttons and the check box follow the same WithEvents pattern as the columns above,
    ''' which lets event handlers bind to them directly.
    ''' </summary>
    Friend WithEvents cmdHistoricoTrabajos As Button
    Friend WithEvents lblMatricula As Button
    Friend WithEvents Numero_v As DataGridViewTextBoxColumn
    Friend WithEvents Fecha_v As DataGridViewTextBoxColumn
    Friend WithEvents Descripcion_v As DataGridViewTextBoxColumn
    Friend WithEvents kilometros As DataGridViewTextBoxColumn
    Friend WithEvents peritaje As DataGridViewTextBoxColumn
    Friend WithEvents seguro As DataGridViewTextBoxColumn
    Friend WithEvents impuesto_v As DataGridViewTextBoxColumn
    Friend WithEvents Descuento_v As DataGridViewTextBoxColumn
    Friend WithEvents total_v As DataGridViewTextBoxColumn
    Friend WithEvents Vehiculo As DataGridViewTextBoxColumn
    Friend WithEvents Imprimir_v As DataGridViewImageColumn
    Friend WithEvents chkEsExtranjero As CheckBox

    Private visorRegistrosCombos As VisorRegistros.frmVisorRegistros
    ''' <summary>
    ''' This field is kept alongside the OleDbConnection above, so the form holds two separate
    ''' connection objects.
    ''' </summary>
    Private conn As ConexionBD.ConexionBD
    Private sNIF As String
    Private blnModificado As Boolean
    Private strOpcion As String

    ''' <summary>
    ''' The button is declared without WithEvents, so a Handles clause cannot bind to it; any
    ''' handler must be attached with AddHandler.
    ''' </summary>
    Private cmdSugerencias As Button
    Private sTelefonoBuscado As String
    Private xPagarA As Boolean
    Private xCobrarA As Boolean
    ''' <summary>
    ''' The balance is a Double, so amounts stored here are subject to binary floating-point
    ''' rounding.
    ''' </summary>
    Private nSaldo As Double
    ''' <summary>
    ''' The row and column indexes are Integer fields, and both start at zero until something
    ''' assigns them.
    ''' </summary>
    Private intFila As Integer
    Private intColumna As Integer
    Private bCambiosEnContacto As Boolean
    Private intDatosCampoFocomultiple As Integer
    Private intDatosCampoFocoUnico As Integer

    ''' <summary>
    ''' Despite its prefix, this field is a BindingSource and not a text box.
    ''' </summary>
    Private txtPhonecall As BindingSource
    Private NuevoTelefono As Boolean
    Private bNuevo As Boolean
    Private sVadeProviene As String
    Private sCadConexion As String
    Private xVerificado As Boolean

End Class
