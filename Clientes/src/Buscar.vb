''' <summary>
''' Search dialog: shows the rows handed to Cargar_Datos (first column the key, kept hidden),
''' narrows them as the user types and returns the chosen row. DialogResult is OK only when a row
''' was chosen.
''' </summary>
Public Class Buscar

    Private vista As DataView
    Private mFila As DataRow

    ''' <summary>When False the filter looks at the second and third columns (number and
    ''' description) only; when True at every shown column.</summary>
    Public FiltrarTodas As Boolean = True

    ''' <summary>Takes a DataTable or the first table of a DataSet.</summary>
    Public Sub Cargar_Datos(ByVal datos As Object)
        Dim tabla As DataTable
        If TypeOf datos Is DataSet Then
            tabla = CType(datos, DataSet).Tables(0)
        Else
            tabla = CType(datos, DataTable)
        End If
        vista = New DataView(tabla)
        dgvDatos.DataSource = vista
        If dgvDatos.Columns.Count > 1 Then dgvDatos.Columns(0).Visible = False
    End Sub

    Public ReadOnly Property FilaSeleccionada() As DataRow
        Get
            Return mFila
        End Get
    End Property

    Public ReadOnly Property ResultadoBusqueda() As Parametros
        Get
            Dim resultado As New Parametros
            If mFila IsNot Nothing Then resultado.CodBuscar = mFila(0).ToString.Trim
            Return resultado
        End Get
    End Property

    Private Sub txtFiltro_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltro.TextChanged
        If vista Is Nothing Then Exit Sub
        Dim texto As String = txtFiltro.Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        If texto = "" Then
            vista.RowFilter = ""
            Exit Sub
        End If
        Dim condiciones As New List(Of String)
        For i As Integer = 1 To vista.Table.Columns.Count - 1
            If FiltrarTodas OrElse i <= 2 Then
                condiciones.Add("CONVERT([" & vista.Table.Columns(i).ColumnName.Replace("]", "\]") & "], 'System.String') LIKE '%" & texto & "%'")
            End If
        Next
        vista.RowFilter = String.Join(" OR ", condiciones)
    End Sub

    Private Sub Aceptar()
        If dgvDatos.CurrentRow Is Nothing Then Exit Sub
        mFila = CType(dgvDatos.CurrentRow.DataBoundItem, DataRowView).Row
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAceptar.Click
        Aceptar()
    End Sub

    Private Sub dgvDatos_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        If e.RowIndex >= 0 Then Aceptar()
    End Sub

    ' Down arrow in the filter box moves to the list.
    Private Sub txtFiltro_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFiltro.KeyDown
        If e.KeyCode = Keys.Down Then dgvDatos.Focus()
    End Sub

End Class
