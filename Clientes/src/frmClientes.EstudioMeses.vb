' Adds invoice lookups and a monthly sales study panel to the client form. Two helpers query by
' invoice number and fall back to defaults when no row returns. Both study buttons set the panel's
' visibility from the company setting that hbd_IniciarEstudioXMeses reads.
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region "Propiedades Especificas del Formulario"


    ''' <summary>
    ''' Obtiene el codigo de programa de Venta de una factura
    ''' </summary>
    Public Function obtenerCodProgVenta(ByVal numFactura As Long) As Integer
        ' Stays 0 when no invoice matches, so callers get 0 rather than an error.
        Dim progVenta As Integer = 0

        Dim sqlTipoGasto As String = "select * from facturasVentaCli  where fvccnumerofactura = " & numFactura
        Dim dtrTipoGasto = BD.ConsultaBD_DataTableReader(sqlTipoGasto)
        If dtrTipoGasto.Read Then
            progVenta = dtrTipoGasto.Item("fvccprogVenta")
        End If
        dtrTipoGasto.Close()
        Return progVenta
    End Function

    ''' <summary>
    ''' Obtiene la cantidad de albaranes que conforman una factura
    ''' </summary>
    Public Function obtenerCantidadAlbaran(ByVal numFActura As Long) As Integer
        ' Starts at 1 and falls back to 1 on a null count, but a count of 0 still returns 0.
        Dim nAlbCant As Integer = 1

        Dim sqlAlb = "select count(*) as totAlbaran from albventacli where alvcnfactura =" & numFActura
        Dim dtrAlb = BD.ConsultaBD_DataTableReader(sqlAlb)
        If dtrAlb.Read Then
            nAlbCant = IIf(IsDBNull(dtrAlb.Item("totAlbaran")), 1, dtrAlb.Item("totAlbaran"))
        End If
        dtrAlb.Close()

        Return nAlbCant
    End Function


#End Region

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        frEstadisticaXMeses.Visible = hbd_IniciarEstudioXMeses()
    End Sub

    Private Sub cmdVentasXMeses_Click(sender As Object, e As EventArgs) Handles cmdVentasXMeses.Click
        ' The setting is read here as an argument and again below for Visible, so each click
        ' queries the database twice.
        graficoMensual(campoNumVentasxMeses, Year(Now), Month(Now), chartFacturas, hbd_IniciarEstudioXMeses)
        frEstadisticaXMeses.Location = cmdDirFact.Location
        frEstadisticaXMeses.Width = frDirFact.Width
        ' The height spans the address frame, Panel1 and the button, so the panel covers that
        ' whole area.
        frEstadisticaXMeses.Height = frDirFact.Height + Panel1.Height + cmdDirFact.Height
        frEstadisticaXMeses.Visible = hbd_IniciarEstudioXMeses()
        frEstadisticaXMeses.BringToFront()
    End Sub

    Private Function hbd_IniciarEstudioXMeses() As Boolean
        ' Stays True when company 1 has no row, so the study is shown by default.
        Dim res As Boolean = True

        Dim sql = "select ecempmostrarEstudioxMeses from empresa where idempresa=1"

        Dim dtr = BD.ConsultaBD_DataTableReader(sql)
        If dtr.Read Then
            res = CBool(dtr.Item("ecempmostrarEstudioxMeses"))
        End If
        dtr.Close()

        Return res
    End Function

End Class
