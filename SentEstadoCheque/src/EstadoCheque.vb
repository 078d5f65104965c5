' Reads and writes check-status rows in the ESTADOCHEQUE table for one company at a time. Each
' method opens its own connection through ser.Abrir, runs one command or adapter fill, and closes
' the connection in Finally. The fields sql, cmd, da, ds and cnn are overwritten by every call, so
' one instance serves one call at a time. Insertar and Modificar return False on any error, while
' the two readers let errors propagate.
Option Strict Off
Imports System.Data.SqlClient
Partial Public Class EstadoCheque
    Private sql As String
    Private ser As New BD.ABD
    Private sentFuncion As New Funcion.Funcion
    Private cmd As SqlCommand
    Private ds As DataSet
    Private dr As SqlDataReader
    Private da As SqlDataAdapter
    Private cnn As SqlConnection
    Function Insertar(ByVal numestado As String, ByVal desestado As String, ByVal prioridad As Integer, _
                      ByVal codplancuenta As String, ByVal codUsuario As Integer, ByVal codEmpresa As String) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir
        ' A result of 0 becomes 1, so the new key is never 0.
        Dim CodigoMax As Integer = sentFuncion.MaximoMas1("CODESTADO", "ESTADOCHEQUE", cnn)
        If CodigoMax = 0 Then
            CodigoMax = 1
        End If
        ' Val yields 0 for "", "0" or non-numeric text, so all of these become the "NULL" marker
        ' and are later sent as DBNull. For example, "15" is kept, but "abc" is stored as NULL.
        If Val(codplancuenta) = 0 Then
            codplancuenta = "NULL"
        End If
        ' Only a priority of 1 triggers this. When ExistePrioridad reports a match for the
        ' company, EstablerPrioridad is called with 0 before the new row is written.
        If prioridad = 1 Then
            If sentFuncion.ExistePrioridad("ESTADOCHEQUE", "CODESTADO", _
                             codEmpresa, "codempresa", "prioridad") Then
                sentFuncion.EstablerPrioridad("ESTADOCHEQUE", codUsuario, codEmpresa, _
                                       "CODUSUARIO", "FECGRA", "codempresa", "prioridad", _
                                       0)
            End If
        End If
        Try
            sql = ""
            ' The key, user and priority are numbers and are concatenated into the text. The text
            ' values go in as parameters, and FECGRA takes the server clock.
            sql = "INSERT INTO ESTADOCHEQUE(CODESTADO, CODPLANCUENTA, CODUSUARIO, CODEMPRESA, " & _
                  "NUMESTADO, DESESTADO, PRIORIDAD, FECGRA) " & _
                  "VALUES (" & CodigoMax & ", @codplancuenta, " & codUsuario & _
                  ", @codempresa, @numestado, @desestado, " & prioridad & ", " & _
                  "GETDATE())"
            cmd = New SqlCommand(sql, cnn)
            If codplancuenta = "NULL" Then
                cmd.Parameters.AddWithValue("@codplancuenta", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@codplancuenta", codplancuenta)
            End If
            cmd.Parameters.AddWithValue("@codempresa", codEmpresa)
            ' Nothing becomes "", because a parameter whose value is Nothing counts as not
            ' supplied and makes ExecuteNonQuery fail.
            cmd.Parameters.AddWithValue("@numestado", If(numestado, ""))
            cmd.Parameters.AddWithValue("@desestado", If(desestado, ""))
            cmd.ExecuteNonQuery()
        Catch
            ' The exception is discarded, and Finally still closes the connection before False
            ' reaches the caller.
            Return False

        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir
        sql = ""
        Try
            sql = "DELETE FROM ESTADOCHEQUE WHERE CODESTADO = @codestado"
            cmd = New SqlCommand(sql, cnn)
            ' The key arrives as text and is trimmed before it is compared with CODESTADO.
            cmd.Parameters.AddWithValue("@codestado", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
        Catch
            Return False

        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Function Modificar(ByVal codestado As Integer, ByVal desestado As String, _
                       ByVal prioridad As Integer, ByVal codPlancuenta As String, _
                       ByVal codUsuario As Integer, ByVal codempresa As Integer) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        ' This uses the same Val rule as Insertar: a zero or non-numeric account code is stored as
        ' NULL.
        If Val(codPlancuenta) = 0 Then
            codPlancuenta = "NULL"
        End If
        If prioridad = 1 Then
            If sentFuncion.ExistePrioridad("ESTADOCHEQUE", "CODESTADO", _
                             codempresa, "codempresa", "prioridad") Then
                sentFuncion.EstablerPrioridad("ESTADOCHEQUE", codUsuario, codempresa, _
                                       "CODUSUARIO", "FECGRA", "codempresa", "prioridad", _
                                       0)
            End If
        End If
        Try
            sql = ""
            ' NUMESTADO, CODEMPRESA and FECGRA are left unchanged. The codempresa argument is used
            ' only for the priority check above.
            sql = "UPDATE ESTADOCHEQUE SET DESESTADO = @desestado" & ", PRIORIDAD = " & prioridad & _
                "," & " CODPLANCUENTA = @codplancuenta" & ", CODUSUARIO = " & codUsuario & _
                " WHERE CODESTADO = " & codestado & ""
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desestado", If(desestado, ""))
            If codPlancuenta = "NULL" Then
                cmd.Parameters.AddWithValue("@codplancuenta", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@codplancuenta", codPlancuenta)
            End If
            cmd.ExecuteNonQuery()
        Catch
            Return False

        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        ' This returns a single CODESTADO column with one row per status of the company.
        da = New SqlDataAdapter("SELECT CODESTADO FROM ESTADOCHEQUE WHERE CODEMPRESA = " & cod_empresa & "", cnn)
        ds = New DataSet
        ' There is no Catch here, so a failed fill throws to the caller after the connection is
        ' closed.
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

    Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, _
                                   ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        ' The account number and description come from correlated subqueries on PLANCUENTAS for
        ' the same company. A row with a NULL CODPLANCUENTA returns 0 as its code and '' for both
        ' account columns. Both subquery results are cast to VARCHAR(40).
        sql = "SELECT RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, E.PRIORIDAD AS PRIORIDAD, " & _
                "ISNULL(E.CODPLANCUENTA, 0) AS CODPLANCUENTA, " & _
                "ISNULL(RTRIM(CAST((SELECT P.NUMPLANCUENTA FROM PLANCUENTAS P WHERE P.CODEMPRESA = " & codigo_empresa & _
                " AND E.CODPLANCUENTA = P.CODPLANCUENTA) AS VARCHAR(40))),'') " & _
                " AS NUMPLANCUENTA, " & _
                "ISNULL(RTRIM(CAST((SELECT P.DESPLANCUENTA FROM PLANCUENTAS P WHERE P.CODEMPRESA = " & _
                codigo_empresa & " AND E.CODPLANCUENTA = P.CODPLANCUENTA) AS VARCHAR(40))),'') " & _
                " AS DESPLANCUENTA " & _
                "FROM ESTADOCHEQUE E WHERE E.CODEMPRESA = " & codigo_empresa & _
                " AND E.CODESTADO = " & codigo_de_busqueda & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

End Class
