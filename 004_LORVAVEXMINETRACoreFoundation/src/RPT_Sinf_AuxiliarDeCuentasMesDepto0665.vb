Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Exposes the sections and parameters of the report definition by fixed position. Every index
''' below assumes the definition holds 23 sections, numbered 0 through 22, in this order. Moving,
''' adding or removing a section in the designer shifts the positions, so these accessors would then
''' return the wrong section.
''' </summary>
Public Class RPT_Sinf_AuxiliarDeCuentasMesDepto0665
  Inherits ReportClass

  ''' <summary>
  ''' The setter ignores the value, so the getter always returns the same lookup result.
  ''' </summary>
  Public Overrides Property ResourceName() As String
    Get
      Return ResourceStrings2.Lookup(889372446)
    End Get
    Set
    End Set
  End Property

  ''' <summary>
  ''' Always True. The empty setter means an assignment has no effect.
  ''' </summary>
  Public Overrides Property NewGenerator() As Boolean
    Get
      Return True
    End Get
    Set
    End Set
  End Property

  ''' <summary>
  ''' Uses a different lookup key from ResourceName, so the two names can differ. Only the keys are
  ''' fixed here.
  ''' </summary>
  Public Overrides Property FullResourceName() As String
    Get
      Return ResourceStrings2.Lookup(889371852)
    End Get
    Set
    End Set
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(0) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property ReportHeaderSection1() As Section
    Get
      ' The report header comes first and the page header second, ahead of every group section.
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(1) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property PageHeaderSection1() As Section
    Get
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(2) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection2() As Section
    Get
      ' Group headers are numbered 2 through 8 in position order, but that pattern breaks at
      ' positions 9 and 10.
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(3) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection3() As Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(4) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection4() As Section
    Get
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(5) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection5() As Section
    Get
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(6) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection6() As Section
    Get
      Return Me.ReportDefinition.Sections(6)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(7) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection7() As Section
    Get
      Return Me.ReportDefinition.Sections(7)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(8) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection8() As Section
    Get
      Return Me.ReportDefinition.Sections(8)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(9) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection1() As Section
    Get
      ' Group header 1 sits at position 9, below group 8, so the number in its name does not give
      ' its position.
      Return Me.ReportDefinition.Sections(9)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(10) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupHeaderSection9() As Section
    Get
      ' Group header 9 is the innermost group and sits just above the detail section.
      Return Me.ReportDefinition.Sections(10)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(11) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property DetailSection1() As Section
    Get
      ' The detail section is at position 11, the midpoint of 0 through 22. Each header at
      ' position i pairs with the footer at 22 minus i. For example, header 9 at position 10 pairs
      ' with footer 9 at position 12, and header 2 at position 2 pairs with footer 2 at position
      ' 20.
      Return Me.ReportDefinition.Sections(11)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(12) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection9() As Section
    Get
      ' Footers close the groups in reverse order, so the innermost footer comes first.
      Return Me.ReportDefinition.Sections(12)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(13) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection1() As Section
    Get
      ' Footer 1 is at position 13, paired with header 1 at position 9, because 9 plus 13 equals
      ' 22.
      Return Me.ReportDefinition.Sections(13)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(14) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection8() As Section
    Get
      ' From here down to position 20, the footer numbers fall from 8 to 2 as their positions
      ' rise.
      Return Me.ReportDefinition.Sections(14)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(15) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection7() As Section
    Get
      Return Me.ReportDefinition.Sections(15)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(16) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection6() As Section
    Get
      Return Me.ReportDefinition.Sections(16)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(17) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection5() As Section
    Get
      Return Me.ReportDefinition.Sections(17)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(18) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection4() As Section
    Get
      Return Me.ReportDefinition.Sections(18)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(19) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection3() As Section
    Get
      Return Me.ReportDefinition.Sections(19)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(20) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property GroupFooterSection2() As Section
    Get
      ' Footer 2 is the outermost group footer, paired with header 2 at position 2.
      Return Me.ReportDefinition.Sections(20)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(21) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property ReportFooterSection1() As Section
    Get
      ' The report footer comes before the page footer in the section list.
      Return Me.ReportDefinition.Sections(21)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportDefinition.Sections(22) object typed as a ReportSection object.  
  '''This is generated for each top-level section in the report designer.
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property PageFooterSection1() As Section
    Get
      ' The page footer takes the last position, 22.
      Return Me.ReportDefinition.Sections(22)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportClass.DataDefinition.ParameterFields(0) object typed as a ParameterField.  
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property Parameter_MES() As IParameterField
    Get
      ' The parameter positions follow the order in the report definition: month first, then year,
      ' then account, then department. Code that fills ParameterFields by position must keep this
      ' order.
      Return Me.DataDefinition.ParameterFields(0)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportClass.DataDefinition.ParameterFields(1) object typed as a ParameterField.  
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property Parameter_ANIO() As IParameterField
    Get
      ' The year sits at position 1, after the month, even though the report filters by year
      ' before month.
      Return Me.DataDefinition.ParameterFields(1)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportClass.DataDefinition.ParameterFields(2) object typed as a ParameterField.  
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property Parameter_CUENTA() As IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(2)
    End Get
  End Property

  '''<summary>
  '''Gets the ReportClass.DataDefinition.ParameterFields(3) object typed as a ParameterField.  
  '''</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public ReadOnly Property Parameter_DEPTO() As IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(3)
    End Get
  End Property

End Class
