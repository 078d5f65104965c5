' frmBuscarClientes' own search that its Buscar button and Enter call and that is not in the
' repository: the customers (t_clientes, as rellenarDatos reads them) that match every field typed,
' each as a part of the column; the distributor box, where it shows, keeps distributors only.
Imports System.Data.SqlClient

Partial Public Class frmBuscarClientes

    Private Sub buscarClientes()
        Dim filtros As New List(Of KeyValuePair(Of String, TextBox)) From {
            New KeyValuePair(Of String, TextBox)("nombre", txtNombre), New KeyValuePair(Of String, TextBox)("telefono", txtTelefono),
            New KeyValuePair(Of String, TextBox)("cif", txtCIF), New KeyValuePair(Of String, TextBox)("email", txtEmail),
            New KeyValuePair(Of String, TextBox)("contacto", txtContacto), New KeyValuePair(Of String, TextBox)("direccion", txtDireccion),
            New KeyValuePair(Of String, TextBox)("poblacion", txtPoblacion), New KeyValuePair(Of String, TextBox)("provincia", txtProvincia),
            New KeyValuePair(Of String, TextBox)("pais", txtPais), New KeyValuePair(Of String, TextBox)("disco", txtDisco),
            New KeyValuePair(Of String, TextBox)("procesador", txtProcesador), New KeyValuePair(Of String, TextBox)("licencia", txtLicencia),
            New KeyValuePair(Of String, TextBox)("serie", txtSerie), New KeyValuePair(Of String, TextBox)("whatsapp", txtWhatsapp)}
        Dim cmd As New SqlCommand("SELECT nombre, telefono, email, codigo AS codigo_cli FROM t_clientes WHERE 1 = 1", bd.conexion)
        For Each f As KeyValuePair(Of String, TextBox) In filtros
            If f.Value.Text.Length > 0 Then
                cmd.CommandText &= " AND " & f.Key & " LIKE @" & f.Key
                cmd.Parameters.AddWithValue("@" & f.Key, "%" & f.Value.Text & "%")
            End If
        Next
        If distribuidores AndAlso chkDistribuidor.Checked Then cmd.CommandText &= " AND distribuidor = 1"
        cmd.CommandText &= " ORDER BY nombre"

        Dim dt As New DataTable
        Using da As New SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        gridClientes.DataSource = dt
        lblNoHayDatos.Visible = (gridClientes.RowCount = 0)
    End Sub

End Class
