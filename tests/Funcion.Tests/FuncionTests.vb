'Funcion's helpers, SentAuditoria and a data library on the database stand-in (scripts/db.sh start).
'Each test works in a company code of its own (9901..9906) and removes its rows before and after.
Public Class FuncionTests

    Private Shared Sub Ejecutar(ByVal ParamArray sentencias() As String)
        Dim cnn As New SqlConnection
        Call New BD.ABD().Abrir(cnn)
        Try
            For Each s As String In sentencias
                Call New SqlCommand(s, cnn).ExecuteNonQuery()
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Shared Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Dim cnn As New SqlConnection
        Call New BD.ABD().Abrir(cnn)
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        Finally
            cnn.Close()
        End Try
    End Function

    <Fact>
    Public Sub MaximoMas1_GivesOneOnAnEmptyTable_AndMaxPlusOneAfter()
        Dim f As New Global.Funcion.Funcion
        Dim tabla As String = "RUTAS WHERE CODEMPRESA = 9901"
        Ejecutar("DELETE FROM RUTAS WHERE CODEMPRESA = 9901")
        Dim cnn As New SqlConnection
        Call New BD.ABD().Abrir(cnn)
        Try
            Assert.Equal(1L, f.MaximoMas1("CODRUTA", tabla, cnn))
            Call New SqlCommand("INSERT INTO RUTAS(CODRUTA, CODEMPRESA, NUMRUTA, DESRUTA) VALUES(41, 9901, '41', 'Prueba')", cnn).ExecuteNonQuery()
            Assert.Equal(42L, f.MaximoMas1("CODRUTA", tabla, cnn))
        Finally
            cnn.Close()
            Ejecutar("DELETE FROM RUTAS WHERE CODEMPRESA = 9901")
        End Try
    End Sub

    <Fact>
    Public Sub Descripcion_Tabla_GivesZeroForAnUnknownCode()
        Dim f As New Global.Funcion.Funcion
        Ejecutar("DELETE FROM MONEDA WHERE CODEMPRESA = 9902",
                 "INSERT INTO MONEDA(CODMONEDA, CODEMPRESA, NUMMONEDA, DESMONEDA, DECIMALES, PRIORIDAD) VALUES(99021, 9902, 'GS', 'Guaraníes', 0, 1)")
        Try
            Assert.Equal("Guaraníes", f.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", "GS", 9902))
            Assert.Equal("0", f.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", "XX", 9902))
        Finally
            Ejecutar("DELETE FROM MONEDA WHERE CODEMPRESA = 9902")
        End Try
    End Sub

    <Fact>
    Public Sub Entrar_OpciondeMenu_DeniesAUserWithoutTheModule_AndAllowsOneWithIt()
        Dim f As New Global.Funcion.Funcion
        Dim limpiar() As String = {"DELETE FROM MODULOUSUARIO WHERE CODEMPRESA = 9903", "DELETE FROM MODULOS WHERE CODEMPRESA = 9903",
                                   "DELETE FROM SISTEMAS WHERE CODEMPRESA = 9903", "DELETE FROM USUARIO WHERE CODEMPRESA = 9903"}
        Ejecutar(limpiar)
        Ejecutar("INSERT INTO SISTEMAS(CODSISTEMAS, CODEMPRESA, NUMSISTEMAS, DESSISTEMAS) VALUES(99031, 9903, '77', 'Clientes')",
                 "INSERT INTO MODULOS(CODMODULO, CODSISTEMAS, CODEMPRESA, DESMODULO) VALUES(99031, 99031, 9903, 'Zona')",
                 "INSERT INTO USUARIO(CODUSUARIO, CODEMPRESA, DESUSUARIO, NIVELCUENTA) VALUES(1, 9903, 'ANA', 3)",
                 "INSERT INTO USUARIO(CODUSUARIO, CODEMPRESA, DESUSUARIO, NIVELCUENTA) VALUES(2, 9903, 'LUIS', 3)",
                 "INSERT INTO MODULOUSUARIO(CODMODULO, CODUSUARIO, CODEMPRESA, CONSULTAR, INSERTAR, MODIFICAR, ELIMINAR, INFORME) VALUES(99031, 1, 9903, 1, 1, 1, 1, 1)")
        Try
            Assert.NotEqual(0L, f.Entrar_OpciondeMenu(1L, "Zona", 9903L, 77L))
            Assert.Equal(0L, f.Entrar_OpciondeMenu(2L, "Zona", 9903L, 77L))
        Finally
            Ejecutar(limpiar)
        End Try
    End Sub

    <Fact>
    Public Sub IvaInsertar_WithPriorityOne_ClearsTheCompanysOtherPriorityRows()
        Dim limpiar As String = "DELETE FROM IVA WHERE CODEMPRESA IN (9904, 9905)"
        Ejecutar(limpiar)
        Dim iva As New SentIva.Iva
        Try
            Dim otraEmpresa As Integer = iva.Insertar(1, "9905", "10", "IVA 10", "10", "1,1", "1")
            Dim primera As Integer = iva.Insertar(1, "9904", "10", "IVA 10", "10", "1,1", "1")
            Dim segunda As Integer = iva.Insertar(1, "9904", "5", "IVA 5", "5", "1,05", "1")
            Assert.NotEqual(0, segunda)
            Assert.Equal(0, CInt(Valor("SELECT PRIORIDAD FROM IVA WHERE CODIVA = @p0", primera)))
            Assert.Equal(1, CInt(Valor("SELECT PRIORIDAD FROM IVA WHERE CODIVA = @p0", segunda)))
            Assert.Equal(1, CInt(Valor("SELECT PRIORIDAD FROM IVA WHERE CODIVA = @p0", otraEmpresa)))
        Finally
            Ejecutar(limpiar)
        End Try
    End Sub

    <Fact>
    Public Sub AFailedInsertInsideATransaction_LeavesNoAuditRowBehind()
        Ejecutar("DELETE FROM AUDITORIATABLAS WHERE EMPRESA = 9906")
        Dim cnn As New SqlConnection
        Call New BD.ABD().Abrir(cnn)
        Try
            Dim trans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "PruebaAuditoria")
            Dim cmd As New SqlCommand With {.Connection = cnn, .Transaction = trans}
            Call New SentAuditoria.Auditoria().InsertarTabla("Prueba", "1", "Fila de prueba", 1, 0, 0, 1, 9906, cmd)
            cmd.CommandText = "SELECT COUNT(*) FROM AUDITORIATABLAS WHERE EMPRESA = 9906"
            Assert.Equal(1, CInt(cmd.ExecuteScalar))
            cmd.CommandText = "INSERT INTO TABLAQUENOEXISTE(CODIGO) VALUES(1)"
            Assert.ThrowsAny(Of SqlException)(Sub() cmd.ExecuteNonQuery())
            trans.Rollback("PruebaAuditoria")
        Finally
            cnn.Close()
        End Try
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AUDITORIATABLAS WHERE EMPRESA = 9906")))
    End Sub

End Class
