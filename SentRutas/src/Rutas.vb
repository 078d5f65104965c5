Imports System.Data.SqlClient


Public Class Rutas

#Region "Declaracion "
    Dim sql As String
    Dim ser As New BD.ABD
    Dim sentFuncion As New Funcion.Funcion
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim myTrans As SqlTransaction
    ''' <summary>
    ''' Holds the key worked out by the last Insertar; Eliminar and Modificar use their own codRuta
    ''' parameter instead.
    ''' </summary>
    Dim CodRuta As Long


#End Region

#Region "Insertar "
    Public Function Insertar(ByVal NUMRuta As String, ByVal DESRuta As String, ByVal CodUSU As Long, ByVal CodEmpresa As Long) As Boolean

        'Creamos una Nueva Conexion
        cnn = New SqlConnection
        'Abrimos la conexcion
        cnn = ser.Abrir
        'creamos un comando
        Dim cmd As SqlCommand = cnn.CreateCommand()
        'creamos nuestra transaccion
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadUncommitted, "InsertarRuta")
        ' Both statements must carry the pending transaction; SqlClient refuses to run a command
        ' on a connection with an open local transaction unless the command is enlisted in it.
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        ' The new key is one above the highest codRuta in Rutas, so a highest of 41 stores route
        ' 42. It is read in the insert's transaction, locked to its end, so two users never get
        ' the same one.
        Try
            cmd.CommandText = "SELECT ISNULL(MAX(codRuta), 0) + 1 FROM Rutas WITH (UPDLOCK, HOLDLOCK)"
            ' ExecuteScalar returns an Object, which is converted implicitly to Long here.
            CodRuta = cmd.ExecuteScalar()

            sql = ""
            sql = "INSERT INTO Rutas (CODRuta, CodUsuario, CodEmpresa, NumRuta, DesRuta, FecGra) VALUES ( " + CodRuta.ToString + ",  " + CodUSU.ToString + ", " + CodEmpresa.ToString + ", @NumRuta, @DesRuta, GETDATE())"

            'comando para enviar a la BD
            cmd.CommandText = sql
            ' A Nothing argument is stored as an empty string, so the parameter always has a
            ' value.
            cmd.Parameters.AddWithValue("@NumRuta", If(NUMRuta, ""))
            cmd.Parameters.AddWithValue("@DesRuta", If(DESRuta, ""))
            cmd.ExecuteNonQuery()

            'confirmamos la transaccion
            myTrans.Commit()
            ' Returning from inside Try still runs Finally, so the connection is closed after the
            ' commit.
            Return True


        Catch ex As Exception

            Try
                ' Rolls back the transaction started above by its name; if that throws a
                ' SqlException, the exception is swallowed and the caller still gets False.
                myTrans.Rollback("InsertarRuta")
            Catch es As SqlException
                If (myTrans.Connection IsNot Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            'finalmente cerramos la conexion
            ser.Cerrar(cnn)
        End Try


    End Function
#End Region

#Region "Eliminar "
    ''' <summary>
    ''' Deletes by key alone, whatever the company. It returns True even when no row matched,
    ''' because the count from ExecuteNonQuery is not checked.
    ''' </summary>
    Public Function Eliminar(ByVal codRuta As Long) As Boolean
        'Creamos una Nueva Conexion
        cnn = New SqlConnection
        'Abrimos la conexcion
        cnn = ser.Abrir
        'creamos un comando
        Dim cmd As SqlCommand = cnn.CreateCommand()
        'creamos nuestra transaccion
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadUncommitted, "EliminarRuta")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try

            sql = ""
            ' The Long is concatenated into the text, so for key 42 this gives "DELETE FROM Rutas
            ' WHERE codRuta = 42".
            sql = "DELETE FROM Rutas WHERE codRuta = " & codRuta & ""

            'comando para enviar a la BD
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            'confirmamos la transaccion
            myTrans.Commit()
            Return True


        Catch ex As Exception

            Try
                myTrans.Rollback("EliminarRuta")
            Catch es As SqlException
                If (myTrans.Connection IsNot Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            'finalmente cerramos la conexion
            ser.Cerrar(cnn)
        End Try

    End Function
#End Region

#Region "Modificar "
    ''' <summary>
    ''' Changes only the description, user and timestamp; NumRuta stays as it was. A key paired with
    ''' another company's code matches no row, yet the method still returns True.
    ''' </summary>
    Public Function Modificar(ByVal codruta As Long, _
                                      ByVal DESRuta As String, _
                                       ByVal CodUSU As Long, _
                                        ByVal Codigo_De_Empresa As Long) As Boolean

        'Creamos una Nueva Conexion
        cnn = New SqlConnection
        'Abrimos la conexcion
        cnn = ser.Abrir
        'creamos un comando
        Dim cmd As SqlCommand = cnn.CreateCommand()
        'creamos nuestra transaccion
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadUncommitted, "ModificarRuta")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try

            sql = ""
            ' For route 7, user 3 and company 2, the WHERE clause reads "CODRUTA = 7 and
            ' CodEmpresa = 2".
            sql = "UPDATE Rutas " + _
                  "SET DesRuta = @DesRuta, CODUSUARIO = " & CodUSU & ", FECGRA = GETDATE ()  " + _
                  "WHERE CODRUTA = " & codruta & " and CodEmpresa = " & Codigo_De_Empresa & " "


            'comando para enviar a la BD
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@DesRuta", If(DESRuta, ""))
            cmd.ExecuteNonQuery()

            'confirmamos la transaccion
            myTrans.Commit()
            Return True


        Catch ex As Exception

            Try
                myTrans.Rollback("ModificarRuta")
            Catch es As SqlException
                If (myTrans.Connection IsNot Nothing) Then
                    Return False
                End If
            End Try
            Return False
        Finally
            'finalmente cerramos la conexion
            ser.Cerrar(cnn)
        End Try


    End Function
#End Region

#Region "Recorrer"

    ''' <summary>
    ''' Returns the company's route keys in NumRuta order. On a fill error it shows the exception
    ''' text in a message box and returns the DataSet, possibly with no table.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal Codigo_De_Empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir

        da = New SqlDataAdapter
        sql = ""

        sql = "SELECT codRuta FROM Rutas WHERE CodEmpresa = " & Codigo_De_Empresa & " ORDER BY NumRuta"
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet

        Try

            da.Fill(ds)

        Catch ex As Exception

            MsgBox(ex.ToString)

        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds


    End Function

    ''' <summary>
    ''' Returns the route's number and description with trailing spaces trimmed. The WHERE clause
    ''' filters on the route key only.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal Codigo_De_Ruta As Long, ByVal CODEMPRESA As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""

        sql = "SELECT RTRIM(C.NUMRUTA) AS NUMRUTA, RTRIM(C.DESRUTA) AS DESRUTA " + _
              " FROM RUTAS C " + _
              "WHERE  C.CODRUTA = " & Codigo_De_Ruta & " "

        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        ' There is no Catch here, so a fill error reaches the caller after Finally has closed the
        ' connection.
        Try
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        ' The DataSet returned is the one held in the ds field until the next read call replaces
        ' it.
        Return ds

    End Function

#End Region

End Class
