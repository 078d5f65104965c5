' Loads one client's invoices into a grid and computes invoice totals and a store description.
' Every query is built by string concatenation and run through a ConexionBD object. When its
' idCliente is positive, the queries are narrowed to that issuing company and, if set, that store.
' The grid loader receives its connection as a parameter, while the other functions use the form's
' cfg field.
Imports ConexionBD
Imports Utilidades

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region "Funciones"

    ''' <summary>
    ''' Builds a SELECT of the client's invoices, newest first, and passes it to RellenaDataGridView
    ''' to fill dgv. The form's ClientesEsEmpresa field decides whether cliente is matched against
    ''' ClienteEmisora or EmpresaEmisora.
    ''' </summary>
    Friend Sub CargarFacturasCliente(cfg As ConexionBD.ConexionBD, cdependiente As String, cliente As Long, ByVal dgv As System.Windows.Forms.DataGridView)

        Dim pv, pventas, avisos As String
        pv = "F"
        pventas = "Albaran"
        avisos = "N"

        ' Any dependant code other than "SA" switches pv to "V". pv is placed in the select list
        ' right after the SQLInicialNormal text.
        If cdependiente <> "SA" Then

            pv = "V"
            pventas = "Estado"
            avisos = "A"

        End If

        Dim SQL As String
        SQL = ""

        Dim whereEmpresa As String = ""

        ' Example: idCliente 3 and tienda 2 give " AND (EmpresaEmisora=3 AND TiendaEmisora=2)". A
        ' tienda of 0 drops the store test, and an idCliente of 0 or less adds no filter.
        If cfg.idCliente > 0 Then

            whereEmpresa = " AND (EmpresaEmisora=" & cfg.idCliente
            If cfg.tienda > 0 Then
                whereEmpresa &= " AND TiendaEmisora=" & cfg.tienda
            End If
            whereEmpresa &= ")"

        End If

        Dim st(15) As String
        st(0) = SQLInicialNormal()
        st(1) = ", "
        st(2) = pv
        st(3) = ", "
        st(8) = "NOMBRE_CANAL_FACTURACION_S(NumeroFactura,EmpresaEmisora,TiendaEmisora)"
        If Not ClientesEsEmpresa Then
            ' The =* operator is the legacy SQL Server right outer join, so invoices are kept even
            ' when no clientes row matches.
            st(4) = " FROM Facturas, clientes WHERE clientes.idcliente =*  Facturas.ClienteEmisora AND clientes.tienda =* Facturas.TiendaEmisora AND clientes.empresa =* Facturas.EmpresaEmisora AND Facturas.ClienteEmisora=" & cliente & " "
        Else
            st(4) = " FROM Facturas, clientes WHERE clientes.idcliente =*  Facturas.EmpresaEmisora AND clientes.tienda =* Facturas.TiendaEmisora AND clientes.empresa =* Facturas.EmpresaEmisora AND Facturas.EmpresaEmisora=" & cliente & " "
        End If
        ' The opening parenthesis here is closed by st(7), so st(5) through st(7) must stay
        ' together. Only invoices not marked Baja, at or above the initial state, and either state
        ' 1000 or higher or Estado C or S are listed.
        st(5) = " AND (Facturas.IDEstado>=" & cfg.IDEstadoFacturacionInicial & " AND Facturas.Baja=0 AND (  (Facturas.IDEstado>=1000)  OR (Facturas.Estado='C' OR Facturas.Estado='S') ) "
        st(6) = whereEmpresa
        st(7) = ")  ORDER BY Facturas.Fecha_Factura DESC"

        ' Slot 8 is concatenated between slots 3 and 4, so the channel name becomes the NumFactura
        ' column.
        SQL = st(0) & st(1) & st(2) & st(3) & st(8) & " AS NumFactura" & st(4) & st(5) & st(6) & st(7)

        DataGridView.RellenaDataGridView(New DataTable, SQL, dgv, cfg, True)

    End Sub

    ''' <summary>
    ''' Sums Total_Factura for invoices whose DependienteCodigo equals cliente, limited to
    ''' cfg.tienda. The store is matched on TiendaCliente when cEmpresa is "V" and on TiendaEmisora
    ''' otherwise.
    ''' </summary>
    Private Function TotalFacturasDependiente(cliente As Long, cEmpresa As String, cfg As ConexionBD.ConexionBD) As Double

        Dim Resultado As Double = 0.0!

        Dim tienda As String = "TiendaEmisora"
        If cEmpresa = "V" Then
            tienda = "TiendaCliente"
        End If

        Dim SQL As String = "SELECT SUM(Total_Factura) AS Precio FROM Facturas WHERE " & tienda & "=" & cfg.tienda & " AND DependienteCodigo=" & cliente
        Dim LiEmpleados As DataTableReader = cfg.ConsultaBD_DataTableReader(SQL)

        If LiEmpleados.Read Then
            ' SUM returns NULL when no invoice matches, and that is mapped to 0.
            Resultado = IIf(IsDBNull(LiEmpleados.Item("Precio")), 0.0!, LiEmpleados("Precio"))
        End If
        LiEmpleados.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Works like the dependant total, but is keyed on EmpresaCliente for "V" or ClienteEmisora
    ''' otherwise. It applies the same company and store filter as the grid query.
    ''' </summary>
    Private Function TotalFacturasCliente(cliente As Long, cEmpresa As String) As Double

        Dim Resultado As Double = 0.0!

        Dim EsCliente As String = "ClienteEmisora"

        If cEmpresa = "V" Then
            EsCliente = "EmpresaCliente"
        End If

        Dim SQL As String = "SELECT SUM(Total_Factura) AS Precio FROM Facturas WHERE " & EsCliente & "=" & cliente

        If cfg.idCliente > 0 Then

            SQL &= " AND (EmpresaEmisora=" & cfg.idCliente
            If cfg.tienda > 0 Then
                SQL &= " AND TiendaEmisora=" & cfg.tienda
            End If
            SQL &= ")"

        End If

        Dim LiEmpleados As DataTableReader = cfg.ConsultaBD_DataTableReader(SQL)

        If LiEmpleados.Read Then
            Resultado = IIf(IsDBNull(LiEmpleados.Item("Precio")), 0.0!, LiEmpleados("Precio"))
        End If
        LiEmpleados.Close()

        Return Resultado

    End Function

    ''' <summary>
    ''' Queries DESCRIPCION_TIENDA_S for the given store code and returns an empty string when no
    ''' row is read.
    ''' </summary>
    Private Function DescripcionTienda(CTienda As Long) As String

        Dim Resultado As String = ""

        Dim SQL As String = "SELECT DESCRIPCION_TIENDA_S(" & CTienda

        If cfg.idCliente > 0 Then

            SQL &= " AND (EmpresaEmisora=" & cfg.idCliente
            If cfg.tienda > 0 Then
                SQL &= " AND TiendaEmisora=" & cfg.tienda
            End If

        End If

        Dim LiEmpleados As DataTableReader = cfg.ConsultaBD_DataTableReader(SQL)

        If LiEmpleados.Read Then
            Resultado = IIf(IsDBNull(LiEmpleados.Item("")), "", LiEmpleados(""))
        End If
        LiEmpleados.Close()

        Return Resultado

    End Function

#End Region

#Region "Variables"

    ''' <summary>
    ''' Chooses which Facturas column CargarFacturasCliente compares with the client number.
    ''' </summary>
    Dim ClientesEsEmpresa As Boolean

    Dim cfg As ConexionBD.ConexionBD
    Dim cdependiente As String

#End Region

End Class
