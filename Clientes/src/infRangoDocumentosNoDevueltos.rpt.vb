''' <summary>
''' Report 'Documentos no Devueltos': wraps the layout infRangoDocumentosNoDevueltos.rpt, fed through SetDataSource.
''' </summary>
Public Class infRangoDocumentosNoDevueltos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoDocumentosNoDevueltos.rpt"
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
            Return "Clientes.infRangoDocumentosNoDevueltos.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
