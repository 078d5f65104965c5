''' <summary>
''' Typed wrapper for the customer list report, which has seven sections and no cache factory.
''' </summary>
Public Class infClientes1
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

''' <summary>
''' Takes no arguments and only calls the base ReportClass constructor, so an instance holds no
''' state of its own beyond what the base sets up.
''' </summary>
Public Sub New()
  MyBase.New
End Sub

''' <summary>
''' The setter discards its argument. The embedded .rpt must keep this exact name.
''' </summary>
Public Overrides Property ResourceName() As String
 Get
  ' The value is a fixed literal, so every instance reports the same name, and reading the
  ' property right after an assignment still gives this string.
  Return "infClientes1.rpt"
 End Get
 Set (ByVal Value As String)
  ' Do nothing
 End Set
End Property
''' <summary>
''' Sections are fetched by position. Names run 1, 2, 6, 3, 7, 4, 5 against positions 0 to 6, so
''' Section7 is the fifth section.
''' </summary>
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' The index alone picks the section, so reordering sections in the .rpt changes what each
        ' of these properties returns, even though the names stay the same.
        Return Me.ReportDefinition.Sections(0)
    End Get
End Property
''' <summary>
''' The two attributes hide each section property from the property grid and keep the designer from
''' writing it into generated code; all seven properties carry the same pair.
''' </summary>
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(1)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Index 2 makes Section6 the third section, not the sixth.
        Return Me.ReportDefinition.Sections(2)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Index 3 makes Section3 the fourth section.
        Return Me.ReportDefinition.Sections(3)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Index 5 makes Section4 the sixth section.
        Return Me.ReportDefinition.Sections(5)
    End Get
End Property
<System.ComponentModel.BrowsableAttribute(false),System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Index 6 is the highest position any property reads, so the report must have all seven
        ' sections for every accessor to return one.
        Return Me.ReportDefinition.Sections(6)
    End Get
End Property

End Class
