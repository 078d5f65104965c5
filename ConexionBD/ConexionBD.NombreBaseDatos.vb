' Members of ConexionBD that frmClientesTalleres (Clientes/src) calls, written from its callers.
Partial Public Class ConexionBD

    ' The name of the connection's database (the registrations' child tables are read through it).
    Public ReadOnly Property nombre As String
        Get
            Return conexion.Database
        End Get
    End Property

End Class
