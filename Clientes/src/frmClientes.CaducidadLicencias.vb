' Keeps client licence and registration data in step with the licence web services and the local
' database, and opens related panels and forms from the client form. Two routines fetch the disk
' and processor recorded for a licence and write them into Clientes_Licencias. Clicks on the
' registrations grid either upload an automatic-expiry file and clear the manual date, store a
' reference in the licence column, or delete the licence through the service and then the local
' row. Other handlers fill and show the regSM panel, open the help form after a permission check,
' and open the incidents form.
Option Compare Text

Imports System.ServiceModel


Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Employee permissions handed to regSM and to the help and incidents forms; when Nothing,
    ''' EsControlRestringido treats every control as unrestricted.
    ''' </summary>
    Private oPermisos As PermisosEmpleado.PermisosEmpleado
    Private myUtilidades As Utilidades.Utilidades1
    ''' <summary>
    ''' Connection used for every local query and update here; its idCliente and tienda narrow
    ''' cabeceraFicha's query, and its connection string chooses the variant of the denied-access
    ''' warning.
    ''' </summary>
    Private myConexion As ConexionBD.ConexionBD


    ''' <summary>
    ''' Builds a channel for this one call, asks the service for the disk and processor tied to the
    ''' licence and program, and writes both into the matching Clientes_Licencias row. Nothing is
    ''' written when the service is not active or the disk comes back empty, and any exception ends
    ''' the method with no update.
    ''' </summary>
    Private Sub ActualizarDiscoYProcesador1(ByVal idCliente As Long, ByVal sLicencia As String, ByVal idPrograma As Integer)
        Try
            Dim myBinding As New BasicHttpBinding()
            Dim myDireccion As New EndpointAddress("http://servicios.example/Service1.svc")
            Dim myFactoria As New ChannelFactory(Of ServiceReference1.IService1)(myBinding, myDireccion)
            Dim myServicio As ServiceReference1.IService1 = myFactoria.CreateChannel()
            Dim myCanal As IClientChannel
            ' The lookup runs only when the service reports itself active; the channel is closed
            ' in both cases.
            If myServicio.EstaActivo() Then
                Dim sDisco As String = ""
                Dim sProcesador As String = ""
                ' sDisco and sProcesador go in empty and are filled by this call; the update below
                ' depends on sDisco being non-empty.
                myServicio.ObtenerDiscoYProcesadorXNroLicencia_Programa(sLicencia, idPrograma, sDisco, sProcesador)
                If sDisco.Length > 0 Then
                    ' Single quotes are doubled so each value can sit inside an SQL string
                    ' literal, e.g. a'b becomes 'a''b'.
                    Dim sValores As String = "Disco='" & Replace(sDisco, "'", "''") & "'"
                    sValores = sValores & ", Procesador='" & Replace(sProcesador, "'", "''") & "'"
                    ' For client 12, licence ABC and program 3 this gives idCliente=12 AND
                    ' Licencia='ABC' AND idPrograma=3.
                    Dim sCondicion As String = "idCliente=" & idCliente & " AND Licencia='" & Replace(sLicencia, "'", "''") & "' AND idPrograma=" & idPrograma
                    myConexion.Update_BD_Local("Clientes_Licencias", sValores, sCondicion)
                End If
            End If
            ' The factory's channel implements IClientChannel, so the cast is needed to reach
            ' Close; an exception earlier skips the close.
            myCanal = CType(myServicio, IClientChannel)
            myCanal.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as ActualizarDiscoYProcesador1 but against the second endpoint and the
    ''' ServiceReference2 contract, so changes to one should be mirrored in the other.
    ''' </summary>
    Private Sub ActualizarDiscoYProcesador2(ByVal idCliente As Long, ByVal sLicencia As String, ByVal idPrograma As Integer)
        Try
            Dim myBinding As New BasicHttpBinding()
            Dim myDireccion As New EndpointAddress("http://servicios2.example/Service1.svc")
            Dim myFactoria As New ChannelFactory(Of ServiceReference2.IService1)(myBinding, myDireccion)
            Dim myServicio As ServiceReference2.IService1 = myFactoria.CreateChannel()
            Dim myCanal As IClientChannel
            If myServicio.EstaActivo() Then
                Dim sDisco As String = ""
                Dim sProcesador As String = ""
                myServicio.ObtenerDiscoYProcesadorXNroLicencia_Programa(sLicencia, idPrograma, sDisco, sProcesador)
                If sDisco.Length > 0 Then
                    Dim sValores As String = "Disco='" & Replace(sDisco, "'", "''") & "'"
                    sValores = sValores & ", Procesador='" & Replace(sProcesador, "'", "''") & "'"
                    Dim sCondicion As String = "idCliente=" & idCliente & " AND Licencia='" & Replace(sLicencia, "'", "''") & "' AND idPrograma=" & idPrograma
                    myConexion.Update_BD_Local("Clientes_Licencias", sValores, sCondicion)
                End If
            End If
            myCanal = CType(myServicio, IClientChannel)
            myCanal.Close()
        Catch ex As Exception
        End Try
    End Sub

#Region "REGISTRO DE GARRAVIO"

    ''' <summary>
    ''' Copies the selected program, client details and this form's permissions, connection and
    ''' utilities into regSM, then shows it where cmdDirFact sits while the button bar is hidden.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        Me.regSM.BackColor = Me.frDirFact.BackColor
        Me.regSM.Location = Me.cmdDirFact.Location
        Me.regSM.lblPrograma.Text = Me.cbTipoCliente.Text
        ' The label shows the program text while its Tag keeps cbTipoCliente's SelectedValue.
        Me.regSM.lblPrograma.Tag = Me.cbTipoCliente.SelectedValue


        Me.regSM.idCliente = Me.codigo
        Me.regSM.Cliente = Me.txtNombre.Text
        Me.regSM.EmailEnvioPDF = Me.txtEmail.Text
        Me.regSM.Poblacion_Cliente = Me.txtPobFact.Text
        Me.regSM.Pais_Cliente = Me.cbPais_Fact.Text
        Me.regSM.TelefonoMovil = Me.txtTelefono.Text


        Me.regSM.permisos = Me.oPermisos
        Me.regSM.conexion = myConexion
        Me.regSM.util = myUtilidades


        Me.regSM.Visible = True
        Me.frBotonera.Visible = False

    End Sub

#End Region

#Region "REGISTRADOS"

    ''' <summary>
    ''' Header clicks (RowIndex -1) are ignored; otherwise the clicked column chooses between
    ''' uploading the expiry file, setting a reference, or deleting the licence.
    ''' </summary>
    Private Sub gridRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRegistros.CellClick

        If e.RowIndex > -1 Then

            'Poner fecha caducidad manualmente
            If e.ColumnIndex = gridRegistros.Columns("clmCaducidad").Index Then
                Call PonerCaducidad(gridRegistros.Rows(e.RowIndex))
                'Poner licencia caducidad automática (garraVio)
            ElseIf e.ColumnIndex = gridRegistros.Columns("clmLicencia").Index Then
                ' InputBox returns an empty string on Cancel, so the length check treats Cancel
                ' and empty input alike and nothing changes.
                Dim sLicencia As String = InputBox("Habrá que subir el archivo con la licencia de caducidad automática, y este campo quedará bloqueado. En este caso el campo puede tener una referencia para identificar a la empresa a la que pertenece ", "Referencia", "")
                If sLicencia.Length > 0 Then
                    Dim fila As DataGridViewRow = gridRegistros.Rows(e.RowIndex)
                    gridRegistros.Rows(e.RowIndex).Cells("clmLicencia").Value = sLicencia
                    Dim nFechaAnterior As Date = fila.Cells("Schema").Value
                    ' The registration row is found by its Schema column matching the grid row's
                    ' idRegistro.
                    Dim nResult As Integer = myConexion.Update_BD_Local("Clientes_Registro", "Licencia='" & sLicencia.Replace("'", "''") & "'", "Schema=" & fila.Cells("idRegistro").Value)
                End If

                'Eliminar el archivo de caducidad
            ElseIf e.ColumnIndex = gridRegistros.Columns("clmBorrar").Index Then
                ' The grid is reloaded only when exactly one registration row was deleted.
                If EliminarArchivoLicencia(gridRegistros.Rows(e.RowIndex)) Then ActualizarRegistros()
            End If


        End If


    End Sub

    ''' <summary>
    ''' Looks up the licence file name from the view by client code, asks for confirmation, then
    ''' uploads the expiry file through regSM. On success the cell turns red and reads AUTO, and
    ''' FechaCaducidad is set to NULL so the manual date gives way to the automatic file.
    ''' </summary>
    Private Function PonerCaducidad(ByVal filaCliente As DataGridViewRow) As Boolean
        Dim bResult As Boolean = False

        'comprobamos si tiene archivo asociado de licencia
        Dim sNombreArchivoLicenciaCompletoCliente As String = filaCliente.Cells("clmLicencia").Value
        Dim sNombreArchivoLicencia As String = filaCliente.Cells("CodigoCliente").Value
        Dim sNombreArchivoLicenciaODBC As String = ""

        'leemos de la tabla vista
        Dim strSQL As String = "SELECT NombreArchivoLicencia FROM COMUNES_VISTA_REGISTROS_GARRAVIO WHERE COD_CLIENTE=" & filaCliente.Cells("CodigoCliente").Value
        Dim myReader As DataTableReader = myConexion.ConsultaBD_DataTableReader(strSQL)
        ' Only the first row is read; with no row the name stays empty and the message shows empty
        ' parentheses.
        If myReader.Read Then
            sNombreArchivoLicenciaODBC = myReader("NombreArchivoLicencia")
        End If
        myReader.Close()

        Dim msg As MsgBoxResult = MsgBox("Se va a subir el archivo de caducidad automática de la licencia " & sNombreArchivoLicenciaCompletoCliente & " del cliente " & sNombreArchivoLicencia & " (" & sNombreArchivoLicenciaODBC & "). ¿Desea continuar?", vbYesNo + vbQuestion, "Caducidad automática")
        If msg = vbYes Then
            ' An empty string from the upload is taken as success; any other text leaves the row
            ' unchanged.
            If regSM.SubirArchivoCaducidadNET(sNombreArchivoLicenciaCompletoCliente, sNombreArchivoLicencia, sNombreArchivoLicenciaODBC) = "" Then
                filaCliente.Cells("clmCaducidad").Style.BackColor = Color.Red
                filaCliente.Cells("clmCaducidad").Value = "AUTO"
                Dim nFechaAnterior As Date = filaCliente.Cells("Schema").Value
                Dim nResult As Integer = myConexion.Update_BD_Local("Clientes_Registro", "FechaCaducidad=NULL", "Schema=" & filaCliente.Cells("idRegistro").Value)
            End If
        End If

        Return bResult
    End Function


    ''' <summary>
    ''' After an application-modal confirmation, asks the service to delete the licence and then
    ''' deletes the local Clientes_Registro row. It returns True only when exactly one row was
    ''' deleted; the service outcome does not affect the result.
    ''' </summary>
    Private Function EliminarArchivoLicencia(ByVal filaCliente As DataGridViewRow) As Boolean
        Dim bResult As Boolean = False

        Dim msg As MsgBoxResult = MsgBox("Se va a eliminar el archivo de la licencia. Esto implica que los usuarios que usan la licencia en el futuro ya no podrán usarla más. ¿desea continuar con el proceso?", vbApplicationModal + vbYesNo, "Eliminar archivo licencia")
        If msg = vbYes Then


            'eliminamos el archivo y la licencia en el archivo xml del cliente
            EliminarLicencia(filaCliente.Cells("Referencia").Value, filaCliente.Cells("idRegistro").Value)

            'Ahora también eliminamos la fecha si existe la licencia
            Dim nResult As Integer = myConexion.Delete_BD_Local("Clientes_Registro", "Schema=" & filaCliente.Cells("idRegistro").Value)
            ' Zero or several deleted rows leave bResult False, so the caller does not reload the
            ' grid.
            If nResult = 1 Then 'actualizamos el grid eliminando la fila
                bResult = True
            End If

        End If

        Return bResult
    End Function

    ''' <summary>
    ''' Uses the generated Service1Client with its default endpoint settings, unlike the
    ''' ChannelFactory routines above. The service's Boolean reply is not used, and errors are
    ''' swallowed so local deletion still follows.
    ''' </summary>
    Private Sub EliminarLicencia(ByVal sReferenc As String, ByVal idRegistro As Integer)
        Try
            Dim myServicio As New ServiceReference1.Service1Client
            If myServicio.EstaActivo Then
                Dim bResult As Boolean = myServicio.EliminarLicencia(sReferenc, idRegistro)
                myServicio.Close()
            End If
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub Label75_Click(sender As Object, e As EventArgs) Handles Label75.Click
        ' The help form opens only when EsControlRestringido returns False.
        If Not EsControlRestringido(sender.Name) Then 'show help
            ' Receives the connection, utilities, permissions and current client code, and is
            ' shown modeless.
            Dim frm As GestionConocimiento.frmAyuda = GestionConocimiento.frmAyuda.Instance(myConexion, myUtilidades, oPermisos, codigo)
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Comprobamos si el sender tiene permisos para acceso al elemento de la GUI
    ''' </summary>
    Private Function EsControlRestringido(ByVal strNombreLabel As String) As Boolean
        ' A control is restricted only when the permissions object and its restriction list exist
        ' and the list contains a Permisos built from two fixed names plus the label's name; then
        ' a modal warning is shown before returning True.
        Dim bResult As Boolean = False

        'Establecemos los permisos para este programa
        If Me.oPermisos IsNot Nothing Then
            'Comprobamos si este comando no requiere permisos
            If Me.oPermisos.ListaRestricciones IsNot Nothing Then
                Dim oPermiso As New PermisosEmpleado.Permisos("MostrarGestionConocimiento", "EspGestionConocimiento", strNombreLabel)

                'Comprobamos si el usuario conectado ante un control a restringir
                If Me.oPermisos.ListaRestricciones.Contains(oPermiso) Then

                    'mostramos mensaje de aviso 
                    'controlamos si conectado con bd principal o secundarias
                    Dim sConexion As Boolean = False
                    ' Either name in the connection string switches the warning form to its other
                    ' mode; Or evaluates both checks.
                    If Me.myConexion.conexion.ConnectionString.Contains("CYTEFEN") Or Me.myConexion.conexion.ConnectionString.Contains("SERVICIOS_TECNICOS_SOLVER") Then
                        sConexion = True
                    End If
                    Dim f As New Avisos.frmPermisoDenegado(sConexion)
                    f.ShowDialog()

                    bResult = True
                End If

            End If

        End If

        Return bResult
    End Function

#End Region

#Region "VISITAR WEB"
    ''' <summary>
    ''' Returns the client's name from the web clients view, or CLIENTE SIN NOMBRE when none is
    ''' found or it is null. For code 500 with idCliente 2 and tienda 0 the query is SELECT TOP 1
    ''' ... WHERE COD_CLIENTE=500 AND APLICACION=2 ORDER BY COD_CLIENTE; tienda is added only when
    ''' idCliente is positive.
    ''' </summary>
    Private Function cabeceraFicha(ByVal nCodigo As Long) As String
        Dim res As String = ""
        Dim sSQL As String

        sSQL = "SELECT TOP 1 CP_Nombre, COD_CLIENTE FROM COMUNES_VISTA_CLIENTES_WEB WHERE COD_CLIENTE=" & nCodigo
        If myConexion.idCliente > 0 Then
            sSQL = sSQL & " AND APLICACION=" & myConexion.idCliente
            If myConexion.tienda > 0 Then sSQL = sSQL & " AND ID_TIENDA=" & myConexion.tienda
        End If
        sSQL &= " ORDER BY COD_CLIENTE"

        Dim DR As DataTableReader = myConexion.ConsultaBD_DataTableReader(sSQL)

        While DR.Read
            ' A null name adds an empty string, so a null-only result falls through to the default
            ' text.
            res = res & IIf(IsDBNull(DR("CP_Nombre")), "", DR("CP_Nombre"))
        End While

        DR.Close()
        If res.Length = 0 Then
            res = "CLIENTE SIN NOMBRE"
        End If
        Return res
    End Function

#End Region

    Private Sub Label78_Click(sender As Object, e As EventArgs) Handles Label78.Click
        ' Opens the incidents form modally with the same connection, utilities, permissions and
        ' client code; control returns here only after it closes.
        Dim frm As Incidencias.frmPrincipal = Incidencias.frmPrincipal.Instance(Me.myConexion, myUtilidades, oPermisos, codigo)
        Dim r As DialogResult = frm.ShowDialog
    End Sub
End Class
