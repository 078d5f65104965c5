' Reads workshop listings, pending-charge totals and client remarks from the database by building
' SQL text and running it through a ConexionBD connection object. ListadoTalleres binds its result
' to a grid. CobroPendiente and ObtenerCobrosPendientes sum Coste, and ObtenerObservaciones
' returns a single text field. The class-level talleresSeleccionados flag decides which listing
' query runs. ObtenerCobrosPendientes and ObtenerObservaciones use the class-level conexBD field,
' so it must be assigned before either is called.
Imports System.Data.SqlClient
Imports ConexionBD
Imports ServicioCorreos
Imports Utilidades
Imports EnvioEmail
Imports EnvioMensajes
Imports VisorAzure
Imports FacturacionElectronicaPV
Imports ImpresionVentas
Imports VisorRegistros
Imports Clientes_Ventas.frmClientes_Ventas

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, ListadoTalleres runs the professional-workshop query instead of the
    ''' client/workshop UNION.
    ''' </summary>
    Private talleresSeleccionados As Boolean

    ''' <summary>
    ''' Shared connection read by ObtenerCobrosPendientes and ObtenerObservaciones; ListadoTalleres
    ''' and CobroPendiente take their own conexBD parameter, which shadows this field inside them.
    ''' </summary>
    Private conexBD As ConexionBD.ConexionBD
    Private usuario As String

    Friend Sub ListadoTalleres(ByVal conexBD As ConexionBD.ConexionBD, ByVal usuario As String, ByVal idCliente As Long, ByVal dtTalleres As DataGridView)

        ' Selects the marker column and its true value. For the VENTAS_VALENCIA user, rows are
        ' matched on IDDEPENDEN='1' rather than EsTaller='S'.
        Dim campo As String = "EsTaller"
        Dim valorTrue As String = "S"
        If (usuario = EmpleadoActual.VENTAS_VALENCIA) Then
            campo = "IDDEPENDEN"
            valorTrue = "1"
        End If

        Dim inicioEstadoConsulta As String = ""
        Dim finEstadoConsulta As String = ""

        ' Doubles single quotes so the user name can sit inside a quoted SQL literal; for example
        ' a'b becomes a''b.
        Dim usuarioSQL As String = Replace(usuario, "'", "''")

        ' Base condition keeps rows whose IDCLIENTE equals their IDPROT. A connection idCliente
        ' above IDCLIENTE_TIENDAS_FARMACIAS further restricts the rows to that idProt. A tienda
        ' above TIENDA_TODAS also restricts them to that status value.
        Dim campoWhere As String = "clientes_talleres.IDCLIENTE=clientes_talleres.IDPROT"
        If (conexBD.idCliente > Constantes.IDCLIENTE_TIENDAS_FARMACIAS) Then
            campoWhere = campoWhere + " AND clientes_talleres.idProt=" & conexBD.idCliente
            If (conexBD.tienda > Constantes.TIENDA_TODAS) Then
                campoWhere = campoWhere + " AND clientes_talleres.STA" & "TUS=" & conexBD.tienda
            End If
        End If
        ' Holds 29 pieces (indices 0 to 28) joined with no separator, so each piece carries its
        ' own spaces and quotes. Both UNION branches select the same column list in the same
        ' order, which the UNION requires.
        Dim consul As String() = New String(28) {}
        consul(0) = "SELECT clientes_talleres.IDCLIENTE AS idTaller,empleados.net" & "bios AS netbiosTaller,clientes_talleres.ACRO"
        consul(1) = "NIMO AS Acronimo,clientes_talleres.NOM" & "BRE AS Taller,empleados.net" & "bios "
        consul(2) = "AS asesor_Taller,clientes_talleres.NOM" & "BRE_CORTO AS Taller_Corto,"
        consul(3) = "clientes_talleres.CANAL,empleados.ID AS idEmpleado_canal,empleados.net" & "bios AS empleado_canal,clien" & "tes_talleres.EMAIL,"
        consul(4) = "clientes_talleres.COMERCIAL AS TallerComercial, clientes_talleres.DESCRIPCION "
        consul(5) = "FROM gestor" & "autos.dbo.natu" & "rales_CLIENTES clientes_talleres "
        consul(6) = "left joi" & "n gestorautos.dbo.v" & "iew_usuarios_validos empleados ON (clientes_talleres.CANAL=empleados.net" & "bios AND empleados."
        consul(7) = campo
        consul(8) = "='"
        consul(9) = valorTrue
        consul(10) = "') WHERE " & campoWhere & " AND clientes_talleres."
        consul(11) = campo
        consul(12) = "='"
        consul(13) = valorTrue
        ' Keeps only rows whose FechaBaja is later than Constantes.FECHA_NULA as formatted for SQL
        ' Server by cadenaFechaSQLServer.
        consul(14) = "'" + inicioEstadoConsulta + " AND clientes_talleres.FechaBaja > '" + Utilidades.CadenasTexto.cadenaFechaSQLServer(Constantes.FECHA_NULA) + "'" + finEstadoConsulta
        consul(15) = "AND empleados.net" & "bios='"
        consul(16) = usuarioSQL
        consul(17) = "'"
        consul(18) = " UNION"
        consul(19) = " SELECT clientes.IDCLIENTE AS idTaller,empleados.net" & "bios AS netbiosTaller,clientes.ACRONIMO AS Acronimo,clientes.NOM" & "BRE AS Taller,"
        consul(20) = "empleados.net" & "bios AS asesor_Taller,clientes.NOMBRE_CORTO AS Taller_Corto,clientes.CANAL,"
        consul(21) = "empleados.ID AS idEmpleado_canal,empleados.net" & "bios AS empleado_canal,clientes.EMAIL,"
        consul(22) = "clientes.COMERCIAL AS TallerComercial, clientes.DESCRIPCION "
        consul(23) = "FROM gestor" & "autos.dbo.natu" & "rales_CLIENTES clientes "
        consul(24) = "left join gestor" & "autos.dbo.v" & "iew_usuarios_validos empleados ON (clientes.CANAL=empleados.net" & "bios AND empleados."
        consul(25) = campo
        consul(26) = "='"
        consul(27) = valorTrue
        consul(28) = "') WHERE " & campoWhere & " AND clientes."
        ' The last piece is extended in place. Its ORDER BY Taller_Corto sorts the combined UNION
        ' result, not just the second branch.
        consul(28) = consul(28) & campo & "='" & valorTrue & "' AND clientes.FechaBaja > '" + Utilidades.CadenasTexto.cadenaFechaSQLServer(Constantes.FECHA_NULA) +
                     "' " + inicioEstadoConsulta + finEstadoConsulta +
                     " AND empleados.netbios='" & usuarioSQL + "' ORDER BY Taller_Corto"

        Dim Consult As String = String.Join("", consul)

        ' The UNION query in Consult is still built, but in this branch it is not sent to the
        ' database.
        If (talleresSeleccionados) Then
            ' Three UNION branches, each selecting 11 columns so the counts line up, all filtered
            ' by Prof equal to the escaped user name. The second and third branches differ only in
            ' how the FECHAFINALIZACION date literal is written.
            Dim consulTaller As String() = New String(7) {}
            consulTaller(0) = "SELECT idProt, Prot, netbios, ACRONIMO, idProf, Prof,"
            consulTaller(1) = "netbios_profesional,'',ACRONIMO,' ' As Comercial, DESCRIPCION FROM gestorautos.dbo.tallerprofesional WHERE Prof='" & usuarioSQL & "'"
            consulTaller(2) = " UNION "
            consulTaller(3) = "SELECT idProt, Prot, netbios, ACRONIMO, idProf, Prof,"
            consulTaller(4) = "netbios_profesional,'',ACRONIMO ,' ' As Comercial, DESCRIPCION "
            consulTaller(5) = "FROM gestorautos.dbo.TALLERPROFESIONAL_AUTOS WHERE Prof='" & usuarioSQL & "' AND FECHAFINALIZACION='1900-01-01 00:00:00'"
            consulTaller(6) = " UNION "
            consulTaller(7) = "SELECT idProt,Prot,netbios,ACRONIMO,idProf,Prof,netbios_profesional,'',ACRONIMO,' ' As Comercial,DESCRIPCION
                        FROM gestorautos.dbo.TALLERPROFESIONAL_AUTOS WHERE Prof='" & usuarioSQL & "' AND FECHAFINALIZACION='" & Utilidades.CadenasTexto.cadenaFechaSQLServer(Constantes.FECHA_NULA) & "'   "

            Dim ConsultaTaller As String = Join(consulTaller, "")

            dtTalleres.DataSource = conexBD.ConsultaBD_DataTable(ConsultaTaller)
        Else
            dtTalleres.DataSource = conexBD.ConsultaBD_DataTable(Consult)
        End If


    End Sub

    ''' <summary>
    ''' Sums Coste from a view whose name is the base name plus a suffix: VENTAS_VALENCIA when
    ''' idTaller equals it, otherwise VENTAS_SABADELL. Returns -1 only if the reader yields no row.
    ''' A SUM over no matching rows gives NULL, which becomes 0.
    ''' </summary>
    Private Function CobroPendiente(ByVal idCliente As Long, ByVal idTaller As String, ByVal conexBD As ConexionBD.ConexionBD) As Double

        Dim Resultado As Double = -1

        Dim Es As String = EmpleadoActual.VENTAS_SABADELL

        If (idTaller = EmpleadoActual.VENTAS_VALENCIA) Then
            Es = EmpleadoActual.VENTAS_VALENCIA
        End If

        Dim consul As String

        consul = "SELECT Sum(Coste) as Total FROM view_natu_web_coche_averiado" & Es & " WHERE idProt=" & idCliente

        Dim dt As DataTableReader = conexBD.ConsultaBD_DataTableReader(consul)

        If (dt.Read()) Then
            ' IIf evaluates both arguments, so dt("Total") is read even when it is DBNull; only
            ' the selected value reaches CDbl.
            Resultado = CDbl(IIf(IsDBNull(dt("Total")), 0, dt("Total")))
        End If

        ' The reader is closed before returning; an exception from Read or CDbl would skip this.
        dt.Close()

        Return Resultado

    End Function


    ''' <summary>
    ''' Sums Coste from the base view using the same marker column rule as ListadoTalleres. When the
    ''' connection's idCliente passes the threshold and differs from the idCliente argument, both
    ''' idProt conditions cannot hold, so no rows match and the result is 0.
    ''' </summary>
    Private Function ObtenerCobrosPendientes(ByVal idCliente As Long, ByVal usuario As String) As Double

        Dim Resultado As Double = -1

        Dim campo As String = "EsTaller"
        Dim valorTrue As String = "S"
        If (usuario = EmpleadoActual.VENTAS_VALENCIA) Then
            campo = "IDDEPENDEN"
            valorTrue = "1"
        End If

        Dim consul As String
        consul = "SELECT Sum(Coste) as Total FROM view_natu_web_coche_averiado WHERE " & campo & "='" & valorTrue & "' AND idProt=" & idCliente

        If (conexBD.idCliente > Constantes.IDCLIENTE_TIENDAS_FARMACIAS) Then
            consul = consul + " AND idProt=" + CStr(conexBD.idCliente)
            If (conexBD.tienda > Constantes.TIENDA_TODAS) Then
                consul = consul + " AND STA" & "TUS=" & conexBD.tienda
            End If
        End If

        Dim dt As DataTableReader = conexBD.ConsultaBD_DataTableReader(consul)

        If (dt.Read()) Then
            Resultado = CDbl(IIf(IsDBNull(dt("Total")), 0, dt("Total")))
        End If

        dt.Close()

        Return Resultado

    End Function


    ''' <summary>
    ''' Returns the Observaciones text for one client. It returns an empty string when no row
    ''' matches the client and store filters or when the column is NULL.
    ''' </summary>
    Private Function ObtenerObservaciones(ByVal idCliente As Long) As String

        Dim Observaciones As String = ""

        Dim consul As String
        consul = "SELECT Observaciones FROM natu" & "rales_CLIENTES WHERE IDCLIENTE=" & idCliente

        If (conexBD.idCliente > Constantes.IDCLIENTE_TIENDAS_FARMACIAS) Then
            consul = consul + " AND idProt=" + CStr(conexBD.idCliente)
            If (conexBD.tienda > Constantes.TIENDA_TODAS) Then
                consul = consul + " AND STA" & "TUS=" & conexBD.tienda
            End If
        End If

        Dim dt As DataTableReader = conexBD.ConsultaBD_DataTableReader(consul)

        If (dt.Read()) Then
            Observaciones = CStr(IIf(IsDBNull(dt("Observaciones")), "", dt("Observaciones")))
        End If

        dt.Close()

        Return Observaciones

    End Function


End Class
