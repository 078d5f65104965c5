Imports System.Data.SqlClient
Imports EmbeddedResources

' The pieces of frmPrincipal that none of the other files holds: filling the fields from the
' current row, the program name for permissions, and saving (cmdGuardar).
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ' The program the permission checks name (the same text Load passes).
    Private ReadOnly Property Programa As String
        Get
            Return ResourceStringReader.ReadString(68)
        End Get
    End Property

    ' Shows the current grid row (the first one when none is current) in the fields. The edit
    ' handlers stay quiet while the fields are filled and act afterwards.
    Private Sub rellenarCampos()
        _isEditing = False

        If gridEmpleados.Rows.Count > 0 Then
            Dim fila As DataGridViewRow
            If gridEmpleados.CurrentRow Is Nothing Then
                fila = gridEmpleados.Rows(0)
            Else
                fila = gridEmpleados.CurrentRow
            End If

            codigo = CLng(Celda(fila, "codigo_emp", 0))
            txtNombre.Text = Celda(fila, "nombre", "")
            txtApellidos.Text = Celda(fila, "Apellidos", "")
            txtDNI.Text = Celda(fila, "dni", "")
            txtTelefono.Text = Celda(fila, "telefono", "")
            txtEmail.Text = Celda(fila, "email", "")
            txtMovil.Text = Celda(fila, "movil", "")
            txtDireccion.Text = Celda(fila, "direccion", "")
            txtPoblacion.Text = Celda(fila, "localidad", "")
            txtProvincia.Text = Celda(fila, "provincia", "")
            txtCP.Text = Celda(fila, "cp", "")
            txtClave.Text = Celda(fila, "clave", "")
            txtObservaciones.Text = Celda(fila, "observaciones", "")
            txtNomBanco.Text = Celda(fila, "nombanco", "")
            txtIBAN.Text = Celda(fila, "iban", "")
            txtSwift.Text = Celda(fila, "swift", "")
            txtCuenta.Text = Celda(fila, "cuentabancaria", "")

            Dim alta As Object = Celda(fila, "fecha_alta", "")
            If IsDate(alta) Then txtFechaAlta.Text = CDate(alta).ToShortDateString() Else txtFechaAlta.Text = ""

            chkAgenda.Checked = CBool(Celda(fila, "mostrar_agenda", False))
            chkActivo.Checked = CBool(Celda(fila, "Activo", False))
            chkNivelAcceso.Checked = CBool(Celda(fila, "Mostrar_NivelesAcceso", False))
            chkControlHorario.Checked = CBool(Celda(fila, "Mostrar_ControlHorario", False))

            ' The colour is kept as its ARGB number, the photo as the path of its file.
            Dim colorArgb As String = CStr(Celda(fila, "color", ""))
            If IsNumeric(colorArgb) Then
                picColor.BackColor = System.Drawing.Color.FromArgb(CInt(colorArgb))
                picColor.Tag = colorArgb
                lblEjemploColor.Visible = True
            Else
                picColor.BackColor = System.Drawing.Color.Transparent
                picColor.Tag = ""
                lblEjemploColor.Visible = False
            End If

            Dim rutaFoto As String = CStr(Celda(fila, "imagen", ""))
            picFoto.Image = Nothing
            picFoto.Tag = rutaFoto
            If rutaFoto <> "" AndAlso IO.File.Exists(rutaFoto) Then picFoto.Load(rutaFoto)
        Else
            ClearFields()
        End If

        _isEditing = True
    End Sub

    ' Shows the current row again (Cancel).
    Private Sub actualizarCampos()
        rellenarCampos()
    End Sub

    Private Function Celda(ByVal fila As DataGridViewRow, ByVal columna As String, ByVal vacio As Object) As Object
        Dim valor As Object = fila.Cells(columna).Value
        If valor Is Nothing OrElse IsDBNull(valor) Then Return vacio
        Return valor
    End Function

    ' Saves the employee in the fields: a new one (codigo 0) gets the next code, an existing one
    ' is changed in place.
    Private Sub cmdGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click

        If ValidateRequiredFields() = False Then Exit Sub

        Dim tabla As String = ResourceStringReader.ReadString(2324)
        Dim nuevo As Boolean = (codigo = 0)
        If nuevo Then codigo = GetNextId()

        Dim cmd As New SqlCommand
        Dim campos As New List(Of String)
        Dim Poner = Sub(campo As String, valor As Object)
                        campos.Add(campo)
                        cmd.Parameters.AddWithValue("@" & campo, valor)
                    End Sub

        Poner("nombre", txtNombre.Text)
        Poner("apellidos", txtApellidos.Text)
        Poner("dni", txtDNI.Text)
        Poner("telefono", txtTelefono.Text)
        Poner("email", txtEmail.Text)
        Poner("movil", txtMovil.Text)
        Poner("direccion", txtDireccion.Text)
        Poner("localidad", txtPoblacion.Text)
        Poner("provincia", txtProvincia.Text)
        Poner("cp", txtCP.Text)
        Poner("clave", txtClave.Text)
        Poner("observaciones", txtObservaciones.Text)
        Poner("nombanco", txtNomBanco.Text)
        Poner("iban", txtIBAN.Text)
        Poner("swift", txtSwift.Text)
        Poner("cuentabancaria", txtCuenta.Text)
        Poner("color", CStr(picColor.Tag))
        Poner("imagen", CStr(picFoto.Tag))
        Poner("fecha_alta", If(IsDate(txtFechaAlta.Text), CObj(CDate(txtFechaAlta.Text)), DBNull.Value))
        Poner("mostrar_agenda", chkAgenda.Checked)
        Poner("activo", chkActivo.Checked)
        Poner("mostrar_nivelesacceso", chkNivelAcceso.Checked)
        Poner("mostrar_controlhorario", chkControlHorario.Checked)
        cmd.Parameters.AddWithValue("@codigo", codigo)

        If nuevo Then
            campos.Add("codigo")
            ' Rows of a client carry the client, and of its store the store too, as the list reads them.
            If _database.idCliente > 0 Then
                Poner("idCliente", _database.idCliente)
                If _database.tienda > 0 Then Poner("tienda", _database.tienda)
            End If
            cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(", ", campos) & ") VALUES (@" & String.Join(", @", campos) & ")"
        Else
            Dim sets As New List(Of String)
            For Each campo As String In campos
                sets.Add(campo & " = @" & campo)
            Next
            cmd.CommandText = "UPDATE " & tabla & " SET " & String.Join(", ", sets) & " WHERE codigo = @codigo"
        End If

        Dim cerrada As Boolean = (_database.conexion.State = ConnectionState.Closed)
        If cerrada Then _database.conexion.Open()
        Try
            cmd.Connection = _database.conexion
            cmd.ExecuteNonQuery()
        Finally
            If cerrada Then _database.conexion.Close()
        End Try

        ' The list is read again and the saved employee becomes the current row.
        Dim guardado As Long = codigo
        LoadEmployees()
        For Each fila As DataGridViewRow In gridEmpleados.Rows
            If CLng(Celda(fila, "codigo_emp", 0)) = guardado Then
                gridEmpleados.CurrentCell = fila.Cells("nombre")
                Exit For
            End If
        Next
        rellenarCampos()
        SetOkCancelVisible(False)

    End Sub

End Class
