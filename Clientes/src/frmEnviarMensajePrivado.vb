''' <summary>
''' Lets the user pick an active employee, write a private message, and save it in the local
''' database. The constructor stores the connection, the utilities and the employee permissions,
''' then builds the colour helper from them. On load, the form applies the bar colour and fills the
''' employee list. Send checks the input, computes a `maquina` number with `generarMACCliente`, then
''' calls `Delete_BD_Local` for the chosen employee before `Insert_BD_Local`, and closes the form.
''' </summary>
Public Class frmEnviarMensajePrivado
    Private oColoresFormulario As Redimensionar.Colorear
    Private bd As ConexionBD.ConexionBD
    Private u As Utilidades.Utilidades1
    Private empleadoAcceso As PermisosEmpleado.PermisosEmpleado

    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, ByVal _empleadoAcceso As PermisosEmpleado.PermisosEmpleado)
        bd = _bd
        u = _ut
        empleadoAcceso = _empleadoAcceso
        InitializeComponent()

        ' The colour helper reads `bd` and `u`, so the assignments above must come first.
        Me.oColoresFormulario = New Redimensionar.Colorear(Me.bd.conexion, Me.u.disco_num, Me.u.proc)
        Me.oColoresFormulario.ColorearFormulario(Me)
    End Sub

    Private Sub frmEnviarEmpleados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = Me.oColoresFormulario.ObtenerColor_Barras
        Me.Panel1.BackColor = Me.oColoresFormulario.ObtenerColor_Barras

        Me.cargarEmpleados()
    End Sub

    Private Sub cargarEmpleados()
        Dim consulta As String = "SELECT codempleado, nombreVisible FROM " & General.BASE_DATOS & ".vistaempleadosdetablet WHERE activo=1"
        ' The shop filter is only added when a client is set, so `tienda` alone never narrows the
        ' list.
        If Me.bd.idCliente > 0 Then
            consulta &= " AND idcliente=" & Me.bd.idCliente
            If Me.bd.tienda > 0 Then
                consulta &= " AND tienda=" & Me.bd.tienda
            End If
        End If
        Dim dtPersonal As DataTable = Me.bd.ConsultaBD_DataTable(consulta)
        Me.cbEmpleados.DataSource = dtPersonal
        Me.cbEmpleados.ValueMember = "codempleado"
        Me.cbEmpleados.DisplayMember = "nombreVisible"
    End Sub

    Private Sub cmdCancelarEmail_Click(sender As Object, e As EventArgs) Handles cmdCancelarEmail.Click
        Me.Close()
    End Sub

    Private Sub cmdEnviarEmail_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmail.Click
        ' Both checks are needed because the value can come back as `DBNull` from the table or as
        ' `Nothing` when no item is selected.
        If IsDBNull(Me.cbEmpleados.SelectedValue) OrElse Me.cbEmpleados.SelectedValue Is Nothing Then
            Dim result = MsgBox("Estás seleccionando un empleado que no existe.")
            Exit Sub
        End If

        If Me.txtMensajeCorreo.Text.Length = 0 Then
            MsgBox("El mensaje está vacío.")
            Exit Sub
        End If

        Dim maquina As Integer = Me.generarMACCliente
        Dim vConsulta As String = "INSERT INTO " & General.BASE_DATOS_LOCAL & ".privado (maquina, idEmpleadoQueRecepciona, mensaje) VALUES ('" & maquina & "'"
        vConsulta = vConsulta & ", '" & Me.cbEmpleados.SelectedValue & "'"
        ' Doubling each single quote keeps apostrophes in the message inside the SQL string
        ' literal.
        vConsulta = vConsulta & ", '" & Me.txtMensajeCorreo.Text.Replace("'", "''") & "')"

        ' The delete runs before the insert, with the employee code appended to the
        ' `CODIGO_EMPLEADO` constant.
        Dim resultadoDeleted As Integer = Me.bd.Delete_BD_Local("mensaje", Modificaciones.CODIGO_EMPLEADO & Me.cbEmpleados.SelectedValue)
        Dim resultadoInserted As Integer = Me.bd.Insert_BD_Local("mensaje", vConsulta, "")

        Me.Close()
    End Sub

    Private Function generarMACCliente() As Long
        Dim MACCliente As Long = 0
        ' Takes the largest `maquina` value with this prefix and adds one. For example, a maximum
        ' of 99995 gives 99996, while no row or a NULL maximum gives 0.
        Dim consulta As String = "SELECT MAX(maquina) AS maquina FROM " & General.BASE_DATOS_LOCAL & ".privado WHERE maquina LIKE '9999%'"
        If Me.bd.idCliente > 0 Then
            consulta &= " AND idcliente=" & Me.bd.idCliente
            If Me.bd.tienda > 0 Then
                consulta &= " AND tienda=" & Me.bd.tienda
            End If
        End If
        Dim dtMensajes As DataTableReader = Me.bd.ConsultaBD_DataTableReader(consulta)
        If dtMensajes.Read Then
            If IsDBNull(dtMensajes.Item("maquina")) = False Then
                MACCliente = dtMensajes.Item("maquina") + 1
            End If
        End If
        dtMensajes.Close()

        Return MACCliente
    End Function

    Private Sub txtMensajeCorreo_TextChanged(sender As Object, e As EventArgs) Handles txtMensajeCorreo.TextChanged
        ' The count is refreshed on every edit, so it always shows the current length.
        Me.lblCaracteres.Text = Me.txtMensajeCorreo.Text.Length & " caracteres escritos"
    End Sub

End Class
