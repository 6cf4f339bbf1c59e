' Defines the help catalogue book registered under m_BookName, with a three-field template
' (CdMunicipio, CdLocalidad, NOMBRE). It builds the book structure around that template, fills the
' header table from an embedded resource through the book's dataset and creates or reuses a help
' descriptor over that table. The three column names are repeated in the template, in the row
' assignments of FillHelpBook and in Field1 to Field3 of the descriptor, so a rename must touch
' all three places. Rows are inserted only while the header table is empty. GetorCreateHelp
' returns 0 unless the book is already registered with a positive Id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.BusinessLayer.DefaultBooks.BookDeAyudas

    Public Class cceLocalidades
        ''' <summary>
        ''' Key shared by every method here: book name and description, template description and the
        ''' dataset opened in FillHelpBook.
        ''' </summary>
        Public m_BookName As String = "Localidad"
        Dim m_Version As String = "1.1.0.0"

        Public Function GetTemplateFieldCollection() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            'Crear el template del Libro Contable
            Try
                Dim tfc As New CLS_Template_Field_Collection
                Dim field As New CLS_Template_Fields
                field = New CLS_Template_Fields

                ' All three inputs sit at X = 5 with width 112, stacked at Y = 25, 45 and 65, with
                ' TabIndex 1, 2 and 3 in the same order.
                field.Coord_X = 5
                field.Coord_Y = 25
                field.Description = "CdMunicipio"
                field.Documentation = "Codigo de Municipio"
                field.FieldName = "CdMunicipio"
                field.FieldType = "SYS.STRING"
                field.Hide = False
                ' Both keys are mandatory and hold at most 3 characters each; NOMBRE is optional
                ' and allows up to 300.
                field.Length = 3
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
                field.Description = "CdLocalidad"
                field.Documentation = "Codigo de Localidad"
                field.FieldName = "CdLocalidad"
                field.FieldType = "SYS.STRING"
                field.Hide = False
                field.Length = 3
                field.isMandatory = True
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"
                field.TabIndex = 2
                field.Width = 112
                tfc.Add(field)

                field = New CLS_Template_Fields
                field.Coord_X = 5
                field.Coord_Y = 65
                field.Description = "NOMBRE"
                field.Documentation = "Nombre del Municipio"
                field.FieldName = "NOMBRE"
                field.FieldType = "SYS.STRING"
                field.Hide = False
                field.Length = 300
                field.isMandatory = False
                field.Letter = String.Empty
                field.Read_Only = False
                field.SectionType = "E"
                field.TabIndex = 3
                field.Width = 112
                tfc.Add(field)

                Return tfc
            Catch ex As Exception
                ' Any failure is rethrown as a plain Exception carrying only the caught
                ' exception's message.
                Throw New Exception(ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Combines the book descriptor (flagged IsForModule) with the template and version into a
        ''' CLS_BookStructure for the given assembly; errors are wrapped with the caught exception
        ''' as inner exception.
        ''' </summary>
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
        ''' True means the header table exists, whether or not it was filled on this call; without a
        ''' header table no Return runs and the Boolean default False is returned.
        ''' </summary>
        Public Function FillHelpBook() As Boolean
            Dim BD As New CLS_BookDataset(m_BookName)

            If BD Is Nothing Then Exit Function


            If BD.HeaderTable IsNot Nothing Then
                ' The row-count check keeps a second call from inserting the resource rows again.
                If BD.HeaderTable.Rows.Count = 0 Then
                    'Fill with values
                    Dim MRows() As String = ResourceStrings.GetStringW().Split("|")
                    For Each sRegistro As String In MRows
                        Dim Row As DataRow
                        Row = BD.HeaderTable.NewRow
                        ' Fields are taken by position after splitting on ";", so a record "x;y;z"
                        ' gives CdMunicipio x, CdLocalidad y, NOMBRE z; parts beyond the third are
                        ' ignored and fewer than three throws IndexOutOfRangeException.
                        Dim rDatos() As String = sRegistro.Split(";")

                        Row("CdMunicipio") = rDatos(0)
                        Row("CdLocalidad") = rDatos(1)
                        Row("NOMBRE") = rDatos(2)
                        BD.HeaderTable.Rows.Add(Row)
                    Next

                    ' The rows are only staged in memory until this call writes them all.
                    BD.Update()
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
                        HelpInfo.Description = "Localidades"
                        ' Only Description is used for the lookup; with several matches the first
                        ' descriptor's Id wins.
                        HelpList = Help.FindBy(HelpInfo)
                        If HelpList IsNot Nothing AndAlso HelpList.Count > 0 Then
                            HelpID = HelpList(0).Id
                        Else
                            HelpInfo.Field1 = "CdMunicipio"
                            HelpInfo.Field2 = "CdLocalidad"
                            HelpInfo.Field3 = "NOMBRE"
                            ' Book Id 15 would give the code "AYUDA15".
                            HelpInfo.Code = "AYUDA" + BookInfo.Id.ToString
                            HelpInfo.Header1 = "Cve Mun"
                            HelpInfo.Header2 = "Cve Loc"
                            HelpInfo.Header3 = "NOMBRE"
                            HelpInfo.TableName = BookInfo.HeaderTableName
                            ' Reached only when no descriptor matched; the id returned by Save is
                            ' what the method returns.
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
