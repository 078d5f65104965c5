''' <summary>
''' Typed Crystal Reports wrapper for the ImpFormatoPagare.rpt layout embedded in the assembly, plus
''' a cacheable companion component. ImpFormatoPagare loads its layout through ResourceName and
''' exposes its five sections by position. CachedImpFormatoPagare implements ICachedReport, so a
''' Crystal viewer or cache can get fresh ImpFormatoPagare instances from CreateReport. It reports
''' caching as enabled, uses the default timeout and does not share database logon.
''' </summary>
Public Class ImpFormatoPagare
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' The engine loads the layout from the embedded resource with this name. The setter discards any
''' value, so the name stays fixed.
''' </summary>
Public Overrides Property ResourceName() As String
 Get
  Return "ImpFormatoPagare.rpt"
 End Get
 Set (ByVal Value As String)
  ' Do nothing
 End Set
End Property
''' <summary>
''' These attributes hide each section from the property grid and keep the designer from serializing
''' it.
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
Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Property names do not follow position: Section6 is index 2, Section4 is index 3 and
        ' Section5 is index 4.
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
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property

End Class

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedImpFormatoPagare
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' True lets the Crystal caching service keep and reuse instances; the empty setter ignores
''' assignments.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
        Return True
    End Get
    Set
    End Set
End Property

''' <summary>
''' False keeps database logon information from being shared through the cached report.
''' </summary>
Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
        Return False
    End Get
    Set
    End Set
End Property

Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
        Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set
    End Set
End Property

''' <summary>
''' Each call builds a new report and gives it this component's Site, so it joins the same
''' container.
''' </summary>
Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim Report As ImpFormatoPagare
    Report = New ImpFormatoPagare
    Report.Site = Me.Site
    Return Report
End Function

''' <summary>
''' The request is ignored, and returning Nothing leaves the cache key to the caching service's
''' default.
''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String
    key = Nothing

    Return key
End Function

End Class
