' Loads clients, joined to their vehicles' plates, into a grid one page at a time and lets the
' user step forward or back through the pages. The full query is run once only to count rows. An
' OleDb adapter then fills a shared DataSet table with registrosPagina rows starting at inicio.
' The paging buttons reuse that adapter and DataSet, so the grid load must run before either
' button is used.
Imports System.Data.OleDb

Partial Public Class frmBuscarClientesTalleres
    Inherits System.Windows.Forms.Form

    Dim Shared myInstance As frmBuscarClientesTalleres
    Private cambioPanel As Boolean
    Private conexionDatos As ConexionBD.ConexionBD
    Private adaptador As OleDbDataAdapter
    Private dsClientes As DataSet
    Private inicio As Integer
    Private registrosPagina As Integer
    Private totalRegistros As Integer
    Dim puedeCambiarEmpresa As Boolean

    Private Sub frmBuscarClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' When cambioPanel is set, the grid is not loaded and the paging buttons are hidden, so
        ' adaptador and dsClientes stay unset in that mode.
        If cambioPanel = False Then

            Call CargaDatosGrid()

        Else
            Button1.Visible = 0
            Button2.Visible = 0
            If conexionDatos.idCliente = 1 Then
                puedeCambiarEmpresa = True
                frGarraVio.Top = txtPais.Top + txtPais.Height
                frGarraVio.Left = 0
                frGarraVio.Width = Panel5.Width
                frGarraVio.BackColor = Panel5.BackColor
                frGarraVio.Visible = 0
            End If
        End If


        ' Panel3 overlaps the bottom of Panel1 by 3 pixels, and Panel2 starts exactly at Panel3's
        ' bottom edge.
        Panel3.Top = Panel1.Height - 3
        Panel2.Top = Panel1.Height + Panel3.Height - 3

    End Sub

    Private Sub frmBuscarClientes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _instance = Nothing
    End Sub

    Private Sub CargaDatosGrid()

        Dim cadena5 As String
        cadena5 = "select cli.ID as codigo_cli, cli.razon_social as nombre, cli.telefono as telefono, cli.email as email, veh.Matricula  from cliente cli LEFT JOIN   Vehiculo veh ON veh.ID_Cliente=cli.ID"

        Dim dtProceso As DataTable = conexionDatos.ConsultaBD_DataTable(cadena5)
        ' The LEFT JOIN returns one row per client and vehicle pair, and one row for each client
        ' with no vehicle, so this counts joined rows rather than clients.
        totalRegistros = dtProceso.Rows.Count

        adaptador = New OleDbDataAdapter(cadena5, conexionDatos.conexion.ConnectionString)

        dsClientes = New DataSet

        adaptador.Fill(dsClientes, inicio, registrosPagina, "Cliente")

        gridClientes.DataSource = dsClientes.Tables("Cliente")

        lblNoHayDatos.Visible = 0
        If gridClientes.RowCount = 0 Then lblNoHayDatos.Visible = 1


        If totalRegistros > 500 Then
            Button1.Visible = 1
            Button2.Visible = 1
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' Advances only if the next page would start inside the data: with a page of 500 and 1200
        ' rows, inicio goes 0, 500, 1000 and then stays at 1000.
        If inicio + registrosPagina < totalRegistros Then inicio = inicio + registrosPagina


        ' Clearing first matters because Fill adds rows to the existing table instead of replacing
        ' them.
        dsClientes.Clear()
        adaptador.Fill(dsClientes, inicio, registrosPagina, "Cliente")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        inicio = inicio - registrosPagina
        ' Going back from the first page stays at record 0.
        If inicio < 0 Then inicio = 0

        dsClientes.Clear()
        adaptador.Fill(dsClientes, inicio, registrosPagina, "Cliente")

    End Sub

End Class
