' Deletes stored client messages by channel and edits the one message text kept on the workshop
' client's row. EliminarMensaje maps a channel name to its table, can log the record to history
' and raise an incidence, then deletes the record and its linked row. The button handlers open,
' edit, save and clear the message panel, and a timer flashes cmdMensaje while a message is
' pending. All of them share pConexion, the pValido_EsLocal flag, pOperario and pListaTalleres,
' which must be set before any handler runs.
Imports ConexionBD

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its codigo goes into the history text and is converted with CLng for GenerarIncidencia, so
    ''' it must hold a numeric code when the logging path runs.
    ''' </summary>
    Private pListaTalleres As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' When True, EliminarMensaje reads and logs the record before deleting it; when False it
    ''' deletes without logging.
    ''' </summary>
    Private pValido_EsLocal As Boolean
    Private pConexion As ConexionBD.ConexionBD
    Private pOperario As String
    ''' <summary>
    ''' Holds the button last clicked through cmdMensaje_Click.
    ''' </summary>
    Private btn As Button

    ''' <summary>
    ''' Returns True only when the channel row is deleted and, for every channel but Email, its
    ''' linked row is deleted too; any exception is shown in a message box and the result stays
    ''' False. An unknown pTipoConexion leaves the table name empty.
    ''' </summary>
    Private Function EliminarMensaje(ByVal pId As Long, ByVal pTipoConexion As String) As Boolean

        Dim pResultado As Boolean = False

        'Verificamos  si es mensaje de Movil o PC
        Dim pTablaConsulta As String = ""
        ' Default key column for the linked row; Movil and SMS replace it, while Email, PC and Web
        ' keep it.
        Dim pCampoRegistroElimnar As String = ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_IdUsuarioPCMensajes
        Dim pAsunto As String = ""
        ' Channel code from 1 to 5, passed as text to GenerarIncidencia; for example "SMS" gives
        ' 4.
        Dim POpcional As Long = 0

        Select Case pTipoConexion
            Case "Email"
                pTablaConsulta = "MensajesEmail"
                pAsunto = " Mensaje enviado a Email:"
                POpcional = 1
            Case "PC"
                pTablaConsulta = "ConexionUsuariosPC"
                pAsunto = " Mensaje Conexion PC:"
                POpcional = 2
            Case "Movil"
                pTablaConsulta = "MensajesConexionMovil"
                pCampoRegistroElimnar = ConstantesBBDDLocal.c_CampoId_MensajesConexionMovil
                pAsunto = " Mensaje enviado a Movil:"
                POpcional = 3
            Case "SMS"
                pTablaConsulta = "MensajesSMS"
                pCampoRegistroElimnar = "IdMensajeSMS"
                pAsunto = " Mensaje enviado por SMS:"
                POpcional = 4
            Case "Web"
                pTablaConsulta = "MensajesWeb"
                pAsunto = " Mensaje enviado a Web:"
                POpcional = 5
        End Select

        Try

            ' añadimos  a la tabla incidencia
            If pValido_EsLocal = True Then
                ' Looks up the record by Id in the channel table; if no row matches, nothing is
                ' logged, but the delete below is still attempted.
                Dim pResultadoConsulta As System.Data.DataTableReader = pConexion.ConsultaBD_DataTableReader(String.Concat(ConstantesBBDDLocal.c_Consulta_Select_CamposTabla_CampoValor, pTablaConsulta, " WHERE Id = ", pId))
                If pResultadoConsulta.Read Then

                    ' Builds one text of name: 'value' pairs; for pId 15 it starts with IdMensaje:
                    ' '15'.
                    Dim pComentarioTaller As String = "IdMensaje: '" & pId & "'"

                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_TallereresClientes_IdCliente & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_IdCliente) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_TallereresClientes_Contacto & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_ContactoPC) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_Email & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_Email) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_Telefono1 & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_Telefono) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_Telefono2 & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_Telefono2) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_Telefono3 & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_Telefono3) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_TallereresClientes_Movil & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_Movil) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_Comentarios & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_ComentariosCliente) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_ABierto & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_AbierTo) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_EmailContacto & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_email_contacto) & "'"
                    ' This value comes from pListaTalleres, not from the record being deleted.
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_OClientes_CodigoClienteConexionLocal & ": '" & pListaTalleres.codigo & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_Interesado & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_Interesado) & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_ClientesTalleres_FechaInteresado & ": '" & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_FechaInteresado) & "'"
                    ' Deletion time in day-first format, so the history shows when the record was
                    ' removed.
                    pComentarioTaller = pComentarioTaller & " Registro Borrado: '" & Date.Now.ToString("dd/MM/yyyy HH:mm:ss") & "'"
                    pComentarioTaller = pComentarioTaller & " " & ConstantesBBDDLocal.c_Campo_OperariosTb_Operario & ": '" & pOperario & "'"

                    ' Hacemos el insert en inBBLocal
                    pConexion.Insert_BD_Local(ConstantesBBDDLocal.c_TablaEnvioMensajesHisto, pComentarioTaller, "")

                    ' The incidence subject joins channel label, id and client comments, e.g. "
                    ' Mensaje enviado por SMS:15 - " followed by the comments.
                    pConexion.GenerarIncidencia(pTablaConsulta, "Id = " & pId, "", "", CStr(POpcional), CLng(pListaTalleres.codigo), CStr(pAsunto & pId & " - " & pResultadoConsulta.Item(ConstantesBBDDLocal.c_Campo_ConexionUsuariosPCMensajes_ComentariosCliente)))
                End If
                pResultadoConsulta.Close()
            End If

            ' The linked deletes run only after the channel row was removed: Movil clears
            ' EnvioMensajes, Email has no linked table, and the rest clear
            ' ConexionUsuariosPCMensajes by pCampoRegistroElimnar.
            If pConexion.Delete_BD_Local(pTablaConsulta, "Id = " & pId) > 0 Then
                If pTipoConexion = "Movil" Then
                    If pConexion.Delete_BD_Local("EnvioMensajes", ConstantesBBDDLocal.c_CampoId_MensajesConexionMovil & " = " & pId) > 0 Then
                        pResultado = True
                    End If
                ElseIf pTipoConexion <> "Email" Then
                    If pConexion.Delete_BD_Local("ConexionUsuariosPCMensajes", pCampoRegistroElimnar & " = " & pId) > 0 Then
                        pResultado = True
                    End If
                Else
                    pResultado = True
                End If
            End If

        Catch ex As Exception
            ' The title names the table and id, e.g. "MensajesSMS Id 15", so the failing record
            ' can be identified.
            System.Windows.Forms.MessageBox.Show(ex.Message, pTablaConsulta & " Id " & pId, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        Return pResultado
    End Function

    Private Sub tmrResaltoMensaje_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrResaltoMensaje.Tick
        ' Alternates white and yellow on each tick; any other starting color turns white first.
        If cmdMensaje.BackColor = Color.White Then
            cmdMensaje.BackColor = Color.Yellow
        Else
            cmdMensaje.BackColor = Color.White
        End If
    End Sub

    Private Sub cmdNuevoMensaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevoMensaje.Click
        txtMensaje.Text = ""
        ' Moves the save button and input label onto the new-message button and message label, so
        ' they appear in the same spots.
        cmdGuardarMensaje.Location = cmdNuevoMensaje.Location
        lblIngMensaje.Size = lblMensaje.Size
        lblIngMensaje.Location = lblMensaje.Location
        ActivaEdicionmensaje(True)
        Dim pResultado As Boolean = txtMensaje.Focus()
    End Sub

    Private Sub cmdGuardarMensaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardarMensaje.Click
        'guardamos el mensaje
        Dim pStringUpdate As String = ConstantesBBDDLocal.c_Campo_ConexionUsuariosPC_MensajeUsuario & " = '" & txtMensaje.Text.Replace("'", "''") & "'"
        ' Only the client row whose Accesos field equals the form's codigo is updated.
        pConexion.Update_BD_Local(ConstantesBBDDLocal.c_TablaTallereresClientes, pStringUpdate, ConstantesBBDDLocal.c_Campo_ClientesTalleres_Accesos & " = " & codigo)
        ' After saving, the edit controls are hidden directly instead of through
        ' ActivaEdicionmensaje, so txtMensaje stays editable.
        cmdGuardarMensaje.Visible = False
        cmdNuevoMensaje.Visible = False
        cmdEliminarMensaje.Visible = False
        lblMensaje.Visible = False
        lblIngMensaje.Visible = False
        ' Flashing starts only for text longer than one character, so an empty or one-letter
        ' message leaves the button still.
        If txtMensaje.Text.Length > 1 Then
            tmrResaltoMensaje.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by both text boxes; sender is late-bound, so it must be a control that has BackColor
    ''' and SelectAll.
    ''' </summary>
    Private Sub txtMensaje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNuevaLlamada.GotFocus, txtMensaje.GotFocus
        sender.BackColor = Color.Yellow
        sender.SelectAll()
    End Sub

    Private Sub txtMensaje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMensaje.LostFocus, txtNuevaLlamada.LostFocus
        sender.BackColor = Color.White
    End Sub

    Private Sub cmdEliminarMensaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminarMensaje.Click
        txtMensaje.Text = ""
        ' Clears the message by setting Idmensajemovil to 0 on the same client row; the stored
        ' message text column is not changed here.
        Dim pStringUpdate As String = ConstantesBBDDLocal.c_Campo_ClientesTalleres_Idmensajemovil & " = 0"
        pConexion.Update_BD_Local(ConstantesBBDDLocal.c_TablaTallereresClientes, pStringUpdate, ConstantesBBDDLocal.c_Campo_ClientesTalleres_Accesos & " = " & codigo)
        cmdMensaje.BackColor = Color.White
        ' Stopping the timer after setting white leaves the button white instead of mid-flash.
        tmrResaltoMensaje.Enabled = False
    End Sub

    ''' <summary>
    ''' Refreshes through EstadoObtenerMensajesPC, paints the button with the panel color, starts
    ''' both timers and shows Panel8 in edit mode.
    ''' </summary>
    Private Sub cmdMensaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMensaje.Click
        EstadoObtenerMensajesPC()
        ' Unless Panel8 is white, the next tmrResaltoMensaje tick turns this button white before
        ' it starts alternating.
        sender.BackColor = Panel8.BackColor
        btn = sender
        tmrResaltoMensaje.Enabled = True
        tmrResaltoBoton.Enabled = True
        Panel8.Visible = True
        ActivaEdicionmensaje(True)
        CambiarTamañoBoton(sender)
    End Sub

    ''' <summary>
    ''' True makes txtMensaje editable and shows save, new, delete and both labels; False hides them
    ''' all and makes the box read-only.
    ''' </summary>
    Private Sub ActivaEdicionmensaje(ByVal cActivo As Boolean)
        txtMensaje.ReadOnly = cActivo = False
        cmdGuardarMensaje.Visible = cActivo
        cmdNuevoMensaje.Visible = cActivo = True
        cmdEliminarMensaje.Visible = cActivo = True
        lblMensaje.Visible = cActivo = True
        lblIngMensaje.Visible = cActivo
    End Sub

End Class
