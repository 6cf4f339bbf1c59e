' Manages a reporting workspace that is backed by a book and its header table. Loading by book id
' resolves the table name, preferring a per-user copy suffixed with the user's initials when that
' table exists, and takes the id and SQL of the first report configured for that book. Save either
' creates a new workspace book or refreshes an existing book's table and template fields, and then
' saves the report through the report business layer. ReBuildTable refreshes both the per-user
' table and the shared table from one statement. Delete removes the book and the report logically,
' and session workspace data is fetched lazily per report and user.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer
    Public Class CLS_WorkSpace
        ''' <summary>
        ''' Starts as a filter whose Tablero is this workspace's book id, and is replaced by the
        ''' first report record found, if there is one.
        ''' </summary>
        Private wsrpt As CLS_CONF_REPORTES

        Private wsbook As CLS_Conf_Bloq

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the workspace at construction, so any lookup failure surfaces from the constructor
        ''' as the wrapped exception thrown by loadworkspace.
        ''' </summary>
        Public Sub New(Id As Integer)
            MyBase.New
            Me.loadworkspace(Id)
        End Sub

        Public Property Id As Integer

        Public Property ReportId As Integer

        ''' <summary>
        ''' May carry the per-user suffix, while OriginalWSTableName always keeps the book's shared
        ''' header table name that ReBuildTable and Save build on.
        ''' </summary>
        Public Property TableName As String = String.Empty

        Public Property OriginalWSTableName As String = String.Empty

        Public Property SqlStatement As String = String.Empty

        ''' <summary>
        ''' If no book matches the id, no property is set and no error is raised, so Id stays 0 and
        ''' the names stay empty.
        ''' </summary>
        Private Sub loadworkspace(id As Integer)
            Try
                Dim bak As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New DataLayer.CLS_Conf_Bloq().GetBook(id)
                If Not bak Is Nothing Then
                    Me.Id = bak.Id
                    Me.TableName = bak.HeaderTableName
                    Me.OriginalWSTableName = bak.HeaderTableName
                    ' For example, header table CJ_TMP_12 and user initials ABC give
                    ' CJ_TMP_12_ABC, which becomes TableName only if that table already exists on
                    ' the system connection.
                    If LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.TableExists(Me.TableName & "_" & LORVAVEX.EVRERA.[GLOBAL].gUsuario.Iniciales, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                        Me.TableName = Me.TableName & "_" & LORVAVEX.EVRERA.[GLOBAL].gUsuario.Iniciales
                    End If

                    Me.wsrpt = New DataLayer.CLS_Report()
                    Me.wsrpt.Tablero = Me.Id
                    Dim wslist As List(Of DataLayer.CLS_CONF_REPORTES) = DataLayer.CLS_CONF_REPORTES.FindBy(Me.wsrpt)
                    ' Only the first matching report is used; with no match, ReportId and
                    ' SqlStatement keep their defaults.
                    If Not wslist Is Nothing AndAlso wslist.Count > 0 Then
                        Me.wsrpt = wslist(0)
                        With Me.wsrpt
                            Me.ReportId = .Id
                            Me.SqlStatement = .SentenciaSql
                        End With
                    End If

                End If

            Catch ex As Exception
                ' The new exception carries only the original message, prefixed with a Spanish
                ' context string, and the text is also written to the console.
                Dim err As String = "Error al buscar tableros. " & ex.Message
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Sub

        ''' <summary>
        ''' WorkspaceId is a report id: the report is loaded to find its workspace book, and both
        ''' are deleted logically, the book first. The method returns True or throws; it never
        ''' returns False.
        ''' </summary>
        Public Function Delete(WorkspaceId As Integer) As Boolean
            Dim rep As CLS_ReportBAL = New CLS_ReportBAL
            Dim ws As CLS_ReportInfo = rep.GetReport(WorkspaceId)
            Dim bo As CLS_Book
            Dim bi As CLS_BookInfo

            If Not ws Is Nothing AndAlso ws.BookWorkSpaceId > 0 Then
                bo = New CLS_Book
                bi = bo.GetBook(ws.BookWorkSpaceId)
                ' The book must exist and be flagged as a workspace; otherwise nothing is deleted.
                If Not bi Is Nothing AndAlso bi.IsWorkSpace Then
                    bo.DeleteLogic(ws.BookWorkSpaceId)
                    rep.DeleteLogic(WorkspaceId)
                    Return True
                Else
                    Throw New Exception($"El libro {ws.BookWorkSpaceId} no está asociado al tablero {WorkspaceId}")
                End If

            Else
                Throw New Exception($"El tablero {WorkspaceId} no tiene ningun libro asociado.")
            End If

        End Function

        ''' <summary>
        ''' Rebuilds the per-user copy first and then the shared table, both named from
        ''' OriginalWSTableName, so that property must already be loaded or set; if the first
        ''' rebuild fails, the second is not attempted.
        ''' </summary>
        Public Sub ReBuildTable(SqlStatement As String)
            Try
                Dim userTableName As String = Me.OriginalWSTableName & "_" & LORVAVEX.EVRERA.[GLOBAL].gUsuario.Iniciales
                DataLayer.CLS_WorkSpace.ReBuildTable(SqlStatement, userTableName)
                DataLayer.CLS_WorkSpace.ReBuildTable(SqlStatement, Me.OriginalWSTableName)
            Catch ex As Exception
                Dim err As String = "Error reconstruyendo tableros. " & ex.Message
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Sub

        ''' <summary>
        ''' Returns whatever the report business layer's Save returns. A Nothing ReportInfo throws,
        ''' and an empty SQLStatement falls back to the report's own statement.
        ''' </summary>
        Public Function Save(ReportInfo As CLS_ReportInfo, ReportQuestions As List(Of CLS_ReportQuestionInfo), SQLStatement As String) As Integer
            If Not ReportInfo Is Nothing Then
                With ReportInfo
                    Dim fieldCollection As CLS_Template_Field_Collection
                    ' No workspace book yet, so a new one is created and its id is written back
                    ' into ReportInfo before the report is saved.
                    If .BookWorkSpaceId <= 0 Then
                        Dim book As CLS_Book = New CLS_Book
                        If String.IsNullOrEmpty(Me.OriginalWSTableName) Then
                            Dim wsconfbak As CLS_Conf_Bloq = New CLS_Conf_Bloq
                            ' Generates a fresh table name from the next free book id; for
                            ' example, id 57 gives CJ_TMP_57.
                            Me.OriginalWSTableName = String.Format("CJ_TMP_{0}", wsconfbak.GetNextAvailableBookId())
                            Me.TableName = Me.OriginalWSTableName
                        End If
                        If (String.IsNullOrEmpty(SQLStatement)) Then SQLStatement = ReportInfo.SQLStatement
                        ' The table is built from the statement, the field list is read from the
                        ' statement's schema, and the table is dropped before the book is
                        ' registered; it is rebuilt at the end of this branch once the book
                        ' exists.
                        DataLayer.CLS_WorkSpace.BuildTable(SQLStatement, Me.OriginalWSTableName)
                        fieldCollection = CLS_Template_Fields.GetFieldCollection(LORVAVEX.EVRERA.DataAccess.SqlHelper.GetSchemaTable(SQLStatement, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString))
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.DropTable(Me.OriginalWSTableName, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                        Dim wsbookpermissioned As Boolean = False
                        Dim wsbookinfo As CLS_BookInfo = New CLS_BookInfo With {
                             .Name = String.Format("W_{0}", ReportInfo.Name),
                             .Description = ReportInfo.Description,
                             .IsWorkSpace = True,
                             .HeaderTableName = Me.OriginalWSTableName
                            }
                        Dim tempbak As CLS_Template = New CLS_Template With {
                            .Description = wsbookinfo.Name,
                            .TemplateType = CLS_TemplateInfo.eType.WorkSpace,
                            .Fields = fieldCollection
                            }
                        ' The book id returned here links the report to its new workspace book,
                        ' and the report is switched to a grid report.
                        .BookWorkSpaceId = book.VerifyBookStruct(wsbookinfo, tempbak, wsbookpermissioned)
                        .ReportType = CLS_ReportInfo.eReportType.GridReport
                        DataLayer.CLS_WorkSpace.ReBuildTable(SQLStatement, Me.OriginalWSTableName)
                    Else
                        'SI YA EXISTE REVISA SI CAMBIO EL BODY POR OTRO TABLERO Y ACTUALIZA LOS DATOS
                        Dim BookBc As CLS_Book = New CLS_Book()
                        ' An existing link whose book can no longer be found is an error rather
                        ' than a reason to create a new book.
                        Dim existbook As CLS_BookInfo = BookBc.GetBook(ReportInfo.BookWorkSpaceId)
                        If existbook Is Nothing Then Throw New Exception($"El libro {ReportInfo.BookWorkSpaceId} asociado al tablero no existe.")
                        If (String.IsNullOrEmpty(SQLStatement)) Then SQLStatement = ReportInfo.SQLStatement
                        DataLayer.CLS_WorkSpace.ReBuildTable(SQLStatement, existbook.HeaderTableName)

                        'RECREACION DE LOS CAMPOS PUEDE GENERAR ERROR SI EXISTEN RELACIONES(FKEY) POR EJEMPLO
                        fieldCollection = CLS_Template_Fields.GetFieldCollection(LORVAVEX.EVRERA.DataAccess.SqlHelper.GetSchemaTable(SQLStatement, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString))
                        ' Reserved field names are gathered first and removed in a second loop,
                        ' because removing items from the collection while a For Each runs over it
                        ' would break the enumeration.
                        Dim reservedFields As List(Of CLS_Template_Fields) = New List(Of CLS_Template_Fields)
                        For Each tabbaks As CLS_Template_Fields In fieldCollection
                            If DataLayer.CLS_Book.isReservedName(tabbaks.FieldName) Then
                                reservedFields.Add(tabbaks)
                            End If
                        Next
                        For Each reservedField As CLS_Template_Fields In reservedFields
                            fieldCollection.Remove(reservedField)
                        Next
                        ' Reloads the book's own template and replaces its fields with the
                        ' statement's current columns before the structure is checked again.
                        Dim BookTemplate As CLS_Template = New CLS_Template(existbook.TemplateId)
                        BookTemplate.Fields = fieldCollection
                        Dim bookbakstaterror As Boolean = False
                        BookBc.VerifyBookStruct(existbook, BookTemplate, bookbakstaterror)
                    End If
                End With

                Dim reportbc As CLS_ReportBAL = New CLS_ReportBAL()
                Return reportbc.Save(ReportInfo, ReportQuestions)

            Else
                Throw New Exception("Por el momento solo se pueden editar tableros genericos que no esten aun vinculados a un libro.")
            End If

        End Function


        ''' <summary>
        ''' Filters by this workspace's ReportId and the current user's initials, and returns the
        ''' first match or a new empty object rather than Nothing.
        ''' </summary>
        Public Function GetSessionWorkSpaceInfo() As CLS_SessionWorkSpace
            Try
                Dim List As List(Of CLS_SessionWorkSpace) = CLS_SessionWorkSpace.FindBy(New CLS_SessionWorkSpace With {
                        .ReportId = Me.ReportId,
                        .UserInitials = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Iniciales
                        })
                If Not List Is Nothing AndAlso List.Count > 0 Then Return List(0) Else Return New CLS_SessionWorkSpace
            Catch ex As Exception
                Dim err As String = "Error al cargar area de trabajos de las sesiones. " & ex.Message
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Function

        Private _SessionWorkSpaceInfo As CLS_SessionWorkSpace
        Public Property SessionWorkSpaceInfo As CLS_SessionWorkSpace
            Get
                ' Queries only on first read; setting the property to Nothing makes the next read
                ' query again.
                If Me._SessionWorkSpaceInfo Is Nothing Then Me._SessionWorkSpaceInfo = GetSessionWorkSpaceInfo()
                Return Me._SessionWorkSpaceInfo
            End Get
            Set(value As CLS_SessionWorkSpace)
                Me._SessionWorkSpaceInfo = value
            End Set
        End Property

        Public Function GetSimpleHelpTable() As DataTable
            Return DataLayer.CLS_WorkSpace.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Shared, so the list can be read without loading a workspace.
        ''' </summary>
        Public Shared Function GetWorkSpacesAvailable() As DataTable
            Return DataLayer.CLS_WorkSpace.GetWorkSpacesAvailable()
        End Function

    End Class
End Namespace
