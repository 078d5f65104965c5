' Fills the client form from a demo or licence chosen in a search dialog, then lists the matching
' licence records in gridAzure. Nothing happens unless the dialog returns OK with a row in
' dtEmpresa. The row's columns fill the client fields. The dialog's promotion text is kept in form
' fields. A criteria search through Principal supplies the grid rows, and each row's codes are
' then rewritten for display.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports ConexionBD.ConexionBD
Imports Utilidades
Imports VisorRegistros

Partial Public Class frmClientes


    Private Sub cmdBuscarDemosLicencias_Click(sender As Object, e As EventArgs) _
            Handles cmdBuscarDemosLicencias.Click
        ' The dialog receives the current user and company codes.
        Dim Buscardemos = New frmBuscarDemos_Licencias(CodUser, CodEmpresa)
        If Buscardemos.ShowDialog() = DialogResult.OK Then
            If IsNothing(Buscardemos.dtEmpresa) = False Then
                ' Runs the New button's handler before any field is filled, so the row's values
                ' are written after whatever that handler sets.
                cmdNuevo_Click(cmdNuevo, Nothing)

                Dim drEmpresa As DataRow = Buscardemos.dtEmpresa


                ' A DBNull in any of these columns is shown as an empty string.
                txtNombre.Text = drEmpresa("Nombre").ToString()
                ' The commercial name also takes the Nombre column.
                txtNomComercial.Text = drEmpresa("Nombre").ToString()
                txtEmail.Text = drEmpresa("Email").ToString()
                txtTelefono.Text = drEmpresa("Telefono").ToString()
                txtPobFact.Text = drEmpresa("poblacion").ToString()
                txtDirFact.Text = drEmpresa("Direccion").ToString()
                cbPais_Fact.Text = drEmpresa("Pais").ToString()
                ' The client type is picked by the raw TipoDemo value.
                cbTipoCliente.SelectedValue = drEmpresa("TipoDemo")

                TipoPromocion = Buscardemos.txtDescuento.Text
                TipoDemo = Buscardemos.lblTipoPromocion.Text
                PromocionActiva = Buscardemos.txtNumPromocion.Text
                drEmpresa = Nothing

                pestaniaDatosPrincipal = True
                Dim x As New Principal
                ' The search uses the dialog's own text boxes, not the form fields just filled,
                ' plus the selected client type.
                Dim dqEmpresa = x.BuscarXCriterio(cbTipoCliente.SelectedValue, Buscardemos.txtNombre.Text,
                                                  Buscardemos.txtEmail.Text, Buscardemos.txtTelefono.Text,
                                                  Buscardemos.txtLicencia.Text)
                If IsNothing(dqEmpresa) = False Then
                    gridAzure.DataSource = dqEmpresa
                    For Each fila In gridAzure.Rows
                        ' Each row's Licencia cell is derived from its IdLicencia value.
                        fila.Cells("Licencia").Value = ObtenerLicencia(fila.Cells("IdLicencia").Value)

                        ' The numeric state is replaced in the same cell by its label, for example
                        ' 4 becomes "Demo". Codes outside 1 to 7 are left as numbers.
                        Select Case fila.cells("Estado").value
                            Case 1 : fila.cells("Estado").value = "Suspendidos"
                            Case 2 : fila.cells("Estado").value = "Suscritos"
                            Case 3 : fila.cells("Estado").value = "Pte Acabar Config"
                            Case 4 : fila.cells("Estado").value = "Demo"
                            Case 5 : fila.cells("Estado").value = "Caducados"
                            Case 6 : fila.cells("Estado").value = "Cancelados"
                            Case 7 : fila.cells("Estado").value = "Bajas"
                        End Select
                        gridAzure.Columns("Visible").Visible = False

                        ' Codes 1, 2 and 3 colour the cell yellow, green and red. Other values
                        ' keep the default style.
                        Select Case fila.cells("Visible").value
                            Case 1 : fila.cells("Visible").Style.BackColor = Color.Yellow
                            Case 2 : fila.cells("Visible").Style.BackColor = Color.Green
                            Case 3 : fila.cells("Visible").Style.BackColor = Color.Red
                        End Select
                    Next
                End If
            End If
        End If
    End Sub

End Class
