Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine

Public Class RPT_Sinf_AuxiliarDeCuentasMesDeptoNiv0670
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    '''<summary>
    '''Gets or sets the value of the ResourceName property.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            Return (ResourceStrings2.Lookup(889372062))
        End Get
        Set
            ' Do nothing
        End Set
    End Property
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return (True)
        End Get
        Set
            ' Do nothing
        End Set
    End Property
    '''<summary>
    '''Gets or sets the value of the FullResourceName property.
    '''</summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return (ResourceStrings2.Lookup(889371985))
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    '''<summary>
    '''Gets the ReportHeaderSection1 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection1() As Section
        Get
            Return (Me.ReportDefinition.Sections(0))
        End Get
    End Property

    '''<summary>
    '''Gets the PageHeaderSection1 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As Section
        Get
            Return (Me.ReportDefinition.Sections(1))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection2 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection2() As Section
        Get
            Return (Me.ReportDefinition.Sections(2))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection3 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection3() As Section
        Get
            Return (Me.ReportDefinition.Sections(3))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection4 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection4() As Section
        Get
            Return (Me.ReportDefinition.Sections(4))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection5 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection5() As Section
        Get
            Return (Me.ReportDefinition.Sections(5))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection6 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection6() As Section
        Get
            Return (Me.ReportDefinition.Sections(6))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection7 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection7() As Section
        Get
            Return (Me.ReportDefinition.Sections(7))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection8 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection8() As Section
        Get
            Return (Me.ReportDefinition.Sections(8))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection1 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As Section
        Get
            Return (Me.ReportDefinition.Sections(9))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupHeaderSection9 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection9() As Section
        Get
            Return (Me.ReportDefinition.Sections(10))
        End Get
    End Property

    '''<summary>
    '''Gets the DetailSection1 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As Section
        Get
            Return (Me.ReportDefinition.Sections(11))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection9 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection9() As Section
        Get
            Return (Me.ReportDefinition.Sections(12))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection1 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As Section
        Get
            Return (Me.ReportDefinition.Sections(13))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection8 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection8() As Section
        Get
            Return (Me.ReportDefinition.Sections(14))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection7 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection7() As Section
        Get
            Return (Me.ReportDefinition.Sections(15))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection6 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection6() As Section
        Get
            Return (Me.ReportDefinition.Sections(16))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection5 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection5() As Section
        Get
            Return (Me.ReportDefinition.Sections(17))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection4 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection4() As Section
        Get
            Return (Me.ReportDefinition.Sections(18))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection3 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection3() As Section
        Get
            Return (Me.ReportDefinition.Sections(19))
        End Get
    End Property

    '''<summary>
    '''Gets the GroupFooterSection2 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection2() As Section
        Get
            Return (Me.ReportDefinition.Sections(20))
        End Get
    End Property

    '''<summary>
    '''Gets the ReportFooterSection1 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As Section
        Get
            Return (Me.ReportDefinition.Sections(21))
        End Get
    End Property

    '''<summary>
    '''Gets the PageFooterSection1 section.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As Section
        Get
            Return (Me.ReportDefinition.Sections(22))
        End Get
    End Property

    '''<summary>
    '''Gets the Parameter_MES parameter field.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MES() As CrystalDecisions.Shared.IParameterField
        Get
            Return(Me.DataDefinition.ParameterFields(0))
        End Get
    End Property

    '''<summary>
    '''Gets the Parameter_ANIO parameter field.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField
        Get
            Return(Me.DataDefinition.ParameterFields(1))
        End Get
    End Property

    '''<summary>
    '''Gets the Parameter_CUENTA parameter field.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CUENTA() As CrystalDecisions.Shared.IParameterField
        Get
            Return(Me.DataDefinition.ParameterFields(2))
        End Get
    End Property

    '''<summary>
    '''Gets the Parameter_DEPTO parameter field.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DEPTO() As CrystalDecisions.Shared.IParameterField
        Get
            Return(Me.DataDefinition.ParameterFields(3))
        End Get
    End Property

    '''<summary>
    '''Gets the Parameter_NIVEL parameter field.
    '''</summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NIVEL() As CrystalDecisions.Shared.IParameterField
        Get
            Return(Me.DataDefinition.ParameterFields(4))
        End Get
    End Property


End Class
