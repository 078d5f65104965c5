Imports Agenda_ES.Constantes
Imports Agenda_ES.Constantes.Agenda
Imports PermisosEmpleado.PermisosEmpleado
Imports ConexionBD
Imports Utilidades.Fechas
Imports Utilidades.Strings

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies a client's license records from another database connection into a local table
    ''' through the form's bdClientes connection, and reads one numeric value for a client.
    ''' CopiarRegistrosLicenciasVellerel reads the source rows and builds a field-assignment string
    ''' for each one. Before the first insert it deletes the client's existing local rows, then it
    ''' inserts every row. ConsultarValorCliente builds a query filtered by client code and by the
    ''' connection's own client and store, and returns 0 when nothing is found. bdClientes must be
    ''' assigned before the copy method runs.
    ''' </summary>
    Dim bdClientes As ConexionBD.ConexionBD

    Sub CopiarRegistrosLicenciasVellerel(bdGarravio As ConexionBD.ConexionBD, codCliente As Int64)
        ' This flag makes the delete of old local rows run once, and only when the source returns
        ' at least one row. If the source has no rows, the local rows stay as they are.
        Dim sinUID As Boolean = True

        Dim drConsult As DataTableReader = bdGarravio.ConsultaBD_DataTableReader(c_SQL_LICENCIAS_CLIENTES_VELLEREL & codCliente)
        While drConsult.Read
            ' Each field is appended as name=value followed by c_ComillaSimple. DBNull becomes
            ' empty text or 0, depending on the field.
            Dim Insert As String = " idCliente=" & codCliente & c_ComillaSimple
            Insert = Insert & " nombreUsuario='" & IIf(IsDBNull(drConsult!nombreUsuario), "", drConsult!nombreUsuario) & c_ComillaSimple
            Insert = Insert & " licencia='" & IIf(IsDBNull("licencia"), "", drConsult!licencia) & c_ComillaSimple
            Insert = Insert & " activada='" & IIf(IsDBNull(drConsult!activada), "", drConsult!activada) & c_ComillaSimple
            Insert = Insert & " idClienteWeb=" & drConsult!IDcliente & c_ComillaSimple
            Insert = Insert & " mensaje='" & IIf(IsDBNull(drConsult!mensaje), "", drConsult!mensaje) & c_ComillaSimple
            Insert = Insert & " nombre_cliente='" & IIf(IsDBNull(drConsult!nombre_cliente), "", drConsult!nombre_cliente) & c_ComillaSimple
            Insert = Insert & " fecha_instalacion='" & IIf(IsDBNull(drConsult!fecha_instalacion), 0, drConsult!fecha_instalacion) & c_ComillaSimple
            Insert = Insert & " tipo_movimiento='" & IIf(IsDBNull(drConsult!tipo_movimiento), "", drConsult!tipo_movimiento) & c_ComillaSimple
            Insert = Insert & " clave_unica=" & IIf(IsDBNull(drConsult!clave_unica), 0, drConsult!clave_unica) & c_ComillaSimple
            Insert = Insert & " idEmpleadoInstalador=" & IIf(IsDBNull(drConsult!idEmpleadoInstalador), 0, drConsult!idEmpleadoInstalador) & c_ComillaSimple
            Insert = Insert & " serial_disco='" & IIf(IsDBNull(drConsult!serial_disco), "", drConsult!serial_disco) & c_ComillaSimple
            Insert = Insert & " codMaquina='" & IIf(IsDBNull(drConsult!codMaquina), 0, drConsult!codMaquina) & c_ComillaSimple
            ' When fechaActivacion or TipoActivacion is null, that field is left out of the
            ' assignment string entirely.
            If Not IsDBNull(drConsult!fechaActivacion) Then Insert = Insert & " fechaActivacion='" & IIf(IsDBNull(drConsult!fechaActivacion), "", drConsult!fechaActivacion) & c_ComillaSimple
            If Not IsDBNull(drConsult!TipoActivacion) Then Insert = Insert & " TipoActivacion='" & IIf(IsDBNull(drConsult!TipoActivacion), "", drConsult!TipoActivacion) & c_ComillaSimple
            Insert = Insert & " tiendaActiva=" & IIf(IsDBNull(drConsult!tiendaActiva), "", drConsult!tiendaActiva) & c_ComillaSimple
            If sinUID Then
                ' Deleting just before the first insert replaces the client's earlier local copy
                ' instead of adding duplicate rows.
                bdClientes.Delete_BD_Local(c_TABLE_LICENCIAS_VELLEREL, c_WHERE & "idCliente=" & codCliente)
                sinUID = False
            End If
            bdClientes.Insert_BD_Local(c_TABLE_LICENCIAS_VELLEREL, Insert, "")
        End While
        drConsult.Close()
    End Sub

    Friend Function ConsultarValorCliente(bd As ConexionBD.ConexionBD, codCliente As Int64, tipo As String) As Double
        Dim total As Double = 0
        Dim campo As String = ""
        Dim tabla As String = ""
        If tipo = "" Then
            campo = ""
            tabla = ""
        End If
        Dim consulta As String = "" & campo & "" & tabla & "" & codCliente
        If tipo <> "" Then consulta = consulta & "" & IIf(tipo = "", "", "")
        ' The store is appended only when the client id is also positive. For example, idCliente=5
        ' with tienda=0 adds only the client part.
        If bd.idCliente > 0 Then
            consulta = consulta & "" & campo & "" & bd.idCliente
            If bd.tienda > 0 Then
                consulta = consulta & "" & campo & "" & bd.tienda
            End If
        End If
        Dim drConsult As DataTableReader = bd.ConsultaBD_DataTableReader(consulta)
        ' Only the first row is read. If there is no row or the value is DBNull, the method
        ' returns 0.
        If drConsult.Read Then total = IIf(IsDBNull(drConsult("")), 0, drConsult(""))
        Return total
    End Function

End Class
