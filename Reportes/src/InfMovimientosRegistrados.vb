''' <summary>
''' Report 'Movimientos Registrados': wraps the layout InfMovimientosRegistrados.rpt, fed through SetDataSource.
''' </summary>
Public Class InfMovimientosRegistrados
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "InfMovimientosRegistrados.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.InfMovimientosRegistrados.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
