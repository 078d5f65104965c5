''' <summary>
''' The Buscar dialog over one table, set up through the shared CodigoBus (key), NumCodigoBus
''' (number), DescripcionBus (description) and NombreTablaBus (table or join) of Principal.
''' sentencia_where ends in "CODEMPRESA =" like MdBuscador's condition (empty: the table's own
''' CODEMPRESA). ResultadoBusqueda.CodBuscar is the chosen row's key.
''' </summary>
Public Class BuscarCodigo
    Inherits Buscar

    Public sentencia_where As String = ""

    Private Sub BuscarCodigo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Name = "BuscarCodigo"
        FiltrarTodas = False
        Cargar_Datos(LeerTabla(Sentencia(NombreTablaBus, DescripcionBus, CodigoBus, NumCodigoBus, sentencia_where, "", "", New String() {}, New String() {}, False)))
    End Sub

End Class
