Imports ConexionBD

Partial Public Class frmBuscarClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Database connection used to run the search query; its idCliente and tienda values also
    ''' narrow the results when they are greater than zero.
    ''' </summary>
    Dim conexion As ConexionBD.ConexionBD

    ''' <summary>
    ''' Turns on the hardware filters (disk, processor, licence) and the server offer shown when
    ''' those filters find nothing.
    ''' </summary>
    Dim esTaller As Boolean

#Region " Métodos "

    ''' <summary>
    ''' Builds one SQL query from every filled search box, runs it through conexion and binds the
    ''' resulting table to gridClientes, showing lblNoHayDatos when no rows come back.
    ''' </summary>
    Private Sub BuscarContactos()

        Dim nombreCli As String = ""
        Dim telefonoCli As String = ""
        Dim CIFCli As String = ""
        Dim emailCli As String = ""
        Dim contactoCli As String = ""
        Dim direccionCli As String = ""
        Dim poblacionCli As String = ""
        Dim provinciaCli As String = ""
        Dim paisCli As String = ""

        ' Each box turns '*' into the SQL '%' wildcard and doubles single quotes so the text stays
        ' inside its literal; for example "Ga*ía" becomes '%Ga%ía%' in the query, and an empty box
        ' gives '%%', which matches any non-null value.
        nombreCli = txtNombre.Text.Replace("*", "%").Replace("'", "''")
        telefonoCli = txtTelefono.Text.Replace("*", "%").Replace("'", "''")
        CIFCli = txtCIF.Text.Replace("*", "%").Replace("'", "''")
        emailCli = txtEmail.Text.Replace("*", "%").Replace("'", "''")
        contactoCli = txtContacto.Text.Replace("*", "%").Replace("'", "''")
        direccionCli = txtDireccion.Text.Replace("*", "%").Replace("'", "''")
        poblacionCli = txtPoblacion.Text.Replace("*", "%").Replace("'", "''")
        provinciaCli = txtProvincia.Text.Replace("*", "%").Replace("'", "''")
        paisCli = txtPais.Text.Replace("*", "%").Replace("'", "''")

        ' DISTINCT collapses identical rows that the join with VEHICULOS would repeat once per
        ' vehicle, and "WHERE 1 = 1" lets every filter that follows start with AND.
        Dim sql As String = "SELECT DISTINCT [Nombre Fiscal] = STRFiscal, " _
            & "[Teléfono] = STRTelefono, " _
            & "NIF, " _
            & "[Email] = STREmail, " _
            & "[Contacto] = STRContacto, " _
            & "[Dirección] = STRDireccion, " _
            & "Población, " _
            & "Provincia, " _
            & "País, idCliente, idTienda " _
            & "FROM CLIENTES " _
            & "FULL JOIN VEHICULOS ON CLIENTES.Cliente = VEHICULOS.idCliente " _
            & "WHERE 1 = 1 " _
            & "AND STRFiscal LIKE '%" & nombreCli & "%' " _
            & "AND STRTelefono LIKE '%" & telefonoCli & "%' " _
            & "AND NIF LIKE '%" & CIFCli & "%' " _
            & "AND STREmail LIKE '%" & emailCli & "%' " _
            & "AND STRContacto LIKE '%" & contactoCli & "%' " _
            & "AND STRDireccion LIKE '%" & direccionCli & "%' " _
            & "AND Población LIKE '%" & poblacionCli & "%' " _
            & "AND Provincia LIKE '%" & provinciaCli & "%' " _
            & "AND País LIKE '%" & paisCli & "%' "

        ' The hardware subquery is added only in workshop mode and only when at least one of the
        ' disk, processor or licence boxes has text.
        If esTaller And (txtDisco.Text.Length > 0 Or _
                         txtProcesador.Text.Length > 0 Or _
                         txtLicencia.Text.Length > 0) Then

            Dim Datos As String = "EXISTS(SELECT * FROM DATOSHW "
            If txtDisco.Text.Length > 0 Then
                Datos &= "WHERE [Tipo Disco Duro] LIKE '%" & txtDisco.Text.Replace("'", "''") & "%' "
            End If
            If txtProcesador.Text.Length > 0 Then
                Datos &= "WHERE CPU LIKE '%" & txtProcesador.Text.Replace("'", "''") & "%' "
            End If
            If txtLicencia.Text.Length > 0 Then
                Datos &= "WHERE [Licencia 1] LIKE '%" & txtLicencia.Text.Replace("'", "''") & "%' "
            End If
            Datos &= ")"

            sql &= " AND " & Datos & " "

        End If

        ' The store filter is applied only together with a client filter, so a store value on its
        ' own has no effect.
        If (conexion.idCliente > 0) Then
            sql &= " AND Cliente = " & conexion.idCliente
            If conexion.tienda > 0 Then
                sql &= " AND idTienda = " & conexion.tienda
            End If
        End If
        ' The plate number is matched against the joined vehicle rows, so a client appears once
        ' for each distinct row set its matching vehicles produce.
        If txtMatricula.Text.Length > 0 Then
            sql &= " AND matricula LIKE '%" & txtMatricula.Text.Replace("'", "''") & "%' "
        End If

        Dim dt As DataTable = conexion.ConsultaBD_DataTable(sql)

        ' The server offer appears only in workshop mode, when the query returned no rows and a
        ' hardware box was filled; the empty table is still bound to the grid afterwards.
        If esTaller And _
            dt.Rows.Count = 0 And _
                (txtLicencia.Text.Length > 0 Or _
                 txtDisco.Text.Length > 0 Or _
                 txtProcesador.Text.Length > 0) Then

            MostrarOfrecimientoServidor()

        End If

        gridClientes.DataSource = dt
        ' The label is hidden first and shown again only if the grid is empty, so a previous "no
        ' data" state does not linger.
        lblNoHayDatos.Visible = False

        If gridClientes.RowCount = 0 Then lblNoHayDatos.Visible = True

    End Sub

    ''' <summary>
    ''' Asks whether to rent a server and, on Yes, opens the viewer non-modally with the connection
    ''' and the licence, disk and processor texts, leaving this form open.
    ''' </summary>
    Private Sub MostrarOfrecimientoServidor()

        Dim res As MsgBoxResult = MsgBox("No hay cliente con esos datos ¿Desea alquilar un servidor en Azure?", MsgBoxStyle.YesNo, "Azure")

        If res = MsgBoxResult.Yes Then

            Dim frm As New VisorAzure.frmVisor(conexion, txtLicencia.Text, txtDisco.Text, txtProcesador.Text)
            frm.Show()

        End If

    End Sub

    Private Sub gridClientes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridClientes.CellClick

        ' A click on a column header reports RowIndex -1, so any index outside the row range ends
        ' the handler without changing the selection.
        Dim fila As Long = e.RowIndex

        If fila < 0 Or fila >= gridClientes.Rows.Count Then
            fila = -1
        End If

        If fila < 0 Then
            Exit Sub
        End If

        gridClientes.ClearSelection()

        gridClientes.CurrentCell = gridClientes.Rows(fila).Cells("Código")

        gridClientes.Refresh()

        ' The "Código" cell of the clicked row is read as a Long, and setting DialogResult to OK
        ' closes the dialog so the caller can read codigoSeleccionado.
        codigoSeleccionado = CLng(gridClientes.CurrentRow.Cells("Código").Value)

        DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Cancel closes the dialog without setting a selected code.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click

        ' A search runs only if at least one box, hardware boxes included, has text; otherwise the
        ' user is told and focus returns to the name box.
        If txtNombre.Text.Length > 0 Or txtTelefono.Text.Length > 0 Or txtCIF.Text.Length > 0 Or _
            txtEmail.Text.Length > 0 Or txtContacto.Text.Length > 0 Or txtMatricula.Text.Length > 0 Or _
            txtDireccion.Text.Length > 0 Or txtPoblacion.Text.Length > 0 Or txtProvincia.Text.Length > 0 Or _
            txtPais.Text.Length > 0 Or txtDisco.Text.Length > 0 Or txtProcesador.Text.Length > 0 Or txtLicencia.Text.Length > 0 Then

            BuscarContactos()

        Else

            MsgBox("Para realizar una búsqueda se necesita al menos un parámetro de búsqueda.", MsgBoxStyle.OkOnly, "Búsqueda parámetros")
            txtNombre.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Clears the client and plate boxes; the disk, processor and licence boxes keep their values.
    ''' </summary>
    Private Sub cmdNuevaBusqueda_Click(sender As Object, e As EventArgs) Handles cmdNuevaBusqueda.Click

        txtNombre.Text = ""
        txtTelefono.Text = ""
        txtCIF.Text = ""
        txtEmail.Text = ""
        txtContacto.Text = ""
        txtDireccion.Text = ""
        txtPoblacion.Text = ""
        txtProvincia.Text = ""
        txtPais.Text = ""
        txtMatricula.Text = ""

    End Sub

    ''' <summary>
    ''' Shared handler for all search boxes; sender is an Object, so BackColor is resolved by late
    ''' binding at run time.
    ''' </summary>
    Private Sub txtPais_GotFocus(sender As Object, e As System.EventArgs) Handles txtPais.GotFocus, txtProvincia.GotFocus, txtPoblacion.GotFocus, txtProcesador.GotFocus, txtDisco.GotFocus, txtDireccion.GotFocus, txtContacto.GotFocus, txtEmail.GotFocus, txtCIF.GotFocus, txtTelefono.GotFocus, txtNombre.GotFocus, txtMatricula.GotFocus
        sender.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Pressing Enter in any listed box runs the same check and search as the Search button; the
    ''' hardware boxes are not in this list.
    ''' </summary>
    Private Sub txtPais_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPais.KeyPress, txtProvincia.KeyPress, txtPoblacion.KeyPress, txtDireccion.KeyPress, txtContacto.KeyPress, txtEmail.KeyPress, txtCIF.KeyPress, txtTelefono.KeyPress, txtNombre.KeyPress, txtMatricula.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            cmdBuscar_Click(cmdBuscar, Nothing)
        End If
    End Sub

    Private Sub txtPais_LostFocus(sender As Object, e As System.EventArgs) Handles txtPais.LostFocus, txtProvincia.LostFocus, txtPoblacion.LostFocus, txtProcesador.LostFocus, txtDisco.LostFocus, txtDireccion.LostFocus, txtContacto.LostFocus, txtEmail.LostFocus, txtCIF.LostFocus, txtTelefono.LostFocus, txtNombre.LostFocus, txtMatricula.LostFocus
        sender.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Each timer tick swaps the label between black and dark red, making it blink while the timer
    ''' runs.
    ''' </summary>
    Private Sub tmrResalto_Tick(sender As Object, e As EventArgs) Handles tmrResalto.Tick
        If lblSelProd.ForeColor = Color.Black Then
            lblSelProd.ForeColor = Color.DarkRed
        Else
            lblSelProd.ForeColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Both buttons set NuevoCliente and close with OK, so the caller tells a new-client request
    ''' apart from a grid selection by that flag.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, Button3.Click

        NuevoCliente = True

        DialogResult = DialogResult.OK

    End Sub

#End Region

End Class
