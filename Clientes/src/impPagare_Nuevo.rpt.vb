''' <summary>
''' Typed Crystal Reports wrapper for the embedded impPagare_Nuevo.rpt layout, plus a cacheable
''' companion component. impPagare_Nuevo loads its definition through ResourceName and exposes six
''' report sections by their position in ReportDefinition.Sections. CachedimpPagare_Nuevo implements
''' ICachedReport: the Crystal viewer or cache calls CreateReport for new impPagare_Nuevo instances.
''' Caching is on, the timeout is the library default and database logon is not shared.
''' </summary>
Public Class impPagare_Nuevo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' The engine finds the layout as an embedded resource under this exact name. The setter does
''' nothing, so assignments are silently dropped.
''' </summary>
Public Overrides Property ResourceName() As String
 Get
  Return "impPagare_Nuevo.rpt"
 End Get
 Set (ByVal Value As String)
  ' Do nothing
 End Set
End Property
''' <summary>
''' Each section property is hidden from the property grid and excluded from designer serialization.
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
        ' Names and positions differ here: Section6 is index 2, then Section3, Section4 and
        ' Section5 are indexes 3, 4 and 5.
        Return Me.ReportDefinition.Sections(2)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(3)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Index 5 only works if the embedded layout has at least six sections.
        Return Me.ReportDefinition.Sections(5)
    End Get
End Property

End Class

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedimpPagare_Nuevo
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' Always True, which lets the caching service store and reuse report instances; any set is
''' ignored.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
        Return True
    End Get
    Set
    End Set
End Property

''' <summary>
''' Always False, so database logon information is not shared through the cached report.
''' </summary>
Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
        Return False
    End Get
    Set
    End Set
End Property

''' <summary>
''' Returns the library's default timeout constant; the empty setter ignores any new value.
''' </summary>
Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
        Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set
    End Set
End Property

''' <summary>
''' A new impPagare_Nuevo is built on every call and receives this component's Site, placing it in
''' the same container.
''' </summary>
Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim Report As impPagare_Nuevo
    Report = New impPagare_Nuevo
    Report.Site = Me.Site
    Return Report
End Function

''' <summary>
''' The request argument is unused. Returning Nothing lets the caching service choose its default
''' key.
''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String
    key = Nothing

    Return key
End Function

End Class
