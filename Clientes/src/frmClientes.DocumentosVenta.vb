' Handles the sales-document side of the client form. ExistenDocumentosVenta builds a query string
' from the invoice id and, when they are set, the connection's client and store ids. It then
' reports whether any returned "Fichero" value contains "pdf". The button handlers switch which
' panels and grids are shown.
Imports ConexionBD.ConexionBD
Imports System.Data.SqlClient
Imports Utilidades.Redimensionar
Imports Utilidades
Imports System.Windows.Forms.DataVisualization
Imports ea = System.IO.File
Imports ArchivoIni = PermisosEmpleado.Iniciar
Imports FacturacionElectronicaPV
Imports ContactBusiness
Imports System.ServiceModel
Imports System.IO
Imports PanelTactil
Imports Conexion_ODBC
Imports Clientes_Ventas


Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, ExistenDocumentosVenta builds the document part of its query with the alternate
    ''' form.
    ''' </summary>
    Private bAlbaranes As Boolean
    Private tipoCompra As String

    Private Function ExistenDocumentosVenta(idFacturaVenta As Long) As Boolean
        Dim existe As Boolean = False
        Dim doc As String = ""
        Dim tipoDoc As String = ""
        Dim _Todos As String = ""
        If tipoCompra = "Reparacion" Then
            doc = ""
            tipoDoc = ""
            _Todos = ""
        End If

        Dim fichero As String = ""
        Dim QueryImagen As String = "SELECT * FROM "
        ' The client filter is added only when idCliente is positive. The store filter is nested
        ' inside it, so a store id alone adds no filter.
        If conexion.idCliente > 0 Then
            QueryImagen = QueryImagen & " WHERE Cliente=" & conexion.idCliente
            If conexion.tienda > 0 Then
                QueryImagen = QueryImagen & " AND Tienda=" & conexion.tienda
            End If
        End If
        Dim rs As DataTableReader
        Dim Documento As String = doc & "" & tipoDoc & "" & doc & ""
        If bAlbaranes Then
            Documento = "" & doc & "" & tipoDoc & "" & doc & ""
        End If
        fichero = "" & Documento & "" & doc & "" & doc & "" & doc & "" & doc & "" & doc & "" & doc & "" & doc & "" & doc & "" & doc & "" & QueryImagen & "" & doc & "" & doc & "" & tipoDoc & "" & idFacturaVenta
        ' Appends the same client and store ids under the same rules as QueryImagen.
        If conexion.idCliente > 0 Then
            fichero = fichero & "" & doc & "" & conexion.idCliente
            If conexion.tienda > 0 Then
                fichero = fichero & "" & doc & "" & conexion.tienda
            End If
        End If
        fichero = fichero & "" & doc & ""
        ''Return true si exite algún documento
        rs = conexion.ConsultaBD_DataTableReader(fichero)
        ' Reads every row, and one match is enough to keep existe True. Null entries are skipped.
        ' The match is case-sensitive, so "a.PDF" does not count.
        While rs.Read()
            If Not IsDBNull(rs("Fichero")) Then
                Dim val = rs("Fichero").ToString
                If val.Contains("pdf") Then
                    existe = True
                End If
            End If
        End While
        rs.Close()
        Return existe
    End Function

    Private Sub btnRegresar_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
        frPagos.Visible = False
        frRegistroAlbaranes.Visible = False
    End Sub

    Private Sub cmdActualizarRegistrosNuevo_Click(sender As Object, e As EventArgs) Handles cmdActualizarRegistrosNuevo.Click
        CargaDatosAzure()
        ' CargaDatosAzure runs first so the new grid is filled before it appears. It takes the old
        ' grid's position so the view does not move.
        gridAzureNuevo.Location = gridAzure.Location
        gridAzureNuevo.Visible = True
        gridAzure.Visible = False
    End Sub


End Class
