' Updates and reads received cheques in the CHEQUERECIBIDO table, each identified by cheque
' number, bank code and company code. Each method gets a connection from ser.Abrir, runs a single
' SQL statement and closes the connection in a Finally block. The connection, adapter, command,
' DataSet and SQL text are class fields that every call overwrites. DsRecorrerCodigo lists the
' number and bank pairs for one company. DsRecorrerDescripcion returns the full details of one
' cheque, and Modificar changes its state, due date and user.
Imports System.Data.SqlClient
Public Class CambioEstadoChequeRecibido


    Dim sql As String
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    '-----------------------------------------------------------------
    Public Function Modificar(ByVal numcheque As String, ByVal codbanco As Long, ByVal codestado As Long, ByVal Fechavencimiento As String, ByVal codusuario As Long, ByVal codempresa As Long) As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir
        Try
            sql = ""
            ' A cheque is matched only by its number, bank and company together.
            sql = "UPDATE CHEQUERECIBIDO SET CODESTADO = " & codestado & " , " & "FECHAVCTO = @FECHAVCTO , " & "CODUSUARIO = " & codusuario & " WHERE NUMCHEQUE = @NUMCHEQUE AND CODBANCO = " & codbanco & " AND CODEMPRESA = " & codempresa & " "
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@FECHAVCTO", If(Fechavencimiento, ""))
            cmd.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function
    '---------------------------------------------------------------------
    Public Function DsRecorrerCodigo(ByVal codempresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        sql = "SELECT NUMCHEQUE, CODBANCO FROM CHEQUERECIBIDO WHERE CODEMPRESA = " & codempresa & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
    '-------------------------------------------------------------------------
    Public Function DsRecorrerDescripcion(ByVal numcheque As String, ByVal codbanco As Long, ByVal codempresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir
        da = New SqlDataAdapter
        sql = ""
        ' The joins are inner joins in the WHERE clause, so the cheque appears only if its bank,
        ' collection, client, currency and state rows all exist. Style 103 formats both dates as
        ' dd/mm/yyyy text, and the client name is the first name, a space and the surname.
        sql = "SELECT B.CODBANCO, RTRIM(B.NUMBANCO) AS NUMBANCO, RTRIM(B.DESBANCO) AS DESBANCO, RTRIM(CL.NUMCLIENTE) AS NUMCLIENTE, (RTRIM(CL.NOMBRE) +' '+ RTRIM(CL.APELLIDO)) AS CLIENTE, RTRIM(CR.NUMCHEQUE) AS NUMCHEQUE, CR.IMPORTE AS IMPORTE, RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, CONVERT(VARCHAR(10), C.FECHACOBRO, 103) AS FECHAINGRESO, CONVERT(VARCHAR(10), CR.FECHAVCTO, 103) AS FECHAVENCIMIENTO, CR.CODESTADO AS CODESTADO, RTRIM(E.NUMESTADO) AS NUMESTADO, RTRIM(E.DESESTADO) AS DESESTADO, RTRIM(CR.LIBRADOR) AS LIBRADOR FROM BANCO B, CLIENTES CL, CHEQUERECIBIDO CR, MONEDA M, COBRANZAS C, ESTADOCHEQUE E WHERE(CR.CODBANCO = B.CODBANCO) AND CR.CODCOBRANZA = C.CODCOBRANZA AND CR.CODMONEDA = M.CODMONEDA AND CR.CODESTADO = E.CODESTADO AND C.CODCLIENTE = CL.CODCLIENTE AND CR.CODEMPRESA = " & codempresa & " AND CR.CODBANCO = " & codbanco & " AND CR.NUMCHEQUE = @NUMCHEQUE "
        da = New SqlDataAdapter(sql, cnn)
        da.SelectCommand.Parameters.AddWithValue("@NUMCHEQUE", If(numcheque, ""))
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function

End Class
