Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' What the small catalogue books (months, years, account types, movement types, search keys,
    ''' dashboard helps, forum topics) share: a header template of plain fields, and their default
    ''' rows, written once, while the book's table is still empty (InsertaRegistrosDefault).
    ''' Columns holds the column name and field type ("TX" text, "Numero" number) of each field.
    ''' </summary>
    Friend Module CatalogBooks
        Public Function DefaultConnection() As String
            If LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing Then Return Nothing
            Return LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        End Function

        Public Function Template(ByVal Columns As String()()) As CLS_Template_Field_Collection
            Dim Fields As New CLS_Template_Field_Collection
            For Each c As String() In Columns
                Fields.Add(New CLS_Template_Fields With {.Coord_X = 5, .Coord_Y = 5 + 20 * Fields.Count, .Description = c(0), .FieldName = c(0),
                                                        .FieldType = c(1), .isMandatory = (Fields.Count = 0), .Length = If(c(1) = "TX", 100, 10),
                                                        .Letter = String.Empty, .Read_Only = False, .SectionType = "E", .TabIndex = Fields.Count, .Width = 200})
            Next
            Return Fields
        End Function

        ''' <summary>Writes the default rows when the book holds no row yet. Returns how many were written.</summary>
        Public Function InsertDefaults(ByVal BookName As String, ByVal Columns As String()(), ByVal Rows As Object()(), ByVal ConnectionString As String) As Integer
            Dim Table As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
            If String.IsNullOrEmpty(Table) Then Return 0
            Dim Count As Object = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) FROM {0}", Table.Trim), ConnectionString)
            If Count IsNot Nothing AndAlso Not IsDBNull(Count) AndAlso CInt(Count) > 0 Then Return 0
            For Each Row As Object() In Rows
                Dim Values As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
                For i As Integer = 0 To Columns.Length - 1
                    Values.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(Columns(i)(0), Row(i),
                               If(Columns(i)(1) = "TX", eBOOK.DataLayer.ModEnums.FieldType.Texto, eBOOK.DataLayer.ModEnums.FieldType.Numero)))
                Next
                eBOOK.DataLayer.Functions.InsertinBook(BookName, Values, Nothing, ConnectionString)
            Next
            Return Rows.Length
        End Function

        ''' <summary>
        ''' The look-up help (TAB_EST) over a catalogue book's table, found by its description or made once,
        ''' as CLS_DepartamentoBAL.GetHelp_Departamento makes its own; 0 while the book is not registered.
        ''' </summary>
        Public Function GetHelp(ByVal Book As String, ByVal Description As String, ByVal Field1 As String, ByVal Field2 As String) As Integer
            Dim BookInfo As EntityObjects.CLS_BookInfo = New CLS_Book().GetBook(Book)
            If BookInfo Is Nothing OrElse BookInfo.Id <= 0 Then Return 0
            Dim Help As New CLS_HELP
            Dim Tab As New EntityObjects.CLS_TabEstInfo With {.Description = Description}
            Dim Found As List(Of EntityObjects.CLS_TabEstInfo) = Help.FindBy(Tab)
            If Found IsNot Nothing AndAlso Found.Count > 0 Then Return Found(0).Id
            Tab.Field1 = Field1
            Tab.Field2 = Field2
            Tab.Header1 = Field1
            Tab.Header2 = Field2
            Tab.TableName = BookInfo.HeaderTableName
            Tab.Code = "TAB_EST_" & BookInfo.Id.ToString
            Tab.Status = EntityObjects.CLS_TabEstInfo.eStatus.Active
            Return Help.Save(Tab)
        End Function
    End Module

    ''' <summary>The months (Meses): number, name, and seltab ('*' hides a row from the look-up list).</summary>
    Public Class CLS_MesesBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Const MesId As String = "Idice", Mesnombre As String = "Descripcion"
        Public Property ConnectionString As String = CatalogBooks.DefaultConnection()
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return CatalogBooks.Template(Columns)
        End Function
        Public Function InsertaRegistrosDefault() As Integer
            Return CatalogBooks.InsertDefaults(BookName, Columns, DefaultRows, ConnectionString)
        End Function
        Public Overrides ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return eBOOK.DataLayer.InternalBooks.CLS_MesesDAL.BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Meses del año"
            End Get
        End Property
        Private ReadOnly Property Columns As String()()
            Get
                Return {New String() {MesId, "Numero"}, New String() {Mesnombre, "TX"}, New String() {"seltab", "TX"}}
            End Get
        End Property
        Private ReadOnly Property DefaultRows As Object()()
            Get
                Dim Names As String() = {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}
                Return Enumerable.Range(1, 12).Select(Function(m) New Object() {m, Names(m - 1), String.Empty}).ToArray()
            End Get
        End Property
        Public Function GetSimpleHelpTable() As DataTable
            Return eBOOK.DataLayer.InternalBooks.CLS_MesesDAL.GetSimpleHelpTable()
        End Function
        ''' <summary>The months' help (number and name), which the accounting reports' month question shows.</summary>
        Public Shared Function GetHelp_Meses() As Integer
            Return CatalogBooks.GetHelp(eBOOK.DataLayer.InternalBooks.CLS_MesesDAL.BookName, "Ayuda_Busca_Meses", MesId, Mesnombre)
        End Function
    End Class

    ''' <summary>The years (Anios) that the reports offer: 2000 to five years ahead.</summary>
    Public Class CLS_AniosBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Const Anio As String = "Anio"
        Public Property ConnectionString As String = CatalogBooks.DefaultConnection()
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return CatalogBooks.Template(Columns)
        End Function
        Public Function InsertaRegistrosDefault() As Integer
            Return CatalogBooks.InsertDefaults(BookName, Columns, DefaultRows, ConnectionString)
        End Function
        Public Overrides ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return eBOOK.DataLayer.InternalBooks.CLS_AniosDAL.BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Años"
            End Get
        End Property
        Private ReadOnly Property Columns As String()()
            Get
                Return {New String() {Anio, "Numero"}}
            End Get
        End Property
        Private ReadOnly Property DefaultRows As Object()()
            Get
                Return Enumerable.Range(2000, Now.Year - 2000 + 6).Select(Function(y) New Object() {y}).ToArray()
            End Get
        End Property
        Public Function GetSimpleHelpTable() As DataTable
            Return eBOOK.DataLayer.InternalBooks.CLS_AniosDAL.GetSimpleHelpTable()
        End Function
        ''' <summary>The years' help, which the accounting reports' year question shows.</summary>
        Public Shared Function GetHelp_Anios() As Integer
            Return CatalogBooks.GetHelp(eBOOK.DataLayer.InternalBooks.CLS_AniosDAL.BookName, "Ayuda_Busca_Anios", Anio, Anio)
        End Function
    End Class

    ''' <summary>The account types (TiposDeCuenta) of the chart of accounts.</summary>
    Public Class CLS_TiposDeCuentaBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Property ConnectionString As String = CatalogBooks.DefaultConnection()
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return CatalogBooks.Template(Columns)
        End Function
        Public Function InsertaRegistrosDefault() As Integer
            Return CatalogBooks.InsertDefaults(BookName, Columns, DefaultRows, ConnectionString)
        End Function
        Public Overrides ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return eBOOK.DataLayer.InternalBooks.CLS_TiposDeCuentaDAL.BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Tipos de cuenta contable"
            End Get
        End Property
        Private ReadOnly Property Columns As String()()
            Get
                Return {New String() {"consecutivo", "Numero"}, New String() {"TipoCuenta", "TX"}, New String() {"nombre", "TX"}}
            End Get
        End Property
        Private ReadOnly Property DefaultRows As Object()()
            Get
                Return {New Object() {1, "A", "Activo"}, New Object() {2, "P", "Pasivo"}, New Object() {3, "C", "Capital"},
                        New Object() {4, "I", "Ingresos"}, New Object() {5, "E", "Egresos"}, New Object() {6, "O", "Orden"}}
            End Get
        End Property
        Public Function GetSimpleHelpTable() As DataTable
            Return New eBOOK.DataLayer.InternalBooks.CLS_TiposDeCuentaDAL().GetSimpleHelpTable()
        End Function
        ''' <summary>The account types' help (type and name), which the accounts' TipoCuenta field takes.</summary>
        Public Shared Function GetHelp_TipoDeCuenta() As Integer
            Return CatalogBooks.GetHelp(eBOOK.DataLayer.InternalBooks.CLS_TiposDeCuentaDAL.BookName, "Ayuda_Busca_TipoDeCuenta", "TipoCuenta", "nombre")
        End Function
    End Class

    ''' <summary>The movement types (eTipoMovimiento) of a journal entry line.</summary>
    Public Class CLS_TipoMovimientosBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Property ConnectionString As String = CatalogBooks.DefaultConnection()
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return CatalogBooks.Template(Columns)
        End Function
        Public Function InsertaRegistrosDefault() As Integer
            Return CatalogBooks.InsertDefaults(BookName, Columns, DefaultRows, ConnectionString)
        End Function
        Public Overrides ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return eBOOK.DataLayer.InternalBooks.CLS_TipoMovimientosDAL.BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Tipos de movimiento"
            End Get
        End Property
        Private ReadOnly Property Columns As String()()
            Get
                Return {New String() {"consecutivo", "Numero"}, New String() {"nombre", "TX"}}
            End Get
        End Property
        Private ReadOnly Property DefaultRows As Object()()
            Get
                Return {New Object() {1, "Cargo"}, New Object() {2, "Abono"}}
            End Get
        End Property
        Public Function GetSimpleHelpTable() As DataTable
            Return New eBOOK.DataLayer.InternalBooks.CLS_TipoMovimientosDAL().GetSimpleHelpTable()
        End Function
    End Class

    ''' <summary>The search keys of journal entries (ClaveBusqueda) and their SAT entry type.</summary>
    Public Class CLS_ClaveBusquedaBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Property ConnectionString As String = CatalogBooks.DefaultConnection()
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return CatalogBooks.Template(Columns)
        End Function
        Public Function InsertaRegistrosDefault() As Integer
            Return CatalogBooks.InsertDefaults(BookName, Columns, DefaultRows, ConnectionString)
        End Function
        Public Const m_BookName As String = "ClaveBusqueda"
        Public Overrides ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Claves de búsqueda de pólizas"
            End Get
        End Property
        Private ReadOnly Property Columns As String()()
            Get
                Return {New String() {CLS_ClaveBusquedaInfo.FieldNames.CveBusqueda, "TX"}, New String() {CLS_ClaveBusquedaInfo.FieldNames.Descripcion, "TX"},
                        New String() {CLS_ClaveBusquedaInfo.FieldNames.CveEquivContpaq, "TX"}, New String() {CLS_ClaveBusquedaInfo.FieldNames.TipoPolizaSAT, "TX"}}
            End Get
        End Property
        Private ReadOnly Property DefaultRows As Object()()
            Get
                Return {New Object() {"I", "Ingresos", "1", "1"}, New Object() {"E", "Egresos", "2", "2"}, New Object() {"D", "Diario", "3", "3"}}
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The look-up lists of the Crystal dashboards' questions (AyudaTablerosCrystal): each row is
    ''' one option of the list AyudaId, listed by MENU_ORDEN. The default is list 1, yes and no.
    ''' </summary>
    Public Class CLS_AyudaTablerosCrystalBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Property ConnectionString As String = CatalogBooks.DefaultConnection()
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return CatalogBooks.Template(Columns)
        End Function
        Public Function InsertaRegistrosDefault() As Integer
            Return CatalogBooks.InsertDefaults(BookName, Columns, DefaultRows, ConnectionString)
        End Function
        Public Overrides ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return eBOOK.DataLayer.InternalBooks.CLS_AyudaTableroslCrystalDAL.BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Ayudas de tableros Crystal"
            End Get
        End Property
        Private ReadOnly Property Columns As String()()
            Get
                Return {New String() {"AyudaId", "Numero"}, New String() {"MENU_ORDEN", "Numero"}, New String() {"Valor", "TX"}, New String() {"Descripcion", "TX"}}
            End Get
        End Property
        Private ReadOnly Property DefaultRows As Object()()
            Get
                Return {New Object() {1, 1, "1", "Sí"}, New Object() {1, 2, "0", "No"}}
            End Get
        End Property
        Public Function GetSimpleHelpTable(ByVal IdFiltro As Integer) As DataTable
            Return eBOOK.DataLayer.InternalBooks.CLS_AyudaTableroslCrystalDAL.GetSimpleHelpTable(IdFiltro)
        End Function
    End Class
    ''' <summary>The topics of the forum (iForumTopic); a new forum starts with one general topic.</summary>
    Public Class CLS_ForumTopic
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Property ConnectionString As String = CatalogBooks.DefaultConnection()
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return CatalogBooks.Template(Columns)
        End Function
        Public Function InsertaRegistrosDefault() As Integer
            Return CatalogBooks.InsertDefaults(BookName, Columns, DefaultRows, ConnectionString)
        End Function
        Public Overrides ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return eBook.DataLayer.InternalBooks.CLS_ForumTopic.BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Temas del foro"
            End Get
        End Property
        Private ReadOnly Property Columns As String()()
            Get
                Return {New String() {"Name", "TX"}, New String() {"Description", "TX"}, New String() {"ENABLED", "Numero"}}
            End Get
        End Property
        Private ReadOnly Property DefaultRows As Object()()
            Get
                Return {New Object() {"General", "Temas generales", 1}}
            End Get
        End Property
        Public Function InstallDefaultTopics() As Integer
            Return InsertaRegistrosDefault()
        End Function
    End Class
End Namespace
