Imports System.Data.SqlClient

''' <summary>
''' Generic lookup over any table or join: lists key, number, description and up to four more
''' columns of the company's rows in the Buscar dialog and leaves the chosen row in the Campo_*
''' variables. Campo_clave_tablas stays "0" when the dialog closes without a choice.
''' </summary>
Public Module MdBuscador

    Public Campo_clave_tablas As String = "0"
    Public Campo_numero_tablas As String = ""
    Public Campo_descripcion_tablas As String = ""
    ' Values of the first two extra columns of the chosen row.
    Public Campo1_clave As String = ""
    Public Campo2_clave As String = ""

    ''' <summary>
    ''' condicion is a WHERE part ending in "CODEMPRESA =" (the company is added here); empty means
    ''' the table's own CODEMPRESA. agrupar and tener are GROUP BY and HAVING parts for lookups
    ''' whose columns are aggregates. The argument otro is not used; after it come the name/value
    ''' pairs of the parameters that condicion names.
    ''' </summary>
    Public Sub Buscar_Tabla(ByVal tabla As String, ByVal descripcion As String, ByVal clave As String, ByVal numero As String, ByVal titulo As String, ByVal condicion As String, ByVal agrupar As String, ByVal tener As String,
                            ByVal campo1 As String, ByVal titulo1 As String, ByVal campo2 As String, ByVal titulo2 As String,
                            ByVal campo3 As String, ByVal titulo3 As String, ByVal campo4 As String, ByVal titulo4 As String, ByVal otro As String, ByVal ParamArray parametros() As Object)
        AbrirBusqueda(tabla, descripcion, clave, numero, titulo, condicion, agrupar, tener, New String() {campo1, campo2, campo3, campo4}, New String() {titulo1, titulo2, titulo3, titulo4}, False, False, parametros)
    End Sub

    ''' <summary>
    ''' As Buscar_Tabla, with the newest rows (highest key) first.
    ''' </summary>
    Public Sub Buscar_Tabla_Ultimo(ByVal tabla As String, ByVal descripcion As String, ByVal clave As String, ByVal numero As String, ByVal titulo As String, ByVal condicion As String, ByVal agrupar As String, ByVal tener As String,
                                   ByVal campo1 As String, ByVal titulo1 As String, ByVal campo2 As String, ByVal titulo2 As String,
                                   ByVal campo3 As String, ByVal titulo3 As String, ByVal campo4 As String, ByVal titulo4 As String)
        AbrirBusqueda(tabla, descripcion, clave, numero, titulo, condicion, agrupar, tener, New String() {campo1, campo2, campo3, campo4}, New String() {titulo1, titulo2, titulo3, titulo4}, True, False)
    End Sub

    ''' <summary>
    ''' As Buscar_Tabla; the dialog's filter also matches the extra columns (RUC, Cédula ...).
    ''' </summary>
    Public Sub Buscar_Tabla_Complejo(ByVal tabla As String, ByVal descripcion As String, ByVal clave As String, ByVal numero As String, ByVal titulo As String, ByVal condicion As String, ByVal agrupar As String, ByVal tener As String,
                                     ByVal campo1 As String, ByVal titulo1 As String, ByVal campo2 As String, ByVal titulo2 As String,
                                     ByVal campo3 As String, ByVal titulo3 As String, ByVal campo4 As String, ByVal titulo4 As String, ByVal otro As String)
        AbrirBusqueda(tabla, descripcion, clave, numero, titulo, condicion, agrupar, tener, New String() {campo1, campo2, campo3, campo4}, New String() {titulo1, titulo2, titulo3, titulo4}, False, True)
    End Sub

    ''' <summary>
    ''' Builds the lookup's SELECT; the company goes in as the parameter @EmpCodigo.
    ''' </summary>
    Public Function Sentencia(ByVal tabla As String, ByVal descripcion As String, ByVal clave As String, ByVal numero As String, ByVal condicion As String, ByVal agrupar As String, ByVal tener As String, ByVal campos() As String, ByVal titulos() As String, ByVal ultimo As Boolean) As String
        Dim sql As String = "SELECT " & clave & " AS CLAVE, " & numero & " AS [Número], " & descripcion & " AS [Descripción]"
        For i As Integer = 0 To campos.Length - 1
            If campos(i) <> "" Then
                sql &= ", " & campos(i) & " AS [" & If(titulos(i) <> "", titulos(i), "Campo" & (i + 1)) & "]"
            End If
        Next
        If condicion.Trim = "" Then condicion = "CODEMPRESA ="
        sql &= " FROM " & tabla & " WHERE " & condicion & " @EmpCodigo"
        If agrupar.Trim <> "" Then sql &= " GROUP BY " & agrupar
        If tener.Trim <> "" Then sql &= " HAVING " & tener
        sql &= " ORDER BY " & If(ultimo, clave & " DESC", numero)
        Return sql
    End Function

    ''' <summary>
    ''' Runs a lookup's SELECT with the company as @EmpCodigo and the name/value pairs that follow.
    ''' </summary>
    Public Function LeerTabla(ByVal sql As String, ByVal ParamArray parametros() As Object) As DataTable
        Dim datos As New DataTable
        Dim ser As New BD.ABD
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            For i As Integer = 0 To parametros.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
            Next
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(datos)
        Finally
            cnn.Close()
        End Try
        Return datos
    End Function

    Private Sub AbrirBusqueda(ByVal tabla As String, ByVal descripcion As String, ByVal clave As String, ByVal numero As String, ByVal titulo As String, ByVal condicion As String, ByVal agrupar As String, ByVal tener As String, ByVal campos() As String, ByVal titulos() As String, ByVal ultimo As Boolean, ByVal todas As Boolean, ByVal ParamArray parametros() As Object)
        Campo_clave_tablas = "0"
        Campo_numero_tablas = ""
        Campo_descripcion_tablas = ""
        Campo1_clave = ""
        Campo2_clave = ""

        Dim datos As DataTable = LeerTabla(Sentencia(tabla, descripcion, clave, numero, condicion, agrupar, tener, campos, titulos, ultimo), parametros)

        Dim frm As New Buscar
        frm.Text = titulo
        frm.FiltrarTodas = todas
        frm.Cargar_Datos(datos)
        If frm.ShowDialog() = DialogResult.OK AndAlso frm.FilaSeleccionada IsNot Nothing Then
            Dim fila As DataRow = frm.FilaSeleccionada
            Campo_clave_tablas = fila(0).ToString.Trim
            Campo_numero_tablas = fila(1).ToString.Trim
            Campo_descripcion_tablas = fila(2).ToString.Trim
            If datos.Columns.Count > 3 Then Campo1_clave = fila(3).ToString.Trim
            If datos.Columns.Count > 4 Then Campo2_clave = fila(4).ToString.Trim
        End If
        frm.Dispose()
    End Sub

End Module
