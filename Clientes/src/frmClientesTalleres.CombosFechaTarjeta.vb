' Loads the company, country and zone combo boxes from database queries filtered by the
' connection's idCliente and tienda, and checks the card expiry text boxes as they are typed. All
' edit handlers call ModoCambios only while bFormCargado is True, so text or selection changes
' made while it is False do not trigger it.
Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private MiConexionBD As ConexionBD.ConexionBD
    Private bFormCargado As Boolean

    Private Sub txtVenc3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVenc3.TextChanged
        ' The two length tests stop input at different points: a fourth character in txtVenc3 is
        ' rejected when txtVenc1 holds 4 characters. For example, with txtVenc2 "05", typing "2"
        ' gives length 1 and reaches the final branch, but "25" asks for confirmation. Clearing
        ' txtVenc3 fires this handler again with length 0, which falls to the final branch.
        If txtVenc3.Text.Length > 3 And txtVenc1.Text.Length = 4 Then
            txtVenc3.Text = ""
            MsgBox("Fecha no válida.", MsgBoxStyle.Information, "Datos de la tarjeta")
            txtVenc1.Focus()
        ElseIf txtVenc3.Text.Length > 1 And txtVenc2.Text.Length = 2 Then
            Dim resp As MsgBoxResult = MsgBox("¿Es correcta la fecha de la tarjeta?", MsgBoxStyle.YesNoCancel, "Datos de la tarjeta")
            If resp = MsgBoxResult.Yes Then
                If bFormCargado Then ModoCambios()
            Else
                txtVenc3.Text = ""
                txtVenc2.Focus()
            End If
        Else
            If bFormCargado Then ModoCambios()
        End If
    End Sub

    Private Sub txtVenc1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVenc1.TextChanged
        If bFormCargado Then ModoCambios()
    End Sub

    Private Sub CargarComboEmpresa()
        Dim Sentencia As String = "SELECT idEmpresas AS ID, NombreE AS Nombre FROM Empresas"

        ' tienda is applied only when idCliente is positive: idCliente 3 and tienda 0 gives "...
        ' WHERE idLinea=3", and idCliente 0 gives no filter.
        If MiConexionBD.idCliente > 0 Then
            Sentencia = Sentencia & " WHERE idLinea=" & CStr(MiConexionBD.idCliente)
            If MiConexionBD.tienda > 0 Then Sentencia = Sentencia & " AND idtienda=" & CStr(MiConexionBD.tienda)
        End If

        cbTipoCliente.DataSource = MiConexionBD.ConsultaBD_DataTable(Sentencia)
        cbTipoCliente.ValueMember = "ID"
        cbTipoCliente.DisplayMember = "Nombre"
    End Sub

    Private Sub CargarComboPaises()
        Dim Sentencia As String = "SELECT idPaises AS ID, Nombre FROM Paises"

        If MiConexionBD.idCliente > 0 Then
            Sentencia = Sentencia & " WHERE idLinea=" & CStr(MiConexionBD.idCliente)
            If MiConexionBD.tienda > 0 Then Sentencia = Sentencia & " AND idtienda=" & CStr(MiConexionBD.tienda)
        End If

        cbPais_Fact.DataSource = MiConexionBD.ConsultaBD_DataTable(Sentencia)
        cbPais_Fact.ValueMember = "ID"
        cbPais_Fact.DisplayMember = "Nombre"

        ' The query runs again instead of reusing the first result, because two combos bound to
        ' one list object share a single selection position.
        cbPais_Ent.DataSource = MiConexionBD.ConsultaBD_DataTable(Sentencia)
        cbPais_Ent.ValueMember = "ID"
        cbPais_Ent.DisplayMember = "Nombre"
    End Sub

    Private Sub CargarComboZona()
        Dim Sentencia As String = "SELECT ID_Zona AS ID, Nombre FROM Zonas"

        If MiConexionBD.idCliente > 0 Then
            Sentencia = Sentencia & " WHERE idLinea=" & CStr(MiConexionBD.idCliente)
            If MiConexionBD.tienda > 0 Then Sentencia = Sentencia & " AND idtienda=" & CStr(MiConexionBD.tienda)
        End If

        cbZona.DataSource = MiConexionBD.ConsultaBD_DataTable(Sentencia)
        cbZona.ValueMember = "ID"
        cbZona.DisplayMember = "Nombre"
    End Sub

    Private Sub cbPais_Fact_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbPais_Fact.SelectedIndexChanged
        If bFormCargado Then ModoCambios()
    End Sub

    Private Sub cbZona_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbZona.SelectedIndexChanged
        If bFormCargado Then ModoCambios()
    End Sub
End Class
