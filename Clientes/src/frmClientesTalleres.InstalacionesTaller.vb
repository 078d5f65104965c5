' Manages workshop installations listed in gridRegistros: editing an expiry date, switching SII
' off after an expiry upload, and deleting an installation along with its remote licence. Two
' helpers ask a web service for the disk and processor stored for a licence and program, then copy
' them into the local Licencias table. Every database read and write goes through objConexionBD,
' with SQL text assembled by hand and single quotes doubled. The grid click handler routes each
' click by column, and it reloads the grid only after a delete that removed exactly one row.
' Option Compare Text makes =, <> and Like string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports ConexionBD
Imports Utilidades
Imports PermisosEmpleado
Imports PanelTactil
Imports ImpresionVentas
Imports ContactBusiness
Imports Ventas
Imports ServicioCorreos
Imports EnvioEmail
Imports SMS
Imports EnvioMensajes
Imports Redimensionar
Imports FacturacionElectronicaPV
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports Avisos
Imports ComprobacionQR

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private objUtilidades As Utilidades.Utilidades1
    ''' <summary>
    ''' Shared connection wrapper used for every query. Its connection string sets the flag in
    ''' ComprobarManager, and its idCliente and tienda narrow VistasAzure.
    ''' </summary>
    Private objConexionBD As ConexionBD.ConexionBD

    ''' <summary>
    ''' Fetches disk and processor for a licence and program from the first service. When a disk
    ''' comes back, it updates the Licencias row matching instalacion, licencia and programa. Any
    ''' exception is swallowed, so a failed call leaves the local row as it was.
    ''' </summary>
    Private Sub ObtenerDiscoYProcesador_Servicio1(ByVal instalacion As Long, ByVal nroLicencia As String, ByVal programa As Integer)
        Try
            Dim binding As New System.ServiceModel.BasicHttpBinding
            Dim direccion As New System.ServiceModel.EndpointAddress("http://servicios.example/Service1.svc")
            Dim factoria As New System.ServiceModel.ChannelFactory(Of ServiceReference1.IService1)(binding, direccion)
            Dim servicio As ServiceReference1.IService1 = factoria.CreateChannel()
            Dim canal As System.ServiceModel.IClientChannel
            ' The lookup runs only when the service reports itself active. The channel is closed
            ' either way unless an exception occurred first.
            If servicio.EstaActivo Then
                Dim disco As String = ""
                Dim procesador As String = ""
                ' The call fills disco and procesador through its output parameters. An empty
                ' disco skips the update, so procesador is never written by itself.
                servicio.ObtenerDiscoYProcesadorXNroLicencia_Programa(nroLicencia, programa, disco, procesador)
                If disco.Length > 0 Then
                    ' Doubling quotes keeps the value inside the SQL literal, for example O'Neil
                    ' becomes 'O''Neil'.
                    Dim campos As String = "Disco='" & Replace(disco, "'", "''") & "'"
                    campos = campos & ", Procesador='" & Replace(procesador, "'", "''") & "'"
                    Dim condicion As String = "Instalacion=" & instalacion & " and Licencia='" & Replace(nroLicencia, "'", "''") & "' and Programa=" & programa
                    Dim ok As Integer = Me.objConexionBD.Update_BD_Local("Licencias", campos, condicion)
                End If
            End If
            ' The proxy is cast to IClientChannel because the service contract interface has no
            ' Close.
            canal = CType(servicio, System.ServiceModel.IClientChannel)
            canal.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as the first helper, but against the second service contract. Both write the same
    ''' Licencias columns, so whichever runs last determines the stored values.
    ''' </summary>
    Private Sub ObtenerDiscoYProcesador_Servicio2(ByVal instalacion As Long, ByVal nroLicencia As String, ByVal programa As Integer)
        Try
            Dim binding As New System.ServiceModel.BasicHttpBinding
            Dim direccion As New System.ServiceModel.EndpointAddress("http://servicios.example/Service2.svc")
            Dim factoria As New System.ServiceModel.ChannelFactory(Of ServiceReference2.IService1)(binding, direccion)
            Dim servicio As ServiceReference2.IService1 = factoria.CreateChannel()
            Dim canal As System.ServiceModel.IClientChannel
            If servicio.EstaActivo Then
                Dim disco As String = ""
                Dim procesador As String = ""
                servicio.ObtenerDiscoYProcesadorXNroLicencia_Programa(nroLicencia, programa, disco, procesador)
                If disco.Length > 0 Then
                    Dim campos As String = "Disco='" & Replace(disco, "'", "''") & "'"
                    campos = campos & ", Procesador='" & Replace(procesador, "'", "''") & "'"
                    Dim condicion As String = "Instalacion=" & instalacion & " and Licencia='" & Replace(nroLicencia, "'", "''") & "' and Programa=" & programa
                    Dim ok As Integer = Me.objConexionBD.Update_BD_Local("Licencias", campos, condicion)
                End If
            End If
            canal = CType(servicio, System.ServiceModel.IClientChannel)
            canal.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Me.frBotonera.Visible = True
    End Sub

    ''' <summary>
    ''' Clicks on the header row have RowIndex -1 and are ignored. Clicks on columns other than SII,
    ''' Fecha caducidad and Imagen do nothing.
    ''' </summary>
    Private Sub gridRegistros_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRegistros.CellClick
        If e.RowIndex > -1 Then 'ignora la cabecera de la tabla
            If e.ColumnIndex = Me.gridRegistros.Columns("SII").Index Then
                'ventana para cambiar el sii del taller
                Dim cambio As Boolean = EvaluarFila_SII(Me.gridRegistros.Rows(e.RowIndex))
            ElseIf e.ColumnIndex = Me.gridRegistros.Columns("Fecha caducidad").Index Then
                'ventana para cambiar la fecha de caducidad
                Dim sfecha As String = InputBox("Fecha caducidad", "Dame la fecha de caducidad", "", 400, 10000)
                ' Only entries longer than nine characters are accepted, such as a ten-character
                ' dd/mm/aaaa. The empty string returned on Cancel is rejected. The text is stored
                ' unparsed.
                If sfecha.Length > 9 Then
                    'seleccionamos la fila clickada
                    Dim Fila_Seleccionada As DataGridViewRow
                    Fila_Seleccionada = Me.gridRegistros.Rows(e.RowIndex)
                    'Actualizamos en el grid
                    gridRegistros.Rows(e.RowIndex).Cells("Fecha caducidad").Value = sfecha
                    Dim dirPath As Date
                    dirPath = Fila_Seleccionada.Cells("Fecha instalación").Value
                    ' The grid cell has already been changed, so the grid shows the new date even
                    ' if this update matches no Taller row.
                    Dim ok As Integer = Me.objConexionBD.Update_BD_Local("Taller", "[Fecha caducidad]='" & Replace(sfecha, "'", "''") & "'", "Instalación=" & Fila_Seleccionada.Cells("Instalación").Value)
                End If
            ElseIf e.ColumnIndex = Me.gridRegistros.Columns("Imagen").Index Then
                ' A reload happens only when EvaluarFila_Imagen reports one deleted row.
                If EvaluarFila_Imagen(Me.gridRegistros.Rows(e.RowIndex)) Then
                    CargarRegistros()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the password by workshop name and takes the first match if names repeat. It shows
    ''' the password, and on OK passes name, SII and password to regSM. A non-empty reply turns the
    ''' grid cell to a red NO and writes SII=0 for that installation.
    ''' </summary>
    Private Function EvaluarFila_SII(ByVal fila As DataGridViewRow) As Boolean
        Dim SolicitarClave As Boolean = True

        Dim nombretaller As String = fila.Cells("Nombre").Value
        Dim ssii As String = fila.Cells("SII").Value
        Dim password_sii As String = ""
        Dim sConsulta = "Select [Password] from Taller where Nombre='" & Replace(nombretaller, "'", "''") & "'"
        Dim DtReadr_Taller As DataTableReader = Me.objConexionBD.ConsultaBD_DataTableReader(sConsulta)
        ' If no Taller row matches, the password stays empty but is still shown and uploaded.
        If DtReadr_Taller.Read Then
            password_sii = DtReadr_Taller("Password")
        End If
        DtReadr_Taller.Close()

        Dim msg As String = "Cliente:" & nombretaller & vbCrLf & "SII:" & ssii & vbCrLf & "Password:" & password_sii & vbCrLf

        Select Case MsgBox(msg, MsgBoxStyle.OkCancel, "Cambiar SII")

            Case MsgBoxResult.Ok

                Dim Texto As String = Me.regSM.SubirArchivoCaducidadNET(nombretaller, ssii, password_sii)


                ' An empty reply leaves both the grid and the table unchanged.
                If Texto <> "" Then

                    'Actualizamos en el grid
                    gridRegistros.Rows(fila.Index).Cells("SII").Style.BackColor = Color.Red
                    gridRegistros.Rows(fila.Index).Cells("SII").Value = "NO"

                    'seleccionamos la fila clickada
                    Dim Fila_Seleccionada As DataGridViewRow
                    Fila_Seleccionada = Me.gridRegistros.Rows(fila.Index)

                    Dim dirPath As Date
                    dirPath = Fila_Seleccionada.Cells("Fecha instalación").Value
                    Dim ok As Integer = Me.objConexionBD.Update_BD_Local("Taller", "SII=0", "Instalación=" & Fila_Seleccionada.Cells("Instalación").Value)

                End If
        End Select

        Return SolicitarClave
    End Function

    ''' <summary>
    ''' Returns True only when the user confirms and Delete_BD_Local reports exactly one removed
    ''' row.
    ''' </summary>
    Private Function EvaluarFila_Imagen(ByVal fila As DataGridViewRow) As Boolean
        Dim SolicitarClave As Boolean = False

        Select Case MsgBox("Eliminar esta imagen?", MsgBoxStyle.OkCancel, "Eliminar imagen")

            Case MsgBoxResult.Ok
                ' The remote licence is removed before the local row. The local delete goes ahead
                ' even if the remote call fails, because eliminarFicheroClick swallows errors.
                eliminarFicheroClick(fila.Cells("Licencia").Value, fila.Cells("Cliente").Value)

                Dim ok As Integer = Me.objConexionBD.Delete_BD_Local("Taller", "Instalación=" & fila.Cells("Instalación").Value)
                If ok = 1 Then
                    SolicitarClave = True
                End If
        End Select
        Return SolicitarClave
    End Function

    ''' <summary>
    ''' Uses the generated client for the first service and closes it only when the service was
    ''' active.
    ''' </summary>
    Private Sub eliminarFicheroClick(ByVal codigo As String, ByVal cliente As Integer)

        Try

            Dim retorno As Boolean
            Dim objConex As New ServiceReference1.Service1Client
            If objConex.EstaActivo = True Then
                retorno = objConex.EliminarLicencia(codigo, cliente)
                objConex.Close()
            End If
        Catch ex As Exception


        End Try
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Label75.Click
        ' The clicked label's text becomes the third value of the permission checked against the
        ' restriction list.
        If ComprobarManager(sender.Text) Then
            Dim form As GestionConocimiento.frmPrincipal = GestionConocimiento.frmPrincipal.Instance(Me.objConexionBD, Me.objUtilidades, Me.objPermisos, Me.codigo)
            Dim resultado As DialogResult = form.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Defaults to True, so a missing permissions object or restriction list grants access. A
    ''' denial requires ListaRestricciones.Contains to match the new Permisos, which depends on how
    ''' Permisos defines equality.
    ''' </summary>
    Private Function ComprobarManager(cb_text As String) As Boolean
        ComprobarManager = True
        If objPermisos IsNot Nothing Then
            If objPermisos.ListaRestricciones IsNot Nothing Then
                Dim gc As New Permisos("GestionConocimiento", "Manager", cb_text)

                If objPermisos.ListaRestricciones.Contains(gc) Then
                    Dim SiNoEsDeVentas As Boolean = False
                    ' The flag handed to the denial dialog is True when the connection string
                    ' contains either database file name.
                    If (Me.objConexionBD.conexion.ConnectionString.Contains("d:\EllaraVentas.mdb") _
                        Or Me.objConexionBD.conexion.ConnectionString.Contains("EllaraNET.mdb")) Then

                        SiNoEsDeVentas = True
                    End If
                    Dim formpermdeneg As New Avisos.frmPermisoDenegado(SiNoEsDeVentas)
                    formpermdeneg.ShowDialog()
                    ComprobarManager = False
                End If
            End If
        End If


    End Function

    ''' <summary>
    ''' Filters by licence, then by client when idCliente is positive, and by store only when a
    ''' client is also set. Titles are joined newest first with no separator, and null titles add
    ''' nothing, so titles "A" and "B" become "AB".
    ''' </summary>
    Private Function VistasAzure(ByVal licencia As Long) As String
        VistasAzure = ""
        Dim consulta As String = "SELECT * FROM [VistasAvisosRegistradas] where Licencia=" & licencia

        If objConexionBD.idCliente > 0 Then
            consulta &= " and Cliente_ID=" & objConexionBD.idCliente
            If objConexionBD.tienda > 0 Then
                consulta &= " and Tienda_ID=" & objConexionBD.tienda
            End If
        End If
        consulta &= " ORDER BY Fecha DESC"

        Dim DtReadr As DataTableReader = Me.objConexionBD.ConsultaBD_DataTableReader(consulta)
        While DtReadr.Read
            VistasAzure &= IIf(IsDBNull(DtReadr("Titulo Aviso")), "", DtReadr("Titulo Aviso"))

        End While
        DtReadr.Close()
        If VistasAzure.Length = 0 Then
            VistasAzure = ""
        End If
        Return VistasAzure
    End Function

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Label78.Click
        ' Opens the same incidents form as Button23_Click, differing only in the final argument
        ' True.
        Dim form = Incidencias.frmPrincipal.Instance(Me.objConexionBD, Me.objUtilidades, Me.objPermisos, Me.codigo, True)
        form.ShowDialog()

    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Label79.Click
        ' Passes False where Button22_Click passes True.
        Dim form = Incidencias.frmPrincipal.Instance(Me.objConexionBD, Me.objUtilidades, Me.objPermisos, Me.codigo, False)
        form.ShowDialog()
    End Sub
End Class
