' Exposes a Crystal Reports document as a typed class by deriving from ReportClass and supplying
' the resource names the engine uses to load its layout. Every section and parameter property
' reads from the collections the engine builds from that loaded report, using a fixed zero-based
' position: 25 sections (0 to 24) and 3 parameter fields (0 to 2). These properties stay correct
' only while the layout keeps that order and count. The class itself holds no state, so each
' getter goes back to the engine's collections on every call.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Drawing.Printing
''' <summary>
''' Deriving from ReportClass supplies the engine's loading and data handling. This class adds only
''' fixed resource names and index-based accessors on top of it.
''' </summary>
Public Class RPT_Sinf_AuxiliarDeCuentasAnioDepto0624
    Inherits ReportClass
    ''' <summary>
    ''' The name comes from ResourceStrings2 by integer key rather than from a literal. The setter
    ''' discards any assignment, so the name can't be redirected at runtime.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return ResourceStrings2.Lookup(889370908)
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns True regardless of what is assigned, because the setter ignores its argument.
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
    ''' Works alongside ResourceName but uses its own integer key for the full form of the resource
    ''' name. As with ResourceName, assignments are dropped, so both names stay fixed for the life
    ''' of the object.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return ResourceStrings2.Lookup(889372369)
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region " Report sections"


#Region " Section Report Header Definitions for section 'ReportHeader'"
    ''' <summary>
    ''' The two attributes keep this accessor, and every one like it below, out of designer code
    ''' serialization and the property grid, so live Section objects are never persisted or edited
    ''' there. Index 0 is the first section in the loaded layout.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'PageHeader'"
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The page header is at index 1, directly after the report header, even though it
            ' repeats on every page.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'GroupHeader'"
    ''' <summary>
    ''' For the group headers at positions 2 through 8, the number in the name matches the index.
    ''' For example, GroupHeaderSection2 returns Sections(2) and GroupHeaderSection8 returns
    ''' Sections(8).
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'GroupHeader1'"
    ''' <summary>
    ''' From here the name and the index no longer match. GroupHeaderSection1 returns Sections(9),
    ''' GroupHeaderSection10 returns Sections(10) and GroupHeaderSection9 returns Sections(11).
    ''' Choose the accessor by the position you need, not by the number in its name.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupHeaderSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'Detail'"
    ''' <summary>
    ''' Sections(12) sits between the last group header (11) and the first group footer (13). Adding
    ''' or removing a group in the layout would shift this index and every index after it, and each
    ''' hard-coded number below would then return a different section.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'GroupFooter'"
    ''' <summary>
    ''' Footer positions mirror the header positions around the detail at 12: a suffix used by the
    ''' header at index i appears on the footer at index 24 minus i. For example,
    ''' GroupHeaderSection9 is at 11 and GroupFooterSection9 is at 13, while GroupHeaderSection10 is
    ''' at 10 and GroupFooterSection10 is at 14.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(14)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'GroupFooter1'"
    ''' <summary>
    ''' Continuing the mirror, GroupHeaderSection1 at 9 pairs with GroupFooterSection1 at 15. The
    ''' footers named 8 down to 2 then fill 16 through 22, so GroupHeaderSection2 at 2 pairs with
    ''' GroupFooterSection2 at 22, since 24 minus 2 is 22.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(15)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(16)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(17)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(18)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(19)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(20)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(21)
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(22)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'ReportFooter'"
    ''' <summary>
    ''' The report footer is at 23, ahead of the page footer. The highest index therefore belongs to
    ''' the page footer, not to the report footer.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(23)
        End Get
    End Property

#End Region


#Region " Section Report Header Definitions for section 'PageFooter'"
    ''' <summary>
    ''' Sections(24) is the last position read here. This property, like all the others, depends on
    ''' the loaded layout actually holding at least 25 sections.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(24)
        End Get
    End Property

#End Region



#End Region

#Region " Parameter Fields "


#Region " Parameter Fields Properties "
    ''' <summary>
    ''' Parameter fields come from DataDefinition rather than ReportDefinition, so they have their
    ''' own order that starts again at 0, independent of the sections. The property returns the
    ''' engine's own field object, so callers work on that field directly.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' This returns whichever field is at position 1 in the definition's parameter order. If that
    ''' parameter is reordered in the layout, this accessor will return whatever field ends up
    ''' second, whatever its name.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Parameter_CUENTA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Position 2 is the last of the three parameter fields used here. Callers that need a
    ''' parameter by position can use these three accessors, which keeps the index numbers in this
    ''' one class.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Parameter_DEPTO() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

#End Region

#End Region

End Class
