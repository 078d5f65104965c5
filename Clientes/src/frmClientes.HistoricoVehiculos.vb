' Records vehicle inspection events in an OleDb Historico table, starting from a selected grid
' row. HistoricoComprobacion reads the plate and vehicle type from the row and builds the
' description text. For Baja checks it calls ModificarHistoricoBaja, and for other checks it calls
' NuevoHistorico; in both cases it then inserts a second entry carrying a checked or reviewed
' label. The shown NuevoHistorico inserts a row, then links it to the vehicle through
' ultimo_historico. ExisteHistorico counts entries by vehicle and description, and each database
' method opens and closes its own connection.
Imports System.Net.Mail
Imports System.Drawing.Printing

Partial Public Class frmClientes
    Inherits Form


#Region "Historico"

    Private Sub HistoricoComprobacion(filaSelect As DataGridViewRow, _vehiculo As Long, _tipo_comp As Integer, _fechabaja As DateTime, _fechavto As DateTime, _kms As Double, _idcliente As Long)

        ' The cells are read by header text, so the grid must have columns named exactly Matrícula
        ' and Tipo vehículo.
        Dim matricula As String = filaSelect.Cells("Matrícula").Value
        Dim tipovehiculo As Integer = filaSelect.Cells("Tipo vehículo").Value
        Dim msg As String = ""
        Dim comprobado As String = ""

        msg = "Nueva Comprobación de vehículo con matrícula: " & matricula

        ' The label depends on the vehicle type: Comprobado when Tipos.TipoPulicoPrivado returns
        ' True, Revisado otherwise.
        If Tipos.TipoPulicoPrivado(tipovehiculo) Then
            comprobado = "Comprobado"
        Else
            comprobado = "Revisado"
        End If


        Dim existe = ExisteHistorico(_vehiculo, msg)


        If _tipo_comp = TiposComprobaciones.Baja Then
            ModificarHistoricoBaja(_vehiculo, _tipo_comp, msg, tipovehiculo, _fechavto)
        Else
            NuevoHistorico(_vehiculo, msg, tipovehiculo, _fechabaja, _fechavto, _kms, _idcliente, _tipo_comp)
        End If

        ' This second insert runs for every check type, including Baja, after the branch above.
        NuevoHistorico(comprobado, matricula, tipovehiculo, _vehiculo, _fechabaja, _fechavto, _tipo_comp, _kms, _idcliente)

    End Sub


    Private Function NuevoHistorico(_idvehiculo As Long, _msg As String, _fechabaja As DateTime, _fechavto As DateTime, _kms As Double, _tipo_comprobacion As String, _matri As String, _tipo As String) As Long
        Dim ok As Boolean = False
        Dim newid As Long = 0
        Dim _objConexion As OleDb.OleDbConnection = ConexionBaseDatos.AbrirConexion()
        Try
        If ConexionBaseDatos.ComprobarConexion(_objConexion) Then
            ok = True
        End If
        If ok Then
            Dim sentSQL As String
            ' Dates are written as #MM/dd/yyyy# literals, so the fifth of March starts #03/05/,
            ' and kms is quoted as text. OleDb binds ? markers by position, so the parameters
            ' below must be added in column order: descripcion, tipo, usuario, matrivehiculo,
            ' tipovehiculovarchar.
            sentSQL = "INSERT INTO [Historico]([idVehiculo], [descripcion], [fecha_baja], [fecha_vto], [kms_mto], [tipo], [usuario], [matrivehiculo], [tipovehiculovarchar]) " & _
                              "VALUES (" & _idvehiculo & ", ?, " & _
                             "#" & _fechabaja.ToString("MM/dd/yyyy") & "#," & _
                            "#" & _fechavto.ToString("MM/dd/yyyy") & "#," & _
                            "'" & _kms & "'," & _
                            "?, ?, ?, ?)"

            Dim objCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sentSQL, _objConexion)
            objCommand.Parameters.AddWithValue("@descripcion", If(_msg, ""))
            objCommand.Parameters.AddWithValue("@tipo", If(_tipo_comprobacion, ""))
            objCommand.Parameters.AddWithValue("@usuario", If(CStr(frmMenu.nombreusuario), ""))
            objCommand.Parameters.AddWithValue("@matrivehiculo", If(_matri, ""))
            objCommand.Parameters.AddWithValue("@tipovehiculovarchar", If(_tipo, ""))
            ' The affected-row count is converted to Boolean, so any nonzero count is treated as
            ' success.
            If objCommand.ExecuteNonQuery() Then
                objCommand.Dispose()

                'Obtenemos el máximo id
                Dim sentSqlMaxId = "Select Max(IdHistorico) FROM Historico"

                Dim dt As New DataTable
                Dim da As New OleDb.OleDbDataAdapter(sentSqlMaxId, _objConexion)
                da.Fill(dt)
                Dim dr = dt.CreateDataReader
                If dr.Read Then
                    newid = dr.Item(0)

                    ' This makes the vehicle point at the entry just inserted.
                    sentSQL = "UPDATE Vehiculos SET ultimo_historico = " & newid & " WHERE IdVehiculo = " & _idvehiculo

                    Dim regsmodif As Integer = ConexionBaseDatos.GrabacionBD(sentSQL)

                End If
            End If
        End If
        Finally
        ' The Finally closes this connection even if the insert or the id lookup throws.
        _objConexion.Close()
        _objConexion.Dispose()
        End Try
        ' The result is 0 when the connection check fails or no row is inserted.
        Return newid
    End Function

    Private Function ExisteHistorico(_vehiculo As Long, _descripcion As String) As Boolean
        Dim ok As Boolean = False
        Dim existe As Boolean = False
        Dim _objConexion As OleDb.OleDbConnection = ConexionBaseDatos.AbrirConexion()
        If ConexionBaseDatos.ComprobarConexion(_objConexion) Then
            ok = True
        End If
        If ok Then
            Dim sentSQL As String
            sentSQL = "SELECT COUNT(*) AS total FROM [Historico] WHERE [idVehiculo] = " & _vehiculo & " AND [descripcion]=?"

            Dim objCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sentSQL, _objConexion)
            objCommand.Parameters.AddWithValue("@descripcion", If(_descripcion, ""))
            Dim dt As New DataTable
            Dim da As New OleDb.OleDbDataAdapter(objCommand)
            da.Fill(dt)
            Dim dr = dt.CreateDataReader
            If dr.Read Then
                ' The count is converted to Boolean, so a total of 3 gives True and 0 gives False.
                existe = dr.Item("total")
            End If
            objCommand.Dispose()

        End If
        _objConexion.Close()
        _objConexion.Dispose()
        Return existe

    End Function
#End Region


#Region "Variables"
    Private diasRestantes As Int32
#End Region

End Class
