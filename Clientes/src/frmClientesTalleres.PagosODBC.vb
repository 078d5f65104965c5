' Handles ODBC-linked client actions: opening the client registration window, keeping its button
' in step with the registration panels, and acting on clicks in the payments grid. The
' registration handlers act only when licenciaODBC and accesoCliente are both True. In the
' payments grid, a click in the number column swaps the payments panel for a delivery-note panel
' for that invoice. A click in the delete column removes the payment after confirmation, resets
' IFO_ODBC, logs an incident and reloads the grid. Whether tipo_tienda equals Base_De_Datos.cAzure
' decides the database, table and incident wording.
Imports ConexionBD.ConexionBD
Imports Utilidades
Imports ConexionODBC
Imports System.Security

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Dim perm_e As PermisosEmpleado.PermisosEmpleado
    Dim licenciaODBC As Boolean
    Dim accesoCliente As Boolean
    Dim con_belletia As ConexionBD.ConexionBD
    ''' <summary>
    ''' Store type that picks the branch at each step of both grid paths; calling ToLower on it
    ''' while it is Nothing would throw.
    ''' </summary>
    Dim tipo_tienda As String

    Private Sub cmdRegistroNew_Click(sender As Object, e As EventArgs) Handles cmdRegistroNew.Click
        If licenciaODBC And accesoCliente Then

            ' Passes this form's connection, util, permissions and codigo to the registration
            ' window.
            Dim frRegistro As New ConexionODBC.frmRegistroCliente(con_belletia, util, perm_e, codigo)
            frRegistro.Show()
        End If

    End Sub

    Private Sub regAz_VisibleChanged(sender As Object, e As EventArgs) Handles regAz.VisibleChanged
        If licenciaODBC And accesoCliente Then
            ' This assigns the result of a comparison, so the button is visible exactly when
            ' regAz.Visible equals cte_si.
            Me.cmdRegistroNew.Visible = regAz.Visible = cte_si
        End If
    End Sub

    Private Sub regSM_VisibleChanged(sender As Object, e As EventArgs) Handles regSM.VisibleChanged
        If licenciaODBC And accesoCliente Then
            ' Same rule as for regAz, so whichever panel changed visibility last sets the button's
            ' state.
            Me.cmdRegistroNew.Visible = regSM.Visible = cte_si
        End If
    End Sub

    Private Sub gridPagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPagos.CellClick


        ' Header clicks arrive with RowIndex -1. They are ignored, along with any row index
        ' below cte_cero.
        If e.RowIndex >= cte_cero Then
            If e.ColumnIndex = Me.gridPagos.Columns(cNum).Index Then
                ' The store type is lowercased before the comparison, so any casing of the Azure
                ' value leads to the message instead of delivery notes.
                If tipo_tienda.ToLower <> Base_De_Datos.cAzure Then

                    ' Reads cTL from the grid's current row; only a value above cte_cero lets the
                    ' clicked row's invoice number go on to the delivery-note check.
                    If Me.gridPagos.CurrentRow.Cells(cTL).Value > cte_cero Then
                        Dim numFactura As Long = Me.gridPagos.Rows(e.RowIndex).Cells(cNumFactura).Value
                        If comprobarAlbaranesDeFacturas(numFactura) Then

                            ' Puts the delivery-note panel at the origin with the payments panel's
                            ' size, so it takes that panel's place while the payments panel is
                            ' hidden.
                            Me.frRegistroAlbaranes.Location = New Point(cte_cero, cte_cero)
                            Me.frRegistroAlbaranes.Size = Me.frPagos.Size

                            Me.frPagos.Visible = cte_no
                            Me.frRegistroAlbaranes.Visible = cte_si
                            cargarRegistroAlbaranes(
                                con_belletia,
                                tipo_tienda,
                                numFactura,
                                Me.gridRegistroAlbaranes)
                        Else
                            MsgBox(tienda_no_identificada, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, titulo_aviso)
                        End If
                    Else
                        MsgBox(tienda_no_identificada, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, titulo_aviso)
                    End If
                Else
                    Dim respuesta = MsgBox(tienda_no_identificada, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, titulo_aviso)
                End If

            ElseIf e.ColumnIndex = Me.gridPagos.Columns(cEliminar).Index Then
                If e.RowIndex >= cte_cero Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter does not
                    ' delete.
                    Dim resp As MsgBoxResult = MsgBox(elim_pago, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, accion_eliminar)
                    If resp = MsgBoxResult.Yes Then

                        ' Uses the local store by default. For Azure the delete goes to
                        ' cBD_Informix, and " LIMIT 1" is placed between cte_paren1 and
                        ' cte_paren2.
                        Dim tipo_instalacion As String = cBD_local
                        Dim k_limi = ""

                        If tipo_tienda = Base_De_Datos.cAzure Then
                            tipo_instalacion = cBD_Informix
                            k_limi = " LIMIT 1"
                        End If

                        Dim id As Long = Me.gridPagos.Rows(e.RowIndex).Cells(cId).Value
                        ' The statement is built from the delete prefix, the clicked row's cId,
                        ' the optional limit and the number in lblNumFacturaCobro. For example, id
                        ' 57 on a local store gives k_delete_pago_odbc & "57" & cte_paren1 &
                        ' cte_paren2 & the label text.
                        Dim resp_eliminar_pago = con_belletia.Delete_BD_Local(tipo_instalacion, k_delete_pago_odbc & id & cte_paren1 & k_limi & cte_paren2 & lblNumFacturaCobro.Text)

                        ' After the delete, IFO_ODBC is set to 0 for the same number: in the
                        ' invoice table for local stores and in the calls table for Azure.
                        If tipo_tienda <> Base_De_Datos.cAzure Then
                            Dim resp_act = con_belletia.Update_BD_Local(
                                cTabla_Informacion_Facturas,
                                "IFO_ODBC=0",
                                cCodigo_factura & lblNumFacturaCobro.Text
                            )

                        Else
                            con_belletia.Update_BD_Local(
                                cTabla_Informacion_LLamadas,
                                "IFO_ODBC=0",
                                cCodigo_factura & lblNumFacturaCobro.Text
                            )

                        End If
                        ' Starts at cero, so an empty amount cell still puts a number in the
                        ' incident text.
                        Dim importe_cobro As Double = cero
                        If Not IsNothing(Me.gridPagos.Rows(e.RowIndex).Cells(cImporte).Value) Then importe_cobro = Me.gridPagos.Rows(e.RowIndex).Cells(cImporte).Value

                        ' The incident is recorded under the employee's code. Its text names a
                        ' pre-invoice for local stores and a call number for Azure, followed by
                        ' the amount.
                        If tipo_tienda <> Base_De_Datos.cAzure Then
                            con_belletia.GenerarIncidencia(
                            "ODBC",
                            "ODBC, eliminar pago" & perm_e.codigo,
                            "",
                            "",
                            0,
                            perm_e.codigo,
                            "Ha eliminado el pago realizado, registrado en el número de prefactura: " & lblNumFacturaCobro.Text &
                            ", importe: " & importe_cobro
                        )
                        Else
                            con_belletia.GenerarIncidencia(
                            "ODBC",
                            "ODBC, eliminar pago" & perm_e.codigo,
                            "",
                            "",
                            0,
                            perm_e.codigo,
                            "Ha eliminado el pago realizado, registrado en la llamada número: " & lblNumFacturaCobro.Text &
                            ", importe: " & importe_cobro
                        )

                        End If

                        ' Shows the deletion panel and reloads the payments for the same number
                        ' from the data just changed.
                        Me.frEliminarPago.Visible = cte_si
                        cargarRegistroPagos(lblNumFacturaCobro.Text, tipo_tienda)
                    End If
                Else
                    Dim resp As MsgBoxResult = MsgBox(no_importe_eliminar, MsgBoxStyle.DefaultButton2, accion_eliminar)
                End If
            End If
        End If

    End Sub

End Class
