' frmComprobarRenoVaciones' own member that its Load and its year button call and that is not in
' the repository: the grid of the year, one column per program renewed that year after the company's.
Partial Public Class frmComprobarRenoVaciones

    Private Sub CargarGrid(ByVal anyo As Integer)
        Dim programas As List(Of programa) = ObtenerListaDeProgramas(anyo)
        gridAltasDias.Rows.Clear()
        While gridAltasDias.Columns.Count > 1
            gridAltasDias.Columns.RemoveAt(1)
        End While
        For Each p As programa In programas
            gridAltasDias.Columns.Add(CStr(p.codigo), p.nombre)
        Next
        lblEstado.Text = CStr(anyo)
    End Sub

End Class
