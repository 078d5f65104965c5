' Loads the current client's store records into gridRegistros, then uses them to look up licences
' shown in gridAzure. It colours shared-web rows, blanks missing phone values and, for rows
' without a web name, calls WebLicenciaCliente. It then joins the serieWeb1 values into a quoted
' list and passes it, with the first row's store and the selected client type, to BuscarLicencia
' to fill gridAzure. Finally it colours each licence state. The idCliente, tienda and codigo
' fields must be set before the call.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports ConexionBD.ClaseConexion
Imports System.IO
Imports ImpresionVentas.Impresion
Imports Agenda
Imports Clientes.Ventas
Imports ContactBusiness.ClaseContactBusiness
Imports Ventas
Imports System.ServiceModel
Imports GestionConocimiento.ClaseGestionConocimiento
Imports ConexionODBC
Imports EnvioEmail
Imports System.Data.OleDb
Imports VisorRegistros
Imports Utilidades
Imports FacturacionElectronicaPV

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private Sub MostrarDatosRegistros()
        Dim filtroCli As String = "", sql As String = ""
        ' When idCliente is zero or less there is no WHERE clause, so every record in
        ' tblClientesFB is listed; the tienda filter only applies together with a client.
        If idCliente > 0 Then
            filtroCli = " Where f.idCliente=" & idCliente
            If tienda > 0 Then
                filtroCli = filtroCli & " and f.tienda=" & tienda
            End If
        End If
        ' The subquery joins each store's phones with FOR XML PATH(''), giving text such as "555,
        ' 666, " with a trailing separator. nombreWeb, serieWeb1 and serieWeb2 come back as empty
        ' columns so that the loop below can find cells with those names.
        sql = "Select f.idCliente, f.tienda, f.entidad, p.telefonos, f.direccion, f.email, act.nombre as actividad, f.cif, f.moneda, f.tipo, 
                    f.fecha, f.comparteWeb, '" & codigo & "' as codigoSoftware, '' as nombreWeb, '' as serieWeb1, '' as serieWeb2
                    from tblClientesFB f
                    left join tblClientesActividad act on (f.idActividad=act.idActividad)
                     left join (Select t.idCliente, t.tienda, t.sector, (Select t2.telefono + ', ' AS [text()]
                                FROM tblClientesTelefonos t2
                                WHERE t2.idCliente = t.idCliente and t2.tienda=t.tienda
                                ORDER BY t2.idCliente, t2.tienda
                                FOR XML PATH ('')) as telefonos from tblClientesTelefonos t Group by t.idCliente, t.tienda, t.sector) p on (f.idCliente=p.idCliente and f.tienda=p.tienda) " & filtroCli & " ORDER BY f.tienda "
        Dim dtCli As DataTable = ConsultaBD_DataTable(sql)

        gridRegistros.DataSource = dtCli

        Dim serieWebNo As String = "" : Dim utilizados As String = ""
        For Each fila As DataGridViewRow In gridRegistros.Rows
            If fila.Cells("comparteWeb").Value = "SI" Then
                fila.Cells("comparteWeb").Style.BackColor = Color.Red       'VALIDAR LOS CLIETNES QUE COMPARTEN LICENCIA
            Else
                fila.Cells("comparteWeb").Style.BackColor = Color.White
            End If
            If IsDBNull(fila.Cells("telefonos").Value) OrElse fila.Cells("telefonos").Value = "null" Then fila.Cells("telefonos").Value = ""
            If fila.Cells("nombreWeb").Value = "" Then
                WebLicenciaCliente(codigo, fila.Cells.Item("entidad").Value, CInt(fila.Cells.Item("tienda").Value))   'GUARDAR DATOS DE LA LICENCIA EN "BBDD.config"
            Else
                If serieWebNo.Length = 0 Then serieWebNo = fila.Cells.Item("nombreWeb").Value
            End If
            ' Each row adds its value wrapped in quotes and followed by a comma. For rows A and B
            ' this gives "'A','B',".
            utilizados = utilizados & "'" & fila.Cells("serieWeb1").Value & "',"
        Next

        Dim dtAzure As DataTable = gridAzure.DataSource
        ' IsNothing(...) = 0 means the grid already holds a table. Clearing it keeps licences from
        ' an earlier client from staying on screen.
        If IsNothing(dtAzure) = 0 Then dtAzure.Clear()

        ' With no rows utilizados is empty, and Substring(0, -1) would throw, so the trim and the
        ' search only run when rows exist.
        If gridRegistros.Rows.Count > 0 Then
            ' Removes the trailing comma, turning "'A','B'," into "'A','B'".
            utilizados = utilizados.Substring(0, utilizados.Length - 1)
            Dim entidadCli As String = gridRegistros.Rows(0).Cells.Item("entidad").Value
            Dim tiendaCli As Integer = gridRegistros.Rows(0).Cells.Item("tienda").Value
            Dim buscarAzure As New VisorRegistros.Principal
            buscarAzure.BuscarLicencia(gridAzure, tiendaCli, cbTipoCliente.Text, utilizados, "")

            'COLOREAR FILAS QUE TIENEN LICENCIAS EN AZURE SIN UTILIZAR
            For Each fila In gridAzure.Rows
                gridAzure.Columns("serieWebNo").Visible = False    'UNA VEZ COMPROBADA NO VUELVO A MOSTRAR
                ' Any state other than these three keeps its default colour.
                Select Case fila.Cells("estado").Value
                    Case "Vendida"
                        fila.Cells("estado").Style.BackColor = Color.Yellow
                    Case "Asignada"
                        fila.Cells("estado").Style.BackColor = Color.Green
                    Case "Baja"
                        fila.Cells("estado").Style.BackColor = Color.Red
                End Select
            Next
        End If
    End Sub


End Class
