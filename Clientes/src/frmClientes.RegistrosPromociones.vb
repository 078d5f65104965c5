' Handles clicks on the gridAzureNuevo grid. A click in the Modificar column opens an editor
' dialog for that row's record, then copies the edited state and licence type back into the row. A
' click in the EnviarEmail column collects promotion settings, registers the promotion, applies it
' to the clicked row and records the send. The send is recorded by GuardarHistoricoEnvios, which
' builds an Insert_Estadisticas call as literal SQL text. Its first argument comes from
' getCodigoEstadistica, which reads the table's maximum code and writes the next value back
' through the shared conexion before the insert runs.
Imports PermisosEmpleado
Imports ConexionBD
Imports VisorRegistros
Imports SMS
Imports Utilidades

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private Sub gridAzureNuevo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridAzureNuevo.CellClick
        ' Clicks on the header row give a RowIndex of -1 and are ignored. Clicks in columns other
        ' than Modificar and EnviarEmail only change the cell selection.
        If e.RowIndex >= 0 Then
            ' sender is an Object, so Rows, Columns and Cells are resolved at run time against the
            ' grid that raised the event.
            With CType(sender.Rows(e.RowIndex), DataGridViewRow)
                .Cells("Modificar").Selected = True
                .Cells("Codigo").Selected = True

                Select Case sender.Columns(e.ColumnIndex).Name
                    Case "Modificar"
                        ' The editor opens only when the row's Modificar cell value converts to
                        ' True.
                        If CBool(.Cells("Modificar").Value) Then
                            Dim bloqueando As Boolean
                            Dim codigo As String = .Cells("codigoReferencia").Value.ToString

                            ' The reference is split on "|", and the second piece becomes the
                            ' code. For example, "Bloqueo|123" gives codigo "123" and sets
                            ' bloqueando, because the lower-cased text contains "bloqueo". A
                            ' reference without "|" is passed whole, and bloqueando stays at its
                            ' default of False.
                            If codigo.Contains("|") Then
                                Dim cad() As String
                                cad = codigo.Split("|")
                                codigo = cad(1)

                                If LCase(.Cells("codigoReferencia").Value.ToString).Contains("bloqueo") Then
                                    bloqueando = True
                                End If
                            End If

                            ' The dialog gets the shared connection, the parsed code and the row's
                            ' current values, so it starts from what the grid shows.
                            Dim frm As New frmModificarRegistro(conexion, bloqueando, codigo, .Cells("Codigo").Value, .Cells("Cliente").Value, .Cells("Fecha").Value, .Cells("FechaCreac").Value, .Cells("Fabricante").Value, .Cells("Concepto").Value, .Cells("CodEstado").Value, .Cells("Estado").Value, .Cells("codTipoLicencia").Value, .Cells("TipoLicencia").Value, .Cells("Procesado").Value)
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                ' On OK, the state and licence codes come from the dialog text
                                ' boxes' Tag, and the visible state text comes from their Text.
                                sender.Rows(e.RowIndex).Cells("CodEstado").Value = frm.txtEstado.Tag
                                sender.Rows(e.RowIndex).Cells("Estado").Value = frm.txtEstado.Text
                                sender.Rows(e.RowIndex).Cells("CodTipoLicencia").Value = frm.txtTipoLicencia.Tag
                                ' The licence code just written is mapped to its description. A
                                ' code outside the listed cases leaves the TipoLicencia cell as it
                                ' was.
                                Select Case .Cells("CodTipoLicencia").Value
                                    Case TiposLicencia.NADA
                                        CType(sender.Rows(e.RowIndex), DataGridViewRow).Cells("TipoLicencia").Value = TiposLicencia.NADA_DESC
                                    Case TiposLicencia.FreeWeb
                                        CType(sender.Rows(e.RowIndex), DataGridViewRow).Cells("TipoLicencia").Value = TiposLicencia.FreeWeb_DESC
                                    Case TiposLicencia.BasicSMS
                                        CType(sender.Rows(e.RowIndex), DataGridViewRow).Cells("TipoLicencia").Value = TiposLicencia.BasicSMS_DESC
                                    Case TiposLicencia.PremiumSMS
                                        CType(sender.Rows(e.RowIndex), DataGridViewRow).Cells("TipoLicencia").Value = TiposLicencia.PremiumSMS_DESC
                                    Case TiposLicencia.BasicPaymonSMS
                                        CType(sender.Rows(e.RowIndex), DataGridViewRow).Cells("TipoLicencia").Value = TiposLicencia.BasicPaymonSMS_DESC
                                    Case TiposLicencia.PremiumPaymonSMS
                                        CType(sender.Rows(e.RowIndex), DataGridViewRow).Cells("TipoLicencia").Value = TiposLicencia.PremiumPaymonSMS_DESC
                                    Case TiposLicencia.PromocionSMS
                                        CType(sender.Rows(e.RowIndex), DataGridViewRow).Cells("TipoLicencia").Value = TiposLicencia.PromocionSMS_DESC
                                End Select

                                ' The Estado text is rewritten above, so the colour follows the
                                ' new state text. Other states keep their colour.
                                Select Case .Cells("Estado").Value
                                    Case "Pendiente envio"
                                        .Cells("Estado").Style.BackColor = Color.Yellow
                                    Case "Activo"
                                        .Cells("Estado").Style.BackColor = Color.Green
                                    Case "Bloqueado"
                                        .Cells("Estado").Style.BackColor = Color.Red
                                End Select
                            End If
                        End If
                    Case "EnviarEmail"
                        Dim f As New frmSelPromocion(bote.BackColor)

                        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Constante is the default, replaced only when the escalonado option
                            ' is checked.
                            Dim tipoProm As Integer = SMS.TipoPromocion.Constante

                            If f.optEscalonado.Checked Then
                                tipoProm = SMS.TipoPromocion.Escalonado
                            Else
                                tipoProm = SMS.TipoPromocion.Constante
                            End If

                            ' The discount, hours and notes are passed as the raw text typed in
                            ' the dialog. The returned code ties the row update below to this
                            ' promotion.
                            Dim codProcVent As Long = PromocionSMS(f.dtpDesde.Value, f.dtpHasta.Value, tipoProm, f.txtDescuento.Text, f.txtHoras.Text, f.txtObservaciones.Text, permisos.nombre)
                            ' The clicked row receives the same dates, type, discount and hours
                            ' that were used to register the promotion.
                            ActualizarSeleccionadoMasivo(CType(sender.Rows(e.RowIndex), DataGridViewRow), codProcVent, tipoProm, f.dtpDesde.Value, f.dtpHasta.Value, f.txtDescuento.Text, f.txtHoras.Text)

                            ' The description is built from the typed discount, so a discount of
                            ' "15" is recorded as "Promoción 15%".
                            GuardarHistoricoEnvios(codigo, "cliente", txtEmail.Text, "Promoción " & f.txtDescuento.Text & "%", permisos.codigo)
                        End If
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds the Insert_Estadisticas call as one SQL string and runs it through Insert_BD_Local.
    ''' Text arguments are wrapped in single quotes, with embedded quotes doubled, so "O'Neil"
    ''' becomes 'O''Neil'.
    ''' </summary>
    Public Sub GuardarHistoricoEnvios(codDestinatario As Long, tipoDestinatario As String, direccion As String, descripcion As String, codEmpleado As Long)
        '#Guardar en Tabla de Estadisticas.
        Dim sql2 As String = "EXEC Insert_Estadisticas "
        ' The counter is read and advanced while the string is built, before the insert runs. With
        ' a current maximum of 41, the call starts "EXEC Insert_Estadisticas 41," and the stored
        ' counter becomes 42. An empty table gives -1.
        sql2 &= getCodigoEstadistica() & ","
        sql2 &= codDestinatario & ","
        sql2 &= "'" & Replace(tipoDestinatario, "'", "''") & "'" & ","
        sql2 &= "'" & Replace(direccion, "'", "''") & "'" & ","
        ' The date uses the Formatos.FechaSQL pattern. The time on the next line uses
        ' ToShortTimeString, which follows the current culture.
        sql2 &= "'" & Date.Now().ToString(Formatos.FechaSQL) & "'" & ","
        sql2 &= "'" & DateTime.Now.ToShortTimeString & "'" & ","
        sql2 &= "'" & Replace(descripcion, "'", "''") & "'" & ","
        sql2 &= codEmpleado

        Dim idInsertado As Integer = conexion.Insert_BD_Local(Tablas.estadisticas, sql2, "")
    End Sub

    ''' <summary>
    ''' The returned code is the current maximum, while cod + 1 is written back. For example, a
    ''' maximum of 41 returns 41 and passes "Codigo=42". -1 is returned when the reader yields
    ''' no row or the maximum is null.
    ''' </summary>
    Private Function getCodigoEstadistica() As Long
        Dim cod As Long = -1
        Dim sql As String = "SELECT MAX(codigo) AS codigo FROM Estadisticas"
        Dim drg As DataTableReader = conexion.ConsultaBD_DataTableReader(sql)

        ' AndAlso skips the null check when Read finds no row, so drg("codigo") is only read when
        ' a row exists.
        If drg.Read AndAlso Not IsDBNull(drg("codigo")) Then
            cod = CType(drg("codigo"), Long)
            conexion.Update_BD_Local(Tablas.estadisticas, "Codigo=" & (cod + 1), sql)
        End If

        Return cod
    End Function
End Class
