' The host's settings and named resources that frmClientes' pieces read. The settings hold the values
' their callers use (no server of the host's: the sales database is this machine's); the named
' resources are hidden from a reader and nobody has them: every read fails and says so, as
' Empleados/src/EmbeddedResources.vb does.
Namespace My

    Friend NotInheritable Class AjustesFichaClientes
        ' frmClientes.MovimientoStockCliente.vb: 0 leaves the article's stock as it is when a customer's lines are booked.
        Public actstockcli As Integer = 0
        ' frmClientes.AlbaranesVellerel.vb: the sales database the delivery notes' customers are copied from.
        Public VentasConnectionString As String = "Provider=SQLOLEDB;Data Source=127.0.0.1;Initial Catalog=elrivo;Integrated Security=SSPI"
    End Class

    <HideModuleName>
    Friend Module AjustesFichaClientesPropiedad
        Friend ReadOnly Settings As New AjustesFichaClientes
    End Module

End Namespace

Namespace My.Resources

    Friend Module RecursosFichaClientes

        Friend ReadOnly Property FormatoFechaHora As String
            Get
                Throw New Global.System.Resources.MissingManifestResourceException("FichaClientes: el recurso ""FormatoFechaHora"" está oculto y no está disponible.")
            End Get
        End Property

    End Module

End Namespace
