<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class RegistroGarraVio
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim _ColorFondo As System.Drawing.Color

    ''' <summary>
    ''' Indica si se esta modificando un programa de garravio
    ''' </summary>
    ''' <remarks></remarks>
    Dim _Modificando As Boolean = A.ValoresProtegidos.Obtener(106392) <> 0
    ''' <summary>
    ''' Unlike the _Aux fields below, these start as Nothing rather than "", so reading them before
    ''' they are assigned gives Nothing.
    ''' </summary>
    Dim _DatoRegistro1 As String
    Dim _DatoRegistro2 As String
    ''' <summary>
    ''' No initialiser sets conexion, util or permisos, so each holds Nothing until something
    ''' assigns it.
    ''' </summary>
    Friend conexion As ConexionBD.ConexionBD
    Friend util As Utilidades.Utilidades1

    ''' <summary>
    ''' comprueba los permisos del empleado que esta conectado
    ''' </summary>

    Friend permisos As PermisosEmpleado.PermisosEmpleado

    ''' <summary>
    ''' Field initialisers run before the constructor body, so this and the other protected values
    ''' are read once per instance, before InitializeComponent.
    ''' </summary>
    Dim _NumeroVersion As Integer = A.ValoresProtegidos.Obtener(106396)   '---> OJO Siempre que cambie a nuevas versiones poner el nuevo numero 

    Friend _ControlRegistrosAntiguos As Long = A.ValoresProtegidos.Obtener(106400) ''' ACTIVAR FUNCION PARA QUE NO PERMITAEL FUNCIONAMIENTO DE REGISTROS ANTIGUOS DE MONTAR PROGRAMAS Y PROGRAMAS IMPORTADOS con 3 dígitos por unidad


    '''''''''''''' VARIBLES UTILIZADAS EN LA FUNCION "FUNCIONESAUXRegSo.vb"

    Friend _Aux1 As String = ""
    Friend _Aux2 As String = ""
    Friend _Aux3 As String = ""
    Friend _Aux4 As String = ""
    Friend _Aux5 As String = ""
    ''' <summary>
    ''' True for any nonzero stored value; False only for zero.
    ''' </summary>
    Dim _OpcionRegistro As Boolean = A.ValoresProtegidos.Obtener(106404) <> 0
    Dim _TipoRegistro As String = "" ''' PARA SABER SI ES REGISTRO MANUAL O AUTOMATICO
    Dim _NombreArchivoActualizacion As String = "" ''' Nombre solidario al que se asigna el archivo de actualizacion

    ''' <summary>
    ''' INDICA SI NO QUEREMOS QUE LA CUENTA NO COINCIDA CON EL NOMBRE FISCAL  
    ''' Sólo es necesario teniendo esta variable a FALSE durante el periodo de adaptación a nuestro nuevo sistema de codigo de importe
    ''' </summary>
    ''' <remarks></remarks>
    Dim _NoCoincidirCuentaNombreFiscal As Boolean = A.ValoresProtegidos.Obtener(106408) <> 0 '' OJO

    Public Event CierraRegistro As CierraRegistroEventHandler

    ''' <summary>
    ''' Because the field is WithEvents, assigning another object moves the Handles-bound handlers
    ''' to that object and detaches them from the previous one.
    ''' </summary>
    Friend WithEvents objpanel_Programa As PanelTactil.ObjetoPanel

    ''' <summary>
    ''' InitializeComponent must run first so that every control exists before any other setup uses
    ''' it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
