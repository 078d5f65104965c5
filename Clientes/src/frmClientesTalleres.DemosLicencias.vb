' Fills the workshop client form from a demo or licence record picked in a search dialog, then
' lists matching registry entries in a grid. The handler opens the dialog, resets the form, copies
' the chosen row and promotion values into the form, queries with the dialog's criteria and
' colours each result by status.
Imports System.ServiceModel.Channels
Imports System.Web.Services
Imports System.Web
Imports System.Security.Principal
Imports PermisosEmpleado
Imports EnvioEmail
Imports EnvioMensajes
Imports ServicioCorreos
Imports Redimensionar
Imports System.Drawing.Imaging
Imports AccesoDatos
Imports PanelTactil

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

#Region "DEMOS/LICENCIAS"

    Private Sub cmdBuscarDemosLicencias_Click(sender As Object, e As EventArgs) Handles cmdBuscarDemosLicencias.Click
        Dim fCriterios As New frmBuscarDemos_Licencias(codTaller, usuario)
        Select Case fCriterios.ShowDialog()
            Case DialogResult.OK
                ' An OK result with no chosen row leaves the form untouched.
                If IsNothing(fCriterios.drDemos_Lic) Then Exit Sub
                ' Runs before the fields are filled, so the chosen row's values overwrite anything
                ' the New handler sets.
                Me.cmdNuevo_Click(Me.cmdNuevo, New System.EventArgs())
                Dim dr As DataRow = fCriterios.drDemos_Lic
                txtNombre.Text = dr("Nombre")
                txtNomComercial.Text = dr("Nombre")
                txtEmail.Text = dr("Email")
                txtTelefono.Text = dr("Telefono")
                txtPobFact.Text = dr("Pobfactura")
                txtDirFact.Text = dr("DirFactura")
                cbPais_Fact.Text = dr("Pais")
                cbTipoCliente.SelectedValue = dr("TipoCliente")
                cEuroDescuento = fCriterios.txtDescuento.Text
                cTipoPromocion = fCriterios.lblTipoPromocion.Text
                cNumPromocion = fCriterios.txtNumPromocion.Text
                ' The variable is reused for the current client row, so TocarMoneda comes from
                ' objGestion_Clientes rather than from the search result.
                dr = objGestion_Clientes.drCliente
                cTocarMoneda = dr("TocarMoneda")
                Dim c As New VisorRegistros.Principal
                ' Combines the client type just assigned from the row with the criteria typed in
                ' the dialog.
                Dim newdt As DataTable = c.BuscarXCriterio(cbTipoCliente.SelectedValue, fCriterios.txtNombre.Text, fCriterios.txtEmail.Text, fCriterios.txtTelefono.Text, fCriterios.txtLicencia.Text)
                If Not IsNothing(newdt) Then
                    gridAzure.DataSource = newdt
                    For Each row3 In gridAzure.Rows
                        ' Only these three statuses get a colour; any other value keeps the
                        ' default cell style.
                        Select Case row3.Cells("resultado").Value.ToString
                            Case "Potencial"
                                row3.Cells("resultado").Style.BackColor = Color.Yellow
                            Case "Activo"
                                row3.Cells("resultado").Style.BackColor = Color.Green
                            Case "Inactivo"
                                row3.Cells("resultado").Style.BackColor = Color.Red
                        End Select
                    Next
                End If
        End Select
    End Sub

#End Region

End Class
