' Defines a built-in postal code help book with four text fields (Codigo_Postal, Estado,
' Municipio, Parroquia), all found by the book name set in the constructor. GetBookStructure
' packages the book definition and its template for registration. FillHelpBook seeds the header
' table from a delimited resource string, but only while that table is empty. GetorCreateHelp
' registers a help lookup that maps those columns to display headers, and BookIsCreated reports
' whether the book exists yet.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.DefaultBooks.BookDeAyudas

    Public Class cceCodigosPostales

        ''' <summary>
        ''' Stamped on the template built by GetBookStructure.
        ''' </summary>
        Private Property Version As String = ResourceStrings2.Lookup(889445343)

        ''' <summary>
        ''' Serves as both the book name and the lookup key for GetBook and CLS_BookDataset, so the
        ''' methods below only agree while it keeps the constructor's value.
        ''' </summary>
        Public m_BookName As String

        Public Sub New()
            Me.m_BookName = "cceCodigosPostales"
        End Sub
        ''' <summary>
        ''' The four fields are stacked at X=5 with Y stepping by 20 (25, 45, 65, 85), follow tab
        ''' order 1 to 4 and have width 112; only Parroquia is optional. The field names must match
        ''' the column names used in FillHelpBook and GetorCreateHelp.
        ''' </summary>
        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim tfc As CLS_Template_Field_Collection = New CLS_Template_Field_Collection()
                ' This first instance is replaced on the next line before use.
                Dim tf As CLS_Template_Fields = New CLS_Template_Fields()
                tf = New CLS_Template_Fields()
                tf.Coord_X = 5
                tf.Coord_Y = 25
                tf.Description = "Codigo_Postal"
                tf.Documentation = "Codigo Postal"
                tf.FieldName = "Codigo_Postal"
                tf.FieldType = "128"
                tf.Hide = False
                ' The postal code allows 6 characters; the other three fields allow 3 each.
                tf.Length = 6
                tf.isMandatory = True
                tf.Letter = String.Empty
                tf.Read_Only = False
                tf.SectionType = "E"c
                tf.TabIndex = 1
                tf.Width = 112
                tfc.Add(tf)
                tf = New CLS_Template_Fields()
                tf.Coord_X = 5
                tf.Coord_Y = 45
                tf.Description = "Estado"
                tf.Documentation = "Estado"
                tf.FieldName = "Estado"
                tf.FieldType = "128"
                tf.Hide = False
                tf.Length = 3
                tf.isMandatory = True
                tf.Letter = String.Empty
                tf.Read_Only = False
                tf.SectionType = "E"c
                tf.TabIndex = 2
                tf.Width = 112
                tfc.Add(tf)
                tf = New CLS_Template_Fields()
                tf.Coord_X = 5
                tf.Coord_Y = 65
                tf.Description = "Municipio"
                tf.Documentation = "Municipio"
                tf.FieldName = "Municipio"
                tf.FieldType = "128"
                tf.Hide = False
                tf.Length = 3
                tf.isMandatory = True
                tf.Letter = String.Empty
                tf.Read_Only = False
                tf.SectionType = "E"c
                tf.TabIndex = 3
                tf.Width = 112
                tfc.Add(tf)
                tf = New CLS_Template_Fields()
                tf.Coord_X = 5
                tf.Coord_Y = 85
                tf.Description = "Parroquia"
                tf.Documentation = "O Distrito"
                tf.FieldName = "Parroquia"
                tf.FieldType = "128"
                tf.Hide = False
                tf.Length = 3
                tf.isMandatory = False
                tf.Letter = String.Empty
                tf.Read_Only = False
                tf.SectionType = "E"c
                tf.TabIndex = 4
                tf.Width = 112
                tfc.Add(tf)
                Return tfc
            Catch ex As Exception
                ' Rethrows with the message only, without the inner exception.
                Throw New Exception(ex.Message)
            End Try
        End Function

        Public Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
            Dim bs As CLS_BookStructure = Nothing
            Try
                Dim bini As CLS_BookInfo = New CLS_BookInfo()
                With bini
                    .Description = Me.m_BookName
                    .IsForModule = True
                    .Name = Me.m_BookName
                    Dim tempinfo As CLS_Template = New CLS_Template()
                    With tempinfo
                        tempinfo.Description = Me.m_BookName
                        tempinfo.Fields = Me.GetTemplateFieldCollection()
                        tempinfo.Version = Version
                    End With
                    ' The book name and the template description are both m_BookName, so the
                    ' structure registers under the same key the other methods look up.
                    bs = New CLS_BookStructure(AssemblyName, bini, Me.m_BookName, tempinfo)
                End With
            Catch ex As Exception
                ' Unlike GetTemplateFieldCollection, this keeps the original exception as the
                ' inner exception.
                Throw New Exception($"Error al cargar modelo de libro. {ex.Message}", ex)
            End Try
            Return bs
        End Function

        ''' <summary>
        ''' Seeds only when the dataset has a header table with zero rows, so repeated calls do not
        ''' duplicate data. Returns True whenever a header table exists, seeded or not.
        ''' </summary>
        Public Function FillHelpBook() As Boolean
            Dim bak As CLS_BookDataset = New CLS_BookDataset(Me.m_BookName)
            If Not bak Is Nothing AndAlso Not bak.HeaderTable Is Nothing AndAlso bak.HeaderTable.Rows.Count = 0 Then
                Dim r As DataRow
                ' Records are separated by '|' and values by ';'; for example, "a;b;c;d|e;f;g;h"
                ' adds two rows. Each record needs at least four values, or the indexing below
                ' throws.
                Dim thmp() As String = ResourceStrings.GetStringG().Split("|"c)
                For Each item As String In thmp
                    r = bak.HeaderTable.NewRow()
                    Dim row() As String = item.Split(";"c)
                    r("Codigo_Postal") = row(0)
                    r("Estado") = row(1)
                    r("Municipio") = row(2)
                    r("Parroquia") = row(3)
                    bak.HeaderTable.Rows.Add(r)
                Next
                ' All new rows are written in one Update after the loop.
                bak.Update()
            End If
            Return Not bak.HeaderTable Is Nothing
        End Function

        ''' <summary>
        ''' Returns 0 when the book is missing or has no positive id. An existing help entry is
        ''' matched by its description, and its id is returned instead of creating a second entry.
        ''' </summary>
        Public Function GetorCreateHelp() As Integer
            Dim helpId As Integer
            Try
                Dim wsbook As CLS_Book = New CLS_Book
                Dim bk As CLS_BookInfo = wsbook.GetBook(Me.m_BookName)
                If Not bk Is Nothing Then
                    If bk.Id > 0 Then
                        Dim wshelp As CLS_HELP = New CLS_HELP
                        Dim wspfilter As CLS_TabEstInfo = New CLS_TabEstInfo
                        Dim wslist As List(Of CLS_TabEstInfo)
                        wspfilter.Description = "Para codigos postales"
                        wslist = wshelp.FindBy(wspfilter)
                        If Not wslist Is Nothing AndAlso wslist.Count > 0 Then Return wslist(0).Id
                        With wspfilter
                            .Field1 = "Codigo_Postal"
                            .Field2 = "Estado"
                            .Field3 = "Municipio"
                            .Field4 = "Parroquia"
                            ' The code embeds the book id; for example, book 42 gives CJ-11-42.
                            .Code = "CJ-11-" & bk.Id.ToString()
                            .Header1 = "Código Postal"
                            .Header2 = "Estado"
                            .Header3 = "Municipio"
                            ' The Parroquia column is shown under the header "O Distrito",
                            ' matching its field documentation.
                            .Header4 = "O Distrito"
                            .TableName = bk.HeaderTableName
                            helpId = wshelp.Save(wspfilter)
                        End With
                    End If
                End If
                Return helpId
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Uses the same found-with-positive-id test as GetorCreateHelp.
        ''' </summary>
        Public Function BookIsCreated() As Boolean
            Dim wsbook As CLS_Book = New CLS_Book
            Dim bk As CLS_BookInfo = wsbook.GetBook(Me.m_BookName)
            If Not bk Is Nothing Then
                If bk.Id > 0 Then
                    Return True
                End If
            End If
            Return False
        End Function
    End Class
End Namespace
