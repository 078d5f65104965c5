'Sales targets: sentMetasBI (a year's monthly targets of one administrative centre), insert, read, change, read,
'delete through its own class with the detail table and centre code the targets screen hands it, in company 9820.
Public Class MetasTests

    Private Const Emp As Integer = 9820
    Private Shared ReadOnly Tablas() As String = {"METAS", "COMISIONADMINISTRATIVA", "USUARIO"}

    Public Sub New()
        Terminar()
        'The centre's number (7) differs from its code (98201), as codes are MAX + 1 and numbers are typed.
        Ejecutar({"INSERT INTO COMISIONADMINISTRATIVA(CODCOMISIONADMINISTRATIVA, CODEMPRESA, NUMCOMISIONADMINISTRATIVA, DESCOMISIONADMINISTRATIVA) VALUES(98201, @p0, '7', 'Centro Sur')",
                 "INSERT INTO USUARIO(CODUSUARIO, CODEMPRESA, DESUSUARIO, NIVELCUENTA) VALUES(98201, @p0, 'ANA', 1)"}, Emp)
    End Sub

    Private Shared Sub Terminar()
        Limpiar(Emp, Tablas)
        Ejecutar({"DELETE FROM AUDITORIATABLAS WHERE EMPRESA = @p0"}, Emp)
    End Sub

    'The grid of the targets screen: the centre column holds the centre's number as typed.
    Private Shared Function Detalle(ByVal verde As String) As DataTable
        Dim dt As New DataTable
        For Each c As String In {"Lin", "CodAnho", "CODCENTRO", "Mes", "DesMes", "VERDE", "AMARILLO", "ROJO"}
            dt.Columns.Add(c)
        Next
        dt.Rows.Add(1, "2024", "7", "1", "ENERO", verde, "800.000", "500.000")
        dt.Rows.Add(2, "2024", "7", "2", "FEBRERO", verde, "800.000", "500.000")
        Return dt
    End Function

    <Fact>
    Public Sub Metas_InsertReadChangeDelete()
        Dim m As New sentMetasBI.Metas
        Try
            Assert.NotEqual(0L, m.Insertar(Detalle("1.000.000"), "98201", 98201, Emp))
            Dim clave As DataRow = m.DsRecorrerCodigo(Emp).Tables(0).Rows(0)
            Assert.Equal(98201L, CLng(clave("CODCENTRO")))
            Dim filas As DataRowCollection = m.DsRecorrerDescripcion(2024, 98201, "").Tables(0).Rows
            Assert.Equal(2, filas.Count)
            Assert.Equal("Centro Sur", filas(0)("desCentro"))
            Assert.Equal(1000000D, CDec(filas(0)("VERDE")))
            Assert.NotEqual(0L, m.Modificar(Detalle("1.200.000"), "98201", 98201, Emp))
            filas = m.DsRecorrerDescripcion(2024, 98201, "").Tables(0).Rows
            Assert.Equal(2, filas.Count)
            Assert.Equal(1200000D, CDec(filas(1)("VERDE")))
            Assert.True(m.Eliminar(Detalle("1.200.000"), "2024", "98201", 98201, Emp))
            Assert.Equal(0, m.DsRecorrerDescripcion(2024, 98201, "").Tables(0).Rows.Count)
            Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM AUDITORIATABLAS WHERE EMPRESA = @p0 AND USUARIO = 'ANA'", Emp)))
        Finally
            Terminar()
        End Try
    End Sub

End Class
