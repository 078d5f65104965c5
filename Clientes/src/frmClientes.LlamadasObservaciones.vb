Imports System.Data.SqlClient
Imports ConexionBD
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports VisorRegistros.Acceso
Imports EnvioEmail
Imports System.Threading.Thread
Imports Utilidades
Imports Clientes_Ventas.ClientesVentas.frmClientes
Imports Clientes_Ventas.ClientesVentas
Imports Avisos
Imports ConexionODBC.ConexionODBC
Imports Incidencias
Imports PanelTactil
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private Sub OcultarPaneles()

        tmrResaltoBoton.Enabled = False

        btn = Nothing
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

    End Sub


    Private Sub cmdComunicacion_Click(sender As Object, e As EventArgs) Handles cmdComunicacion.Click

        OcultarPaneles()
        cmdComunicacion.BackColor = frLlamadas.BackColor
        btn = sender
        tmrResaltoBoton.Enabled = True
        frLlamadas.Visible = True
        MontarGridLlamadas()

        CambiarTamañoBoton(sender)

    End Sub

    Private Sub MontarGridLlamadas()

        Dim Condicion_Usuario As String = " UsuarioAlta like '%'"
        If MyCliente.idCliente > 0 Then
            Condicion_Usuario = Condicion_Usuario & " and idclienteconllamada = " & MyCliente.idCliente
            If MyCliente.tienda > 0 Then
                Condicion_Usuario = Condicion_Usuario & " and tiendaclienteconllamada = " & MyCliente.tienda
            End If
        End If

        Dim strSQL As String = "select top 10 id,FechaModLocal as 'Fecha/Hora',HoraModLocal as Hora,'Observaciones:' + replace(ObservacionesLlamada,'" & Chr(10) & "','" & Chr(13) & "_') as 'Detalle Llamada',NoLlamada" &
                " from ObservacionesLlamadas where  ObservacionesLlamada<> ''   and" & Condicion_Usuario & " and idClienteTlf = " & codigo
        If MyCliente.idCliente > 0 Then
            strSQL = strSQL & " and idclienteconllamada = " & MyCliente.idCliente
            If MyCliente.tienda > 0 Then
                strSQL = strSQL & " and tiendaclienteconllamada = " & MyCliente.tienda
            End If
        End If
        strSQL = strSQL & " order by FechaModLocal desc,HoraModLocal desc"

        gridLlamadas.DataSource = MyCliente.ConsultaBD_DataTable(strSQL)


        For Each Fila As DataGridViewRow In gridLlamadas.Rows

            Dim direccion As String = "LLamadasllegadaPngLados.png"

            If Fila.Cells("NoLlamada").Value = True Then
                Fila.DefaultCellStyle.BackColor = frLlamamos.BackColor
                direccion = "LLamadassalidapngLados.png"
            Else
                Fila.DefaultCellStyle.BackColor = frLlamaCliente.BackColor
                direccion = "LLamadasllegadaPngLados.png"
            End If

            Fila.Cells("dir").Value = direccion
            Dim str As String = Fila.Cells("Detalle Llamada").Value.ToString
            str = str.Replace(Chr(13) & "_", Chr(10))
            Fila.Cells("Detalle Llamada").Value = str

        Next

    End Sub

    Private Sub gridLlamadas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridLlamadas.CellClick


        If e.RowIndex > -1 And e.ColumnIndex = gridLlamadas.Columns("Eliminar").Index Then

            Dim IndexGrid As Integer = (Me.Width - ClientSize.Width) / 2

            Dim localizacion As Point = New Point((Me.Left) + (frTab.Left) + IndexGrid - 3, (Me.Top) + (Panel3.Top) + frTab.Top + 1)
            Dim frm_Eliminar As New frmEliminar(localizacion, frTab.Size, "Seguro que desea eliminar la llamada?", "eliminar llamada", gridLlamadas.Rows(e.RowIndex).Cells("id").Value)
            If frm_Eliminar.ShowDialog() = DialogResult.OK Then

                MyCliente.Delete_BD_Local("ObservacionesLlamadas", "id=" & gridLlamadas.Rows(e.RowIndex).Cells("Diferencia").Value)
                MontarGridLlamadas()
            End If
            frm_Eliminar.Dispose()

        End If

    End Sub

    Private Sub cmdCancelarLlamada_Click(sender As Object, e As EventArgs) Handles cmdCancelarLlamada.Click

        txtNuevaLlamada.Text = ""
        frNuevaLlamada.Visible = False

    End Sub

    Private Sub cmdAceptarLlamada_Click(sender As Object, e As EventArgs) Handles cmdAceptarLlamada.Click

        If txtNuevaLlamada.Text.Length > 0 Then

            Dim str As String = txtNuevaLlamada.Text
            str = str.Replace(Chr(10), Chr(13) & "_")
            str = str.Replace("'", "|_|")

            Dim cadenaInsert As String = "id=" & GetDiferenciaRegistro() & ";"
            cadenaInsert = cadenaInsert & "idClienteTlf=" & codigo & ";"
            cadenaInsert = cadenaInsert & "FechaModLocal=" & Date.Now.ToString(FormatoFecha) & ";"
            cadenaInsert = cadenaInsert & "HoraModLocal=" & Date.Now.ToShortTimeString & ";"
            cadenaInsert = cadenaInsert & "ObservacionesLlamada=" & str & ";"
            cadenaInsert = cadenaInsert & "NoLlamada=" & frNuevaLlamada.Tag & ";"
            cadenaInsert = cadenaInsert & "UsuarioAlta=" & seguridad.codigo & ";"

            MyCliente.Insert_BD_Local("ObservacionesLlamadas", cadenaInsert, "")

            cadenaInsert = "FechaModLocal=" & Date.Now.ToString(FormatoFecha) & ";"
            cadenaInsert = cadenaInsert & "HoraModLocal=" & Date.Now.ToShortTimeString & ";"
            If frNuevaLlamada.Tag = False Then
                cadenaInsert = cadenaInsert & "Nombre_CallerID=" & txtNombre.Text & ";"
            Else 'es llamada 
                cadenaInsert = cadenaInsert & "NumMarcado=" & txtNombre.Text & ";"
            End If

            cadenaInsert = cadenaInsert & "UsuarioAlta=" & seguridad.codigo & ";"

            Dim resultadoInsercion As Integer = MyCliente.Insert_BD_Local("ColaLlamadasPendientes", cadenaInsert, "")

            MontarGridLlamadas()

            cmdCancelarLlamada_Click(cmdCancelarLlamada, e)

        Else

            Dim mensaje = MsgBox("No se puede guardar llamadas sin texto", MsgBoxStyle.Information, "Llamadas")
            txtNuevaLlamada.Focus()

        End If

    End Sub

    Private Function GetDiferenciaRegistro() As Long
        GetDiferenciaRegistro = 0

        Dim cadena As String = "select max(Diferencia) as Diferencia from ObservacionesLlamadas"
        If MyCliente.idCliente > 0 Then
            cadena = cadena & " where idclienteconllamada=" & MyCliente.idCliente
            If MyCliente.tienda > 0 Then
                cadena = cadena & " and tiendaclienteconllamada=" & MyCliente.tienda
            End If
        End If

        Dim dtrLlamada As DataTableReader = MyCliente.ConsultaBD_DataTableReader(cadena)
        If dtrLlamada.Read Then
            If IsDBNull(dtrLlamada.Item("Diferencia")) = False Then
                GetDiferenciaRegistro = dtrLlamada.Item("Diferencia") + 1
            End If
        End If
        dtrLlamada.Close()

    End Function

    Private Sub btnNosLlaman_Click(sender As Object, e As EventArgs) Handles cmdNosLlaman.Click

        frNuevaLlamada.Tag = False
        frNuevaLlamada.Location = New System.Drawing.Point(0, 0)
        frNuevaLlamada.Size = frLlamadas.Size
        Label25.Text = "Llamada del cliente"
        frNuevaLlamada.Visible = True
        txtNuevaLlamada.Focus()

    End Sub

    Private Sub cmdLlamamos_Click(sender As Object, e As EventArgs) Handles cmdLlamamos.Click

        frNuevaLlamada.Tag = True
        frNuevaLlamada.Location = New System.Drawing.Point(0, 0)
        frNuevaLlamada.Size = frLlamadas.Size
        Label25.Text = "Llamamos al cliente"
        frNuevaLlamada.Visible = True
        txtNuevaLlamada.Focus()

    End Sub


    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        OcultarPaneles()
        Button10.BackColor = frObservaciones.BackColor
        btn = sender
        tmrResaltoBoton.Enabled = True
        CargarGridObservaciones()
        frObservaciones.Visible = True
        CambiarTamañoBoton(sender)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim frm As New frmObservaciones(MyCliente, 0, codigo, txtNombre.Text)

        If frm.ShowDialog() = DialogResult.OK Then

            Dim Cadena As String = "FechaModLocal=" & Date.Now.ToString(FormatoFecha) & ";"
            Cadena = Cadena & "HoraModLocal=" & Date.Now.ToShortTimeString & ";"
            Cadena = Cadena & "Nombre_CallerID=Nuevo mensaje -> " & txtNombre.Text & ";"
            Cadena = Cadena & "UsuarioAlta=" & seguridad.codigo & ";"

            MyCliente.Insert_BD_Local("ColaLlamadasPendientes",
                                      Cadena,
                                      "")

            CargarGridObservaciones()

        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If gridObservaciones.CurrentRow Is Nothing = False Then
            Dim frm As frmObservaciones = New frmObservaciones(MyCliente, gridObservaciones.CurrentRow.Cells("idemail").Value, codigo, txtNombre.Text)
            If frm.ShowDialog() = DialogResult.OK Then

                Dim cadena As String = "FechaModLocal=" & Date.Now.ToString(FormatoFecha) & ";"
                cadena = cadena & "HoraModLocal=" & Date.Now.ToShortTimeString & ";"
                cadena = cadena & "Nombre_CallerID=Se modifico el mensaje -> " & txtNombre.Text & ";"
                cadena = cadena & "UsuarioAlta=" & seguridad.codigo & ";"

                MyCliente.Insert_BD_Local("ColaLlamadasPendientes",
                                          cadena,
                                          "")

                CargarGridObservaciones()

            End If
        End If

    End Sub


    Private Sub btnAgenda_Click(sender As Object, e As EventArgs) Handles btnAgenda.Click

        If tipocontrol = "Articulo" And licencia.ObtenerTipoLic() = RED_MODULO_AGENDA Then

            Dim f As New frmModCaducado
            Dim dr As DialogResult = f.ShowDialog

        Else
            Dim frmAgenda As Agenda.frm_General = Agenda.frm_General.Instance(MyCliente, licencia, txtNombre.Text)

            frmAgenda.Show()
        End If

    End Sub
End Class
