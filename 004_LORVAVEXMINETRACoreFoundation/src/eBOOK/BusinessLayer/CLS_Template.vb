' Wraps a template record from the data layer. It copies that record's columns into plain
' properties, loads the template's fields, header pages and complementary controls on first read,
' and writes everything back on Save. The id and name constructors load a data-layer record and
' keep it in m_DataClass, where Save, DeleteLogic and CheckRelatedBookStruct reuse it; every
' loading path ends in the CreateNewClass overload that copies the columns. Save writes the main
' row before any child, because a new template gets its Id only from Insert, and that Id is
' stamped onto each page, field and complementary control. VerifyTemplateStruct finds a stored
' template by Description and saves only when it is new or its Version qualifies. The shared
' search helpers turn every property that differs from a freshly constructed instance into a
' filter.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA

Namespace eBook.BusinessLayer

    Public Class CLS_Template
        ''' <summary>
        ''' Data-layer record this object was loaded from or last saved through. It is Nothing until
        ''' the id or name constructor loads one, or until Save or DeleteLogic creates a blank one.
        ''' </summary>
        Private m_DataClass As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
        ''' <summary>
        ''' Backing field of the ConnectionString property. Because it is Public, it can also be set
        ''' directly, and both routes read and write the same value.
        ''' </summary>
        Public m_ConnectionString As String
        ''' <summary>
        ''' Template key. A value of 0 makes Save insert a new row instead of updating one.
        ''' </summary>
        Private m_Id As Integer
        Private m_Description As String = String.Empty
        Private m_LastPassword As String = String.Empty
        ''' <summary>
        ''' Starts as today's date with no time part. Save writes it unchanged, so it is only as
        ''' current as the last assignment.
        ''' </summary>
        Private m_LastModification As DateTime = Today
        ''' <summary>
        ''' These initial values (256, "A", 0 and the empty strings above) also serve as the
        ''' unfiltered baseline in SimpleHelp_FindBy and FindBy. Changing a default therefore
        ''' changes which searches apply that filter.
        ''' </summary>
        Private m_PnlHeight As Integer = 256
        ''' <summary>
        ''' Exposed as ParentTemplate and mapped to and from the data-layer PlantillaPadre column.
        ''' </summary>
        Private m_PlantillaPadre As Integer
        Private m_BookId As Integer
        Private m_Status As String = "A"
        Private m_CommonTemplate As Integer = 0
        Private m_Version As String = String.Empty
        ''' <summary>
        ''' Copied to and from the data-layer Tipo_Doc column. Neither search helper uses it as a
        ''' filter.
        ''' </summary>
        Private m_TemplateType As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateInfo.eType

        ''' <summary>
        ''' Takes its connection string from the global system configuration. The id, name and
        ''' record constructors chain here, so they start with that value.
        ''' </summary>
        Public Sub New()
            ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
        End Sub

        ''' <summary>
        ''' Loads the stored template with this id and copies its columns in. Load failures reach
        ''' the caller as the wrapped exception raised by CreateNewClass.
        ''' </summary>
        Public Sub New(ByVal Template_Id As Integer)
            Me.New()
            CreateNewClass(Template_Id)
        End Sub
        ''' <summary>
        ''' Loads by template name through the data layer. VerifyTemplateStruct uses this
        ''' constructor to check whether a template with its Description already exists.
        ''' </summary>
        Public Sub New(ByVal Template_Name As String)
            Me.New()
            CreateNewClass(Template_Name)

        End Sub

        ''' <summary>
        ''' Copies the columns of an already loaded data-layer record. Unlike the id and name paths,
        ''' this does not store the record in m_DataClass, so a later Save builds a new data object.
        ''' </summary>
        Public Sub New(ByVal Template As DataLayer.CLS_Template)
            Me.New()
            CreateNewClass(Template)
        End Sub
        ''' <summary>
        ''' Does not chain to the default constructor. The given connection string becomes
        ''' ConnectionString and is also used to read the record.
        ''' </summary>
        Public Sub New(ByVal Template_Id As Integer, ByVal pConnectionString As String)
            ConnectionString = pConnectionString
            CreateNewClass(Template_Id, pConnectionString)
        End Sub

        ''' <summary>
        ''' Save() uses this value. When it is Nothing, the Fields getter switches to the loader
        ''' overload that takes no connection string.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Property Id As Integer
            Get
                Return m_Id
            End Get
            Set(value As Integer)
                m_Id = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return m_Description
            End Get
            Set(value As String)
                m_Description = value
            End Set
        End Property

        Public Property LastPassword As String
            Get
                Return m_LastPassword
            End Get
            Set(value As String)
                m_LastPassword = value
            End Set
        End Property

        Public Property LastModification As DateTime
            Get
                Return m_LastModification
            End Get
            Set(value As DateTime)
                m_LastModification = value
            End Set
        End Property

        Public Property PnlHeight As Integer
            Get
                Return m_PnlHeight
            End Get
            Set(value As Integer)
                m_PnlHeight = value
            End Set
        End Property

        Public Property ParentTemplate As Integer
            Get
                Return m_PlantillaPadre
            End Get
            Set(value As Integer)
                m_PlantillaPadre = value
            End Set
        End Property

        Public Property BookId As Integer
            Get
                Return m_BookId
            End Get
            Set(value As Integer)
                m_BookId = value
            End Set
        End Property

        Public Property Status As String
            Get
                Return m_Status
            End Get
            Set(value As String)
                m_Status = value
            End Set
        End Property

        Public Property CommonTemplate As Integer
            Get
                Return m_CommonTemplate
            End Get
            Set(value As Integer)
                m_CommonTemplate = value
            End Set
        End Property

        Public Property Version As String
            Get
                Return m_Version
            End Get
            Set(value As String)
                m_Version = value
            End Set
        End Property

        Public Property TemplateType As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateInfo.eType
            Get
                Return m_TemplateType
            End Get
            Set(value As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateInfo.eType)
                m_TemplateType = value
            End Set
        End Property

        ''' <summary>
        ''' On first read, this loads the fields for the current m_Id and caches them. Changing Id
        ''' afterwards does not reload them; assigning Nothing forces a reload on the next read.
        ''' </summary>
        Public Property Fields As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Get
                If m_TemplateFields Is Nothing Then
                    If ConnectionString IsNot Nothing Then
                        m_TemplateFields = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(ConnectionString, m_Id)
                    Else
                        m_TemplateFields = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(m_Id)
                    End If
                End If
                Return m_TemplateFields
            End Get
            Set(value As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection)
                m_TemplateFields = value
            End Set
        End Property

        Private m_Pages As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)

        ''' <summary>
        ''' On first read, this queries header pages with TemplateId set to m_Id, through a call
        ''' that takes no connection string. Save reads this property, so saving a template whose
        ''' pages were never touched still loads and re-saves them.
        ''' </summary>
        Public Property Pages As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)
            Get
                If m_Pages Is Nothing Then
                    Dim PageInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo
                    PageInfo.TemplateId = m_Id
                    m_Pages = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Template_Header_Page.FindBy(PageInfo)
                End If
                Return m_Pages
            End Get
            Set(value As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo))
                m_Pages = value
            End Set
        End Property

        Private m_ComplementaryControls As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)

        ''' <summary>
        ''' Cached after the first call to GetComplementaryControls. Like Pages, Save reads this
        ''' property, so a save can trigger the load.
        ''' </summary>
        Public Property ComplementaryControls As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
            Get
                If m_ComplementaryControls Is Nothing Then
                    m_ComplementaryControls = GetComplementaryControls()
                End If
                Return m_ComplementaryControls
            End Get
            Set(value As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo))
                m_ComplementaryControls = value
            End Set
        End Property


        ''' <summary>
        ''' Builds the data-layer record by id and keeps it in m_DataClass for later Save and
        ''' DeleteLogic calls, then copies its columns into the properties.
        ''' </summary>
        Private Sub CreateNewClass(ByVal Template_Id As Integer)
            Try

                Dim oData = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Template(Template_Id)
                Me.m_DataClass = oData

                Me.CreateNewClass(m_DataClass)
            Catch ex As Exception
                ' The error is written to the console and rethrown as a new Exception. Only the
                ' original message text, formatted with CLS_0_ERR_MSG, is carried over.
                Console.WriteLine(String.Format(CLS_0_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_0_ERR_MSG, ex.Message))
            End Try
        End Sub
        ''' <summary>
        ''' Works like the id overload, but reads the record through the given connection string.
        ''' </summary>
        Private Sub CreateNewClass(ByVal Template_Id As Integer, ByVal ConnectionString As String)
            Try
                Dim oData = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Template(Template_Id, ConnectionString)
                Me.m_DataClass = oData
                Me.CreateNewClass(m_DataClass)
            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_0_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_0_ERR_MSG, ex.Message))
            End Try

        End Sub
        ''' <summary>
        ''' Name-based load. VerifyTemplateStruct tests the resulting Id (greater than 0) to decide
        ''' whether the template already exists.
        ''' </summary>
        Private Sub CreateNewClass(ByVal Template_Name As String)
            Try
                Dim oData = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Template(Template_Name)
                Me.m_DataClass = oData
                Me.CreateNewClass(m_DataClass)
            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_0_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_0_ERR_MSG, ex.Message))
            End Try
        End Sub
        ''' <summary>
        ''' Column-to-property copy shared by every loading path. A Nothing record leaves all
        ''' properties at their defaults instead of raising an error.
        ''' </summary>
        Private Sub CreateNewClass(ByVal Template As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Template)
            Try
                If Template Is Nothing Then Exit Sub

                With Template
                    ' Column pairs: Cve_Bloq to BookId, Cve_Doc to Id, Desc_Doc to Description,
                    ' Ult_Acc to LastModification, Ult_Pasw to LastPassword, Alto_Pnlenc to
                    ' PnlHeight, Estatus to Status, Tipo_Doc to TemplateType. Save writes the same
                    ' pairs back in reverse, so a new column needs adding in both places.
                    Me.BookId = .Cve_Bloq
                    Me.Id = .Cve_Doc
                    Me.Description = .Desc_Doc
                    Me.LastModification = .Ult_Acc
                    Me.LastPassword = .Ult_Pasw
                    Me.ParentTemplate = .PlantillaPadre
                    Me.PnlHeight = .Alto_Pnlenc
                    Me.Status = .Estatus
                    Me.CommonTemplate = .Common_Template
                    Me.TemplateType = .Tipo_Doc
                    Me.Version = .Version
                End With

            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_0_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_0_ERR_MSG, ex.Message))
            End Try


        End Sub
        ''' <summary>
        ''' Saves through the instance ConnectionString; Save(ConnString) sets the order of writes.
        ''' </summary>
        Public Function Save() As Integer
            Return Save(ConnectionString)
        End Function
        ''' <summary>
        ''' Backing field of Fields. Save tests this field, not the property, so fields that were
        ''' never read or assigned are skipped rather than loaded.
        ''' </summary>
        Private m_TemplateFields As CLS_Template_Field_Collection = Nothing

        ''' <summary>
        ''' Writes the template row, then its pages, fields and complementary controls, and returns
        ''' the template Id. The main row goes first because a new template has no Id to give its
        ''' children until Insert returns one.
        ''' </summary>
        Public Function Save(ByVal ConnString As String) As Integer
            Dim iResult As Integer
            Try
                Dim isNewTemplate As Boolean
                ' A template built without loading has no data object yet. A fresh one is created
                ' and filled entirely from the properties below.
                If m_DataClass Is Nothing Then m_DataClass = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
                With m_DataClass
                    .Alto_Pnlenc = m_PnlHeight
                    .Common_Template = m_CommonTemplate
                    .Cve_Bloq = m_BookId
                    .Cve_Doc = Me.Id
                    .Desc_Doc = m_Description
                    .Estatus = m_Status
                    .PlantillaPadre = m_PlantillaPadre
                    .Ult_Acc = Me.LastModification
                    .Ult_Pasw = Me.LastPassword
                    .Tipo_Doc = Me.TemplateType
                    .Version = Me.Version
                    ' A Cve_Doc of 0 selects Insert. Example: Id 0, Insert returns 42, Id and
                    ' Cve_Doc become 42, and 42 is returned. Any other Id is updated, Update's
                    ' result is discarded, and the existing Id is returned.
                    If .Cve_Doc = 0 Then
                        isNewTemplate = True
                        iResult = .Insert(ConnString)
                        Me.Id = iResult
                        .Cve_Doc = Me.Id
                    Else
                        iResult = .Update(ConnString)
                        iResult = Me.Id

                    End If

                    ' All child writes require Id > 0, so if Insert returned 0 or less, nothing
                    ' below is saved. Each non-Nothing page is pointed at this Id before its own
                    ' save.
                    If Me.Id > 0 AndAlso Me.Pages IsNot Nothing AndAlso Me.Pages.Count > 0 Then
                        For Each Page In Me.Pages
                            If Page IsNot Nothing Then
                                Page.TemplateId = Me.Id
                                LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Template_Header_Page.Save(Page)
                            End If
                        Next
                    End If
                    ' Points each field at this Id, then hands the whole list to the data layer's
                    ' VerifyTemplateFields. Me.Fields here returns the same cached collection,
                    ' because it is known to be non-Nothing.
                    If Me.Id > 0 AndAlso Me.m_TemplateFields IsNot Nothing AndAlso Me.m_TemplateFields.Count > 0 Then
                        For Each Field As CLS_Template_Fields In Me.m_TemplateFields
                            If Field IsNot Nothing Then
                                Field.TemplateId = Me.Id
                            End If
                        Next
                        Me.m_DataClass.VerifyTemplateFields(ConnString, Me.Fields.ToInfoList())
                    End If

                    ' One business object saves every complementary control, each pointed at this
                    ' Id first. Nothing entries are skipped, as in the page and field loops.
                    If Me.Id > 0 AndAlso Me.ComplementaryControls IsNot Nothing AndAlso Me.ComplementaryControls.Count > 0 Then
                        Dim bizComplControl As New InternalBooks.CLS_ComplementaryTemplateControls
                        For Each complementaryControl In Me.ComplementaryControls
                            If complementaryControl IsNot Nothing Then
                                complementaryControl.TemplateId = Me.Id
                                bizComplControl.Save(complementaryControl)
                            End If

                        Next
                    End If

                    ' CheckRelatedBookStruct runs only when an existing template was updated,
                    ' never right after the first insert.
                    If Not isNewTemplate Then
                        Me.m_DataClass.CheckRelatedBookStruct(ConnString)
                    End If

                    Return iResult
                End With
            Catch ex As Exception
                ' Only the message text, formatted with CLS_1_ERR_MSG, reaches the caller as a new
                ' Exception.
                Console.WriteLine(String.Format(CLS_1_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_1_ERR_MSG, ex.Message))
            End Try
        End Function


        ''' <summary>
        ''' Follows the same sequence as Save(ConnString). The only difference is that
        ''' byCheckaModule is passed on to VerifyTemplateFields, so a change to either overload's
        ''' steps usually belongs in both.
        ''' </summary>
        Public Function Save(ByVal ConnString As String, ByVal byCheckaModule As Boolean) As Integer
            Dim iResult As Integer
            Try
                Dim isNewTemplate As Boolean
                If m_DataClass Is Nothing Then m_DataClass = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
                With m_DataClass
                    .Alto_Pnlenc = m_PnlHeight
                    .Common_Template = m_CommonTemplate
                    .Cve_Bloq = m_BookId
                    .Cve_Doc = Me.Id
                    .Desc_Doc = m_Description
                    .Estatus = m_Status
                    .PlantillaPadre = m_PlantillaPadre
                    .Ult_Acc = Me.LastModification
                    .Ult_Pasw = Me.LastPassword
                    .Tipo_Doc = Me.TemplateType
                    .Version = Me.Version
                    If .Cve_Doc = 0 Then
                        isNewTemplate = True
                        iResult = .Insert(ConnString)
                        Me.Id = iResult
                        .Cve_Doc = Me.Id
                    Else
                        iResult = .Update(ConnString)
                        iResult = Me.Id

                    End If

                    If Me.Id > 0 AndAlso Me.Pages IsNot Nothing AndAlso Me.Pages.Count > 0 Then
                        For Each Page In Me.Pages
                            If Page IsNot Nothing Then
                                Page.TemplateId = Me.Id
                                LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Template_Header_Page.Save(Page)
                            End If
                        Next
                    End If
                    If Me.Id > 0 AndAlso Me.m_TemplateFields IsNot Nothing AndAlso Me.m_TemplateFields.Count > 0 Then
                        For Each Field As CLS_Template_Fields In Me.m_TemplateFields
                            If Field IsNot Nothing Then
                                Field.TemplateId = Me.Id
                            End If
                        Next
                        ' Passing byCheckaModule here is the single point where this overload
                        ' differs from Save(ConnString).
                        Me.m_DataClass.VerifyTemplateFields(ConnString, Me.Fields.ToInfoList(), byCheckaModule)
                    End If

                    If Me.Id > 0 AndAlso Me.ComplementaryControls IsNot Nothing AndAlso Me.ComplementaryControls.Count > 0 Then
                        Dim bizComplControl As New InternalBooks.CLS_ComplementaryTemplateControls
                        For Each complementaryControl In Me.ComplementaryControls
                            If complementaryControl IsNot Nothing Then
                                complementaryControl.TemplateId = Me.Id
                                bizComplControl.Save(complementaryControl)
                            End If

                        Next
                    End If
                    If Not isNewTemplate Then
                        Me.m_DataClass.CheckRelatedBookStruct(ConnString)
                    End If

                    Return iResult
                End With
            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_1_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_1_ERR_MSG, ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Delegates to the data layer's DeleteLogic on m_DataClass. When no record was loaded, a
        ''' fresh data object is created and the call runs on it, with none of this object's
        ''' properties copied in.
        ''' </summary>
        Public Function DeleteLogic() As Boolean

            Try
                If m_DataClass Is Nothing Then m_DataClass = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
                Return m_DataClass.DeleteLogic()

            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_9_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_9_ERR_MSG, ex.Message))
            End Try
        End Function


        ''' <summary>
        ''' Calls the data layer only when a loaded record with Cve_Doc &gt; 0 exists; otherwise the
        ''' function reaches its end and returns the Integer default, 0. Unlike Save, it uses the
        ''' data-layer overload that takes no connection string.
        ''' </summary>
        Public Function CheckRelatedBookStruct() As Integer

            Try
                If m_DataClass IsNot Nothing AndAlso m_DataClass.Cve_Doc > 0 Then
                    Return m_DataClass.CheckRelatedBookStruct()
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_7_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_7_ERR_MSG, ex.Message))

            End Try

        End Function

        ''' <summary>
        ''' Queries complementary controls for the current Id. A failure is logged with
        ''' CLS_6_ERR_MSG prepended to the message and then rethrown.
        ''' </summary>
        Public Function GetComplementaryControls() As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
            Try
                Dim ComplControlInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo With {.TemplateId = Me.Id}
                Return (New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ComplementaryTemplateControls).FindBy(ComplControlInfo)
            Catch ex As Exception
                Console.WriteLine(CLS_6_ERR_MSG & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Saves the template by name: it requires a connection string and a Description, then
        ''' looks up a stored template with that Description and returns the resulting Id. bCreated
        ''' is set True when no match exists but is never set False here, so a True passed in stays
        ''' True.
        ''' </summary>
        Public Function VerifyTemplateStruct(ConnectionString As String, ByRef bCreated As Boolean) As Integer
            Try
                If String.IsNullOrEmpty(ConnectionString) Then
                    Throw New Exception("Para ejecutar esta acción debe ingresar una conexión.")
                End If
                If String.IsNullOrEmpty(Me.Description) Then
                    Throw New Exception("Para verificar la plantilla debe ingresar un titulo a la misma.")
                End If

                ' The lookup goes through the name constructor, whose data-layer load takes no
                ' connection string, so the ConnectionString parameter plays no part in it.
                Dim AuxTemplate As New CLS_Template(Me.Description)
                ' Adopting the stored Id turns the Save below into an update of that row instead
                ' of a second insert. Example: a stored template with this Description and Id 7
                ' sets Me.Id to 7.
                If AuxTemplate.Id > 0 Then
                    Me.Id = AuxTemplate.Id
                Else
                    bCreated = True
                End If
                Dim retId As Integer = 0
                ' Versions are compared by number when both parse, so "1.10" counts as newer than
                ' "1.9"; otherwise they are compared as text.
                ' An empty own Version always saves, and so does a newly created template.
                If bCreated OrElse (String.IsNullOrEmpty(Me.Version) OrElse CLS_InternalBook_StructVerification.IsNewerVersion(Me.Version, AuxTemplate.Version)) Then
                    ' When the condition is false, nothing is written and the Id found by the
                    ' lookup is returned unchanged.
                    retId = Me.Save(ConnectionString)
                End If
                ' Save has already set Id from Insert for a new template; this assigns the same
                ' value again from its return. If the save was skipped, retId stays 0.
                If bCreated Then
                    Me.Id = retId
                End If
                Return Me.Id
            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_2_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_2_ERR_MSG, ex.Message))

            End Try
        End Function

        ''' <summary>
        ''' Same flow as the two-argument overload, except that byCheckaModule is passed to Save and
        ''' from there to VerifyTemplateFields.
        ''' </summary>
        Public Function VerifyTemplateStruct(ByVal ConnectionString As String, ByRef bCreated As Boolean, byCheckaModule As Boolean) As Integer
            Try
                If String.IsNullOrEmpty(ConnectionString) Then
                    Throw New Exception("Para ejecutar esta acción debe ingresar una conexión.")
                End If
                If String.IsNullOrEmpty(Me.Description) Then
                    Throw New Exception("Para verificar la plantilla debe ingresar un titulo a la misma.")
                End If

                Dim AuxTemplate As New CLS_Template(Me.Description)
                If AuxTemplate.Id > 0 Then
                    Me.Id = AuxTemplate.Id
                Else
                    bCreated = True
                End If
                Dim retId As Integer = 0
                If bCreated OrElse (String.IsNullOrEmpty(Me.Version) OrElse CLS_InternalBook_StructVerification.IsNewerVersion(Me.Version, AuxTemplate.Version)) Then
                    retId = Me.Save(ConnectionString, byCheckaModule)
                End If
                If bCreated Then
                    Me.Id = retId
                End If
                Return Me.Id
            Catch ex As Exception
                Console.WriteLine(String.Format(CLS_2_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_2_ERR_MSG, ex.Message))

            End Try
        End Function



#Region " HELPS "

        ''' <summary>
        ''' Builds a data-layer filter only from the properties of Template that differ from a
        ''' freshly constructed instance, so properties left at their defaults do not narrow the
        ''' search. Example: BookId 5 with everything else at its default sets only Cve_Bloq to 5.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal Template As CLS_Template) As CLS_Template()
            ' A Nothing argument returns Nothing, and so does a Nothing result from the data
            ' layer.
            If Template Is Nothing Then Return Nothing
            Dim ret() As CLS_Template = Nothing

            Try

                'cargamos la clase con los parámetros de búsqueda solicitados
                Dim oBase As New CLS_Template
                ' The baseline instance runs the default constructor, so its values are the field
                ' initializers declared at the top of the class.
                Dim ClasX As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Template
                With ClasX
                    If Template.BookId <> oBase.BookId Then
                        .Cve_Bloq = Template.BookId
                    End If
                    If Template.CommonTemplate <> oBase.CommonTemplate Then
                        .Common_Template = Template.CommonTemplate
                    End If
                    ' Description is compared exactly here, whereas FindBy trims it and ignores
                    ' case.
                    If Template.Description <> oBase.Description Then
                        .Desc_Doc = Template.Description
                    End If
                    If Template.Id <> oBase.Id Then
                        .Cve_Doc = Template.Id
                    End If
                    ' LastPassword acts as a filter only in this helper; FindBy leaves it out.
                    If Template.LastPassword <> oBase.LastPassword Then
                        .Ult_Pasw = Template.LastPassword
                    End If
                    If Template.ParentTemplate <> oBase.ParentTemplate Then
                        .PlantillaPadre = Template.ParentTemplate
                    End If
                    If Template.PnlHeight <> oBase.PnlHeight Then
                        .Alto_Pnlenc = Template.PnlHeight
                    End If
                    If Template.Status <> oBase.Status Then
                        .Estatus = Template.Status
                    End If
                End With

                'ejecutamos la función
                Dim arrX As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template() = LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template.SimpleHelp_FindBy(ClasX)

                'filtramos la respuesta
                If Not arrX Is Nothing Then
                    ' Starts from an empty array, so a search with no usable rows returns a
                    ' zero-length array rather than Nothing.
                    ReDim ret(-1)
                    For K As Integer = 0 To arrX.Length - 1
                        If Not arrX(K) Is Nothing Then
                            ' Grows the array by one slot for each non-Nothing row. Each result
                            ' carries only Id and Description; its other properties keep their
                            ' defaults.
                            ReDim Preserve ret(ret.Length)
                            ret(ret.Length - 1) = New CLS_Template
                            With ret(ret.Length - 1)
                                .Id = arrX(K).Cve_Doc
                                .Description = arrX(K).Desc_Doc
                            End With
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Errors are only logged here, not rethrown, so the caller gets Nothing or
                ' whatever rows were gathered before the failure.
                Console.WriteLine(CLS_3_ERR_MSG & ex.TargetSite.Name & " - " & ex.Message)

            End Try

            Return ret

        End Function

        ''' <summary>
        ''' Returns the data layer's CLS_CONF_DOC help table without further processing.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As System.Data.DataTable
            Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_CONF_DOC.GetSimpleHelpTable

        End Function

        ''' <summary>
        ''' Uses the same default-comparison filter as SimpleHelp_FindBy, but returns full objects
        ''' built from each data-layer record, and it rethrows failures.
        ''' </summary>
        Public Shared Function FindBy(ByVal Template As CLS_Template) As List(Of CLS_Template)
            If Template Is Nothing Then Return Nothing
            Dim ret As List(Of CLS_Template) = Nothing

            Try

                'cargamos la clase con los parámetros de búsqueda solicitados
                Dim oBase As New CLS_Template
                Dim ClasX As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Template
                With ClasX
                    If Template.BookId <> oBase.BookId Then
                        .Cve_Bloq = Template.BookId
                    End If
                    If Template.CommonTemplate <> oBase.CommonTemplate Then
                        .Common_Template = Template.CommonTemplate
                    End If
                    ' Description and Status are trimmed and upper-cased only for the comparison.
                    ' A Status of " a " therefore matches the default "A" and is not applied; a
                    ' value that does differ is passed on untrimmed.
                    If Template.Description.Trim.ToUpper <> oBase.Description.Trim.ToUpper Then
                        .Desc_Doc = Template.Description
                    End If
                    If Template.Id <> oBase.Id Then
                        .Cve_Doc = Template.Id
                    End If
                    If Template.ParentTemplate <> oBase.ParentTemplate Then
                        .PlantillaPadre = Template.ParentTemplate
                    End If
                    If Template.PnlHeight <> oBase.PnlHeight Then
                        .Alto_Pnlenc = Template.PnlHeight
                    End If
                    If Template.Status.Trim.ToUpper <> oBase.Status.Trim.ToUpper Then
                        .Estatus = Template.Status
                    End If
                End With

                Dim listTemp As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template() = LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template.FindBy(ClasX)
                ' When the data layer returns no rows, the method falls through and returns
                ' Nothing, because ret is never assigned, rather than an empty list.
                If Not listTemp Is Nothing AndAlso listTemp.Length > 0 Then
                    Dim arr As New List(Of CLS_Template)
                    For Each item As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template In listTemp
                        If item IsNot Nothing Then
                            ' Each wrapper copies every column through the record constructor, so
                            ' results carry all properties and not just Id and Description.
                            arr.Add(New CLS_Template(item))
                        End If
                    Next
                    Return arr
                End If

            Catch ex As Exception
                ' Failures are logged and rethrown as a new Exception whose message is formatted
                ' with CLS_4_ERR_MSG.
                Console.WriteLine(String.Format(CLS_4_ERR_MSG, ex.Message))
                Throw New Exception(String.Format(CLS_4_ERR_MSG, ex.Message))

            End Try

            Return ret
        End Function
#End Region

    End Class

End Namespace
