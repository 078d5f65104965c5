' ConexionBD: the maker's data-access class that the form libraries (ProductosRecargoEquiv,
' Empleados) are handed by their host or open for themselves. Written from its callers: only
' the members they call. The connection is the one BD.ABD opens (Total.xml beside BD).
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class ConexionBD

    Public conexion As SqlConnection
    ' Multi-tenant filter the callers append to their SQL when above 0.
    Public idCliente As Long
    Public tienda As Long

    Public Sub New(ByVal cn As SqlConnection)
        conexion = cn
    End Sub

    Public Shared Function AbrirConexion() As ConexionBD
        Return New ConexionBD(New BD.ABD().Abrir())
    End Function

    Public Function ConsultaBD_DataTable(ByVal sql As String) As DataTable
        ' An empty statement asks for nothing: no rows.
        If sql.Trim() = "" Then Return New DataTable
        Return ConsultaBD_DataTable(New SqlCommand(sql))
    End Function

    Public Function ConsultaBD_DataTableReader(ByVal sql As String) As DataTableReader
        Return ConsultaBD_DataTable(sql).CreateDataReader()
    End Function

    ' A statement whose values go as its parameters: its rows, or (GrabacionBD) the rows it touched.
    Public Function ConsultaBD_DataTable(ByVal cmd As SqlCommand) As DataTable
        Dim dt As New DataTable
        cmd.Connection = conexion
        Using da As New SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function ConsultaBD_DataTableReader(ByVal cmd As SqlCommand) As DataTableReader
        Return ConsultaBD_DataTable(cmd).CreateDataReader()
    End Function

    Public Function GrabacionBD(ByVal cmd As SqlCommand) As Integer
        Return Ejecutar(cmd)
    End Function

    ' valores: "campo=valor,campo2=valor2," with the values quoted or not; each value goes as a parameter.
    Public Function Insert_BD_Local(ByVal tabla As String, ByVal valores As String, Optional ByVal otros As String = "") As Integer
        ' Some callers hand the whole statement instead of the values: it runs as given.
        If EsSentencia(valores) Then Return Ejecutar(New SqlCommand(valores))
        Dim cmd As New SqlCommand
        Dim campos As New List(Of String)
        Dim marcas As New List(Of String)
        For Each par As KeyValuePair(Of String, String) In Pares(valores)
            campos.Add(par.Key)
            marcas.Add(Parametro(cmd, par.Value))
        Next
        cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(", ", campos) & ") VALUES (" & String.Join(", ", marcas) & ")"
        Return Ejecutar(cmd)
    End Function

    Public Function Update_BD_Local(ByVal tabla As String, ByVal valores As String, ByVal condicion As String) As Integer
        ' Some callers hand whole statements instead of the values and the condition: each runs as given.
        If EsSentencia(valores) Then Return Ejecutar(New SqlCommand(valores)) + If(EsSentencia(condicion), Ejecutar(New SqlCommand(condicion)), 0)
        Dim cmd As New SqlCommand
        Dim sets As New List(Of String)
        For Each par As KeyValuePair(Of String, String) In Pares(valores)
            sets.Add(par.Key & " = " & Parametro(cmd, par.Value))
        Next
        cmd.CommandText = "UPDATE " & tabla & " SET " & String.Join(", ", sets) & Donde(condicion)
        Return Ejecutar(cmd)
    End Function

    Public Function Delete_BD_Local(ByVal tabla As String, ByVal condicion As String) As Integer
        Return Ejecutar(New SqlCommand("DELETE FROM " & tabla & Donde(condicion)))
    End Function

    ' Records who did what to which table (INCIDENCIAS).
    Public Function GenerarIncidencia(ByVal tabla As String, ByVal clave As String, ByVal campo As String, ByVal valor As String,
                                      ByVal tipo As String, ByVal codigoEmpleado As Long, ByVal texto As String) As Integer
        Dim cmd As New SqlCommand("INSERT INTO INCIDENCIAS (tabla, clave, campo, valor, tipo, codigo_empleado, descripcion, fecha, idCliente, tienda) " &
                                  "VALUES (@tabla, @clave, @campo, @valor, @tipo, @empleado, @texto, GETDATE(), @idCliente, @tienda)")
        cmd.Parameters.AddWithValue("@tabla", tabla)
        cmd.Parameters.AddWithValue("@clave", clave)
        cmd.Parameters.AddWithValue("@campo", campo)
        cmd.Parameters.AddWithValue("@valor", valor)
        cmd.Parameters.AddWithValue("@tipo", tipo)
        cmd.Parameters.AddWithValue("@empleado", codigoEmpleado)
        cmd.Parameters.AddWithValue("@texto", texto)
        cmd.Parameters.AddWithValue("@idCliente", idCliente)
        cmd.Parameters.AddWithValue("@tienda", tienda)
        Return Ejecutar(cmd)
    End Function

    Private Function Ejecutar(ByVal cmd As SqlCommand) As Integer
        Dim abierta As Boolean = (conexion.State = ConnectionState.Open)
        If Not abierta Then conexion.Open()
        Try
            cmd.Connection = conexion
            Return cmd.ExecuteNonQuery()
        Finally
            If Not abierta Then conexion.Close()
        End Try
    End Function

    Private Shared Function EsSentencia(ByVal texto As String) As Boolean
        Return Regex.IsMatch(texto, "^\s*(insert|update|delete)\s", RegexOptions.IgnoreCase)
    End Function

    Private Shared Function Donde(ByVal condicion As String) As String
        Dim c As String = condicion.Trim()
        If c = "" Then Return ""
        If c.StartsWith("where ", StringComparison.OrdinalIgnoreCase) Then c = c.Substring(6)
        Return " WHERE " & c
    End Function

    ' Splits "a=1,b='x, y',c=2,5," into pairs; a piece without "=" belongs to the value before it.
    Private Shared Function Pares(ByVal valores As String) As List(Of KeyValuePair(Of String, String))
        Dim lista As New List(Of KeyValuePair(Of String, String))
        For Each trozo As String In valores.Split(","c)
            Dim sinCerrar As Boolean = lista.Count > 0 AndAlso Abierta(lista(lista.Count - 1).Value)
            Dim i As Integer = trozo.IndexOf("="c)
            If Not sinCerrar AndAlso i > 0 Then
                lista.Add(New KeyValuePair(Of String, String)(trozo.Substring(0, i).Trim(), trozo.Substring(i + 1)))
            ElseIf lista.Count > 0 AndAlso (sinCerrar OrElse trozo.Trim() <> "") Then
                Dim ultimo As KeyValuePair(Of String, String) = lista(lista.Count - 1)
                lista(lista.Count - 1) = New KeyValuePair(Of String, String)(ultimo.Key, ultimo.Value & "," & trozo)
            End If
        Next
        Return lista
    End Function

    ' True while a quoted value has not met its closing quote yet.
    Private Shared Function Abierta(ByVal valor As String) As Boolean
        Dim v As String = valor.Trim()
        If Not v.StartsWith("'") Then Return False
        Dim comillas As Integer = v.Length - v.Replace("'", "").Length
        Return comillas Mod 2 = 1
    End Function

    Private Shared Function Parametro(ByVal cmd As SqlCommand, ByVal texto As String) As String
        Dim nombre As String = "@p" & cmd.Parameters.Count
        Dim v As String = texto.Trim()
        Dim valor As Object
        If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then
            valor = v.Substring(1, v.Length - 2).Replace("''", "'")
        ElseIf v.Equals("null", StringComparison.OrdinalIgnoreCase) Then
            valor = DBNull.Value
        ElseIf Regex.IsMatch(v, "^-?\d+$") AndAlso v.Length < 19 Then
            valor = CLng(v)
        ElseIf Regex.IsMatch(v, "^-?\d+[.,]\d+$") Then
            valor = Decimal.Parse(v.Replace(",", "."), CultureInfo.InvariantCulture)
        Else
            valor = v
        End If
        cmd.Parameters.AddWithValue(nombre, valor)
        Return nombre
    End Function

End Class
