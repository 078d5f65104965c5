' The rest of frmClientesTalleres: members that saving a customer (guardar_datos, cmdNuevo,
' cmdGuardar) uses and no piece holds, written from their callers.
Partial Public Class frmClientesTalleres

    ' The customer table, and the key the update is made by.
    Private Const tabla As String = "Clientes"
    Private Const c_lbVehMatricula As String = "codigo="
    ' A code or amount that is not there: codigo is -1 for a customer not saved yet (cmdNuevo).
    Private Const datoNulo As Integer = -1
    Private Const c_lbVacio As String = ""
    Private Const cteFormatoFechaMysql As String = "yyyy-MM-dd HH:mm:ss"
    ' What a customer of a workshop is, with nothing chosen in its lists.
    Private Class tiClientes
        Public Const Normal As String = "Normal"
    End Class
    Private Class tiZonas
        Public Const Normal As String = "Normal"
    End Class
    Private Class tiVencimientos
        Public Const FechaFactura As String = "0"
    End Class
    Private Class tiTransportistas
        Public Const Normal As String = "0"
    End Class
    Private Class tiIncidencias
        Public Const Administrativa As String = "Administrativa"
    End Class
    Private Class tiEnvios
        Public Const Email As String = "Email"
    End Class
    Private Class tiVFicheros
        Public Const habilitar As Boolean = True
    End Class

    ' Record of each customer added: date, time, name and the employee who added it.
    Private Const tabInfSis As String = "InfSistema"
    Private Const c_lbCliente As String = "cliente='"

    ' Contract printing on adding a customer (off in a workshop), its question and report templates.
    Private ImprimirContratoWL As Boolean = False
    Private Const c_prImpContrato As String = "¿Desea imprimir el contrato del cliente?"
    Private Const c_prImpContratoTit As String = "Contrato"
    Private Const cPlantillaContrato As String = "Contrato.rdlc"
    Private Const c_rutaContratoTallerConfirmar As String = "ContratoFirmado.rdlc"
    Private Const consSql_ConfigFirmas As String = "SELECT * FROM ctrlfirma"

    ' Notice by e-mail when the bank data change (off), its sender and text.
    Private EnviarEmailDatosBancarios As Boolean = False
    Private Const c_cgEmpresa As String = ""
    Private Const c_lbGuardaDatosBancarios As String = " ha guardado los datos bancarios el "
    Private Const tbClientes As String = "Clientes"
    Private ReadOnly Property usuarioId As String
        Get
            Return _PermisoEmpleado.codigo
        End Get
    End Property

    ' Close the card once saved (when opened to pick a customer).
    Private cerrar As Boolean = False
    ' The kind of card: "" is the customer's own.
    Private tipoFicha As String = ""

    Private ReadOnly Property conservar_bd As ConexionBD.ConexionBD
        Get
            Return cf
        End Get
    End Property

    Private ReadOnly Property conservar_bd_compru As OleDb.OleDbConnection
        Get
            Return conexionInformes
        End Get
    End Property

    ' The employee who saves.
    Private ReadOnly Property reg As PermisosEmpleado.PermisosEmpleado
        Get
            Return _PermisoEmpleado
        End Get
    End Property

    ' The next customer code.
    Private Function NuevoIdCliente() As Long
        Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader("SELECT MAX(codigo) AS ultimo FROM Clientes")
        Dim ultimo As Long = 0
        If dr.Read AndAlso Not IsDBNull(dr("ultimo")) Then ultimo = CLng(dr("ultimo"))
        dr.Close()
        Return ultimo + 1
    End Function

    ' A customer is saved with a name.
    Private Function ConfirmarGuardar() As Boolean
        If txtNombre.Text.Trim().Length > 0 Then Return True
        MsgBox("El cliente necesita un nombre.", MsgBoxStyle.Exclamation, "Guardar")
        Return False
    End Function

    Private Sub cambiar_est_btn_menos_datos(ByVal boton As Button, ByVal habilitar As Boolean)
        boton.Enabled = habilitar
    End Sub

    ' True unless the employee has a restriction on that button of this screen.
    Private Function ComprobarPermiso(ByVal nombreControl As String) As Boolean
        If _PermisoEmpleado.ListaRestricciones Is Nothing Then Return True
        Return Not _PermisoEmpleado.ListaRestricciones.Contains(New PermisosEmpleado.Permisos(NombresSistemas.Talleres, Name, nombreControl))
    End Function

    Private Sub LimpiarTodo()
        LimpiarDatosCliente()
    End Sub

End Class
