Imports Clientes.Utilidades
Imports ConexionBD.ConTalleres
Imports ServicioCorreos
Imports EnvioEmail.Email

Imports System.Drawing.Printing

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private Sub MostrarBotones()
        tmrResaltoBoton.Enabled = False

        botonEnFoco = Nothing
        frPresupuestos.Visible = False
        Panel8.Visible = False
        frObservaciones.Visible = False
        frLlamadas.Visible = False
        frEstadisticas.Visible = False
        frHistEnvios.Visible = False
        frPagos.Visible = False
        frRegistroAlbaranes.Visible = False

        cmdPresupuestos.BackColor = Color.White
        cmdAlbaranes.BackColor = Color.White
        cmdFacturas.BackColor = Color.White
        cmdMensaje.BackColor = Color.White
        cmdComunicacion.BackColor = Color.White
        Button10.BackColor = Color.White
        cmdHistEnvios.BackColor = Color.White
        btnOrdenTrabajo.BackColor = Color.White
        btnRecogida.BackColor = Color.White

    End Sub

    Private Sub CargarLlamadas(sender As Object, e As EventArgs) Handles cmdComunicacion.Click, cmdComunicacion2.Click
        MostrarBotones()
        frLlamadas.Visible = True
        RellenarLlamadas()
        lblTituloMenu.Text = "Llamadas"
    End Sub

    Private Sub RellenarLlamadas()

        Dim condicion As String = Idioma.getstring(56195)
        If conexion.idCliente > 0 Then
            condicion += Idioma.getstring(56429) & conexion.idCliente
            If conexion.tienda > 0 Then
                condicion += Idioma.getstring(56480) & conexion.tienda
            End If
        End If
        Dim strSQL As String = Idioma.getstring(56525) & condicion & " And [codtab]=" & codigo
        If conexion.idCliente > 0 Then
            strSQL += Idioma.getstring(57039) & conexion.idCliente
            If conexion.tienda > 0 Then
                strSQL += Idioma.getstring(57104) & conexion.tienda
            End If
        End If
        strSQL += Idioma.getstring(57163)
        Me.gridLlamadas.DataSource = conexion.ConsultaBD_DataTable(strSQL)

        Dim coletilla As String
        For Each r As DataGridViewRow In gridLlamadas.Rows
            coletilla = Idioma.getstring(57198)
            If r.Cells(Idioma.getstring(38003)).Value = True Then
                r.DefaultCellStyle.BackColor = frLlamamos.BackColor
                coletilla = Idioma.getstring(57247)
            Else
                r.DefaultCellStyle.BackColor = frLlamaCliente.BackColor
                coletilla = Idioma.getstring(57198)
            End If
            r.Cells(Idioma.getstring(37963)).Value = coletilla

            Dim texto As String = r.Cells(Idioma.getstring(37900)).Value.ToString
            texto = texto.Replace("|", vbCrLf)
            r.Cells(Idioma.getstring(37900)).Value = texto
        Next
    End Sub

    Private Sub gridLlamadas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridLlamadas.CellClick
        If e.RowIndex > -1 And e.ColumnIndex = gridLlamadas.Columns(Idioma.getstring(57292)).Index Then
            Dim borde As Integer = CInt((Me.Width - ClientSize.Width) / 2)
            Dim posicion As Point = New Point(Me.Left + frTab.Left + borde - 1, Me.Top + Panel3.Top + frTab.Top + 30)
            Dim tamaño As Size = frTab.Size
            Dim frm As frmEliminar = New frmEliminar(posicion, tamaño, Idioma.getstring(57323), Idioma.getstring(57356), CStr(gridLlamadas.Rows(e.RowIndex).Cells(Idioma.getstring(57481)).Value))
            If frm.ShowDialog = DialogResult.OK Then
                Dim resultado As Integer = conexion.Delete_BD_Local(Idioma.getstring(57504), Idioma.getstring(21729) & gridLlamadas.Rows(e.RowIndex).Cells(Idioma.getstring(37782)).Value)
                RellenarLlamadas()
            End If
            frm.Dispose()
        End If
    End Sub

    Private Sub CancelarLlamada(sender As Object, e As EventArgs) Handles cmdCancelarLlamada.Click

        txtNuevaLlamada.Text = ""
        frNuevaLlamada.Visible = False
    End Sub
    'porque con Enter el sender es el boton cmdLlamamos
    Private Sub ConfirmarLlamada(sender As Object, e As EventArgs) Handles cmdAceptarLlamada.Click
        If txtNuevaLlamada.Text.Length > 0 Then

            Dim mensaje2 As String = txtNuevaLlamada.Text
            mensaje2 = mensaje2.Replace(Idioma.getstring(46474), Idioma.getstring(46471))
            mensaje2 = mensaje2.Replace(Idioma.getstring(14094), Idioma.getstring(47174))

            Dim sql As String = Idioma.getstring(21729)
            sql += ObtenerIdLlamada() & Idioma.getstring(5631)
            sql += Idioma.getstring(14486) & codigo & Idioma.getstring(5631)
            sql += Idioma.getstring(14444) & Date.Now.ToString(formatoFecha) & Idioma.getstring(5631)
            sql += Idioma.getstring(10564) & Date.Now.ToShortTimeString & Idioma.getstring(5631)
            sql += Idioma.getstring(9620) & mensaje2 & Idioma.getstring(5631)
            sql += Idioma.getstring(57537) & frNuevaLlamada.Tag & Idioma.getstring(5631)
            sql += Idioma.getstring(10476) & _PermisoEmpleado.codigo & Idioma.getstring(5631)

            Dim idLLamada As Integer = conexion.Insert_BD_Local(Idioma.getstring(57504), sql, "")


            sql = Idioma.getstring(14444) & Date.Now.ToString(formatoFecha) & Idioma.getstring(5631)
            sql += Idioma.getstring(10564) & Date.Now.ToShortTimeString & Idioma.getstring(5631)
            If frNuevaLlamada.Tag = True Then ' llamada Nosotros
                sql += Idioma.getstring(57556) & txtNombre.Text.Replace("'", "''") & Idioma.getstring(5631)
            Else
                sql += Idioma.getstring(57641) & txtNombre.Text.Replace("'", "''") & Idioma.getstring(5631)
            End If
            sql += Idioma.getstring(10476) & _PermisoEmpleado.codigo & Idioma.getstring(5631)

            conexion.Insert_BD_Local(Idioma.getstring(57734), sql, "")

            RellenarLlamadas()
            CancelarLlamada(cmdCancelarLlamada, e)

        Else
            Dim resp As MsgBoxResult = MsgBox(Idioma.getstring(57755), MsgBoxStyle.Exclamation, Utilidades.Idioma.getstring(39269))
            txtNuevaLlamada.Focus()
        End If

    End Sub

    Private Function ObtenerIdLlamada() As Long
        ObtenerIdLlamada = 1
        Dim sql As String
        sql = Idioma.getstring(57854)
        If conexion.idCliente > 0 Then
            sql += Idioma.getstring(22170) & conexion.idCliente
            If conexion.tienda > 0 Then
                sql += Idioma.getstring(22205) & conexion.tienda
            End If
        End If
        Dim dt As DataTableReader
        dt = conexion.ConsultaBD_DataTableReader(sql)
        If dt.Read Then
            If IsDBNull(dt.Item(Idioma.getstring(57947))) = False Then
                ObtenerIdLlamada = dt.Item(Idioma.getstring(57947)) + 1
            End If
        End If
        dt.Close()
    End Function


    Private Sub CargarLLamadaACliente(sender As Object, e As EventArgs) Handles cmdLlamamos.Click
        frNuevaLlamada.Tag = True
        frNuevaLlamada.Location = New System.Drawing.Point(400, 500)
        frNuevaLlamada.Size = frLlamadas.Size
        Label25.Text = Idioma.getstring(57960)
        frNuevaLlamada.Visible = True
        txtNuevaLlamada.Focus()
    End Sub

    Private Sub CargarLLamadaNosotros(sender As Object, e As EventArgs) Handles cmdNosLlaman.Click
        frNuevaLlamada.Tag = False
        frNuevaLlamada.Location = New System.Drawing.Point(400, 500)
        frNuevaLlamada.Size = frLlamadas.Size
        Label25.Text = Idioma.getstring(58083)
        frNuevaLlamada.Visible = True
        txtNuevaLlamada.Focus()
    End Sub

    Private Sub MostrarObservaciones(sender As Object, e As EventArgs) Handles Button10.Click
        MostrarBotones()
        Button10.BackColor = frObservaciones.BackColor
        botonEnFoco = CType(sender, Button)
        tmrResaltoBoton.Enabled = True
        RellenarObservaciones()
        frObservaciones.Visible = True
        CambiarTamañoBoton(sender)


    End Sub

    Private Sub NuevaObservacion(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frmobs As frmObservaciones = New frmObservaciones(conexion, 0, codigo, txtNombre.Text)
        If frmobs.ShowDialog = vbOK Then
            Dim sql As String = Idioma.getstring(14444) & Date.Now.ToString(formatoFecha) & Idioma.getstring(5631)
            sql += Idioma.getstring(10564) & Date.Now.ToShortTimeString & Idioma.getstring(5631)
            sql += Idioma.getstring(58210) & txtNombre.Text.Replace("'", "''") & Idioma.getstring(5631)
            sql += Idioma.getstring(10476) & _PermisoEmpleado.codigo & Idioma.getstring(5631)

            Dim idAccion As Integer = conexion.Insert_BD_Local(Idioma.getstring(57734), sql, "")
            RellenarObservaciones()
        End If
    End Sub

    Private Sub EditarObservacion(sender As Object, e As EventArgs) Handles Button1.Click
        If gridObservaciones.CurrentRow Is Nothing = False Then
            Dim frmobs As frmObservaciones = New frmObservaciones(conexion, CLng(gridObservaciones.CurrentRow.Cells(Idioma.getstring(37154)).Value), codigo, txtNombre.Text)
            If frmobs.ShowDialog = vbOK Then
                Dim sql As String = Idioma.getstring(14444) & Date.Now.ToString(formatoFecha) & Idioma.getstring(5631)
                sql += Idioma.getstring(10564) & Date.Now.ToShortTimeString & Idioma.getstring(5631)
                sql += Idioma.getstring(58305) & txtNombre.Text.Replace("'", "''") & Idioma.getstring(5631)
                sql += Idioma.getstring(10476) & _PermisoEmpleado.codigo & Idioma.getstring(5631)

                conexion.Insert_BD_Local(Idioma.getstring(57734), sql, "")
                RellenarObservaciones()
            End If
        End If
    End Sub

    Private Sub CargarAgenda(sender As Object, e As EventArgs) Handles btnAgenda.Click

        If moduloAgenda = Idioma.getstring(15004) _
                And Lic.ObtenerTipoLic = 0 Then
            Dim f As New Avisos.frmModCaducado
            f.ShowDialog()
        Else
            Dim frmagenda As Agenda.frm_General = Agenda.frm_General.Instance(conexion, Lic, txtNombre.Text)
            frmagenda.Show()
        End If

    End Sub
End Class
