' Describes an internal book that keeps a list of global variables for each book and supplies the
' field layout used to edit them. The shared saveVariables replaces a book's stored rows. It
' deletes every CLS_BOOK_GLOBALVARS row found for the BookId, then inserts one row for each
' non-null element. getGlobalVars reads those rows back into instances of this class that carry
' only BookId and BookField. getTemplateFields loads a template's fields and returns them
' reordered by TabIndex, and GetTemplateFieldStruct builds the fixed two-field layout required by
' the interface. Exceptions in the shared methods are written to the console and turned into
' return values instead of being rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_BOOK_GLOVALVARIABLES
        Inherits CLS_InternalBook
        Implements IInternalBook
        ''' <summary>
        ''' FixedHeaderTable returns this value, and as a Const it is the same for every instance.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
        ''' <summary>
        ''' getGlobalVars fills both properties from a stored row, while saveVariables reads only
        ''' BookField from each element and takes the book from its own BookId argument.
        ''' </summary>
        Public Property BookId As Integer
        Public Property BookField As String = String.Empty
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return "Variables globales"
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Variables globales para llenar desde anota"
            End Get
        End Property
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Returns the id from the last insert. It returns 0 when BookId is not positive or when no
        ''' non-null element was inserted, and -1 on any exception. Deletion runs before insertion,
        ''' so passing Nothing or an empty array for a positive BookId clears all of that book's
        ''' stored variables.
        ''' </summary>
        Public Shared Function saveVariables(BookId As Integer, Variables() As CLS_BOOK_GLOVALVARIABLES) As Integer
            Try
                Dim intId As Integer
                If BookId > 0 Then

                    ' A CLS_BOOK_GLOBALVARS with only BOOK_Id set is passed to findBy as the
                    ' filter for this book's rows.
                    Dim book As CLS_BOOK_GLOBALVARS() = CLS_BOOK_GLOBALVARS.findBy(New CLS_BOOK_GLOBALVARS With {.BOOK_Id = BookId})
                    If book IsNot Nothing Then
                        If book.Length > 0 Then
                            For index As Integer = 0 To book.Length - 1
                                Dim var As CLS_BOOK_GLOBALVARS = book(index)
                                If var IsNot Nothing Then
                                    var.Delete()
                                End If
                            Next

                        End If


                    End If
                    If Variables IsNot Nothing AndAlso Variables.Length > 0 Then
                        For intGlobalVar As Integer = 0 To Variables.Length - 1
                            Dim x As CLS_BOOK_GLOVALVARIABLES = Variables(intGlobalVar)


                            If x IsNot Nothing Then
                                ' Each row takes the BookId argument and the element's own
                                ' BookField.
                                intId = New DataLayer.CLS_BOOK_GLOBALVARS With {.BOOK_Id = BookId, .Book_Field = x.BookField}.insert
                            End If
                        Next
                    End If
                    ' Each insert overwrites intId, so only the last id survives: three non-null
                    ' elements return the id of the third insert.
                    saveVariables = intId
                End If
            Catch ex As Exception
                Console.WriteLine("saveVariables :" & ex.TargetSite.Name & " Message: " & ex.Message)
                saveVariables = -1
            End Try
        End Function
        ''' <summary>
        ''' Loads the template's section "E" fields through getTemplateFields_SimpleHelp and returns
        ''' them sorted by TabIndex in ascending order. The result is Nothing when the loaded
        ''' collection is Nothing or empty, or when an exception occurs, because getTemplateFields
        ''' is never assigned in those paths.
        ''' </summary>
        Public Shared Function getTemplateFields(TemplateId As Integer) As CLS_Template_Field_Collection


            Try
                Dim listTemplate As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(TemplateId, "E")
                If listTemplate IsNot Nothing Then
                    If listTemplate.Count > 0 Then
                        Dim listEntity As New CLS_Template_Field_Collection

                        ' This local DataTable is used only to sort through Select. It holds the
                        ' name and TabIndex of each field so every sorted row can be matched back
                        ' to its field object.
                        Dim dt As New DataTable("TempFields")
                        dt.Columns.Add("Fieldname", GetType(String))
                        dt.Columns.Add("TabIndex", GetType(Integer))
                        For Each Field As CLS_Template_Fields In listTemplate
                            Dim row As DataRow = dt.NewRow
                            row("Fieldname") = Field.FieldName
                            row("TabIndex") = Field.TabIndex
                            dt.Rows.Add(row)
                        Next
                        ' The empty filter keeps every row, and the sort string orders the rows by
                        ' TabIndex ascending.
                        Dim dtRows() As DataRow = dt.Select(String.Empty, "TabIndex", DataViewRowState.CurrentRows)
                        If dtRows.Length > 0 Then
                            For Each dr As DataRow In dtRows
                                For Each fld As CLS_Template_Fields In listTemplate
                                    ' The name match trims spaces and ignores case, and TabIndex
                                    ' must also be equal. Because Exit For stops at the first hit,
                                    ' two fields with the same normalized name and TabIndex both
                                    ' resolve to the first one, which is then added twice. For
                                    ' example, fields B (TabIndex 4) and A (TabIndex 0) come back
                                    ' in the order A, B.
                                    If dr("Fieldname").ToString.Trim.ToUpper = fld.FieldName.Trim.ToUpper AndAlso dr("TabIndex") = fld.TabIndex Then
                                        listEntity.Add(fld)
                                        Exit For
                                    End If

                                Next
                            Next
                        End If
                        getTemplateFields = listEntity
                    End If
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Console.WriteLine("getColumns MasterBookColumns : " & ex.TargetSite.Name & " Message: " & ex.Message)
                getTemplateFields = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Returns Nothing when BookId is not positive, when findBy yields Nothing or no rows, or
        ''' on an exception. Otherwise it returns one new instance for each stored row, in the order
        ''' findBy returns them.
        ''' </summary>
        Public Shared Function getGlobalVars(BookId As Integer) As CLS_BOOK_GLOVALVARIABLES()
            Dim globals As CLS_BOOK_GLOVALVARIABLES() = Nothing

            Try
                If BookId > 0 Then
                    Dim bookfields As CLS_BOOK_GLOBALVARS() = CLS_BOOK_GLOBALVARS.findBy(New CLS_BOOK_GLOBALVARS With {.BOOK_Id = BookId})

                    If bookfields IsNot Nothing Then
                        Dim list As CLS_BOOK_GLOVALVARIABLES() = New CLS_BOOK_GLOVALVARIABLES() {}
                        If bookfields.Length > 0 Then
                            For Each var As CLS_BOOK_GLOBALVARS In bookfields
                                ' ReDim Preserve list(list.Length) grows the array by one on each
                                ' pass: a length of 2 becomes an upper bound of 2, which is a
                                ' length of 3. The new last slot is then filled.
                                ReDim Preserve list(list.Length)
                                list(list.Length - 1) = New CLS_BOOK_GLOVALVARIABLES
                                list(list.Length - 1).BookId = var.BOOK_Id
                                list(list.Length - 1).BookField = var.Book_Field

                            Next
                            globals = list
                        End If

                    End If
                End If

            Catch ex As Exception
                Console.WriteLine("getGlobalVars : " & ex.TargetSite.Name & " Message: " & ex.Message)
            End Try
            Return globals
        End Function
        ''' <summary>
        ''' Builds the layout fresh on every call. It holds the read-only mandatory PARAM_DESC at
        ''' (5,5) with TabIndex 0 and the read-only mandatory 50-character BOOKFIELD at (5,25) with
        ''' TabIndex 4, both in section "E". Exceptions are logged and rethrown.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim list As CLS_Template_Field_Collection = Nothing
            Try
                list = New CLS_Template_Field_Collection

                Dim Fieldtemplate As New CLS_Template_Fields
                With Fieldtemplate
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Descripcion Libro"
                    .FieldName = "PARAM_DESC"
                    .FieldType = "B"
                    .isMandatory = True
                    .Letter = "K"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 0
                    list.Add(Fieldtemplate)
                End With

                Dim BasicField As New CLS_Template_Fields
                With BasicField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Variable Anota"
                    .FieldName = "BOOKFIELD"
                    .FieldType = "S"
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                    list.Add(BasicField)
                End With

                Return list
            Catch ex As Exception
                Console.WriteLine("GetTemplateFieldStruct :" & ex.Message)
                Throw ex
            End Try

        End Function
    End Class
End Namespace
