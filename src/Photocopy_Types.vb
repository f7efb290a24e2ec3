''' <summary>
''' Typed Crystal Reports wrapper that binds the class to the report stored as the embedded resource
''' "Photocopy Types.rpt" and gives typed access to its first five sections by position. The
''' resource name properties return fixed strings and ignore assignments, so callers cannot point
''' the class at another report. The section properties read straight from ReportDefinition at each
''' call and keep no state of their own.
''' </summary>
Public Class Photocopy_Types
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' The short name of the report file; the setter discards any value, so this name always stays
    ''' fixed.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Photocopy Types.rpt"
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
    ''' <summary>
    ''' The name carries a namespace prefix ahead of the file name, matching how an embedded
    ''' resource is named in the assembly; like the others, writes are ignored.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "TelteNia.Photocopy Types.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' The attributes hide each section from the property grid and keep it out of
    ''' designer-serialized code. SectionN returns Sections(N - 1), so Section1 is index 0 and
    ''' Section5 is index 4.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class
