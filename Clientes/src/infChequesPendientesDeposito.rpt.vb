''' <summary>
''' Typed Crystal Reports wrapper for the embedded infChequesPendientesDeposito.rpt layout, plus a
''' cacheable companion. infChequesPendientesDeposito loads its definition through ResourceName and
''' exposes Section1 to Section5 as indexes 0 to 4 of ReportDefinition.Sections.
''' CachedinfChequesPendientesDeposito implements ICachedReport: callers such as a Crystal viewer or
''' cache obtain new report instances from CreateReport. It has caching enabled, uses the default
''' timeout and does not share database logon.
''' </summary>
Public Class infChequesPendientesDeposito
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' The report engine loads the layout stored as an embedded resource under this name. The setter
''' drops any value passed to it.
''' </summary>
Public Overrides Property ResourceName() As String
 Get
  Return "infChequesPendientesDeposito.rpt"
 End Get
 Set (ByVal Value As String)
  ' Do nothing
 End Set
End Property
''' <summary>
''' These attributes hide the section from the property grid and from designer serialization.
''' </summary>
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(0)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(1)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(2)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(3)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Positions follow the names, so SectionN is index N-1, and the embedded layout must
        ' contain at least five sections.
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property

End Class

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedinfChequesPendientesDeposito
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' Fixed at True, so the caching service may hold and reuse report instances; the setter does
''' nothing.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
        Return True
    End Get
    Set
    End Set
End Property

''' <summary>
''' Fixed at False, so database logon information is not shared through the cached report.
''' </summary>
Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
        Return False
    End Get
    Set
    End Set
End Property

''' <summary>
''' Returns the library default timeout; any assigned value is discarded.
''' </summary>
Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
        Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set
    End Set
End Property

''' <summary>
''' Builds a new report on each call and passes it this component's Site, attaching it to the same
''' container.
''' </summary>
Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim Report As infChequesPendientesDeposito
    Report = New infChequesPendientesDeposito
    Report.Site = Me.Site
    Return Report
End Function

''' <summary>
''' The request is ignored, and Nothing tells the caching service to use its default key.
''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String
    key = Nothing

    Return key
End Function

End Class
