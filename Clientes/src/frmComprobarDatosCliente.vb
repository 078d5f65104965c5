' Shows one customer's name, tax ID and address in text boxes for checking, and on accept writes
' them back to tblClientes. Construction sets up the database context, then CargarColores builds
' the controls, colors them and picks the caller mode. The Load event then fills the boxes through
' rellenarTextos. Accept runs ComprobarDatos, which returns True when something is wrong, and only
' on False saves through guardar_datos and closes with OK. A single shared form can be obtained
' through Instance.
Imports System.Data.OleDb

Public Class frmComprobarDatosCliente
    Private campos_actualizados As Boolean = False
    Private permisosEmp As PermisosEmpleado.PermisosEmpleado
    Private ut As Utilidades.Utilidades1
    Private LlamadoPor As String = My.Resources.LlamadoPor_ventas
    Private ID_Oferta As Long = 0
    Private Aviso_Existencias As Boolean = False
    Private ocultar_datosclientes As Boolean = False
    Private cnnConexion As OleDbConnection

    'Redimensionar formulario
    Private C As Redimensionar.Colorear

    Private Shared Aux_frmComprobarDatosCliente As frmComprobarDatosCliente

    Private BD As ConexionBD.ConexionBD
    ''' <summary>
    ''' Key of the customer row that is read and updated; it stays 0 unless a constructor with a
    ''' code sets it.
    ''' </summary>
    Private ID_Cliente As Long = 0

    ''' <summary>
    ''' The first call builds the form with the given arguments; later calls activate and return
    ''' that same form, so their arguments are ignored.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, _codcliente As Long) As frmComprobarDatosCliente
        Get
            If (Aux_frmComprobarDatosCliente Is Nothing) Then
                Aux_frmComprobarDatosCliente = New frmComprobarDatosCliente(_bd, _ut, _codcliente)
            Else
                Aux_frmComprobarDatosCliente.Activate()
            End If
            Return Aux_frmComprobarDatosCliente
        End Get
    End Property

    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _codCliente As Long)
        MyBase.New()

        Me.BD = _bd
        Me.ut = _ut
        Me.ID_Cliente = _codCliente

        ' BD and ut must already be set here, because CargarColores reads from both.
        AbroConexionInformes()
        Call CargarColores()
    End Sub

    ''' <summary>
    ''' Opens its own database context and utilities from the startup path, and builds employee
    ''' permissions from code "0".
    ''' </summary>
    Public Sub New()
        BD = ConexionBD.ConexionBD.AbrirConexion()
        ut = New Utilidades.Utilidades1(BD.conexion, "", "", "", Application.StartupPath)
        permisosEmp = New PermisosEmpleado.PermisosEmpleado(CStr(0), "")
        campos_actualizados = False
        AbroConexionInformes()
        Call CargarColores()
    End Sub

    Private Sub CargarColores()
        ' This runs before InitializeComponent, so it may use BD but not any control.
        ID_Oferta = ConsultaContadorOferta()

        InitializeComponent()

        ' C needs the open connection and ut; the Load handler and the focus handlers rely on it
        ' being set here.
        C = New Redimensionar.Colorear(BD.conexion, ut.disco_num, ut.proc)
        C.ColorearFormulario(Me)

        ' Every branch sets LlamadoPor from the same resource; only the third branch also writes
        ' "serviciotecnico" into both settings and sets ocultar_datosclientes.
        If LCase(BD.conexion.ConnectionString).Contains("Tienda_Lannevik") Then
            LlamadoPor = My.Resources.LlamadoPor_ventas
        ElseIf UCase(BD.conexion.ConnectionString).Contains("GarroVio") Then
            LlamadoPor = My.Resources.LlamadoPor_ventas
        ElseIf LCase(BD.conexion.ConnectionString).Contains("_uve") Or LCase(BD.conexion.ConnectionString).Contains("_upr") Or LCase(BD.conexion.ConnectionString).Contains("_bb") Then
            My.Settings.LlamadoPor = "serviciotecnico"
            My.Settings.LlamadoPor_ventas = My.Settings.LlamadoPor
            LlamadoPor = My.Resources.LlamadoPor_ventas
            ocultar_datosclientes = True
        Else
            LlamadoPor = My.Resources.LlamadoPor_ventas
        End If

        Call CargarFormulario()
    End Sub

    ''' <summary>
    ''' Returns IDCliente from the first row the unordered query yields, or 0 if tblClientes has no
    ''' rows.
    ''' </summary>
    Private Function ConsultaContadorOferta() As Long
        Dim ID_OfertaR As Long = 0
        Dim sql As String = "SELECT * FROM tblClientes"
        Dim dr As DataTableReader = BD.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            ID_OfertaR = dr("IDCliente")
        End If
        dr.Close()
        Return ID_OfertaR
    End Function

    Private Sub CargarFormulario()

    End Sub

    Public Sub AbroConexionInformes()
        ' Jet OLEDB connection to the file "financiero" in the application folder; it is created
        ' here but not opened.
        Dim strCadenaConexion As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "/financiero;Persist Security Info=False"

        cnnConexion = New OleDbConnection(strCadenaConexion)
    End Sub

    Private Sub frmComprobarDatosCliente_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = C.ObtenerColor_Barras
        Call rellenarTextos()
    End Sub

    ''' <summary>
    ''' Example: ID_Cliente 15, BD.idCliente 15 and BD.tienda 3 give "... WHERE IDCliente = 15 AND
    ''' idCliente = 15 AND IDTienda = 3 ORDER BY Denominacion"; the store filter is added only when
    ''' BD.idCliente is above 0.
    ''' </summary>
    Friend Sub rellenarTextos()

        Dim Sql As String = "SELECT * FROM tblClientes"
        Sql = Sql & " WHERE IDCliente = " & ID_Cliente
        If BD.idCliente > 0 Then
            Sql = Sql & " AND idCliente = " & BD.idCliente
            If BD.tienda > 0 Then

                Sql = Sql & " AND IDTienda = " & BD.tienda
            End If
        End If
        Sql = Sql & " ORDER BY Denominacion"
        Dim Dtbl As DataTable = BD.ConsultaBD_DataTable(Sql)
        ' With no matching row the boxes keep their designer text; DBNull columns become empty
        ' strings.
        If Dtbl.Rows.Count > 0 Then

            Dim DRow_Aux As DataRow = BD.ConsultaBD_DataTable(Sql).Rows(0)
            txtNombre.Text = IIf(IsDBNull(DRow_Aux("Denominacion")), "", DRow_Aux("Denominacion"))
            txtCIF.Text = IIf(IsDBNull(DRow_Aux("NIF")), "", DRow_Aux("NIF"))
            txtDireccion.Text = IIf(IsDBNull(DRow_Aux("Domicilio")), "", DRow_Aux("Domicilio"))
            txtPoblacion.Text = IIf(IsDBNull(DRow_Aux("Poblacion")), "", DRow_Aux("Poblacion"))
            txtProvincia.Text = IIf(IsDBNull(DRow_Aux("Provincia")), "", DRow_Aux("Provincia"))
            txtCP.Text = IIf(IsDBNull(DRow_Aux("CodPos")), "", DRow_Aux("CodPos"))
        End If
    End Sub


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it and the caller
        ' sees Cancel; nothing is saved.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' ComprobarDatos returns True on a failed check, so the form stays open and nothing is
        ' written.
        If ComprobarDatos() = True Then
            Exit Sub

        End If
        guardar_datos()
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Public Sub guardar_datos()
        Dim cadena As String = ""
        ' Each ' is doubled so that a value such as L'Eliana stays one SQL string literal; the
        ' pairs are joined into the SET text passed to Update_BD_Local.
        cadena = cadena & "Denominacion='" & Replace(txtNombre.Text, "'", "''") & "',"
        cadena = cadena & "NIF='" & Replace(txtCIF.Text, "'", "''") & "',"
        cadena = cadena & "Domicilio='" & Replace(txtDireccion.Text, "'", "''") & "',"
        cadena = cadena & "Poblacion='" & Replace(txtPoblacion.Text, "'", "''") & "',"
        cadena = cadena & "Provincia='" & Replace(txtProvincia.Text, "'", "''") & "',"
        cadena = cadena & "CodPos='" & Replace(txtCP.Text, "'", "''") & "',"

        ' Only the row whose IDCliente equals ID_Cliente is updated.
        BD.Update_BD_Local("tblClientes", cadena, "IDCliente = " & ID_Cliente)
    End Sub

    ''' <summary>
    ''' Checks stop at the first failure, in the order name, address, town, province, postal code,
    ''' tax ID, and focus moves to that box; a malformed tax ID shows a message but does not move
    ''' the focus.
    ''' </summary>
    Function ComprobarDatos() As Boolean

        If txtNombre.Text.Length = 0 Then
            MsgBox("Indique un Nombre", MsgBoxStyle.Critical, "Datos del cliente")
            txtNombre.Focus()
            Return True
        End If

        If txtDireccion.Text.Length = 0 Then
            MsgBox("Indique una Dirección", MsgBoxStyle.Critical, "Datos del cliente")
            txtDireccion.Focus()
            Return True
        End If

        If txtPoblacion.Text.Length = 0 Then
            MsgBox("Indique una Población", MsgBoxStyle.Critical, "Datos del cliente")
            txtPoblacion.Focus()
            Return True

        End If
        If txtProvincia.Text.Length = 0 Then
            MsgBox("Indique una Provincia", MsgBoxStyle.Critical, "Datos del cliente")
            txtProvincia.Focus()
            Return True

        End If
        If txtCP.Text.Length = 0 Then
            MsgBox("Indique un Código Postal", MsgBoxStyle.Critical, "Datos del cliente")
            txtCP.Focus()
            Return True

        End If

        If txtCIF.Text.Length = 0 Then
            MsgBox("Introduzca una Identificación Fiscal", MsgBoxStyle.Critical, "Datos del cliente")
            txtCIF.Focus()

            Return True
        End If

        If validarDni(txtCIF.Text) = False Then
            MsgBox("Identificación Fiscal incorrecta", MsgBoxStyle.Critical, "Identificación Fiscal")
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True as soon as one rule accepts the text: CIF first, then NIF through
    ''' Verificar_NIF, then NIE through Verificar_NIE; empty text is rejected at once.
    ''' </summary>
    Function validarDni(ByVal dni As String) As Boolean
        Dim valido As Boolean = True
        If dni.Length = 0 Then
            Return False
        End If
        ' Text holding an uppercase B, C or H is first checked as a CIF here; if that fails, the
        ' NIF and NIE checks below still run.
        If dni.Contains("B") Or dni.Contains("C") Or dni.Contains("H") Then

            If ComprobacionQR.CalculosCIFDNI.ValidarCIF(dni) Then
                Return valido
            End If
        Else
            'CHECK DE ESPAÑA
            Dim BOK As Boolean = ComprobacionQR.CalculosCIFDNI.ValidarCIF(dni)

            If BOK Then
                Return valido
            End If


        End If
        valido = False
        Dim boolEsDNI As Boolean = FacturacionElectronicaPV.FuncionesComunes.Verificar_NIF(dni)
        If boolEsDNI = True Then
            valido = True
            Return valido
        End If

        valido = False
        Dim boolEsNie As Boolean = FacturacionElectronicaPV.FuncionesComunes.Verificar_NIE(dni)
        If boolEsNie = True Then
            valido = True
            Return valido
        End If

        valido = False
        Return valido
    End Function

    Private Sub txtDireccion_GotFocus(sender As Object, e As EventArgs) Handles txtPoblacion.GotFocus, txtProvincia.GotFocus, txtNombre.GotFocus, txtDireccion.GotFocus, txtCP.GotFocus, txtCIF.GotFocus
        ' sender is used late-bound, so the handler serves all six wired text boxes; SelectAll
        ' lets new typing replace the whole value.
        sender.BackColor = C.ObtenerColor_Foco
        sender.SelectAll()
    End Sub

    Private Sub txtDireccion_LostFocus(sender As Object, e As EventArgs) Handles txtPoblacion.LostFocus, txtProvincia.LostFocus, txtNombre.LostFocus, txtDireccion.LostFocus, txtCP.LostFocus, txtCIF.LostFocus
        ' Restores the normal text box color from C when a box loses focus.
        sender.BackColor = C.ObtenercolorTextBox
    End Sub
End Class
