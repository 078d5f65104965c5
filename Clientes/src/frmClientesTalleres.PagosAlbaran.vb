' Shows the payment panel for one delivery note: captions it with the number, loads its payments
' and balance through getInfoSaldo, then shows the total and lays the payment frame over the
' budget frame's area.
Imports ConexionBD
Imports ConexionODBC
Imports Utilidades

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private parUsarSaldoPendiente As Boolean
    Private conMant As ConexionBD.ConexionBD
    Private parOrigenVentas As String

    Private Sub MostrarPedido(ByVal pNumFactura As Long, ByVal pConfCopiar As String)

        Label66.Text = "Albaran num: " & pNumFactura
        Label67.Text = "Nombre"
        ' The "TOTAL" origin uses shorter number wording and a workshop caption.
        If parOrigenVentas = "TOTAL" Then
            Label66.Text = "Albaran: " & pNumFactura
            Label67.Text = "Taller"
        End If
        lblNumFacturaCobro.Text = pNumFactura

        Dim vPagado As Double

        vPagado = 0

        lblInfoPendiente.Visible = False
        txtPendiente.Visible = False

        getInfoSaldo(conMant, pConfCopiar, pNumFactura, gridPagos, vPagado, lblInfoSaldo.Text)

        ' Only the magnitude is displayed, so -150 shows as 150, while Tag keeps the signed value.
        lblTotalSaldo.Text = FormatNumber(Math.Abs(vPagado), MyAppOpcionesDecimalesImportes,
                                                    TriState.True, TriState.True, TriState.False)
        lblTotalSaldo.Tag = vPagado

        frPagos.Location = New Point(0, 0)
        frPagos.Size = frPresupuestos.Size
        frPagos.Visible = True
        frRegistroAlbaranes.Visible = True
        ' frRegistros is shown only when the pending-balance option is set; otherwise its
        ' visibility is left unchanged.
        If parUsarSaldoPendiente Then
            frRegistros.Visible = True
        End If

    End Sub

End Class
