' Loads a customer's records from the Clientes table into gridRegistros, colours their state and
' builds a line-separated "NIF - Nombre" list. That list and the first row's shop go to
' VisorRegistros.Principal.BuscarLicenciaNuevo, which fills gridAzureNuevo, whose rows are then
' flagged and coloured by their Estado text.
Imports System.Data.SqlClient
Imports EnvioMensajes

Partial Public Class frmClientes

    Private Sub CargarRegistros()

        ' The customer code is always filtered; idCliente narrows it only when positive, and
        ' tienda only inside that case, e.g. codigo 15, idCliente 3, tienda 0 gives "codCliente=15
        ' and codigo=3".
        Dim sentencia As String = "codCliente=" & codigo
        If idCliente > 0 Then
            sentencia = sentencia & " and codigo=" & CStr(idCliente)
            If tienda > 0 Then
                sentencia = sentencia & " and tienda=" & CStr(tienda)
            End If
        End If

        ' Nulls become empty strings or "No" so the grid compares text below; estado 0 shows as
        ' "Baja", any other value as "Alta".
        Dim consulta As String = "select ca_codigo as Codigo,ca_tienda as Tienda,comercial as Comercial,isnull(f_pago,'') as [F. alta],isnull(bloqueado,'No') as Bloqueado,"
        consulta = consulta & " case when estado=0 then 'Baja' else 'Alta' end as Estado,cif as NIF,nombre as Nombre,"
        consulta = consulta & " isnull(fBaja,'') as Fb,isnull(motivo,'') as Motivo"
        consulta = consulta & " from Clientes Where " & sentencia
        consulta = consulta & " order by f_pago desc"

        Dim dt As DataTable = ConsultaBD_DataTable(consulta)


        gridRegistros.DataSource = dt

        Dim actCif As String = ""
        Dim lista As String = ""
        For Each fila As DataGridViewRow In gridRegistros.Rows
            If fila.Cells("Estado").Value = "Baja" Then
                fila.Cells("Estado").Style.BackColor = Color.Red
            Else
                fila.Cells("Estado").Style.BackColor = Color.White
            End If
            If fila.Cells("Fb").Value = "" Then
                fila.Cells("Fb").Value = ""
            End If

            ' Null Bloqueado already reads "No", so this runs only for rows stored with an empty
            ' string.
            If fila.Cells("Bloqueado").Value = "" Then
                EnviarEmailBloqueo(codigo, fila.Cells("Comercial").Value, CInt(fila.Cells("Tienda").Value))
            Else
                If actCif.Length = 9 Then
                    actCif = fila.Cells("Bloqueado").Value
                End If
            End If
            lista = lista & vbCrLf & fila.Cells("NIF").Value & " - " & fila.Cells("Nombre").Value & ""
        Next

        ' Clearing first means no old licence rows remain when no records are found.
        Dim tabla As DataTable = gridAzureNuevo.DataSource
        If IsNothing(tabla) = False Then
            tabla.Clear()
        End If

        If gridRegistros.Rows.Count > 0 Then
            ' Drops the line break added before the first entry.
            lista = lista.Substring(vbCrLf.Length)
            Dim centroCliente As String = gridRegistros.Rows(0).Cells("Codigo").Value
            Dim tiendaCliente As Integer = gridRegistros.Rows(0).Cells("Tienda").Value

            Dim visor As New VisorRegistros.Principal

            visor.BuscarLicenciaNuevo(gridAzureNuevo, tiendaCliente, cbTipoCliente.Text, lista, "")

            For Each fila As Object In gridAzureNuevo.Rows
                ' Activo only needs "Activo" somewhere in Estado, while the colours need exact
                ' matches.
                fila.Cells("Activo").Value = InStr(fila.Cells("Estado").Value, "Activo") > 0

                If fila.Cells("Estado").Value = "Activo" Then
                    fila.Cells("Actualización").Style.BackColor = Color.Yellow
                Else
                    If fila.Cells("Estado").Value = "Servidor caído o error de conectividad, reintente" Then
                        fila.Cells("Actualización").Style.BackColor = Color.Green
                    Else
                        If fila.Cells("Estado").Value = "Expirado" Then
                            fila.Cells("Actualización").Style.BackColor = Color.Red
                        End If
                    End If
                End If

            Next

        End If


    End Sub


End Class
