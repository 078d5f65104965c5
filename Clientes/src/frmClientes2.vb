Imports PanelTactil
Imports ConexionBD
Imports Utilidades
Imports System.Data.SqlClient
Imports ServicioCorreos
Imports EnvioEmail
Imports Redimensionar
Imports PermisosEmpleado
Imports SMS
Imports VisorAzure
Imports VisorRegistros
Imports System.Windows.Forms.DataVisualization.Charting
Imports FacturacionElectronicaPV
Imports Clientes_Ventas
Imports Agenda
Imports Comprobaciones
Imports ContactBusiness
Imports Estadisticas
Imports ConexionODBC
Imports Ventas
Imports System.Security.Cryptography
Imports Vehiculos
Imports Revisiones
Imports Microsoft.SqlServer.Server
Imports System.Globalization.CultureInfo

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private usuario As PermisosEmpleado.PermisosEmpleado
    Private util As Utilidades.Utilidades1
    Private primeraOpc As Boolean
    Private segundaOpc As Boolean
    Private BD As ConexionBD.ConexionBD

    Private Sub cmdRegistroNew_Click(sender As Object, e As EventArgs) Handles cmdRegistroNew.Click
        If primeraOpc = True And segundaOpc = True Then
            Dim frCliente As New frmRegistroCliente(BD, util, usuario, codigo)
            frCliente.Show()
        End If
    End Sub

    Private Sub regAz_VisibleChanged(sender As Object, e As EventArgs) Handles regAz.VisibleChanged
        If primeraOpc = True And segundaOpc = True Then cmdRegistroNew.Visible = regAz.Visible = True
    End Sub

    Private Sub regSM_VisibleChanged(sender As Object, e As EventArgs) Handles regSM.VisibleChanged
        If primeraOpc = True And segundaOpc = True Then cmdRegistroNew.Visible = regSM.Visible = True
    End Sub

#Region "Gestion Pagos"

    Private Sub gridPagos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridPagos.CellClick
        If e.RowIndex > -1 Then
            If e.ColumnIndex = gridPagos.Columns("BtnRegistro").Index Then
                If TipoVenta.ToLower = "albaran" Then
                    If gridPagos.CurrentRow.Cells("Variable num").Value > 0 Then
                        Dim albaran As Int64 = gridPagos.Rows(e.RowIndex).Cells("codFactura").Value

                        If NumAlbaranConPagos(albaran) = True Then
                            frRegistroAlbaranes.Location = New Point(0, 0)
                            frRegistroAlbaranes.Size = frPagos.Size
                            frPagos.Visible = False
                            frRegistroAlbaranes.Visible = True

                            datosRegistroAlbaranes(BD, TipoVenta, albaran, gridRegistroAlbaranes)

                        Else
                            Dim resp As MsgBoxResult = MsgBox("NO HAY RESGISTRO DE DIAS SEGUN EL NÚMERO DE ALBARAN CARGADO EN LA BASE DE DATOS ", vbExclamation, "Aviso")
                        End If
                    Else
                        MsgBox("NO HAY RESGISTRO DE DIAS SEGUN EL NÚMERO DE ALBARAN CARGADO EN LA BASE DE DATOS ", vbExclamation + vbOKOnly, "Aviso")
                    End If
                Else
                    Dim resp As MsgBoxResult = MsgBox("NO HAY RESGISTRO DE DIAS SEGUN EL NÚMERO DE ALBARAN CARGADO EN LA BASE DE DATOS ", vbExclamation + vbOKOnly, "Aviso")
                End If

            ElseIf e.ColumnIndex = gridPagos.Columns("Eliminar").Index Then
                If e.RowIndex >= 0 Then
                    Dim resp As MsgBoxResult = MsgBox("¿ Estás seguro de eliminar el PAGO en la LINEA SELECCIONADA?", MsgBoxStyle.YesNo, "Eliminar Linea")
                    If resp = MsgBoxResult.Yes Then

                        Dim var_Numero As String = "[Variable num]"
                        Dim igual As String = "="

                        If TipoVenta = "ALBARAN" Then
                            var_Numero = "[Variable albaran]"
                            igual = "Like"

                        End If
                        Dim numero As Int64 = gridPagos.Rows(e.RowIndex).Cells("CodPago").Value

                        BD.Delete_BD_Local(var_Numero, " Where " & var_Numero & " " & igual & " " & numero & " And [Num_Factura] = " & lblNumFacturaCobro.Text)

                        If TipoVenta.ToLower <> "albaran" Then
                            BD.Update_BD_Local("[PAGOS_FACTURAS]", "ESTADO = 'pendiente'", " where [Num_Factura] = " & lblNumFacturaCobro.Text)
                        Else
                            Dim estActualizado As Integer = BD.Update_BD_Local("[PAGOS_ALBARANES]", "ESTADO = 'pendiente'", " where [Num_Factura] = " & lblNumFacturaCobro.Text)

                        End If

                        Dim importe As Double = 0

                        If IsNothing(gridPagos.Rows(e.RowIndex).Cells("importePago").Value) = False Then
                            importe = gridPagos.Rows(e.RowIndex).Cells("importePago").Value
                        End If

                        If TipoVenta <> "ALBARAN" Then
                            BD.GenerarIncidencia("10", "Pago eliminado - Empleado_" & usuario.codigo, "", "", 0, CLng(usuario.codigo), "Pago Eliminado de la Factura: " & lblNumFacturaCobro.Text & ". Importe pagado: " & importe)
                        Else
                            BD.GenerarIncidencia("10", "Pago eliminado - Empleado_" & usuario.codigo, "", "", 0, CLng(usuario.codigo), "Pago Eliminado del Albarán: " & lblNumFacturaCobro.Text & ". Importe pagado: " & importe)
                        End If

                        frEliminarPago.Visible = False

                        desgloseFacturaPagos(lblNumFacturaCobro.Text, TipoVenta)

                    End If
                Else
                    Dim resp As MsgBoxResult = MsgBox("NO SE PUEDE EDITAR", vbExclamation + vbOKOnly, "Aviso")
                End If
            End If
        End If
    End Sub

#End Region

End Class
