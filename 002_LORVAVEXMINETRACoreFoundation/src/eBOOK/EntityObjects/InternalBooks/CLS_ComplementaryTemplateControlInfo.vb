' Describes one control on a complementary template page: its type, page, position, size, tab
' order, the report, book or view it draws data from, and the relations between source fields and
' target prompts.
Namespace eBook.EntityObjects.InternalBooks
  ''' <summary>Clase que almacena la represetacion de un elemento de la clase CLS_ComplementaryTemplateControl</summary>
  <Serializable()> _
  Public Class CLS_ComplementaryTemplateControlInfo

    Public Property Id() As Integer

    Public Property ControlType() As eTemplateComplementaryControlTypes

    Public Property Name() As String

    Public Property Caption() As String

    Public Property CoordX() As Short

    Public Property CoordY() As Short

    Public Property TemplateId() As Integer

    Public Property PageIndex() As Short

    ''' <summary>
    ''' New instances start at height 112 and width 100, while coordinates and page index start at
    ''' zero.
    ''' </summary>
    Public Property Height() As Short = 112

    Public Property Width() As Short = 100

    Public Property SourceType() As eControlSourceTypes

    Public Property SourceId() As Integer

    Public Property TabIndex() As Integer

    ''' <summary>
    ''' Relations is not initialized here, so it stays Nothing until a list is assigned.
    ''' </summary>
    Public Property Relations() As List(Of CLS_ComplementaryTemplateControlRelationInfo)

    ''' <summary>Constructor de la clase CLS_ComplementaryTemplateControlInfo</summary>
    Public Sub New()

    End Sub

    Public Enum eTemplateComplementaryControlTypes
      DataGrid
      Label
      ''' <summary>
      ''' These are aliases: DataGridViewControl equals DataGrid (0), and labelControl and
      ''' SIMPLE_LABEL equal Label (1), so a stored value cannot tell which alias was used.
      ''' </summary>
      DataGridViewControl = DataGrid
      labelControl = Label
      SIMPLE_LABEL = Label
    End Enum

    Public Enum eControlSourceTypes
      ''' <summary>
      ''' None is 0, so an unset SourceType reads as None.
      ''' </summary>
      None
      Report
      Book
      View
    End Enum

  End Class
End Namespace
