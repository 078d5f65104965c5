' Typed wrapper for the embedded Crystal Reports file infExtractoCuentasNuevo.rpt. The overridden
' resource properties tell the ReportClass base which embedded report to load, and sixteen
' read-only properties return sections of the loaded definition by index. Resource setters are
' empty, so the names cannot be reassigned. Each SectionN getter indexes ReportDefinition.Sections
' on every read, so results follow the section order stored in the .rpt rather than the property
' names.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class infExtractoCuentasNuevo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

  ''' <summary>
  ''' Just calls the base constructor; no report state is set up here.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Property ResourceName() As String
    Get
      ' Short report file name; assignments are ignored.
      Return "infExtractoCuentasNuevo.rpt"
    End Get
    Set
      ' Do nothing
    End Set
  End Property

  Public Overrides Property NewGenerator() As Boolean
    Get
      ' Fixed at True for the ReportClass base to read; setting it has no effect.
      Return True
    End Get
    Set
      ' Do nothing
    End Set
  End Property

  Public Overrides Property FullResourceName() As String
    Get
      ' Full manifest name, root namespace Reportes plus file name; must match the embedded
      ' resource exactly for the report to load.
      Return "Reportes.infExtractoCuentasNuevo.rpt"
    End Get
    Set
      ' Do nothing
    End Set
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Index 0 is the first section of the report definition.
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section18() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Section18 is the second section, index 1, which shows the suffixes are not positions.
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section12() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Indexes are contiguous from 0 to 15 across the sixteen properties; any change to the
      ' section layout in the designer shifts these mappings.
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section15() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(6)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Section3 maps to index 7.
      Return Me.ReportDefinition.Sections(7)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(8)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section14() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(9)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section17() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Section17 maps to index 10.
      Return Me.ReportDefinition.Sections(10)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section8() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(11)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(12)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section16() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Section16 maps to index 13.
      Return Me.ReportDefinition.Sections(13)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(14)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Last index, 15, so the definition must contain at least sixteen sections.
      Return Me.ReportDefinition.Sections(15)
    End Get
  End Property
End Class
