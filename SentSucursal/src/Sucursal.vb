' Reads and writes rows of the SUCURSAL table. Insertar, Eliminar and Modificar each open a
' connection through ser.Abrir and run one statement inside a named ReadCommitted transaction.
' They commit and return True on success, or roll back and return False on an exception. The two
' DsRecorrer queries fill a new DataSet without a transaction. The fields cnn, myTrans, da, ds and
' sql are overwritten by every call, so one instance should not run two calls at the same time.
Imports BD.ABD
Imports Funcion.Funcion
Imports System.Data.SqlClient

Partial Public Class Sucursal

    Private sql As String
    Private ser As New BD.ABD
    Private sentFuncion As New Funcion.Funcion
    Private cmd As SqlCommand 'Comando Sql(Query)
    Private ds As DataSet 'Conjunto de datos
    Private dr As SqlDataReader 'Lectura Hacia Adelante
    Private da As SqlDataAdapter 'Adaptador para el DataSet
    Private cnn As SqlConnection 'Conexion Sql
    Private myTrans As SqlTransaction
    ''' <summary>
    ''' Holds the key computed by the most recent Insertar call.
    ''' </summary>
    Dim codSucursalNuevo As Long

#Region "Funciones"

    '####Inserta un nuevo Registro#####
    Public Function Insertar(ByVal numSucursal As String, ByVal desSucursal As String, ByVal Direccion As String, ByVal codZona As String, ByVal Telefono As String, ByVal codUsuario As Integer, ByVal codEmpresa As String) As Boolean
        cnn = New SqlClient.SqlConnection
        ' The SqlConnection created on the line above is replaced at once by the one Abrir
        ' returns, and that connection must already be open for BeginTransaction.
        cnn = ser.Abrir()
        Dim myCommand As SqlClient.SqlCommand = cnn.CreateCommand
        ' The transaction name must match the name passed to Rollback in the Catch block.
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarSucursal")
        myCommand.Connection = cnn
        myCommand.Transaction = myTrans
        ' The new key is the highest CODSUCURSAL plus one, so a highest value of 14 gives 15. It
        ' is computed before the Try, so an exception from Maximo reaches the caller instead of
        ' returning False.
        codSucursalNuevo = sentFuncion.Maximo("CODSUCURSAL", "SUCURSAL") + 1
        Try
            sql = ""

            ' The numeric key and the user code are written into the text as literals, while the
            ' other values go in as parameters, and the server sets FECGRA with GETDATE.
            sql = "INSERT INTO SUCURSAL(CODSUCURSAL, CODUSUARIO, CODEMPRESA, NUMSUCURSAL, DESSUCURSAL,FECGRA, DIRECCION, TELEFONO, CODZONA) VALUES(" & codSucursalNuevo & ", " & codUsuario & ", @CODEMPRESA, @NUMSUCURSAL, @DESSUCURSAL,GETDATE (), @DIRECCION, @TELEFONO, @CODZONA)"

            'Asignamos el commando a ejecutar y la ejecutamos
            myCommand.CommandText = sql
            myCommand.Parameters.AddWithValue("@CODEMPRESA", codEmpresa)
            ' If(x, "") turns Nothing into an empty string, so AddWithValue always gets a value,
            ' whereas codEmpresa and codZona are passed exactly as received.
            myCommand.Parameters.AddWithValue("@NUMSUCURSAL", If(numSucursal, ""))
            myCommand.Parameters.AddWithValue("@DESSUCURSAL", If(desSucursal, ""))
            myCommand.Parameters.AddWithValue("@DIRECCION", If(Direccion, ""))
            myCommand.Parameters.AddWithValue("@TELEFONO", If(Telefono, ""))
            myCommand.Parameters.AddWithValue("@CODZONA", codZona)
            myCommand.ExecuteNonQuery()
            myTrans.Commit()
            Return True

        Catch e As Exception
            Try
                ' If Rollback throws a SqlException, both branches return False, and any other
                ' exception type from Rollback reaches the caller.
                myTrans.Rollback("InsertarSucursal")
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False

        Finally
            ' Runs on every exit, including after Return True, so each call closes the connection
            ' it opened.
            cnn.Close()
        End Try
    End Function

    '###Elimina un Registro###
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir()
        Dim myCommand As SqlClient.SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarSucursal")
        myCommand.Connection = cnn
        myCommand.Transaction = myTrans
        Try
            sql = ""

            sql = "DELETE FROM SUCURSAL WHERE CODSUCURSAL = @CODSUCURSAL"

            'Asignamos el commando a ejecutar y la ejecutamos
            myCommand.CommandText = sql
            ' If the key is Nothing, Trim throws inside the Try, which leads to a rollback and a
            ' return of False.
            myCommand.Parameters.AddWithValue("@CODSUCURSAL", valor_de_la_clave_primaria.Trim)
            myCommand.ExecuteNonQuery()
            myTrans.Commit()
            Return True

        Catch e As Exception
            Try
                myTrans.Rollback("EliminarSucursal")
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False

        Finally
            cnn.Close()
        End Try
    End Function

    Public Function Modificar(ByVal codSucursal As Integer, ByVal NumSucursal As String, ByVal desSucursal As String, ByVal Direccion As String, ByVal codZona As String, ByVal Telefono As String, ByVal codUsuario As Integer, ByVal codEmpresa As Integer) As Boolean

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        Dim myCommand As SqlClient.SqlCommand = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarSucursal")
        myCommand.Connection = cnn
        myCommand.Transaction = myTrans
        Try
            sql = ""

            ' The row is matched by codSucursal alone, and if no row matches, zero rows change but
            ' the method still commits and returns True.
            sql = "UPDATE SUCURSAL " & _
                  "SET CODUSUARIO = " & codUsuario & ", " & _
                      "NUMSUCURSAL = @NUMSUCURSAL, " & _
                      "DESSUCURSAL = @DESSUCURSAL, " & _
                      "FECGRA = GETDATE() , " & _
                      "CODZONA = @CODZONA, " & _
                      "DIRECCION = @DIRECCION, " & _
                      "TELEFONO = @TELEFONO " & _
                      "WHERE CODSUCURSAL = " & codSucursal & ""


            'Asignamos el commando a ejecutar y la ejecutamos
            myCommand.CommandText = sql
            myCommand.Parameters.AddWithValue("@NUMSUCURSAL", If(NumSucursal, ""))
            myCommand.Parameters.AddWithValue("@DESSUCURSAL", If(desSucursal, ""))
            ' Unlike Insertar, a Nothing codZona is stored as an empty string here.
            myCommand.Parameters.AddWithValue("@CODZONA", If(codZona, ""))
            myCommand.Parameters.AddWithValue("@DIRECCION", If(Direccion, ""))
            myCommand.Parameters.AddWithValue("@TELEFONO", If(Telefono, ""))
            myCommand.ExecuteNonQuery()
            myTrans.Commit()
            Return True

        Catch e As Exception
            Try
                myTrans.Rollback("ModificarSucursal")
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False

        Finally
            cnn.Close()
        End Try

    End Function

    Public Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet

        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlClient.SqlDataAdapter
        sql = ""


        ' Returns a single CODSUCURSAL column for the given company, and an empty table when the
        ' company has no rows.
        da = New SqlClient.SqlDataAdapter("SELECT CODSUCURSAL FROM SUCURSAL WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            ' The connection closes even when Fill throws, and the exception then reaches the
            ' caller.
            cnn.Close()
        End Try
        Return ds
    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet


        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir()
        da = New SqlClient.SqlDataAdapter
        sql = ""

        ' The join is written in the WHERE clause, so a row whose CODZONA has no ZONA match is
        ' dropped, and RTRIM removes trailing spaces from the text columns.
        sql = "SELECT s.CODZONA, RTRIM(Z.NUMZONA) AS NUMZONA, RTRIM(Z.DESZONA) AS DESZONA, RTRIM(S.NUMSUCURSAL) AS NUMSUCURSAL, RTRIM(S.DESSUCURSAL) AS DESSUCURSAL, S.CODSUCURSAL, RTRIM(S.DIRECCION) AS DIRECCION, RTRIM(S.TELEFONO) AS TELEFONO " & _
              "FROM ZONA Z, SUCURSAL S " & _
              "WHERE S.CODSUCURSAL = " & codigo_de_busqueda & " AND S.CODEMPRESA = " & codigo_empresa & " " & _
              "AND S.CODZONA = Z.CODZONA "

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        ' The same DataSet also stays in the ds field until the next call replaces it.
        Return ds
    End Function

#End Region

End Class
