' Handles the record grid for orders. A click in the "Buscar" column reads the row's order number,
' keeping only the number from "FACTURA" entries, and opens a modal edit dialog with the row's
' values and the shared database connection. When the dialog returns OK, the row's state and
' license type are written back. The state is then replaced according to the day count and
' coloured. The refresh button reloads the records and shows the newer grid in place of this one.
Option Compare Text

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Database connection handed to each record dialog opened from the grid.
    ''' </summary>
    Private conexionBaseDatos As ConexionBD.ConexionBD

    Private Sub gridAzure_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridAzure.CellClick

        ' Header clicks arrive with RowIndex -1 and have no data row to read.
        If e.RowIndex < 0 Then Exit Sub

        Dim fila As DataGridViewRow = sender.Rows(e.RowIndex)
        fila.Cells("colCheck").Selected = False
        fila.Cells("colCliente").Selected = False
        If e.ColumnIndex = sender.Columns("Buscar").Index Then
            Dim Localizador As Boolean = False
            Dim numero_a_buscar As String = fila.Cells("Nº pedido").Value.ToString

            ' String.Contains is ordinal, so only upper-case "FACTURA" matches here, despite
            ' Option Compare Text.
            If numero_a_buscar.Contains("FACTURA") Then
                Dim pedido As String() = numero_a_buscar.Split(New Char() {" "c})
                ' Takes the second space-separated token, so "FACTURA 123 ..." gives "123". A
                ' value without a space keeps the whole cell text.
                If pedido.Length > 1 Then numero_a_buscar = pedido(1)
                ' The text is lower-cased first so "licencias" matches in any case.
                If LCase(fila.Cells("Nº pedido").Value.ToString).Contains("licencias") = True Then Localizador = True

            End If

            Dim frm As VisorRegistros.frmModificarRegistro = New VisorRegistros.frmModificarRegistro(conexionBaseDatos, Localizador, numero_a_buscar, fila.Cells("colCliente").Value, fila.Cells("Nombre cliente").Value, fila.Cells("Producto").Value, fila.Cells("Total fact").Value, fila.Cells("cliente").Value, fila.Cells("Canal").Value, fila.Cells("estado").Value, fila.Cells("Tipo de Licencia").Value, fila.Cells("días").Value)
            If frm.ShowDialog() = DialogResult.OK Then
                ' The Tag values from the dialog stand unless the day count below matches a listed
                ' value.
                sender.Rows(e.RowIndex).Cells("Estado").Value = frm.txtEstado.Tag
                sender.Rows(e.RowIndex).Cells("Tipo de Licencia").Value = frm.txtTipoLicencia.Tag
                ' The day count overrides the state, e.g. 60 days gives "15 días enviado".
                ' Unlisted counts keep the dialog's state.
                Select Case fila.Cells("días").Value
                    Case 15
                        fila.Cells("Estado").Value = "Control 15 días"
                    Case 30
                        fila.Cells("Estado").Value = "7 días enviado"
                    Case 60
                        fila.Cells("Estado").Value = "15 días enviado"
                    Case 90
                        fila.Cells("Estado").Value = "30 días enviado"
                    Case 180
                        fila.Cells("Estado").Value = "Recordatorio compra"
                    Case 365
                        fila.Cells("Estado").Value = "Recordatorio revisión"
                    Case 400
                        fila.Cells("Estado").Value = "Petición datos fiscales"
                    Case 730
                        fila.Cells("Estado").Value = "Felicidades"
                End Select

                ' Under Option Compare Text these matches ignore case. Other states keep their
                ' current colour.
                Select Case fila.Cells("Estado").Value
                    Case "Control 15 días"
                        fila.Cells("Estado").Style.BackColor = Color.Yellow
                    Case "Petición datos fiscales"
                        fila.Cells("Estado").Style.BackColor = Color.Green
                    Case "Felicidades"
                        fila.Cells("Estado").Style.BackColor = Color.Red
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new grid is shown only after ActualizarRegistros returns.
    ''' </summary>
    Private Sub cmdActualizarRegistros_Click(sender As Object, e As EventArgs) Handles cmdActualizarRegistros.Click
        ActualizarRegistros()
        gridAzureNuevo.Visible = True
        gridAzure.Visible = False
    End Sub

End Class
