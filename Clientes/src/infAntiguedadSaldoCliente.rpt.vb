''' <summary>
''' Typed Crystal Reports wrapper for the embedded infAntiguedadSaldoCliente.rpt layout, with a
''' cacheable companion. infAntiguedadSaldoCliente loads the definition named by ResourceName and
''' exposes five sections, Section1 to Section5, mapped in order to indexes 0 to 4.
''' CachedinfAntiguedadSaldoCliente implements ICachedReport, handing new report instances to the
''' Crystal viewer or cache through CreateReport. It reports caching as enabled with the default
''' timeout and no shared logon.
''' </summary>
Public Class infAntiguedadSaldoCliente
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' This name must match the embedded .rpt resource the engine loads. The setter ignores its value.
''' </summary>
Public Overrides Property ResourceName() As String
 Get
  Return "infAntiguedadSaldoCliente.rpt"
 End Get
 Set (ByVal Value As String)
  ' Do nothing
 End Set
End Property
''' <summary>
''' These attributes keep the section out of the property grid and out of designer-generated code.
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
        ' SectionN returns index N-1, so the layout needs at least five sections for Section5 to
        ' resolve.
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property

End Class

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedinfAntiguedadSaldoCliente
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' True marks the report as cacheable; assignments are ignored by the empty setter.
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

''' <summary>
''' Uses the Crystal default cache timeout; setting it has no effect.
''' </summary>
Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
        Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set
    End Set
End Property

''' <summary>
''' Every call returns a fresh report that shares this component's Site, so it sits in the same
''' container.
''' </summary>
Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim Report As infAntiguedadSaldoCliente
    Report = New infAntiguedadSaldoCliente
    Report.Site = Me.Site
    Return Report
End Function

''' <summary>
''' The request is not used. Nothing is returned so the caching service falls back to its own
''' default key.
''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String
    key = Nothing

    Return key
End Function

End Class
