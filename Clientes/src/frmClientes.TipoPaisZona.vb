' Fills the client-type, country and zone combo boxes from lookup tables and reacts to edits of
' the card-expiry boxes and the combo selections. Each loader builds a SELECT that renames the key
' to id, narrows it by the connection's idCliente and tienda, and binds the returned DataTable.
' The change handlers call ModoCambios only while esModoCambios is True. conexionBBDD must be
' assigned before any loader runs.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports System.ServiceModel
Imports System.Threading.Thread
Imports ConexionBD.ConexionBD
Imports ComprobacionQR.comprobarQR
Imports Utilidades

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the client-type list keeps only rows with EsTienda = 1.
    ''' </summary>
    Private esTienda As Boolean
    Private conexionBBDD As ConexionBD.ConexionBD
    ''' <summary>
    ''' Gates every ModoCambios call in this file.
    ''' </summary>
    Private esModoCambios As Boolean

    Private Sub txtVenc3_TextChanged(sender As Object, e As EventArgs) Handles txtVenc3.TextChanged
        ' The txtVenc1 check runs first, so when both boxes are empty its message is the one shown.
        If (txtVenc3.Text.Length > 0) And (txtVenc1.Text.Length = 0) Then
            ' Clearing the box raises TextChanged again, and with an empty txtVenc3 both checks
            ' fail, so that nested call goes to the Else branch.
            txtVenc3.Text = ""
            MsgBox("Por favor escriba primero el MES en el que vence la tarjeta", MsgBoxStyle.Exclamation, "Información")
            txtVenc1.Focus()
        ElseIf (txtVenc3.Text.Length > 0) And (txtVenc2.Text.Length = 0) Then
            txtVenc3.Text = ""
            Dim ls As MsgBoxResult = MsgBox("Por favor escriba primero el AÑO en el que vence la tarjeta", MsgBoxStyle.Exclamation, "Información")
            txtVenc2.Focus()
        Else
            If esModoCambios Then
                ModoCambios()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike txtVenc3, this box has no check that another box is filled first.
    ''' </summary>
    Private Sub txtVenc1_TextChanged(sender As Object, e As EventArgs) Handles txtVenc1.TextChanged
        If esModoCambios Then
            ModoCambios()
        End If
    End Sub

    Private Sub cbTipoCliente_cargarDatos()
        Dim sSQL As String = "SELECT idTipo AS id, descripcion " + _
                             "FROM TiposCliente " + _
                             "WHERE (1 = 1)"
        If conexionBBDD.idCliente > 0 Then
            sSQL = sSQL & " AND idCliente = " & conexionBBDD.idCliente
            ' The tienda filter is applied only inside the idCliente branch, so idCliente 0 with
            ' tienda 3 adds no filter.
            If conexionBBDD.tienda > 0 Then sSQL = sSQL & " AND tienda = " & conexionBBDD.tienda
        End If
        If esTienda Then
            sSQL += " AND "
            sSQL += "(EsTienda = 1)"
        End If
        cbTipoCliente.DataSource = conexionBBDD.ConsultaBD_DataTable(sSQL)
        ' These names match the id and descripcion aliases in the SELECT.
        cbTipoCliente.ValueMember = "id"
        cbTipoCliente.DisplayMember = "descripcion"
    End Sub

    Private Sub cbPais_cargarDatos()
        Dim sSQL As String = "SELECT idPais AS id, descripcion " + _
                             "FROM Paises " + _
                             "WHERE (1 = 1)"
        If conexionBBDD.idCliente > 0 Then
            sSQL = sSQL & " AND idCliente = " & conexionBBDD.idCliente
            If conexionBBDD.tienda > 0 Then sSQL = sSQL & " AND tienda = " & conexionBBDD.tienda
        End If
        cbPais_Fact.DataSource = conexionBBDD.ConsultaBD_DataTable(sSQL)
        cbPais_Fact.ValueMember = "id"
        cbPais_Fact.DisplayMember = "descripcion"

        ' The query runs again so each combo gets its own DataTable, because two combos bound to
        ' one table share a position and would select together.
        cbPais_Ent.DataSource = conexionBBDD.ConsultaBD_DataTable(sSQL)
        cbPais_Ent.ValueMember = "id"
        cbPais_Ent.DisplayMember = "descripcion"
    End Sub

    Private Sub cbZona_cargarDatos()
        Dim sSQL As String = "SELECT idZona AS id, descripcion " + _
                             "FROM Zonas " + _
                             "WHERE (1 = 1)"
        If conexionBBDD.idCliente > 0 Then
            sSQL = sSQL & " AND idCliente = " & conexionBBDD.idCliente
            If conexionBBDD.tienda > 0 Then sSQL = sSQL & " AND tienda = " & conexionBBDD.tienda
        End If
        ' Zones use the same client and tienda filter but no EsTienda filter.
        cbZona.DataSource = conexionBBDD.ConsultaBD_DataTable(sSQL)
        cbZona.ValueMember = "id"
        cbZona.DisplayMember = "descripcion"
    End Sub

    Private Sub cbPais_Fact_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPais_Fact.SelectedIndexChanged
        If esModoCambios Then
            ModoCambios()
        End If
    End Sub

    Private Sub cbZona_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbZona.SelectedIndexChanged
        If esModoCambios Then
            ModoCambios()
        End If
    End Sub
End Class
