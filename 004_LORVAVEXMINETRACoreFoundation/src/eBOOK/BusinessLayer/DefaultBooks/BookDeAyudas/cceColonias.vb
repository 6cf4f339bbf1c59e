' Defines the help catalogue book registered under m_BookName. It builds a three-field entry
' template, wraps it in a book structure, seeds the book's header table and creates or reuses a
' help descriptor that points a lookup at that table. The FieldName values declared in
' GetTemplateFieldCollection are the same column names GetorCreateHelp stores as Field1 to Field3,
' so renaming one means renaming the other. FillHelpBook inserts data only while the header table
' is empty, running SQL commands taken from a resource string inside one transaction.
' GetorCreateHelp returns 0 unless the book already exists with a positive Id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.BusinessLayer.DefaultBooks.BookDeAyudas

    Public Class cceColonias
        ''' <summary>
        ''' Used as the book name and description, the template description, the dataset key and the
        ''' key CLS_MAESTRA resolves to the physical header table, so changing it points every
        ''' method at a different book.
        ''' </summary>
        Public m_BookName As String = "EsColina"
        Dim m_Version As String = "1.1.0.0"

        Public Function GetTemplateFieldCollection() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            'Crear el template del Libro Contable
            Try
                Dim tfc As New CLS_Template_Field_Collection
                Dim field As New CLS_Template_Fields
                field = New CLS_Template_Fields

                ' The inputs share X = 5 and are stacked 20 units apart (Y = 25, 45, 65), all with
                ' width 112.
                field.Coord_X = 5
                field.Coord_Y = 25
                field.Description = "CodigoColonia"
                field.Documentation = "Codigo de Colonia"
                field.FieldName = "CodigoColonia"
                field.FieldType = "SYS.STRING"
                field.Hide = False
                ' The code is limited to 5 characters and, being mandatory, must be filled; Nombre
                ' below allows 300 characters and may be left empty.
                field.Length = 5
                field.isMandatory = True
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"
                field.TabIndex = 1
                field.Width = 112
                tfc.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 45
                field.Description = "CodigoLocalidad"
                field.Documentation = "Codigo de Localidad"
                field.FieldName = "CodigoLocalidad"
                field.FieldType = "SYS.STRING"
                field.Hide = False
                field.Length = 6
                field.isMandatory = True
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"
                field.TabIndex = 1
                field.Width = 112
                tfc.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 65
                field.Description = "Nombre"
                field.Documentation = "Nombre de la Colonia"
                field.FieldName = "Nombre"
                field.FieldType = "SYS.STRING"
                field.Hide = False
                field.Length = 300
                field.isMandatory = False
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"
                field.TabIndex = 2
                field.Width = 112
                tfc.Add(field)

                Return tfc
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try

        End Function

        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim Book As New CLS_BookInfo
            Dim Template As New CLS_Template
            Dim BS As CLS_BookStructure = Nothing
            Try
                Book.Description = m_BookName
                Book.IsForModule = True
                Book.Name = m_BookName
                Template.Description = m_BookName
                Template.Fields = GetTemplateFieldCollection()
                Template.Version = m_Version
                BS = New CLS_BookStructure(AssemblyName, Book, m_BookName, Template)
            Catch ex As Exception
                Throw New Exception(String.Format("Error al obtener las colonias: {0}", ex.Message), ex)
            End Try
            Return BS
        End Function

        ''' <summary>
        ''' Returns True whenever the dataset exposes a header table, whether or not rows were
        ''' inserted; when HeaderTable is Nothing there is no Return, so the Boolean default False
        ''' comes back.
        ''' </summary>
        Public Function FillHelpBook() As Boolean
            Dim BD As New CLS_BookDataset(m_BookName)

            If BD Is Nothing Then Exit Function


            If BD.HeaderTable IsNot Nothing Then
                ' Seeding runs only on an empty table, so calling this again after a successful
                ' fill inserts nothing twice.
                If BD.HeaderTable.Rows.Count = 0 Then
                    'Fill with values
                    Dim BookName As String
                    Dim BookID As Integer

                    'Cargar Colonias
                    Dim MAESTRA As New CLS_MAESTRA

                    ' The resource text contains placeholders for the physical header table name
                    ' and that table's book id, so both are resolved from the book name before
                    ' substitution.
                    BookName = MAESTRA.GetHeaderTableName(m_BookName)
                    BookID = MAESTRA.GetBookIdbyTableName(BookName)
                    ' Each "|"-separated segment of the substituted text is one SQL command; a
                    ' resource with three segments produces three ExecuteNonQuery calls.
                    Dim Registros() As String = ResourceStrings.GetStringV().Replace("##BOOK##", BookName).Replace("##BOOKID##", BookID).Split("|")
                    Dim i As Integer = 0
                    ' All commands share one transaction on the system connection; if any of them
                    ' throws, the commit below is never reached.
                    Dim DataCommand As New CLS_SqlCommandWithTransaction(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    For Each sRegistro As String In Registros
                        i += 1
                        DataCommand.ExecuteNonQuery(sRegistro)
                    Next
                    DataCommand.CommitTransaction()
                End If
                Return True
            End If

        End Function

        Public Function GetorCreateHelp() As Integer
            Dim HelpInfo As CLS_TabEstInfo
            Dim BookInfo As CLS_BookInfo
            Dim HelpID As Integer
            Dim HelpList As List(Of CLS_TabEstInfo)
            Try
                Dim Books As New CLS_Book
                BookInfo = Books.GetBook(m_BookName)
                If BookInfo IsNot Nothing Then
                    'Check if a help book is already defined
                    'If yes, return its id
                    If BookInfo.Id > 0 Then
                        'A Book was found, look for the help  descriptor
                        Dim Help As New CLS_HELP
                        HelpInfo = New CLS_TabEstInfo
                        HelpInfo.Description = "Colinas"
                        ' The search matches on Description only, so the field and header values
                        ' set below play no part in it; with several matches the first one's Id is
                        ' used.
                        HelpList = Help.FindBy(HelpInfo)
                        If HelpList IsNot Nothing AndAlso HelpList.Count > 0 Then
                            HelpID = HelpList(0).Id
                        Else
                            HelpInfo.Field1 = "CodigoColonia"
                            HelpInfo.Field2 = "CodigoLocalidad"
                            HelpInfo.Field3 = "Nombre"
                            ' The code is "AYUDA" followed by the book id, so book Id 12 gives
                            ' "AYUDA12".
                            HelpInfo.Code = "AYUDA" + BookInfo.Id.ToString
                            HelpInfo.Header1 = "Codigo Col"
                            HelpInfo.Header2 = "Localidad"
                            HelpInfo.Header3 = "Nombre"
                            HelpInfo.TableName = BookInfo.HeaderTableName
                            ' Save runs only when no descriptor matched, and the id it returns
                            ' becomes the result.
                            HelpID = Help.Save(HelpInfo)
                        End If
                    End If
                End If
                Return HelpID
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class

End Namespace
