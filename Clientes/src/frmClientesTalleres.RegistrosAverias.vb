' Loads up to ten fault records for the current code into gridRegistros, optionally narrowed by
' client and store, then colours and tidies each row. It also joins the rows' descriptions into
' one string. That string, the first row's store and the client-type text go to
' VisorRegistros.Principal.BuscarLicenciaNuevo, which fills gridAzureNuevo. Its rows then get a
' text reason and a colour. Callers must set the form fields idCliente, tienda and codigo first,
' because both the SQL and the per-row lookups read them.
Imports System.ServiceModel.Channels
Imports System.ServiceModel
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports Redimensionar.Redimensionar
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports ConexionBD.ConexionBD
Imports ImpresionVentas.Ventas
Imports SMS.SMS
Imports Comprobaciones.Comprobaciones
Imports ClaseConstantes.Constantes
Imports PermisosEmpleado.Permisos
Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private Sub CargarFacturacionRegistros()
        Dim sqlTienda As String = constantesComunes.consultaTienda
        ' The client filter is added only when idCliente is positive, and the store filter only
        ' inside that branch, so a store without a client never narrows the query.
        If idCliente > 0 Then
            sqlTienda = sqlTienda & constantesComunes.AND_IdCliente & idCliente
            If tienda > 0 Then sqlTienda = sqlTienda & constantesComunes.AND_Tienda & tienda
        End If

        ' Vehiculo, VIN and Tipo are selected as constants, so every row arrives with an empty
        ' Vehiculo and a Tipo of '0'. The branches in the loop below test these columns.
        Dim sConsulta As String = "select top 10 'T' + convert(varchar(10),b.idCliente) + '/' + convert(varchar(10),b.tienda) as 'T_Cliente', codigo as 'Registro', a.idCliente,a.tienda, b.Nombre,convert(datetime,fechaEntrada,103) as 'Fecha', getdate() as 'Hoy', '' as 'Vehiculo', '' as 'VIN', '0' as 'Tipo' " &
            ", a.idCliente, a.codigo,b.Telefonos,a.Titulo, a.Incidencia1 as 'Descripcion', b.Movil " &
            ", a.idEmpleado,REPLACE(convert(varchar(5),a.fechaEntrada,8),':','') as 'HORA', localidad as 'localidad' " &
            ", convert(datetime,a.Fecha_Llamar,103) as Fecha_Llamar from RegistroAveriasTalleres a INNER JOIN " &
            sqlTienda & constantesComunes.AND_Codigo & codigo
        ' The same client and store narrowing is repeated against the fault-record columns, with
        ' the same rule that the store counts only when a client is given.
        If idCliente > 0 Then
            sConsulta = sConsulta & constantesComunes.AND_IdClienteRegistro & idCliente
            If tienda > 0 Then sConsulta = sConsulta & constantesComunes.AND_TiendaRegistro & tienda
        End If
        ' Newest entries come first, so row 0, which later supplies the client and store, is the
        ' latest record.
        sConsulta = sConsulta & " ORDER BY a.fechaEntrada desc, a.HoraEntrada desc"

        Dim dtDatos As DataTable = ConsultaBD_DataTable(sConsulta)
        gridRegistros.DataSource = dtDatos
        Dim vValor As String = ""
        Dim vValor2 As String = ""
        For Each fila As DataGridViewRow In gridRegistros.Rows
            If fila.Cells("Tipo").Value = constantesComunes.constante1 Then
                fila.Cells("Registro").Style.BackColor = Color.Red
            Else
                fila.Cells("Registro").Style.BackColor = Color.White
            End If
            ' A Fecha_Llamar equal to constante9 is shown as blank instead of that value.
            If fila.Cells("Fecha_Llamar").Value = constantesComunes.constante9 Then fila.Cells("Fecha_Llamar").Value = ""

            ' With Vehiculo always selected empty, each row calls BuscarRepuestos with codigo and
            ' that row's client and store. Otherwise only the first non-empty vehicle would be
            ' kept in vValor.
            If fila.Cells("Vehiculo").Value = "" Then
                BuscarRepuestos(codigo, fila.Cells("idCliente").Value, fila.Cells("tienda").Value)
            Else
                If vValor.Length = 0 Then
                    vValor = fila.Cells("Vehiculo").Value
                End If
            End If

            ' Each description is wrapped in constante3 and constanteGuion, so vValor2 grows by
            ' one segment per row.
            vValor2 = vValor2 & (constantesComunes.constante3 & fila.Cells("Descripcion").Value & constantesComunes.constanteGuion)

        Next

        ' Previous results are cleared so that stale rows don't linger when no records are found.
        Dim dtAzureNuevo As DataTable = gridAzureNuevo.DataSource
        If IsNothing(dtAzureNuevo) = False Then
            dtAzureNuevo.Clear()
        End If

        If gridRegistros.Rows.Count > 0 Then
            ' Drops only the first character of the joined descriptions before they are passed on.
            vValor2 = vValor2.Substring(1)

            Dim vidCliente As String = gridRegistros.Rows(0).Cells("idCliente").Value
            Dim vtienda As Integer = gridRegistros.Rows(0).Cells("tienda").Value
            Dim wVisor As VisorRegistros.Principal = New VisorRegistros.Principal
            Call wVisor.BuscarLicenciaNuevo(gridAzureNuevo, vtienda, cbTipoCliente.Text, vValor2, "")

            For Each filaNuevo In gridAzureNuevo.Rows
                ' Especial is given Porcentaje's style, so both cells display alike.
                filaNuevo.Cells("Especial").Style = filaNuevo.Cells("Porcentaje").Style
                ' Tipo codes 1–6 and 9 map to a reason, and any other code leaves Motivo
                ' unchanged.
                If filaNuevo.Cells("Tipo").Value = 1 Then
                    filaNuevo.Cells("Motivo").Value = "FechaVto"
                ElseIf filaNuevo.Cells("Tipo").Value = 2 Then
                    filaNuevo.Cells("Motivo").Value = "Distribuidor"
                ElseIf filaNuevo.Cells("Tipo").Value = 3 Then
                    filaNuevo.Cells("Motivo").Value = "Marca"
                ElseIf filaNuevo.Cells("Tipo").Value = 4 Then
                    filaNuevo.Cells("Motivo").Value = "nPOS"
                ElseIf filaNuevo.Cells("Tipo").Value = 5 Then
                    filaNuevo.Cells("Motivo").Value = "Cliente"
                ElseIf filaNuevo.Cells("Tipo").Value = 6 Then
                    filaNuevo.Cells("Motivo").Value = "Version"
                ElseIf filaNuevo.Cells("Tipo").Value = 9 Then
                    filaNuevo.Cells("Motivo").Value = "tpv"
                End If


                gridAzureNuevo.Columns("cliente").Visible = False
                ' The cliente values 1, 2 and 3 colour the cell yellow, green and red; other
                ' values keep the existing colour.
                If filaNuevo.Cells("cliente").Value = 1 Then
                    filaNuevo.Cells("cliente").Style.BackColor = Color.Yellow
                ElseIf filaNuevo.Cells("cliente").Value = 2 Then
                    filaNuevo.Cells("cliente").Style.BackColor = Color.Green
                ElseIf filaNuevo.Cells("cliente").Value = 3 Then
                    filaNuevo.Cells("cliente").Style.BackColor = Color.Red
                End If
            Next

        End If

    End Sub

End Class
