' Wraps the repPrinting.rpt report embedded in the ElreRo assembly as a typed ReportClass. The
' report engine finds the report layout through ResourceName and FullResourceName, and both return
' fixed strings. Each setter ignores the value assigned. Section1 to Section5 give access to the
' report's sections by position, indexes 0 to 4.
Imports System.ComponentModel

''' <summary>
''' CachedrepPrinting creates this class and returns it as a ReportDocument.
''' </summary>
Public Class repPrinting
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' This short name must match the embedded .rpt file. The setter discards assignments, so the
    ''' name cannot be pointed at another file.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "repPrinting.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True; the setter ignores assignments.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The full name joins the root namespace and the file name, "ElreRo" + "." +
    ''' "repPrinting.rpt". If either part is renamed, the engine will look up a different manifest
    ''' resource name.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "ElreRo.repPrinting.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region "Report Sections"
    ''' <summary>
    ''' Hidden from the property grid and from designer code. It returns the first section by
    ''' position, so reordering sections in the .rpt changes which section each property returns.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    ''' <summary>
    ''' Index 4 assumes the report defines at least five sections; Sections(4) is looked up fresh on
    ''' each read.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
#End Region

End Class
