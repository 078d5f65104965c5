'General data helpers used by the data libraries and the program: lookups by code, next keys,
'default (priority) rows, currencies and rates, menu permissions and range checks.
'Lookups take SQL text for the field, table and key arguments (callers pass expressions, joins,
'WITH(NOLOCK), extra conditions and a trailing -- that comments out the rest), so each statement
'is built on one line; the looked-up value travels as a parameter. Each call opens and closes its
'own connection through BD.ABD, except MaximoMas1, which runs on the connection it is given.
Public Class Funcion
    Private ser As New BD.ABD

    Private Function Conectar() As SqlConnection
        Dim cnn As New SqlConnection
        ser.Abrir(cnn)
        Return cnn
    End Function

    Private Shared Function Texto(ByVal valor As Object) As Object
        If valor Is Nothing OrElse IsDBNull(valor) Then Return DBNull.Value
        Return Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)
    End Function

    'First column named "columna" of the first row, or Nothing when there is none.
    Private Function Leer(ByVal sql As String, ByVal columna As String, ByVal ParamArray parametros() As Object) As Object
        Dim cnn As SqlConnection = Conectar()
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To parametros.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
            Next
            Using dr As SqlDataReader = cmd.ExecuteReader
                If Not dr.Read Then Return Nothing
                Return dr(columna)
            End Using
        Finally
            cnn.Close()
        End Try
    End Function

    Private Function Consultar(ByVal sql As String, ByVal ParamArray parametros() As Object) As DataSet
        Dim cnn As SqlConnection = Conectar()
        Try
            Dim da As New SqlDataAdapter(sql, cnn)
            For i As Integer = 0 To parametros.Length - 1 Step 2
                da.SelectCommand.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
            Next
            Dim ds As New DataSet
            da.Fill(ds)
            Return ds
        Finally
            cnn.Close()
        End Try
    End Function

    'Next key of campo in tabla (1 on an empty table), read on the caller's connection; 0 on error.
    Public Function MaximoMas1(ByVal campo As String, ByVal tabla As String, ByVal cnn As SqlConnection) As Long
        Try
            Dim cmd As New SqlCommand("SELECT ISNULL(MAX(" & campo & "), 0) + 1 FROM " & tabla, cnn)
            Return CLng(cmd.ExecuteScalar)
        Catch
            Return 0
        End Try
    End Function

    'Highest value of campo in tabla (tabla may carry a WHERE), 0 when there is none.
    Public Function Maximo(ByVal campo As String, ByVal tabla As String) As Object
        Dim valor As Object = Leer("SELECT ISNULL(MAX(" & campo & "), 0) AS maximo FROM " & tabla, "maximo")
        If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
        If TypeOf valor Is String Then Return CStr(valor).Trim
        Return valor
    End Function

    'Text of campo for the company's row whose campoClave equals valor; "0" when nothing is found.
    Public Function Descripcion_Tabla(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal emp As Object) As String
        Try
            Dim d As Object = Leer("SELECT RTRIM(" & campo & ") AS DESCRIPCION FROM " & tabla & " WHERE " & campoClave & " = @VALOR AND CODEMPRESA = " & CStr(emp), "DESCRIPCION", "@VALOR", Texto(valor))
            If d Is Nothing OrElse IsDBNull(d) Then Return "0"
            Return CStr(d)
        Catch
            Return "0"
        End Try
    End Function

    'Same as Descripcion_Tabla for tables without a company.
    Public Function Descripcion_Tabla_Especial(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object) As String
        Try
            Dim d As Object = Leer("SELECT RTRIM(" & campo & ") AS DESCRIPCION FROM " & tabla & " WHERE " & campoClave & " = @VALOR", "DESCRIPCION", "@VALOR", Texto(valor))
            If d Is Nothing OrElse IsDBNull(d) Then Return "0"
            Return CStr(d)
        Catch
            Return "0"
        End Try
    End Function

    'Value of campo (a code) for the company's row whose campoClave equals valor; 0 when none.
    Public Function Validar_Tabla(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal emp As Object) As Object
        Try
            Dim v As Object = Leer("SELECT MAX(" & campo & ") AS maximo FROM " & tabla & " WHERE " & campoClave & " = @VALOR AND CODEMPRESA = " & CStr(emp), "maximo", "@VALOR", Texto(valor))
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            If TypeOf v Is String Then Return CStr(v).Trim
            Return v
        Catch
            Return 0
        End Try
    End Function

    'Whether the company has a row whose campoClave equals the text valor.
    Public Function Validar_Tabla_cod_string(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal emp As Object) As Boolean
        Try
            Return CLng(Leer("SELECT COUNT(" & campo & ") AS CANTIDAD FROM " & tabla & " WHERE " & campoClave & " = @VALOR AND CODEMPRESA = " & CStr(emp), "CANTIDAD", "@VALOR", Texto(valor))) > 0
        Catch
            Return False
        End Try
    End Function

    'DataSet whose "Table" holds campo as NUMCODIGO for the company's rows matching valor.
    Public Function DsRecorrerTabla(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal emp As Object) As DataSet
        Return Consultar("SELECT RTRIM(" & campo & ") AS NUMCODIGO FROM " & tabla & " WHERE " & campoClave & " = @VALOR AND CODEMPRESA = " & CStr(emp), "@VALOR", Texto(valor))
    End Function

    'Runs sql on its own connection and returns the first column of the first row (Nothing if none).
    Public Function ExecuteScalar(ByVal sql As String) As Object
        Dim cnn As SqlConnection = Conectar()
        Try
            Return New SqlCommand(sql, cnn).ExecuteScalar
        Finally
            cnn.Close()
        End Try
    End Function

    'Whether any row of the company is marked as the default (campoPrioridad = 1).
    Public Function ExistePrioridad(ByVal tabla As String, ByVal campoCodigo As String, ByVal emp As Object, ByVal campoEmpresa As String, ByVal campoPrioridad As String) As Boolean
        Try
            Return CLng(Leer("SELECT COUNT(*) AS CANTIDAD FROM " & tabla & " WHERE " & campoEmpresa & " = @EMPRESA AND " & campoPrioridad & " = 1", "CANTIDAD", "@EMPRESA", Texto(emp))) > 0
        Catch
            Return False
        End Try
    End Function

    'Sets campoPrioridad to valor on every other row of the company, recording user and date.
    Public Function EstablerPrioridad(ByVal tabla As String, ByVal codUsuario As Object, ByVal emp As Object, ByVal campoUsuario As String, ByVal campoFecgra As String, ByVal campoEmpresa As String, ByVal campoPrioridad As String, ByVal valor As Object) As Boolean
        Dim cnn As SqlConnection = Conectar()
        Try
            Dim cmd As New SqlCommand("UPDATE " & tabla & " SET " & campoPrioridad & " = @VALOR, " & campoUsuario & " = @USUARIO, " & campoFecgra & " = GETDATE() WHERE " & campoEmpresa & " = @EMPRESA AND " & campoPrioridad & " <> @VALOR", cnn)
            cmd.Parameters.AddWithValue("@VALOR", Texto(valor))
            cmd.Parameters.AddWithValue("@USUARIO", Texto(codUsuario))
            cmd.Parameters.AddWithValue("@EMPRESA", Texto(emp))
            cmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    'The company's default row (campoPrioridad = 1) with its code, number and description columns.
    Public Function Predeterminado(ByVal campoCod As String, ByVal campoNum As String, ByVal campoDes As String, ByVal tabla As String, ByVal emp As Object, ByVal campoPrioridad As String) As DataSet
        Return Consultar("SELECT " & campoCod & ", RTRIM(" & campoNum & ") AS " & campoNum & ", RTRIM(" & campoDes & ") AS " & campoDes & " FROM " & tabla & " WHERE CODEMPRESA = @EMPRESA AND " & campoPrioridad & " = 1", "@EMPRESA", Texto(emp))
    End Function

    'Rates of a currency on the latest date up to fecha (the latest of all when fecha is no date).
    Public Function Moneda_Cotizacion(ByVal emp As Object, ByVal codMoneda As Object, ByVal fecha As String) As DataSet
        Dim hasta As String = ""
        If IsDate(fecha) Then hasta = " AND FECHAMOVIMIENTO < CAST(@HASTA AS DATETIME)"
        Return Consultar("SELECT COTIZACION1VENTA AS Cotizacion1Venta, COTIZACION1COMPRA AS Cotizacion1Compra, COTIZACION2VENTA AS Cotizacion2Venta, COTIZACION2COMPRA AS Cotizacion2Compra, MONEDA1, MONEDA2 FROM COTIZACION WHERE CODEMPRESA = @EMPRESA AND CODMONEDA = @MONEDA AND FECHAMOVIMIENTO = (SELECT MAX(FECHAMOVIMIENTO) FROM COTIZACION WHERE CODEMPRESA = @EMPRESA AND CODMONEDA = @MONEDA" & hasta & ")",
                     "@EMPRESA", Texto(emp), "@MONEDA", Texto(codMoneda), "@HASTA", If(IsDate(fecha), CDate(fecha).Date.AddDays(1).ToString("dd/MM/yyyy"), ""))
    End Function

    'The company's currencies; the reader closes its connection when closed.
    Public Function lista_moneda(ByVal emp As Object) As SqlDataReader
        Dim cmd As New SqlCommand("SELECT RTRIM(DESMONEDA) AS DESMONEDA, PRIORIDAD, CODMONEDA FROM MONEDA WHERE CODEMPRESA = @EMPRESA ORDER BY CODMONEDA", Conectar())
        cmd.Parameters.AddWithValue("@EMPRESA", Texto(emp))
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    'Whether the company's default currency (PRIORIDAD = 1) uses decimals.
    Public Function DecimalPrincipal(ByVal emp As Object) As Boolean
        Try
            Dim d As Object = Leer("SELECT DECIMALES FROM MONEDA WHERE PRIORIDAD = 1 AND CODEMPRESA = @EMPRESA", "DECIMALES", "@EMPRESA", Texto(emp))
            Return d IsNot Nothing AndAlso Not IsDBNull(d) AndAlso CDec(d) <> 0
        Catch
            Return False
        End Try
    End Function

    'Name of the month number mes.
    Public Function textomes(ByVal mes As Object) As String
        Dim meses() As String = {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SETIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"}
        Dim n As Integer = CInt(Val(mes))
        If n < 1 Or n > 12 Then Return ""
        Return meses(n - 1)
    End Function

    'Red, green and blue parts of a stored colour (RGB value, red in the low byte).
    Public Function ColorRed(ByVal color As Object) As Integer
        Return CInt(CLng(Val(color)) And &HFF)
    End Function

    Public Function ColorGreen(ByVal color As Object) As Integer
        Return CInt((CLng(Val(color)) \ &H100) And &HFF)
    End Function

    Public Function ColorBlue(ByVal color As Object) As Integer
        Return CInt((CLng(Val(color)) \ &H10000) And &HFF)
    End Function

#Region "Permisos"
    'The user's permission row for a module of a system, or Nothing when the user lacks the module.
    Private Function Permisos(ByVal modulo As String, ByVal sistema As Object, ByVal usuario As Object, ByVal tModulos As String, ByVal tUsuario As String, ByVal tSistemas As String, ByVal tModuloUsuario As String, ByVal emp As Object) As DataRow
        Dim ds As DataSet = Consultar("SELECT MU.CODMODULO, MU.CONSULTAR, MU.INSERTAR, MU.MODIFICAR, MU.ELIMINAR, MU.INFORME FROM " & tModuloUsuario & " MU INNER JOIN " & tModulos & " M ON M.CODMODULO = MU.CODMODULO INNER JOIN " & tSistemas & " S ON S.CODSISTEMAS = M.CODSISTEMAS INNER JOIN " & tUsuario & " U ON U.CODUSUARIO = MU.CODUSUARIO AND U.CODEMPRESA = MU.CODEMPRESA WHERE MU.CODUSUARIO = @USUARIO AND M.DESMODULO = @MODULO AND S.NUMSISTEMAS = @SISTEMA AND MU.CODEMPRESA = @EMPRESA",
                                  "@USUARIO", Texto(usuario), "@MODULO", Texto(modulo), "@SISTEMA", Texto(sistema), "@EMPRESA", Texto(emp))
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return ds.Tables(0).Rows(0)
    End Function

    Private Shared Function Tiene(ByVal fila As DataRow, ByVal columna As String) As Boolean
        Return fila IsNot Nothing AndAlso Not IsDBNull(fila(columna)) AndAlso Val(fila(columna)) <> 0
    End Function

    'Code of the module when the user may enter it, 0 when access is denied.
    Public Function Entrar_OpciondeMenu(ByVal usuario As Object, ByVal modulo As String, ByVal emp As Object, ByVal sistema As Object) As Long
        Try
            Dim fila As DataRow = Permisos(modulo, sistema, usuario, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", emp)
            If fila Is Nothing Then Return 0
            Return CLng(fila("CODMODULO"))
        Catch
            Return 0
        End Try
    End Function

    'Permission row, or Nothing when the user lacks the module or the lookup fails.
    Private Function PermisosSinError(ByVal modulo As String, ByVal sistema As Object, ByVal usuario As Object, ByVal tModulos As String, ByVal tUsuario As String, ByVal tSistemas As String, ByVal tModuloUsuario As String, ByVal emp As Object) As DataRow
        Try
            Return Permisos(modulo, sistema, usuario, tModulos, tUsuario, tSistemas, tModuloUsuario, emp)
        Catch
            Return Nothing
        End Try
    End Function

    Private Shared Sub Botones(ByVal fila As DataRow, ByVal anterior As Control, ByVal primero As Control, ByVal siguiente As Control, ByVal ultimo As Control, ByVal eliminar As Control, ByVal buscar As Control, ByVal nuevo As Control)
        For Each b As Control In New Control() {anterior, primero, siguiente, ultimo, buscar}
            b.Visible = Tiene(fila, "CONSULTAR")
        Next
        eliminar.Visible = Tiene(fila, "ELIMINAR")
        nuevo.Visible = Tiene(fila, "INSERTAR")
    End Sub

    'Shows the report button only when the user may print the module; False when the user lacks it.
    Public Function Otorgarpermisos_reportes(ByVal modulo As String, ByVal sistema As Object, ByVal usuario As Object, ByVal tModulos As String, ByVal tUsuario As String, ByVal tSistemas As String, ByVal tModuloUsuario As String, ByVal mostrar As Control, ByVal emp As Object) As Boolean
        Dim fila As DataRow = PermisosSinError(modulo, sistema, usuario, tModulos, tUsuario, tSistemas, tModuloUsuario, emp)
        mostrar.Visible = Tiene(fila, "INFORME")
        Return fila IsNot Nothing
    End Function

    'Shows the browse, delete, search, new and modify buttons as the user's rights allow; False
    'when the user lacks the module.
    Public Function Otorgarpermisos_sin_reporte(ByVal modulo As String, ByVal sistema As Object, ByVal usuario As Object, ByVal tModulos As String, ByVal tUsuario As String, ByVal tSistemas As String, ByVal tModuloUsuario As String,
                                                ByVal anterior As Control, ByVal primero As Control, ByVal siguiente As Control, ByVal ultimo As Control, ByVal eliminar As Control, ByVal buscar As Control,
                                                ByVal nuevo As Control, ByVal modificar As Control, ByVal emp As Object) As Boolean
        Dim fila As DataRow = PermisosSinError(modulo, sistema, usuario, tModulos, tUsuario, tSistemas, tModuloUsuario, emp)
        Botones(fila, anterior, primero, siguiente, ultimo, eliminar, buscar, nuevo)
        modificar.Visible = Tiene(fila, "MODIFICAR")
        Return fila IsNot Nothing
    End Function

    'Same as Otorgarpermisos_sin_reporte for forms without a modify button.
    Public Function Otorgarpermisos_sin_AlgunBoton(ByVal modulo As String, ByVal sistema As Object, ByVal usuario As Object, ByVal tModulos As String, ByVal tUsuario As String, ByVal tSistemas As String, ByVal tModuloUsuario As String,
                                                   ByVal anterior As Control, ByVal primero As Control, ByVal siguiente As Control, ByVal ultimo As Control, ByVal eliminar As Control, ByVal buscar As Control,
                                                   ByVal nuevo As Control, ByVal emp As Object) As Boolean
        Dim fila As DataRow = PermisosSinError(modulo, sistema, usuario, tModulos, tUsuario, tSistemas, tModuloUsuario, emp)
        Botones(fila, anterior, primero, siguiente, ultimo, eliminar, buscar, nuevo)
        Return fila IsNot Nothing
    End Function
#End Region

#Region "Rangos de informes"
    Private Const MensajeInexistente As String = "Código inexistente. Favor Verifique...."
    Private Const MensajeRango As String = "El Hasta no puede ser menor al desde. Favor Verifique...."

    'Puts the description of the code typed in txt into lbl; "0" when fine, else the message.
    Public Function descripcion_rango(ByVal txt As Control, ByVal lbl As Control, ByVal campoNum As String, ByVal tabla As String, ByVal campoDes As String, ByVal emp As Object) As String
        lbl.Text = ""
        If txt.Text.Trim = "" Then Return "0"
        Dim d As String = Descripcion_Tabla(campoDes, tabla, campoNum, txt.Text.Trim, emp)
        If d = "0" Then
            txt.Focus()
            Return MensajeInexistente
        End If
        lbl.Text = d
        Return "0"
    End Function

    'Whether the range desde..hasta is in order (an empty end always is).
    Public Function validated_rango_informe(ByVal desde As Control, ByVal hasta As Control) As Boolean
        Dim d As String = desde.Text.Trim, h As String = hasta.Text.Trim
        If d = "" Or h = "" Then Return True
        If IsNumeric(d) And IsNumeric(h) Then Return Val(h) >= Val(d)
        If IsDate(d) And IsDate(h) Then Return CDate(h) >= CDate(d)
        Return String.Compare(h, d, StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    'Message form of validated_rango_informe: "0" when the range is in order.
    Public Function validacion_rango_informe(ByVal desde As Control, ByVal hasta As Control) As String
        If validated_rango_informe(desde, hasta) Then Return "0"
        hasta.Focus()
        Return MensajeRango
    End Function

    'Appends "AND campo >= 'desde' AND campo <= 'hasta' " for each filled end of the range.
    Public Function armar_condiciones_informe(ByVal condiciones As String, ByVal campo As String, ByVal desde As Control, ByVal hasta As Control, ByVal largo As Integer, ByVal tipo As Integer) As String
        If desde.Text.Trim <> "" Then condiciones &= "AND " & campo & " >= CAST('" & desde.Text.Trim.Replace("'", "''") & "' AS VARCHAR(" & largo & ")) "
        If hasta.Text.Trim <> "" Then condiciones &= "AND " & campo & " <= CAST('" & hasta.Text.Trim.Replace("'", "''") & "' AS VARCHAR(" & largo & ")) "
        Return condiciones
    End Function

    'While grabar is enabled, checks the number typed in txt: txt.Tag gets its code and lbl its
    'description; "0" when fine, else the message.
    Public Function validacion_codigo_tabla_dependiente(ByVal grabar As Control, ByVal txt As Control, ByVal lbl As Control, ByVal campoCod As String, ByVal tabla As String, ByVal campoDes As String, ByVal campoNum As String, ByVal emp As Object) As String
        If Not grabar.Enabled Then Return "0"
        lbl.Text = ""
        txt.Tag = 0
        If txt.Text.Trim = "" Then Return "0"
        Dim cod As Object = Validar_Tabla(campoCod, tabla, campoNum, txt.Text.Trim, emp)
        If Val(cod) = 0 Then
            txt.Focus()
            Return MensajeInexistente
        End If
        txt.Tag = cod
        lbl.Text = Descripcion_Tabla(campoDes, tabla, campoNum, txt.Text.Trim, emp)
        Return "0"
    End Function

    'While grabar is enabled, checks the number typed in txt (txt.Tag gets its code) and moves on
    'to siguiente; "0" when fine, else the message.
    Public Function crear_validated_codigo(ByVal grabar As Control, ByVal txt As Control, ByVal siguiente As Control, ByVal campoCod As String, ByVal tabla As String, ByVal campoNum As String, ByVal emp As Object) As String
        If Not grabar.Enabled Or txt.Text.Trim = "" Then Return "0"
        Dim cod As Object = Validar_Tabla(campoCod, tabla, campoNum, txt.Text.Trim, emp)
        If Val(cod) = 0 Then
            txt.Tag = 0
            txt.Focus()
            Return MensajeInexistente
        End If
        txt.Tag = cod
        siguiente.Focus()
        Return "0"
    End Function
#End Region

    'The company's rows of tabla as CODIGO, NUMERO, DESCRIPCION for a search list.
    Public Function Buscar(ByVal campoCod As String, ByVal campoNum As String, ByVal campoDes As String, ByVal tabla As String, ByVal emp As Object, ByVal tipo As Integer) As DataTable
        Return Consultar("SELECT " & campoCod & " AS CODIGO, RTRIM(" & campoNum & ") AS NUMERO, RTRIM(" & campoDes & ") AS DESCRIPCION FROM " & tabla & " WHERE CODEMPRESA = @EMPRESA ORDER BY " & campoNum, "@EMPRESA", Texto(emp)).Tables(0)
    End Function

    'Check digit (modulo 11) of a Paraguayan RUC or identity number.
    Public Function getDV(ByVal numero As String) As String
        Dim total As Long = 0, k As Integer = 2
        For i As Integer = numero.Length - 1 To 0 Step -1
            Dim c As Char = Char.ToUpper(numero(i))
            total += If(Char.IsDigit(c), AscW(c) - 48, AscW(c)) * k
            k += 1
            If k > 11 Then k = 2
        Next
        Dim resto As Long = total Mod 11
        Return CStr(If(resto > 1, 11 - resto, 0))
    End Function

    'Number of the cash-desk opening for a desk, company, date and shift; 0 when none.
    Public Function VerificarApertura(ByVal numCaja As Object, ByVal emp As Object, ByVal fecha As String, ByVal operador As String, ByVal codTurno As Object) As Long
        Try
            Dim v As Object = Leer("SELECT ISNULL(MAX(NUMAPERTURA), 0) AS NUMAPERTURA FROM CAJAAPERTURA WHERE NUMCAJA = @CAJA AND CODEMPRESA = @EMPRESA AND CODTURNO = @TURNO AND CAST(CONVERT(VARCHAR(10), FECAPERTURA, 103) AS DATETIME) " & operador & " CAST(@FECHA AS DATETIME)", "NUMAPERTURA",
                                   "@CAJA", Texto(numCaja), "@EMPRESA", Texto(emp), "@TURNO", Texto(codTurno), "@FECHA", Texto(fecha))
            Return CLng(Val(v))
        Catch
            Return 0
        End Try
    End Function

End Class
