''' <summary>
''' Report 'Estado Civil', the one CachedInfEstadoCivil (SentInformes.Designer.vb) makes. Its layout
''' InfEstadoCivil.rpt is not in the repository: the Crystal Reports stand-in shows the data handed
''' to SetDataSource.
''' </summary>
Public Class InfEstadoCivil
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "InfEstadoCivil.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Clientes.InfEstadoCivil.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
