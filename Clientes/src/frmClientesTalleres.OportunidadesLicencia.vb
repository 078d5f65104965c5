' Handles clicks on the opportunity grid and its refresh button. Clicking any cell selects the
' row's Cliente and Seccion cells. Clicking the Icono column opens a modal record editor built
' from that row's values. On OK, the handler copies two Tags from the editor back onto the row,
' then relabels the row's opportunity type and recolors its state cell.
Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private Sub gridAzure_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridAzure.CellClick
        If (e.RowIndex < 0) Then Exit Sub

        ' sender is late-bound as Object, so Rows, Columns and Cells are resolved at run time.
        Dim row As DataGridViewRow = sender.Rows(e.RowIndex)
        row.Cells("Cliente").Selected = True
        row.Cells("Seccion").Selected = True

        If (e.ColumnIndex = sender.Columns("Icono").Index) Then
            Dim btnAbrir As Boolean
            btnAbrir = True

            Dim link As String = row.Cells("Url").Value.ToString

            If (link.Contains("CiaTelefónica")) Then
                ' Keeps only the text before the first underscore; for example "123_x" gives
                ' "123", which is later converted with CLng.
                Dim strCentro() As String = link.Split(CType("_", Char))
                link = strCentro(0)

                ' The check is case-insensitive through LCase and only runs inside this branch, so
                ' other links always open with the flag True.
                If (LCase(row.Cells("Url").Value.ToString).Contains("{basedatos}")) Then btnAbrir = False
            End If

            Dim frm As New VisorRegistros.frmModificarRegistro(bd, btnAbrir, CLng(link), CType(row.Cells("Seccion").Value, String), CType(row.Cells("Registro").Value, String), CType(row.Cells("NombreCli").Value, String), CType(row.Cells("Centro").Value, Integer), CType(row.Cells("segmentacion").Value, String), CType(row.Cells("Fecha").Value, Date), CType(row.Cells("BaseDatos").Value, String), CType(row.Cells("codCliente").Value, Integer), CType(row.Cells("tipoOportunidad").Value, String), CType(row.Cells("ID").Value, Integer), False)


            ' A cancelled edit leaves the row untouched.
            If (frm.ShowDialog() = DialogResult.OK) Then
                ' Only the cell Tags are written here; the Value of each cell stays as it was.
                sender.Rows(e.RowIndex).Cells("Estado").Tag = frm.txtEstado.Tag
                sender.Rows(e.RowIndex).Cells("importe").Tag = frm.txtTipoLicencia.Tag

                ' Maps the importe value to a label; for example 3600 gives "Sin licencia". Values
                ' not listed leave tipoOportunidad unchanged.
                Select Case row.Cells("importe").Value
                    Case 4500
                        row.Cells("tipoOportunidad").Value = "Sin acceso DB"

                    Case 3600
                        row.Cells("tipoOportunidad").Value = "Sin licencia"

                    Case 5400
                        row.Cells("tipoOportunidad").Value = "Licencia COBRO Caducada"

                    Case 7200
                        row.Cells("tipoOportunidad").Value = "Licencia Caducada"

                    Case 9000
                        row.Cells("tipoOportunidad").Value = "Licencia COBRO vencida"

                    Case 10800
                        row.Cells("tipoOportunidad").Value = "Licencia Vencida"

                    Case 13500
                        row.Cells("tipoOportunidad").Value = "Ampliar licencia"
                End Select

                ' States 1, 2 and 3 become yellow, green and red; any other value keeps its
                ' current color.
                Select Case row.Cells("Estado").Value
                    Case 1
                        row.Cells("Estado").Style.BackColor = Color.Yellow

                    Case 2
                        row.Cells("Estado").Style.BackColor = Color.Green

                    Case 3
                        row.Cells("Estado").Style.BackColor = Color.Red
                End Select


            End If
        End If
    End Sub

    Private Sub cmdActualizarRegistros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActualizarRegistros.Click
        ' Reloads the data first, then makes both grids visible.
        Call CargarTareas()

        gridAzureNuevo.Visible = True
        gridAzure.Visible = True
    End Sub
End Class
