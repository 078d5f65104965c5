' Runs several event handlers of the customers form: it polls for unattended private messages for
' the current employee, saves a customer's promo flag and refreshes the promo count, starts an
' installer, and copies flagged customers between two databases. The copy reads customers with a
' non-zero ClienteVellerel through a connection opened from the Ventas connection string. For each
' one it checks whether the code exists through cBD, then calls the customer copier and the phone
' and email copiers in turn, and finally clears the flag. The form-level cBD, permisosEmp and
' codigo are read by several handlers. The email copier reads through the connection passed in and
' writes through cBD.
Imports ConexionBD
Imports PermisosEmpleado
Imports Utilidades
Imports System.IO
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form
    Dim utilidadesApp As Utilidades1
    Private campoCodigoCliente As String

    Private Sub tmrMensajePrivado_Tick(sender As Object, e As EventArgs) Handles tmrMensajePrivado.Tick
        Dim SQL As String
        ' TOP 1 with ORDER BY picks the lowest pending code as a single row, so one message is shown per tick.
        SQL = "SELECT TOP 1 CodMensajePrivado, MensajePrivado FROM MensajesPrivados WHERE (Atendido IS NULL OR Atendido = False) AND CodEmpleadoDestino =" & permisosEmp.codigo
        If cBD.idCliente > 0 Then
            SQL = SQL & " AND (Sede IS NULL OR Sede = " & cBD.idCliente
            If cBD.tienda > 0 Then
                SQL = SQL & " OR Sede = -" & cBD.tienda
            End If
            SQL = SQL & ")"
        End If
        SQL = SQL & " ORDER BY CodMensajePrivado"
        Dim dr = cBD.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            ' tmrNoAtender is disabled only when the panel goes from hidden to shown. On later
            ' ticks that still find a message, only the label is refreshed.
            If frMensaje.Visible = False Then
                frMensaje.Visible = True
                tmrNoAtender.Enabled = False
            End If
            lblMensajePrivado.BackColor = Color.White
            lblMensajePrivado.Visible = True
            lblMensajePrivado.Text = dr("MensajePrivado")
        Else
            ' With no pending message, the panel and label are hidden and tmrNoAtender is stopped,
            ' whatever state they were in.
            frMensaje.Visible = False
            tmrNoAtender.Enabled = False
            lblMensajePrivado.Text = ""
            lblMensajePrivado.Visible = False
        End If
        dr.Close()

    End Sub

    Private Sub btnEnviarMP_Click(sender As Object, e As EventArgs) Handles btnEnviarMP.Click
        Dim enviarMensajePrivado As New frmEnviarMensajePrivado(cBD, utilidadesApp, permisosEmp)
        Dim resultMP = enviarMensajePrivado.ShowDialog
    End Sub

    Private Sub chkClientesPromo_CheckedChanged(sender As Object, e As EventArgs) Handles chkClientesPromo.CheckedChanged
        Dim SQLUpdate As String
        SQLUpdate = ""
        If chkClientesPromo.Checked = True Then
            SQLUpdate = SQLUpdate & "ClientesPromo = True "
        Else
            SQLUpdate = SQLUpdate & "ClientesPromo = False "
        End If
        ' A codigo of zero or less means no customer record is addressed, so the checkbox change
        ' is neither saved nor counted.
        If codigo > 0 Then
            Dim res As Integer = cBD.Update_BD_Local("Clientes", SQLUpdate, "WHERE CodCliente =" & codigo)
            ActualizarMarcaClientePromo()
        End If
    End Sub

    Private Sub ActualizarMarcaClientePromo()
        Dim SQL As String
        SQL = "SELECT Count(*) AS Cuantos FROM Clientes WHERE ClientesPromo = True "
        Dim dr = cBD.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            ' The count covers every customer flagged True, not just the current one. The IIf
            ' shows 0 if the database returns DBNull.
            lblClientesPromo.Text = IIf(IsDBNull(dr("Cuantos")), 0, dr("Cuantos"))
        End If
        dr.Close()

    End Sub

    Private Sub cmdCargarIA_Click(sender As Object, e As EventArgs) Handles cmdCargarIA.Click
        Dim libro As String = Application.StartupPath() & "\Instalador Agil\Instalador Agil 20170827.exe"
        ' If the installer file is not under the startup folder, the click does nothing.
        If File.Exists(libro) Then
            Process.Start(libro)
        End If
    End Sub

    Private Sub cmdAlbaranesAVellerel_Click(sender As Object, e As EventArgs) Handles cmdAlbaranesAVellerel.Click
        Dim result1 As MsgBoxResult = MsgBox("Este programa copia los Clientes de Albaranes Temporales a Vellerel. ¿Desea continuar?", MsgBoxStyle.YesNo, "Copiar Datos de Albaranes AVellerel")
        If result1 = MsgBoxResult.Yes Then

            Dim ruta As String = ""
            ruta = My.Settings.VentasConnectionString
            Dim cn As New OleDb.OleDbConnection(ruta)
            cn.Open()
            Dim cBDVellerel As New ConexionBD.ConexionBD(cn, 1, 0)
            Dim SQL As String
            SQL = "SELECT Clientes.CodCliente, Clientes.ClienteVellerel FROM Clientes WHERE Clientes.ClienteVellerel<>0"
            Dim dr = cBDVellerel.ConsultaBD_DataTableReader(SQL)
            While dr.Read
                ' Each flagged row pairs the local customer code with its target code in
                ' ClienteVellerel.
                Dim codCliente As Long = dr("CodCliente")
                Dim codClienteVellerel As Long = dr("ClienteVellerel")
                ' Existence is checked through cBD, the form's connection, not through the source
                ' connection. The result tells the customer copier which case applies.
                Dim existeClienteEnVellerel = Me.ExisteClienteEnVellerel(codClienteVellerel)
                copiarClienteAVellerel(cBDVellerel, codClienteVellerel, existeClienteEnVellerel)
                ' The key column name comes from the form's field, while the code comes from the
                ' source row.
                copiarListadoTelAdi(cBDVellerel, Me.campoCodigoCliente, codCliente)
                ' Clearing ClienteVellerel drops the row from the query above, so a later run does
                ' not copy the same customer again.
                Dim resBD As Integer = cBDVellerel.Update_BD_Local("Clientes", "ClienteVellerel=0", "WHERE CodCliente=" & codCliente)
            End While
            dr.Close()
            ' The source connection is closed only after the reader over it has been closed.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            Dim result2 As MsgBoxResult = MsgBox("Proceso Finalizado.", MsgBoxStyle.OkOnly, telefonimagil)
        End If
    End Sub
    ''' <summary>
    ''' Returns True when cBD has at least one Clientes row with the given code, and False on an
    ''' empty result.
    ''' </summary>
    Function ExisteClienteEnVellerel(ByVal codCliente As Long) As Boolean
        Dim res As Boolean = False
        Dim SQL As String
        SQL = "SELECT * FROM Clientes WHERE CodCliente=" & codCliente
        Dim dr = cBD.ConsultaBD_DataTableReader(SQL)
        If dr.Read Then
            res = True
        End If
        dr.Close()
        Return res
    End Function
    Private Sub copiarListadoTelAdi(cBDVellerel As ConexionBD.ConexionBD, ByVal campoCodigoCliente As String, ByVal codCliente As Long)
        ' copiarClienteTelefono starts with -2. The phone and email lists are copied only when it
        ' returns True, using codClienteTelefono as the target customer code.
        Dim codClienteTelefono As Long = -2
        If copiarClienteTelefono(cBDVellerel, campoCodigoCliente, codCliente, codClienteTelefono) Then
            copiarListadoTelefonos(cBDVellerel, campoCodigoCliente, codCliente, codClienteTelefono)
            copiarListadoMailAdi(cBDVellerel, campoCodigoCliente, codCliente, codClienteTelefono)
        End If
    End Sub
    Private Sub copiarListadoMailAdi(cBDVellerel As ConexionBD.ConexionBD, ByVal campoCodigoCliente As String, ByVal cod As Long, ByVal clienteTablaEmpresa As Long)
        Dim SQL As String

        Dim campoCliente As String = ""
        ' CodClienteUnico maps to the CodCliente column. Any name not listed leaves campoCliente
        ' empty.
        Select Case campoCodigoCliente
            Case "CodCliente"
                campoCliente = "CodCliente"
            Case "CodClienteUnico"
                campoCliente = "CodCliente"
            Case "CodSede"
                campoCliente = "CodSede"
        End Select
        Dim dr As DataTableReader
        SQL = "SELECT * FROM Clientes_ListadoEMailAdi "
        ' Only email rows without a CodClienteUnico are selected. The filter column comes from the
        ' form field Me.campoCodigoCliente.
        SQL = SQL & " WHERE " & Me.campoCodigoCliente & "=" & cod & " AND CodClienteUnico IS NULL"
        dr = cBDVellerel.ConsultaBD_DataTableReader(SQL)
        While dr.Read
            SQL = "INSERT INTO Clientes_ListadoEMailAdi (" & campoCliente & ", EMail) "
            ' Single quotes are doubled so the address stays inside the SQL literal, for example
            ' O'Neil becomes O''Neil.
            SQL = SQL & " VALUES (" & clienteTablaEmpresa & ",'" & dr("EMail").ToString().Replace("'", "''") & "')"
            ' The insert goes through cBD, so rows read from the source connection land in the
            ' form's database.
            If cBD.Insert_BD_Local("Clientes_ListadoEMailAdi", SQL) > 0 Then
            Else
            End If
        End While
        dr.Close()
    End Sub

End Class
