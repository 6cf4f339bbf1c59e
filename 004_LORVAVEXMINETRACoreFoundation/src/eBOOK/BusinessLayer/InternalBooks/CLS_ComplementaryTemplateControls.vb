' Defines three internal books. Each one describes a fixed form layout as a collection of field
' descriptors, returned by GetTemplateFieldStruct and added in order of increasing Y coordinate
' and tab index. The configuration and report books only supply constant names, a version and
' their field list. The complementary-controls book also forwards loading, searching and saving of
' control records to a data-layer object held in a field, and ConnectionString reads and writes
' that object's connection string directly. Save chooses insert or update from the record Id, and
' GetSourceName looks up a display name for a record's data source according to its source type.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports System.Windows.Forms

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Layout book for the common configuration template: four header fields, all mandatory and
    ''' read-only, placed at X 5 with Y stepping by 20 (5, 25, 45, 65) and TabIndex stepping by 4
    ''' (0, 4, 8, 12).
    ''' </summary>
    Public Class CLS_CommonTemplateConfigBook
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Public constant fixed at True, the same value FixedHeaderTable returns; nothing in this
        ''' file reads it.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' The name is a literal, so every instance of this book reports the same label regardless
        ''' of state.
        ''' </summary>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return "Template padrão de configuração"
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Template padrão de configuração de objectos da aplicação"
            End Get
        End Property

        ''' <summary>
        ''' Taken from Windows Forms Application.ProductVersion, so the reported book version
        ''' follows the running executable rather than any value the book keeps.
        ''' </summary>
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return Application.ProductVersion
            End Get
        End Property

        ''' <summary>
        ''' Constant True for this book, as for the other two books in this file.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection on every call, so a caller may change or reorder the result
        ''' without affecting later calls; the fields come back in the order they are added here.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Try
                Dim vTemplate_Fields As New CLS_Template_Field_Collection
                ' The variable is reused for every field, but a New instance is assigned before
                ' each field is filled, so each Add receives a separately built descriptor.
                Dim vField_Info As New CLS_Template_Fields

                'Template actual para preenchimento automático
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 5
                vField_Info.Description = "(*) Template actual para preenchimento automático:"
                vField_Info.FieldName = "NomeTemplateAutomatico"
                ' Within this file every text-type field has an empty Letter and every combo-type
                ' field has a non-empty one; keep that pairing when changing a field's type.
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = True
                ' SectionType "E" is used for every field placed by explicit coordinates; the only
                ' "D" fields in this file sit at 0,0 in the complementary-controls layout.
                vField_Info.SectionType = "E"
                ' Tab order follows the vertical order: each field below gets TabIndex 4 higher,
                ' so the fourth field ends at 12.
                vField_Info.TabIndex = 0
                vTemplate_Fields.Add(vField_Info)

                'Código do livro
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 25
                vField_Info.Description = "Código do Livro:"
                vField_Info.FieldName = "IdBook"
                ' A combo field with Letter "E", the same pairing the report book uses for its own
                ' IdBook field.
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "E"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 4
                vTemplate_Fields.Add(vField_Info)

                'Nome do Template Actual
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 45
                vField_Info.Description = "Template Actual:"
                ' The field name here is the same text as the label, colon included; the report
                ' book's last field uses that identical name.
                vField_Info.FieldName = "Template Actual:"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 8
                vTemplate_Fields.Add(vField_Info)

                'Separador Decimal
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 65
                vField_Info.Description = "Separador Decimal"
                ' Fourth and last field, labelled as the decimal separator; like the others it is
                ' mandatory, read-only and 50 long.
                vField_Info.FieldName = "CARACTER_NUMERO"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 12
                vTemplate_Fields.Add(vField_Info)

                ' Returns four descriptors in insertion order: NomeTemplateAutomatico, IdBook, the
                ' current-template field and CARACTER_NUMERO.
                Return vTemplate_Fields

            Catch ex As Exception
                ' Failures are written to the console and the same exception is thrown again, so
                ' the caller still sees the error and no partial collection is returned.
                Console.WriteLine("<GetTemplateFieldStruct> Error: " & ex.Message)
                Throw ex
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Layout book for the common report template: nine header fields at X 5, with Y stepping by 20
    ''' from 5 to 165 and TabIndex stepping by 4 from 0 to 32; all but the last are combos.
    ''' </summary>
    Public Class CLS_CommonTemplateReportBook
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Public constant fixed at True, matching FixedHeaderTable; not read in this file.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return "Template padrão de relatórios"
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Template padrão de relatório de objectos da aplicação"
            End Get
        End Property

        ''' <summary>
        ''' Same source as the other books, so all three report the same version string in one
        ''' running process.
        ''' </summary>
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return Application.ProductVersion
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns a new collection of nine descriptors on each call, in the order added below, so
        ''' index 0 is the user field and index 8 is the current-template text field.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Try
                Dim vTemplate_Fields As New CLS_Template_Field_Collection
                Dim vField_Info As New CLS_Template_Fields

                'Id do utilizador
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 5
                vField_Info.Description = "Nome do utilizador:"
                vField_Info.FieldName = "utilizador"
                ' First field is a combo with Letter "E", the same letter given to the IdBook
                ' combo that follows.
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "E"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 0
                vTemplate_Fields.Add(vField_Info)


                'Controlo de Tipo Listbox de valores múltiplos - Detalhe dos Livro
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 25
                vField_Info.Description = "Código do Livro:"
                vField_Info.FieldName = "IdBook"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "E"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 4
                vTemplate_Fields.Add(vField_Info)


                'Controlo de Tipo Listbox de valores múltiplos - Detalhe das Views (fonte de dados)
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 45
                vField_Info.Description = "Código da View Utilizada"
                vField_Info.FieldName = "IdView"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                ' The view combo uses Letter "X", distinct from the "E" of the two combos above
                ' it.
                vField_Info.Letter = "X"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 8
                vTemplate_Fields.Add(vField_Info)

                'Campos utilizados no campo de ordenação
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 65
                ' The label text is used exactly as written; it is display text only and does not
                ' affect FieldName.
                vField_Info.Description = "Campos utilizados στ Ordenação"
                vField_Info.FieldName = "OrderByFields"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "K"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 12
                vTemplate_Fields.Add(vField_Info)

                'Template utilizado     
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 85
                vField_Info.Description = "Template Utilizado:"
                vField_Info.FieldName = "Template_ActualName"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                ' Template_ActualName and Change_Pages below both use Letter "I"; in this layout
                ' Letter values are not unique per field.
                vField_Info.Letter = "I"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 16
                vTemplate_Fields.Add(vField_Info)

                'Mudanças de grupo     
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 105
                vField_Info.Description = "Mudanças por grupos"
                vField_Info.FieldName = "Change_Pages"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "I"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 20
                vTemplate_Fields.Add(vField_Info)

                'Modo de Impressão     
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 125
                vField_Info.Description = "Modo de Impressão"
                vField_Info.FieldName = "Printer_ModeName"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                ' Printer_ModeName is the only field in this layout with Letter "Z".
                vField_Info.Letter = "Z"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 24
                vTemplate_Fields.Add(vField_Info)

                'Máscara Decimal
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 145
                ' Label and field name are the same text, Decimal_Mask.
                vField_Info.Description = "Decimal_Mask"
                vField_Info.FieldName = "Decimal_Mask"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "J"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 28
                vTemplate_Fields.Add(vField_Info)


                'Template Actual
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 165
                vField_Info.Description = "Template Actual:"
                vField_Info.FieldName = "Template Actual:"
                ' The only text field in this layout, hence its empty Letter; it shares its field
                ' name with the configuration book's current-template field.
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 32
                vTemplate_Fields.Add(vField_Info)

                ' Nine descriptors in insertion order, Y 5 through 165.
                Return vTemplate_Fields

            Catch ex As Exception
                ' Logged to the console and rethrown, so callers still receive the failure.
                Console.WriteLine("<GetTemplateFieldStruct> Error: " & ex.Message)
                Throw ex
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Gere os campos de bloqueio definidos nos templates
    ''' </summary>
    Public Class CLS_ComplementaryTemplateControls
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Private field initialised once and not assigned anywhere else in this class, so BookName
        ''' always returns this text.
        ''' </summary>
        Private m_BookName As String = "LOCKING_FIELDS_BOOK"
        Private m_BookDescription As String = "Livro dos campos de bloqueio dos principais templates"
        ''' <summary>
        ''' One data-layer object is created per instance of this book; every record operation below
        ''' and ConnectionString go through this same object.
        ''' </summary>
        Private m_dao As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ComplementaryTemplateControls
        '----------------------------------------------------------------------------------------------------------------
        Public Const m_FixedTableName As Boolean = True
        '----------------------------------------------------------------------------------------------------------------
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Reads and writes the data-layer object's connection string with no copy kept here, so a
        ''' value set on this book is the one the forwarded calls see.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_dao.ConnectionString
            End Get
            Set(ByVal value As String)
                m_dao.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Passes the Id straight to the data layer and returns whatever record object it produces.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_ComplementaryTemplateControlInfo
            Return m_dao.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Forwards to the data layer unchanged; the list of relations for the given Id comes back
        ''' as produced there.
        ''' </summary>
        Public Function GetControlRelations(ByVal Id As Integer) As List(Of CLS_ComplementaryTemplateControlRelationInfo)
            Return m_dao.GetControlRelations(Id)
        End Function

        ''' <summary>
        ''' An Id of 0 marks a record not yet stored: Id 0 goes to Insert, while any other value,
        ''' negatives included, goes to Update. The integer returned is whatever the chosen
        ''' data-layer call returns. A Nothing argument fails with a NullReferenceException when Id
        ''' is read.
        ''' </summary>
        Public Function Save(ByVal ComplementaryControlInfo As CLS_ComplementaryTemplateControlInfo) As Integer
            If ComplementaryControlInfo.Id = 0 Then
                Return m_dao.Insert(ComplementaryControlInfo)
            Else
                Return m_dao.Update(ComplementaryControlInfo)
            End If
        End Function

        ''' <summary>
        ''' Looks up a display name for a control's data source. A name is sought only when the
        ''' control has a positive SourceId and ControlType 0; in every other case the result is an
        ''' empty string.
        ''' </summary>
        Public Function GetSourceName(ByVal ComplementaryControlInfo As CLS_ComplementaryTemplateControlInfo) As String
            Dim funcRes As String = String.Empty
            Dim complementaryControl = ComplementaryControlInfo
            Try
                ' AndAlso stops at the first false test. For example, SourceId 12 with ControlType
                ' 1 skips the lookup and returns "", and SourceId 0 returns "" whatever the type.
                ' A Nothing argument raises inside the Try and is logged and rethrown.
                If complementaryControl.SourceId > 0 AndAlso complementaryControl.ControlType = 0 Then
                    ' Only the Book, View and Report source types are handled; any other
                    ' SourceType matches no case and leaves funcRes empty.
                    Select Case complementaryControl.SourceType
                        Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Book
                            ' Builds a new book object on each call and asks it for the name
                            ' belonging to SourceId.
                            funcRes = (New CLS_Book()).GetBookName(complementaryControl.SourceId)
                            Exit Select
                        Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.View
                            ' The view is constructed from SourceId and its Description is taken
                            ' as the source name.
                            Dim viewInfo As New CLS_View(complementaryControl.SourceId)
                            funcRes = viewInfo.Description
                            Exit Select
                        Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Report
                            ' A new report business object is created for each lookup and returns
                            ' the report name for SourceId.
                            Dim reportBal As New CLS_ReportBAL()
                            funcRes = reportBal.GetReportName(complementaryControl.SourceId)
                            Exit Select
                    End Select
                Else
                    complementaryControl = Nothing
                End If
            Catch ex As Exception
                ' Any failure in a lookup is written to the console and rethrown, so an empty
                ' string is returned only when no lookup was attempted or matched.
                Console.WriteLine("<GetSourceName> Error: " & ex.Message)
                Throw ex
            End Try
            ' Holds the looked-up name, or the empty string it started with when no case ran.
            Return funcRes
        End Function

        ''' <summary>
        ''' Passes the given control object to the data layer as the search argument and returns its
        ''' list unchanged.
        ''' </summary>
        Public Function FindBy(ByVal Control As CLS_ComplementaryTemplateControlInfo) As List(Of CLS_ComplementaryTemplateControlInfo)
            Return m_dao.FindBy(Control)
        End Function
        '----------------------------------------------------------------------------------------------------------------
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                ' Same application-wide version as the other two books.
                Return Application.ProductVersion
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns a new collection with twelve header ("E") fields followed by two detail ("D")
        ''' fields. Header fields sit at X 5 with Y stepping by 20 from 5 to 225, and each step adds
        ''' 4 to TabIndex except the last.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Try
                Dim vTemplate_Fields As New CLS_Template_Field_Collection
                Dim vField_Info As New CLS_Template_Fields

                'Código do controlo
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 5
                vField_Info.Description = "(*) Código                               :"
                vField_Info.FieldName = "IdControl"
                ' The control code is a combo with Letter "E", mandatory and read-only like every
                ' field up to SourceId.
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "E"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 0
                vTemplate_Fields.Add(vField_Info)

                'Nome do livro pelo qual o template vai automaticamente ser preenchido
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 25
                vField_Info.Description = "(*) Nome do Template do Controlo   :"
                vField_Info.FieldName = "ControlName"
                ' ControlName is a text field, so its Letter is left empty.
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 4
                vTemplate_Fields.Add(vField_Info)

                'Descrição do template do livro complementar
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 45
                vField_Info.Description = "(*) Nome                                          :"
                vField_Info.FieldName = "ControlDescription"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "E"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 8
                vTemplate_Fields.Add(vField_Info)

                'Campo que identifica o objecto online chamado
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 65
                vField_Info.Description = "(*) Livro origem deste controlo :"
                vField_Info.FieldName = "FormCallID"
                ' FormCallID is the only field in this layout with Letter "X".
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "X"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 12
                vTemplate_Fields.Add(vField_Info)
                'Template utilizado
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 85
                vField_Info.Description = "(*) Template actual para preenchimento automático:"
                ' Same field name as the first field of the configuration book, but here it is a
                ' combo with Letter "K" instead of a text field.
                vField_Info.FieldName = "NomeTemplateAutomatico"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "K"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 16
                vTemplate_Fields.Add(vField_Info)

                'Tipo de bloqueio
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 105
                vField_Info.Description = "Tipo de bloqueio              :"
                vField_Info.FieldName = "BlockType"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "I"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 20
                vTemplate_Fields.Add(vField_Info)

                'Tipo de bloqueio actual
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 125
                vField_Info.Description = "Controlo                               :"
                ' Its name matches the ControlType property that GetSourceName requires to be 0
                ' before it looks up a source name.
                vField_Info.FieldName = "ControlType"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "I"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 24
                vTemplate_Fields.Add(vField_Info)
                'Tipo de bloqueio2
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 145
                vField_Info.Description = "Bloqueio interno (lista ou view) :"
                vField_Info.FieldName = "InternalBlock"
                ' InternalBlock is the only field here with Letter "Z".
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "Z"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 28
                vTemplate_Fields.Add(vField_Info)

                'Tipo de objecto activo
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 165
                vField_Info.Description = "Tipo de origem dos dados  :"
                ' Shares its name with the SourceType property that GetSourceName switches on to
                ' choose between book, view and report lookups.
                vField_Info.FieldName = "SourceType"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "J"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 32
                vTemplate_Fields.Add(vField_Info)

                'Objecto activo origem dos dados deste controlo
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 185
                vField_Info.Description = "Lista/view associada        :"
                ' Shares its name with the SourceId property, which must be positive for
                ' GetSourceName to look anything up.
                vField_Info.FieldName = "SourceId"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = "M"
                vField_Info.Read_Only = True
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 36
                vTemplate_Fields.Add(vField_Info)

                'Template bloqueante
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 205
                vField_Info.Description = "Template livro origem       :"
                ' The only header text field that is optional and editable, and it allows 1000
                ' characters, far more than the 50 of the fixed fields.
                vField_Info.FieldName = "ControlBlockTemplateName"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = False
                vField_Info.Length = 1000
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = False
                vField_Info.SectionType = "E"
                vField_Info.TabIndex = 40
                vTemplate_Fields.Add(vField_Info)

                'Valor por defeito do campo associado a este controlo
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 5
                vField_Info.Coord_Y = 225
                vField_Info.Description = "Valor por defeito no template/objecto associado:"
                vField_Info.FieldName = "DefaultValue"
                ' Optional and editable combo with Letter "C" and length 100, the last header
                ' field at Y 225.
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Combo
                vField_Info.isMandatory = False
                vField_Info.Length = 100
                vField_Info.Letter = "C"
                vField_Info.Read_Only = False
                vField_Info.SectionType = "E"
                ' TabIndex goes from 40 to 45 here instead of 44; it still sorts after every
                ' earlier header field.
                vField_Info.TabIndex = 45
                vTemplate_Fields.Add(vField_Info)

                ' Detail-section fields carry coordinates 0,0 and restart TabIndex at 0, separate
                ' from the header numbering; both are mandatory, read-only, 50-long text fields.
                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 0
                vField_Info.Coord_Y = 0
                vField_Info.Description = "Campo Bloqueado  :"
                vField_Info.FieldName = "Field_Name"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = True
                vField_Info.SectionType = "D"
                vField_Info.TabIndex = 0
                vTemplate_Fields.Add(vField_Info)

                vField_Info = New CLS_Template_Fields
                vField_Info.Coord_X = 0
                vField_Info.Coord_Y = 0
                ' Label and field name are the same text, Control_Name, the second of the two
                ' detail fields.
                vField_Info.Description = "Control_Name"
                vField_Info.FieldName = "Control_Name"
                vField_Info.FieldType = ConstTemplateFieldTypes.g_FieldType_Basic_Text
                vField_Info.isMandatory = True
                vField_Info.Length = 50
                vField_Info.Letter = String.Empty
                vField_Info.Read_Only = True
                vField_Info.SectionType = "D"
                vField_Info.TabIndex = 4
                vTemplate_Fields.Add(vField_Info)

                ' Fourteen descriptors in insertion order: the twelve header fields, then
                ' Field_Name and Control_Name.
                Return vTemplate_Fields
            Catch ex As Exception
                ' Logged with the method name and rethrown, so the caller gets the exception
                ' instead of a partly built layout.
                Console.WriteLine("<GetTemplateFieldStruct> Error: " & ex.Message)
                Throw ex
            End Try

        End Function

    End Class

End Namespace
