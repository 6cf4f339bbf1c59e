Namespace eBOOK.BusinessLayer.DefaultBooks

    ''' <summary>
    ''' The countries book (eCountry) as a default book: its structure (the columns that
    ''' DataLayer.DefaultBooks.Country reads and writes), its look-up list and its first data.
    ''' </summary>
    Public Class Country
        Public Const BookName As String = eBOOK.DataLayer.DefaultBooks.Country.BookName

        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Return DefaultBookStructures.Build(AssemblyName, BookName, "Países",
                {New String() {"ID", "Numero"}, New String() {eBOOK.DataLayer.DefaultBooks.Country.AbbreviationField, "TX"},
                 New String() {eBOOK.DataLayer.DefaultBooks.Country.NameField, "TX"}, New String() {"B_COUNTRY_DYN", "Numero"}})
        End Function

        ''' <summary>Id of the countries look-up list, made on first use (0 while the book is missing).</summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Return DefaultBookStructures.GetOrCreateHelp(BookName, "Países", eBOOK.DataLayer.DefaultBooks.Country.NameField, "País")
        End Function

        Public Shared Function VerifyCountryData() As Integer
            Return eBOOK.DataLayer.DefaultBooks.Country.VerifyCountryData()
        End Function
    End Class

    ''' <summary>
    ''' The states book (eEstate) as a default book: its structure (the columns that
    ''' DataLayer.DefaultBooks.State reads and writes), its look-up list and its first data.
    ''' </summary>
    Public Class State
        Public Const BookName As String = eBOOK.DataLayer.DefaultBooks.State.BookName

        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Return DefaultBookStructures.Build(AssemblyName, BookName, "Estados",
                {New String() {eBOOK.DataLayer.DefaultBooks.BookTableFieldNames.Id, "Numero"}, New String() {eBOOK.DataLayer.DefaultBooks.State.NameField, "TX"},
                 New String() {eBOOK.DataLayer.DefaultBooks.State.AbbreviationField, "TX"}, New String() {eBOOK.DataLayer.DefaultBooks.State.CountryIdField, "Numero"}})
        End Function

        ''' <summary>Id of the states look-up list, made on first use (0 while the book is missing).</summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Return DefaultBookStructures.GetOrCreateHelp(BookName, "Estados", eBOOK.DataLayer.DefaultBooks.State.NameField, "Estado")
        End Function

        Public Shared Function VerifyStateData() As Integer
            Return eBOOK.DataLayer.DefaultBooks.State.VerifyStateData()
        End Function
    End Class

    ''' <summary>
    ''' The executives of sales (comBOOKEJECUTIVOS book) as the client book's look-up list of
    ''' CVE_EJECUTIVO.
    ''' </summary>
    Public Class CLS_EjecutivoVentasBAL
        Public Shared Function GetOrCreateHelpCveEjecutivo() As Integer
            Return DefaultBookStructures.GetOrCreateHelp(eBook.ModFunciones.comBOOKEJECUTIVOS, "Ejecutivos de ventas", "CVE_EJECUTIVO", "Ejecutivo")
        End Function
    End Class

    ''' <summary>
    ''' What the default books above share: a book structure of plain header fields, and a look-up
    ''' list over one column of a book, found by its description and made when missing.
    ''' </summary>
    Friend Module DefaultBookStructures
        Public Function Build(ByVal AssemblyName As String, ByVal BookName As String, ByVal Description As String, ByVal Columns As String()()) As CLS_BookStructure
            Dim Book As New eBook.EntityObjects.CLS_BookInfo With {.ActualFolio = 1, .InitialFolio = 1, .Name = BookName, .Description = Description,
                                                                   .HeaderTableName = BookName, .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active}
            If LORVAVEX.EVRERA.[GLOBAL].gUsuario IsNot Nothing Then Book.LastUser = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
            Dim Fields As New CLS_Template_Field_Collection
            For Each c As String() In Columns
                Fields.Add(New CLS_Template_Fields With {.Coord_X = 5, .Coord_Y = 5 + 20 * Fields.Count, .Description = c(0), .FieldName = c(0), .FieldType = c(1),
                                                        .isMandatory = False, .Length = If(c(1) = "TX", 100, 10), .Letter = String.Empty, .Read_Only = False,
                                                        .SectionType = "E", .TabIndex = Fields.Count, .Width = 200})
            Next
            Dim Template As New CLS_Template With {.Description = BookName, .Fields = Fields, .Version = "1.0.0.0",
                                                   .TemplateType = eBook.EntityObjects.CLS_TemplateInfo.eType.DefaultBooks}
            Return New CLS_BookStructure(AssemblyName, Book, "1.0.0.0", Template)
        End Function

        Public Function GetOrCreateHelp(ByVal BookName As String, ByVal HelpDescription As String, ByVal Field As String, ByVal Header As String) As Integer
            Dim BookId As Integer = New CLS_Book().GetId(BookName)
            If BookId <= 0 Then Return 0
            Dim HelpDL As New eBook.DataLayer.CLS_HELP
            Dim Help As New eBook.EntityObjects.CLS_TabEstInfo With {.Description = HelpDescription}
            Dim Found As List(Of eBook.EntityObjects.CLS_TabEstInfo) = HelpDL.FindBy(Help)
            If Found IsNot Nothing AndAlso Found.Count > 0 Then Return Found(0).Id
            Help.Field1 = Field
            Help.Header1 = Header
            Help.Code = String.Format(conAgregarCondicionIN, BookId)
            Help.TableName = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            Return HelpDL.Insert(Help)
        End Function
    End Module

End Namespace
