'Pais, Departamento, Ciudad and Zona: insert, read, change, read, delete, each through its own class.
'Every test works in company 9811 and removes that company's rows before and after.
Public Class GeografiaTests

    Private Const Emp As Integer = 9811
    Private Shared ReadOnly Tablas() As String = {"ZONA", "CIUDAD", "DEPARTAMENTO", "PAIS"}

    Public Sub New()
        Limpiar(Emp, Tablas)
    End Sub

    Private Shared Function NuevoPais() As Integer
        Return New SentPais.Pais().Insertar(0, 1, CStr(Emp), "PY", "Paraguay", "1")
    End Function

    Private Shared Function NuevoDepartamento(ByVal pais As Integer) As Integer
        Return New SentDepartamento.Departamento().Insertar(0, 1, CStr(Emp), "11", "Central", CStr(pais))
    End Function

    Private Shared Function NuevaCiudad(ByVal departamento As Integer) As Integer
        Return New SentCiudad.Ciudad().Insertar(0, 1, CStr(Emp), "1", "Luque", CStr(departamento))
    End Function

    <Fact>
    Public Sub Pais_InsertReadChangeDelete()
        Dim p As New SentPais.Pais
        Try
            Dim cod As Integer = NuevoPais()
            Assert.Equal(cod, CInt(p.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CODPAIS")))
            Dim fila As DataRow = p.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Paraguay", fila("DESPAIS"))
            Assert.Equal("PY", fila("NUMPAIS"))
            Assert.True(p.Modificar(cod, 2, "PY", "República del Paraguay", "0"))
            fila = p.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("República del Paraguay", fila("DESPAIS"))
            Assert.Equal(0, CInt(fila("PRIORIDAD")))
            Assert.Equal(1, p.CargarPais(CStr(Emp)).Tables(0).Rows.Count)
            Assert.True(p.Eliminar(CStr(cod)))
            Assert.Equal(0, p.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Departamento_InsertReadChangeDelete()
        Dim d As New SentDepartamento.Departamento
        Try
            Dim pais As Integer = NuevoPais()
            Dim otroPais As Integer = New SentPais.Pais().Insertar(0, 1, CStr(Emp), "AR", "Argentina", "0")
            Dim cod As Integer = NuevoDepartamento(pais)
            Assert.Equal(cod, CInt(d.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CODDEPARTAMENTO")))
            Dim fila As DataRow = d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Central", fila("DESDEPARTAMENTO"))
            Assert.Equal("PY", fila("NUMPAIS"))
            Assert.True(d.Modificar(cod, 2, "11", "Misiones", CStr(otroPais)))
            fila = d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Misiones", fila("DESDEPARTAMENTO"))
            Assert.Equal("AR", fila("NUMPAIS"))
            Assert.Equal(1, d.CargarDepartamento(CStr(Emp), CStr(otroPais)).Tables(0).Rows.Count)
            Assert.True(d.Eliminar(CStr(cod)))
            Assert.Equal(0, d.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Ciudad_InsertReadChangeDelete()
        Dim c As New SentCiudad.Ciudad
        Try
            Dim pais As Integer = NuevoPais()
            Dim dep As Integer = NuevoDepartamento(pais)
            Dim cod As Integer = NuevaCiudad(dep)
            Assert.Equal(cod, CInt(c.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CODCIUDAD")))
            Assert.Equal("Luque", c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESCIUDAD"))
            Assert.True(c.Modificar(cod, 2, "1", "San Lorenzo", CStr(dep)))
            Assert.Equal("San Lorenzo", c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESCIUDAD"))
            Assert.Equal(1, c.CargarCiudad(CStr(Emp), CStr(pais), CStr(dep)).Tables(0).Rows.Count)
            Assert.True(c.Eliminar(CStr(cod)))
            Assert.Equal(0, c.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

    <Fact>
    Public Sub Zona_InsertReadChangeDelete()
        Dim z As New SentZona.Zona
        Try
            Dim ciudad As Integer = NuevaCiudad(NuevoDepartamento(NuevoPais()))
            Dim cod As Long = z.Insertar(0, 1, CStr(Emp), "Z1", "Zona Norte", CStr(ciudad))
            Assert.Equal(cod, CLng(z.DsRecorrerCodigo(Emp).Tables(0).Rows(0)("CODZONA")))
            Dim fila As DataRow = z.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)
            Assert.Equal("Zona Norte", fila("DESZONA"))
            Assert.Equal("Luque", fila("DESCIUDAD"))
            Assert.True(z.Modificar(CInt(cod), 2, CStr(Emp), "Z1", "Zona Sur", CStr(ciudad)))
            Assert.Equal("Zona Sur", z.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows(0)("DESZONA"))
            Assert.True(z.Eliminar(CStr(cod)))
            Assert.Equal(0, z.DsRecorrerDescripcion(cod, Emp).Tables(0).Rows.Count)
        Finally
            Limpiar(Emp, Tablas)
        End Try
    End Sub

End Class
