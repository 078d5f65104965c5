' Manages a client's note and deletes agenda items (messages, pending calls, notices and tasks)
' from a Windows form. Deleting an item first copies its row into TAGENDA, with the current user
' and a timestamp, and records an incidence. It then removes the row and its reading records. The
' note buttons share one save path to the clients table: ActivarMensaje switches between edit and
' read-only layouts, and tmrResaltoMensaje makes the note button blink while a saved note is
' non-empty. cmdActivo holds the last clicked note button.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Math
Imports System.IO.File
Imports System.Security.Permissions
Imports Microsoft.Reporting.WinForms
Imports ConexionBD
Imports Utilidades
Imports System.ServiceModel
Imports EnvioMensajes
Imports EnvioEmail
Imports System.Data.OleDb
Imports ConexionODBC
Imports System.ComponentModel
Imports PanelTactil
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel.ByteConverter
Imports Comprobaciones
Imports Redimensionar
Imports PermisosEmpleado
Imports System.Security.Cryptography
Imports ServicioCorreos
Imports System.Globalization.CultureInfo
Imports System.Globalization.DateTimeFormatInfo
Imports ImpresionVentas
Imports ComprobacionQR
Imports Incidencias
Imports Clientes_Ventas

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its codigo is stored as idUsuario in archived agenda rows and passed as the user of each
    ''' generated incidence.
    ''' </summary>
    Dim clsSerPOP3 As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' When true, deletion skips the archive copy and incidence and goes straight to the deletes.
    ''' </summary>
    Dim bModoFichero As Boolean
    ''' <summary>
    ''' Written into the mostrar column of every archived agenda row.
    ''' </summary>
    Dim servidorCorreoPruebas As String
    Dim cmdActivo As Button

    ''' <summary>
    ''' Returns True only when the item row is deleted and the follow-up reading-record delete, if
    ''' one applies, also removes rows. Any exception leaves the result False. A Tipo matching no
    ''' branch leaves path empty.
    ''' </summary>
    Private Function EliminarMensajeLLamada(codigoMensaje As Long, Tipo As String) As Boolean
        EliminarMensajeLLamada = FALSO
        Dim path As String = ""
        ' Messages and pending calls keep this default code column; only notices and tasks replace
        ' it.
        Dim paramsCodigo As String = PARAMS_CODIGO_LLAMADA_PENDIENTE
        Dim textoIncidencia As String = ""
        Dim tipoIncidencia As Long = TIPO_INCIDENCIA_NINGUNA
        If Tipo = TIPO_MENSAJE Then
            path = PATH_MENSAJES
            textoIncidencia = TEXTO_INCIDENCIA_MENSAJE
            tipoIncidencia = TIPO_INCIDENCIA_MENSAJE
        ElseIf Tipo = TIPO_LLAMADA_PENDIENTE Then
            path = PATH_LLAMADA_PENDIENTE
            textoIncidencia = TEXTO_INCIDENCIA_LLAMADA_PENDIENTE
            tipoIncidencia = TIPO_INCIDENCIA_LLAMADA_PENDIENTE
        ElseIf Tipo = TIPO_AVISO Then
            path = PATH_AVISOS
            paramsCodigo = PARAMS_CODIGO_AVISO
            textoIncidencia = TEXTO_INCIDENCIA_AVISO
            tipoIncidencia = TIPO_INCIDENCIA_AVISO
        ElseIf Tipo = TIPO_TAREA Then
            path = PATH_TAREAS
            paramsCodigo = PARAMS_CODIGO_TAREA
            textoIncidencia = TEXTO_INCIDENCIA_TAREA
            tipoIncidencia = TIPO_INCIDENCIA_TAREA
        End If
        Try
            If bModoFichero = FALSO Then
                ' The item is read before it is deleted, because the archive copy and the
                ' incidence text both need its fields. Only the first matching row is used.
                Dim oDRM As DataTableReader = cBD.ConsultaBD_DataTableReader(SQL_SELECT_TODO & path & SQL_WHERE_CODIGO & codigoMensaje)
                If oDRM.Read Then
                    ' The sixteen column names must stay in the same order as the sixteen values
                    ' appended below.
                    Dim Inserc As String = "INSERT INTO TAGENDA (codigoAviso,idFirebase,fechHora, usuario, estado, elementos, tipo, expirado,mensaje,miLlamada,leerSms,idUsuario,pendiente,title,termino,mostrar)" &
                                                        " VALUES ('" & codigoMensaje & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_IDFIREBASE)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_FECHORA)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_USUARIO)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_ESTADO)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_ELEMENTOS)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_TIPO)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_EXPIRACION)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_MENSAJE)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_MILLAMADA)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_LEER_SMS)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(clsSerPOP3.codigo) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_PENDIENTE)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(oDRM(PARAMS_TITLE)) & "'"
                    ' termino records the moment of deletion, not a value taken from the item.
                    Inserc = Inserc & ",'" & LiteralSQL(DateTime.Now.ToString(FORMATO_FECHA_HORA)) & "'"
                    Inserc = Inserc & ",'" & LiteralSQL(servidorCorreoPruebas) & "')"
                    Dim nInsertados As Integer = cBD.Insert_BD_Local(NOMBRE_TABLA_AGENDA, Inserc, "")

                    ' The incidence text is the type's prefix, the code, a separator and the
                    ' item's message, so the content can be traced after deletion.
                    cBD.GenerarIncidencia(path, PARAMS_CODIGO & " = " & codigoMensaje, "", "", tipoIncidencia, clsSerPOP3.codigo, textoIncidencia & codigoMensaje & SEPARADOR_INCIDENCIA & oDRM(PARAMS_MENSAJE))

                End If
                oDRM.Close()
            End If

            ' Example: deleting notice 12 removes its row, then needs at least one reading row for
            ' notice 12; with none, the notice is gone but the function still returns False.
            If cBD.Delete_BD_Local(path, PARAMS_CODIGO & " = " & codigoMensaje) > 0 Then
                If Tipo = TIPO_AVISO Then
                    If cBD.Delete_BD_Local(NOMBRE_TABLA_LECTURA_AVISO_USUARIO, PARAMS_CODIGO_AVISO & " = " & codigoMensaje) > 0 Then EliminarMensajeLLamada = VERDADERO
                ElseIf Tipo <> TIPO_MENSAJE Then
                    ' Pending calls and tasks clear their reading rows through their own code
                    ' column; messages have no reading rows.
                    If cBD.Delete_BD_Local(PATH_LECTURA_AVISOS, paramsCodigo & " = " & codigoMensaje) > 0 Then EliminarMensajeLLamada = VERDADERO
                Else
                    EliminarMensajeLLamada = VERDADERO
                End If
            End If

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Concatenating with an empty string turns Nothing into ""; single quotes are doubled, so
    ''' O'Brien becomes O''Brien inside a quoted literal.
    ''' </summary>
    Private Function LiteralSQL(valor As Object) As String
        Dim texto As String = "" & valor
        Return texto.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each tick alternates white and yellow; a button in any other colour is set to white.
    ''' </summary>
    Private Sub tmrResaltoMensaje_Tick(sender As Object, e As EventArgs) Handles tmrResaltoMensaje.Tick
        If cmdMensaje.BackColor = Color.White Then
            cmdMensaje.BackColor = Color.Yellow
        Else
            cmdMensaje.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Puts the save button where the new-note button is and makes the input label cover the note
    ''' label before switching to edit mode.
    ''' </summary>
    Private Sub cmdNuevoMensaje_Click(sender As Object, e As EventArgs) Handles cmdNuevoMensaje.Click
        txtMensaje.Text = ""
        cmdGuardarMensaje.Location = cmdNuevoMensaje.Location
        lblIngMensaje.Size = lblMensaje.Size
        lblIngMensaje.Location = lblMensaje.Location
        ActivarMensaje(VERDADERO)
        txtMensaje.Focus()
    End Sub

    ''' <summary>
    ''' Saves the text with its quotes doubled to the client row keyed by codigo, then hides every
    ''' note control. Blinking starts only for a non-empty note.
    ''' </summary>
    Private Sub cmdGuardarMensaje_Click(sender As Object, e As EventArgs) Handles cmdGuardarMensaje.Click
        Dim strTmp As String = PARAMS_MENSAJE & " = '" & txtMensaje.Text.Replace("'", "''") & "'"
        Dim nRegistros As Integer = cBD.Update_BD_Local(NOMBRE_TABLA_CLIENTES, strTmp, PARAMS_CODIGO & " = " & codigo)
        cmdGuardarMensaje.Visible = FALSO
        cmdNuevoMensaje.Visible = FALSO
        cmdEliminarMensaje.Visible = FALSO
        lblMensaje.Visible = FALSO
        lblIngMensaje.Visible = FALSO
        If txtMensaje.Text.Length > 0 Then
            tmrResaltoMensaje.Enabled = VERDADERO
        End If
    End Sub

    ''' <summary>
    ''' Shared by both text boxes, so the highlight follows whichever box gets focus.
    ''' </summary>
    Private Sub txtMensaje_GotFocus(sender As Object, e As EventArgs) Handles txtMensaje.GotFocus, txtNuevaLlamada.GotFocus
        sender.BackColor = Color.Yellow
        sender.focus
    End Sub

    Private Sub txtMensaje_LostFocus(sender As Object, e As EventArgs) Handles txtMensaje.LostFocus, txtNuevaLlamada.LostFocus
        sender.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Clears the column to null rather than an empty string, and stops and resets the blink so the
    ''' button stays white.
    ''' </summary>
    Private Sub cmdEliminarMensaje_Click(sender As Object, e As EventArgs) Handles cmdEliminarMensaje.Click
        txtMensaje.Text = ""
        Dim strQuery As String = PARAMS_MENSAJE & " = null"
        Dim nRegistros As Integer = cBD.Update_BD_Local(NOMBRE_TABLA_CLIENTES, strQuery, PARAMS_CODIGO & " = " & codigo)
        cmdMensaje.BackColor = Color.White
        tmrResaltoMensaje.Enabled = FALSO
    End Sub

    ''' <summary>
    ''' RestablecerBotones runs first so that only this button keeps the panel's colour. Both timers
    ''' stop because the note is now being viewed.
    ''' </summary>
    Private Sub cmdMensaje_Click(sender As Object, e As EventArgs) Handles cmdMensaje.Click
        RestablecerBotones()
        sender.BackColor = Panel8.BackColor
        cmdActivo = sender
        tmrResaltoMensaje.Enabled = FALSO
        tmrResaltoBoton.Enabled = FALSO
        Panel8.Visible = FALSO
        ActivarMensaje(FALSO)
        CambiarTamañoBoton(sender)
    End Sub

    ''' <summary>
    ''' True gives edit mode, with the text editable and only the save button and input label shown.
    ''' False restores read-only view with the new, delete and note-label controls.
    ''' </summary>
    Private Sub ActivarMensaje(estado As Boolean)
        txtMensaje.ReadOnly = estado = FALSO
        cmdGuardarMensaje.Visible = estado
        cmdNuevoMensaje.Visible = estado = FALSO
        cmdEliminarMensaje.Visible = estado = FALSO
        lblMensaje.Visible = estado = FALSO
        lblIngMensaje.Visible = estado
    End Sub

End Class
