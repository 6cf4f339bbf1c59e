' Business-layer entry point for configured reports, sitting on two data-access objects: one for
' report definitions and one for their questions (filter variables). Saving writes the definition
' first, then its questions keyed by the new or existing report id, and, unless BasicReport is
' set, refreshes the report's base stored procedure last. Report files (Crystal RPT, Dx report and
' published XLS) are stored as file attachments keyed by a program-section constant plus the
' report id, and are moved between disk and database on demand. Report data comes from a stored
' procedure, from a SQL statement with answers substituted in, or from a Crystal report whose
' table logons are rebound to the configured database.
Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports CrystalDecisions.Shared
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA
Imports MinetraCore

Namespace eBook.BusinessLayer
    Public Class CLS_ReportBAL
        ''' <summary>
        ''' Defines if the report is a simple report
        ''' If true it won't update the existing base stored procedure content. 
        ''' </summary>
        Public BasicReport As Boolean = False
#Region "Declarations"
        ''' <summary>
        ''' Data-access object for report definitions. The ConnectionString property reads from it,
        ''' and the setter writes to both it and m_QDAL so the two stay on the same database.
        ''' </summary>
        Dim m_DAL As CLS_Conf_ReportesDAL = New CLS_Conf_ReportesDAL
        Dim m_QDAL As CLS_ReportQuestionDAL = New CLS_ReportQuestionDAL
        Public Const SPBaseName As String = "usp_RPT_"
        Public Const XMLPublishModuleName As String = "XLSReport"
        Public Const DxReportModuleName As String = "DxReport"
        ''' <summary>
        ''' Subfolder appended to the caller's temporary path by both GetRPTFilePath overloads. It
        ''' carries its own leading and trailing backslash.
        ''' </summary>
        Public Const RPTPath As String = "\RPT\"
#End Region

#Region "GET Report"
        ''' <summary>
        ''' The getter reads only m_DAL. Each setter write is guarded by a Nothing check on its
        ''' data-access object.
        ''' </summary>
        Property ConnectionString() As String
            Get
                Return Me.m_DAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                If Not Me.m_DAL Is Nothing Then Me.m_DAL.ConnectionString = Value
                If Not Me.m_QDAL Is Nothing Then Me.m_QDAL.ConnectionString = Value
            End Set
        End Property
        ''' <summary>
        ''' Both GetReport overloads pass straight through to m_DAL, looking the definition up
        ''' either by numeric id or by name.
        ''' </summary>
        Public Function GetReport(ByVal ReportId As Integer) As CLS_ReportInfo
            Return Me.m_DAL.GetReport(ReportId)
        End Function
        Public Function GetReport(ByVal ReportName As String) As CLS_ReportInfo
            Return Me.m_DAL.GetReport(ReportName)
        End Function

        Public Function GetReportVariables(ByVal Variable As CLS_ReportQuestionInfo) As List(Of CLS_ReportQuestionInfo)
            Return Me.FindBy(Variable)
        End Function

        ''' <summary>
        ''' Builds a query object with only ReportId set and hands it to FindBy, so the result is
        ''' whatever questions m_QDAL matches for that report.
        ''' </summary>
        Public Function GetReportVariables(ByVal ReportId As Integer) As List(Of CLS_ReportQuestionInfo)
            Dim ini As New CLS_ReportQuestionInfo
            ini.ReportId = ReportId
            Return Me.FindBy(ini)
        End Function

        ''' <summary>
        ''' Returns True only when an attachment under the Crystal section IdSec exists for the
        ''' report and has a file name. Otherwise the function falls through and returns the Boolean
        ''' default, False. The lookup uses a fresh CLS_FileAttach whose connection string is not
        ''' set here.
        ''' </summary>
        Public Function IsCrystalReport(ByVal ReportId As Integer) As Boolean
            Dim FileAttach As CLS_FileAttachInfo = New CLS_FileAttach().GetFileAttach(CLS_Conf_ReportesInfo.IdSec, ReportId, False, True)
            If Not FileAttach Is Nothing Then
                If Not String.IsNullOrEmpty(FileAttach.FileName) Then
                    Return True
                End If
            End If
        End Function

        ''' <summary>
        ''' Same check as IsCrystalReport, but under the DxReportIdSec section with the
        ''' three-argument GetFileAttach overload. It also falls through to False when no named
        ''' attachment exists.
        ''' </summary>
        Public Function IsDxReport(ByVal ReportId As Integer) As Boolean
            Dim FileAttach As CLS_FileAttachInfo = New CLS_FileAttach().GetFileAttach(CLS_Conf_ReportesInfo.DxReportIdSec, ReportId, False)
            If Not FileAttach Is Nothing Then
                If Not String.IsNullOrEmpty(FileAttach.FileName) Then
                    Return True
                End If
            End If
        End Function

        ''' <summary>
        ''' Returns thedownloaded file path of a Dx Report
        ''' </summary> 
        ''' <param name="ReportId">The report Id</param>
        ''' <param name="FilePath">The path where the file will be downloaded</param>
        ''' <returns>Returns thedownloaded file path of a Dx Report</returns>
        Public Function GetPublishedDxReportFilePath(ByVal ReportId As Integer, ByVal FilePath As String) As String
            ' Starts empty, so the caller gets an empty string when the attachment has no file
            ' name and nothing is downloaded.
            Dim m_fullFilePath As String = String.Empty
            Dim FileAttachDal As New CLS_FileAttach
            ' The fresh attachment object is pointed at this object's connection string before any
            ' lookup.
            FileAttachDal.ConnectionString = ConnectionString
            Dim FileAttach As CLS_FileAttachInfo = FileAttachDal.GetFileAttach(CLS_Conf_ReportesInfo.DxReportIdSec, ReportId, True)
            If Not String.IsNullOrEmpty(FileAttach.FileName) Then
                ' The target folder is created on demand so DownloadFileData has somewhere to
                ' write. The returned path is whatever DownloadFileData reports.
                If Not Directory.Exists(FilePath) Then
                    Directory.CreateDirectory(FilePath)
                End If
                m_fullFilePath = FileAttachDal.DownloadFileData(FileAttach, FilePath)
            End If
            Return m_fullFilePath
        End Function


        ''' <summary>
        ''' Downloads the Crystal RPT attachment of a report into Path plus the RPT subfolder and
        ''' returns the full path from DownloadFileData, or an empty string when the attachment has
        ''' no file name. A null or blank Path throws before any database access.
        ''' </summary>
        Public Function GetRPTFilePath(ByVal Path As String, ByVal ReportId As Integer) As String
            Dim m_fullFilePath As String = String.Empty
            Dim m_filePath As String = String.Empty
            If Not Path Is Nothing AndAlso Not Path.Trim = String.Empty Then
                Dim FileAttachDal As New CLS_FileAttach
                FileAttachDal.ConnectionString = ConnectionString
                Dim FileAttach As CLS_FileAttachInfo = FileAttachDal.GetFileAttach(CLS_Conf_ReportesInfo.IdSec, ReportId, True, True)
                If Not String.IsNullOrEmpty(FileAttach.FileName) Then
                    ' mod_path_ is applied to Path, and again after RPTPath is appended. For Path
                    ' "C:\Temp" the folder passed on is mod_path_(mod_path_("C:\Temp") + "\RPT\").
                    m_filePath = Funciones.mod_path_(Funciones.mod_path_(Path) + RPTPath)
                    m_fullFilePath = FileAttachDal.DownloadFileData(FileAttach, m_filePath)
                End If
            Else
                Throw New Exception("Falta establecer la ruta temporal para leer los reportes del sistema.")
            End If
            Return m_fullFilePath
        End Function

        ''' <summary>
        ''' Same flow as the other overload, but the attachment is selected directly by its own
        ''' FileAttachId rather than by section and report id. The swapped parameter order (Integer,
        ''' String) is what keeps the two overloads distinct.
        ''' </summary>
        Public Function GetRPTFilePath(ByVal FileAttachId As Integer, ByVal Path As String) As String
            Dim m_fullFilePath As String = String.Empty
            Dim m_filePath As String = String.Empty
            If Not Path Is Nothing AndAlso Not Path.Trim = String.Empty Then
                Dim FileAttachDal As New CLS_FileAttach
                FileAttachDal.ConnectionString = ConnectionString
                Dim FileAttach As CLS_FileAttachInfo = FileAttachDal.GetFileAttach(FileAttachId, True)
                If Not String.IsNullOrEmpty(FileAttach.FileName) Then
                    m_filePath = Funciones.mod_path_(Funciones.mod_path_(Path) + RPTPath)
                    m_fullFilePath = FileAttachDal.DownloadFileData(FileAttach, m_filePath)
                End If
            Else
                Throw New Exception("Falta establecer la ruta temporal para leer los reportes del sistema.")
            End If
            Return m_fullFilePath
        End Function

        'Returns the inserted ID
        Public Function Save(ByVal ReportInfo As CLS_ReportInfo, Optional ByVal ReportQuestionInfo As List(Of CLS_ReportQuestionInfo) = Nothing) As Integer
            ' When ReportInfo is Nothing, nothing is saved and the function returns the Integer
            ' default 0, since the only Return is inside the If.
            Dim m_Id As Integer
            If Not ReportInfo Is Nothing Then
                ' An Id of zero or less marks a new report. The id from Insert is written back
                ' onto ReportInfo so the stored-procedure update below sees it. Each question then
                ' takes that id as ReportId and goes straight to m_QDAL.Insert, without Validate
                ' and without its Id being reset.
                If ReportInfo.Id <= 0 Then
                    m_Id = m_DAL.Insert(ReportInfo)
                    ReportInfo.Id = m_Id
                    If Not ReportQuestionInfo Is Nothing Then
                        For Each Question As CLS_ReportQuestionInfo In ReportQuestionInfo
                            Question.ReportId = m_Id
                            m_QDAL.Insert(Question)
                        Next
                    End If
                Else
                    ' For an existing report, the definition is updated in place and its current
                    ' Id becomes the return value.
                    m_DAL.Update(ReportInfo)
                    m_Id = ReportInfo.Id
                    ' On update all questions are cleared first and then reinserted through
                    ' SaveQuestion, which resets each Id to 0. Every question is validated before
                    ' the clear, so one that fails Validate leaves the stored questions untouched.
                    If Not ReportQuestionInfo Is Nothing Then
                        For Each Question As CLS_ReportQuestionInfo In ReportQuestionInfo
                            If Not Question Is Nothing Then
                                Question.ReportId = ReportInfo.Id
                                Validate(Question)
                            End If
                        Next
                    End If
                    ' ClearQuestions runs even when ReportQuestionInfo is Nothing. Calling Save on
                    ' an existing report with no list therefore leaves it with no questions.
                    m_DAL.ClearQuestions(ReportInfo)
                    If Not ReportQuestionInfo Is Nothing Then
                        For Each Question As CLS_ReportQuestionInfo In ReportQuestionInfo
                            Question.ReportId = ReportInfo.Id
                            Me.SaveQuestion(Question)
                        Next
                    End If
                End If
                ' Runs after both the insert and update paths. BasicReport is a public field, so
                ' callers set it before calling Save.
                If Not Me.BasicReport Then
                    m_DAL.UpdateBaseStoredProcedure(ReportInfo)
                End If
                Return m_Id
            End If
        End Function

        ''' <summary>
        ''' Copies a report and its questions under a new name.
        ''' </summary>
        Public Function CopyReport(ByVal ReportInfo As CLS_ReportInfo, ByVal ReportQuestions As List(Of CLS_ReportQuestionInfo), ByVal NewReportName As String) As Integer
            ' The definition is duplicated through CLS_Reflection.CopyPropertyValues. Id 0 and an
            ' empty StoredProcedure are then set so Save takes the insert path. The question
            ' objects are changed in place, so after Save the caller's list carries the new
            ' report's id.
            Dim NewReportInfo As CLS_ReportInfo = CType(CLS_Reflection.CopyPropertyValues(ReportInfo), CLS_ReportInfo)
            NewReportInfo.Name = NewReportName
            NewReportInfo.Id = 0
            NewReportInfo.StoredProcedure = String.Empty
            ' Clearing both ids makes each question a new row for the copied report.
            For Each Question As CLS_ReportQuestionInfo In ReportQuestions
                Question.ReportId = 0
                Question.Id = 0
            Next
            Return Me.Save(NewReportInfo, ReportQuestions)
        End Function

        'Copies the reportinfo and questions
        Public Function CopyReport(ByVal ReportId As Integer, ByVal NewReportName As String) As Integer
            ' Throws when no report is found or the loaded Id is not positive. Otherwise the
            ' questions are read by ReportId and the overload above returns the new report's id.
            Dim ReportInfo As CLS_ReportInfo = GetReport(ReportId)
            If Not ReportInfo Is Nothing AndAlso ReportInfo.Id > 0 Then
                Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = GetReportVariables(ReportId)
                Return CopyReport(ReportInfo, ReportQuestions, NewReportName)
            Else : Throw New Exception("El reporte a copiar no existe.")
            End If
        End Function
        ''' <summary>
        ''' Delete and DeleteLogic both pass the id to m_DAL and return its integer result
        ''' unchanged.
        ''' </summary>
        Public Function Delete(ByVal ReportId As Integer) As Integer
            Return m_DAL.Delete(ReportId)
        End Function

        Public Function DeleteLogic(ByVal ReportId As Integer) As Integer
            Return m_DAL.DeleteLogic(ReportId)
        End Function

        ''' <summary>
        ''' Returns true if reports has question
        ''' </summary>
        ''' <param name="Id"> Report Id</param>
        Public Function HasQuestions(ByVal Id As Integer) As Boolean
            ' Returns False instead of throwing when m_DAL is Nothing.
            Return If(Not m_DAL Is Nothing, m_DAL.HasQuestion(Id), False)
        End Function

        ''' <summary>
        ''' Returns datatable with given report information
        ''' </summary>
        Public Function GetReportTableFromStoredProcedure(ByVal ReportInfo As CLS_ReportInfo, ByVal ParameterAnswers As Hashtable) As DataTable
            ' Runs the report's stored procedure with the answers hashtable as parameters and a
            ' timeout argument of 600, the same value GetReportTable passes.
            Return SqlHelper.GetTableFromStoredProcedure(ReportInfo.StoredProcedure, ParameterAnswers, ConnectionString, 600)
        End Function


        Public Function GetReportTableFromSQLStatement(ByVal SQLStatement As String) As DataTable
            Try
                ' Session settings are put in front of the caller's SQL: ANSI_WARNINGS off,
                ' QUOTED_IDENTIFIER on, and SET LANGUAGE with the current user's Iniciales,
                ' followed by lbMinetra.Cr. Any exception is swallowed and Nothing is returned, so
                ' callers test the result for Nothing rather than catching.
                Return SqlHelper.ExecuteDatatable(String.Format("SET ANSI_WARNINGS OFF;SET QUOTED_IDENTIFIER ON;SET LANGUAGE {0};{1}", [GLOBAL].gUsuario.Iniciales, lbMinetra.Cr) & SQLStatement, ConnectionString)
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        Public Function GetReportTable(ByVal SelectStatement As String, ByVal ParameterAnswers As Hashtable) As DataTable
            ' Executes the statement with the answers as parameters and the same 600 timeout
            ' argument used for stored procedures.
            Return SqlHelper.ExecuteDatatable(SelectStatement, ParameterAnswers, ConnectionString, 600)
        End Function

        Public Function GetReportSQLStatement(ByVal SelectStatement As String, ByVal ParameterAnswers As Hashtable) As String
            Dim FormatName As String
            Dim Value As String
            If Not ParameterAnswers Is Nothing AndAlso ParameterAnswers.Keys.Count > 0 Then
                For Each sKey As String In ParameterAnswers.Keys
                    FormatName = sKey
                    Value = String.Empty
                    If Not ParameterAnswers(FormatName) Is Nothing Then
                        Value = CType(ParameterAnswers(FormatName), String)
                        ' Values that IsDate accepts are written as dd/MM/yyyy inside the quotes
                        ' instead of their default string form.
                        If IsDate(ParameterAnswers(FormatName)) Then Value = Format(ParameterAnswers(FormatName), "dd/MM/yyyy")
                    End If
                    ' String.Replace is case-sensitive, so only placeholders written in upper case
                    ' in the statement are matched by the upper-cased key.
                    SelectStatement = SelectStatement.Replace((FormatName.Trim.ToUpper), String.Format("'{0}'", Value.Replace("'", "''")))
                Next
            End If
            Return SelectStatement
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return Me.m_DAL.GetSimpleHelpTable
        End Function


        ''' <summary>
        ''' Hands the report name and query to m_DAL and returns its string result unchanged. The
        ''' FindBy and SimpleHelp wrappers below pass through to m_DAL the same way.
        ''' </summary>
        Public Function CreateStoredProcedure(ByVal ReportName As String, ByVal ReportQuery As String) As String
            Return Me.m_DAL.CreateStoredProcedure(ReportName, ReportQuery)
        End Function

        Public Function FindBy(ByVal ReportInfo As CLS_ReportInfo) As List(Of CLS_ReportInfo)
            Return Me.m_DAL.FindBy(ReportInfo)
        End Function

        Public Function SimpleHelp_findBy(ByVal ReportInfo As CLS_ReportInfo) As CLS_ReportInfo()
            Return Me.m_DAL.SimpleHelp_findBy(ReportInfo)
        End Function


        ''' <summary>
        ''' Gets the form report Datatable Information and merges with the XMLPublish Module Datatable Information.  
        ''' </summary>
        Public Function CreateXMLFileData(ByVal ReportInfo As CLS_ReportInfo, ByVal Filename As String) As DataSet
            ' Runs ReportInfo.SQLStatement against CONFIG.SystemConnectionString, not this
            ' object's ConnectionString, then hands the table to the DataTable overload.
            ' RecordCount and QueryTime are passed in and not read afterwards.
            If Not String.IsNullOrEmpty(ReportInfo.SQLStatement) AndAlso Not String.IsNullOrEmpty(Filename) Then
                Dim RecordCount As Integer = 0
                Dim QueryTime As Integer = 0
                Dim dt As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(ReportInfo.SQLStatement, [GLOBAL].CONFIG.SystemConnectionString, RecordCount, QueryTime)
                Return Me.CreateXMLFileData(dt, Filename)
            Else : Throw New ArgumentException("Falta Sentencia SQL o el nombre del reporte. ")
            End If
        End Function

        Public Function CreateXMLFileData(ByVal dt As DataTable, ByVal Filename As String) As DataSet
            If Not dt Is Nothing AndAlso Not String.IsNullOrEmpty(Filename) Then
                ' The DataSet name ReportData becomes the root element of the XML written below. A
                ' DataTable can belong to only one DataSet, so a table already held by another one
                ' makes Tables.Add throw.
                Dim ds As DataSet = New DataSet("ReportData")
                ds.Tables.Add(dt)
                ' The file always goes to a Publish folder under the process's current directory.
                ' For Filename "Ventas" it is CurrentDirectory\Publish\Ventas.xml, and WriteXml
                ' overwrites an existing file of that name.
                Dim rprtPath As String = System.Environment.CurrentDirectory & "\Publish\" & Filename & ".xml"
                If Not Directory.Exists(Environment.CurrentDirectory & "\Publish\") Then
                    Directory.CreateDirectory(Environment.CurrentDirectory & "\Publish\")
                End If
                ds.WriteXml(rprtPath)
                Return ds
            Else : Throw New ArgumentException("Falta Sentencia SQL o el nombre del reporte. ")
            End If
        End Function


        ''' <summary>
        ''' Returns back the name of the published XLS File for the given Report if it exists.
        ''' </summary>
        Public Function GetPublishedXLSFile(ByVal ReportId As Integer) As String
            ' Returns the stored file name of the attachment under XMLPublishIdSec, or an empty
            ' string when there is none. Nothing is downloaded.
            Dim FileAttach As CLS_FileAttachInfo = New CLS_FileAttach().GetFileAttach(CLS_Conf_ReportesInfo.XMLPublishIdSec, ReportId, False)
            Dim m_filename As String = String.Empty
            If Not FileAttach Is Nothing Then m_filename = FileAttach.FileName
            Return m_filename
        End Function

        ''' <summary>
        ''' Publishes A XLS to be used in a Microsoft Office Excel Spreadsheet
        ''' </summary>
        Public Function PublishXLS(ByVal ReportId As Integer, ByVal FullFileName As String) As Boolean
            ' When an attachment record already exists for the report under XMLPublishIdSec, it is
            ' reused so the upload targets that same record. Otherwise a new record keyed by
            ' section and report id is built. Bad input throws instead of returning False, so True
            ' is the only value a caller receives.
            If ReportId > 0 AndAlso Not String.IsNullOrEmpty(FullFileName) Then
                Dim FileAttachDal As New CLS_FileAttach
                Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachDal.GetFileAttach(CLS_Conf_ReportesInfo.XMLPublishIdSec, ReportId, False)
                If FileAttachInfo Is Nothing Then
                    '***   Create File attach data
                    FileAttachInfo = New CLS_FileAttachInfo
                    With FileAttachInfo
                        .ProgramSec = CLS_Conf_ReportesInfo.XMLPublishIdSec
                        .IdSec = ReportId
                    End With
                End If
                '***   Upload File Attachment
                FileAttachDal.UploadFileData(FileAttachInfo, FullFileName)
                Return True
            Else : Throw New Exception("Faltan valores para Publicar el Reporte. ")
            End If
        End Function

        ''' <summary>
        ''' Uploads a Reports XML file to the database
        ''' </summary>
        Public Function PublishDxReportFile(ByVal ReportId As Integer, ByVal FullFileName As String) As Boolean
            ' Same flow as PublishXLS under DxReportIdSec. This attachment is the one IsDxReport
            ' and GetPublishedDxReportFilePath read later.
            If ReportId > 0 AndAlso Not String.IsNullOrEmpty(FullFileName) Then
                Dim FileAttachDal As New CLS_FileAttach
                Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachDal.GetFileAttach(CLS_Conf_ReportesInfo.DxReportIdSec, ReportId, False)
                If FileAttachInfo Is Nothing Then
                    '***   Create File attach data
                    FileAttachInfo = New CLS_FileAttachInfo
                    With FileAttachInfo
                        .ProgramSec = CLS_Conf_ReportesInfo.DxReportIdSec
                        .IdSec = ReportId
                    End With
                End If
                '***   Upload File Attachment
                FileAttachDal.UploadFileData(FileAttachInfo, FullFileName)
                Return True
            Else : Throw New Exception("Faltan valores para Publicar el Reporte. ")
            End If
        End Function


        ''' <summary>
        ''' Returns whatever id m_DAL resolves for the given report name.
        ''' </summary>
        Public Function GetId(ByVal ReportName As String) As Integer
            Return m_DAL.GetId(ReportName)
        End Function


        ''' <summary>
        ''' Returns the name of a report based on its Id.
        ''' </summary>
        ''' <param name="ReportId">Report Id</param>
        ''' <returns>String</returns>
        Public Function GetReportName(ByVal ReportId As Integer) As String
            ' Returns an empty string instead of Nothing when no report has this id.
            Dim m_rptName As String = String.Empty
            Dim m_rpt As CLS_ReportInfo = m_DAL.GetReport(ReportId)
            If Not m_rpt Is Nothing Then m_rptName = m_rpt.Name
            Return m_rptName
        End Function


        ''' <summary>
        ''' Carga las relaciones que deben mantener los datatables. 
        ''' </summary>
        Public Function LoadRelationships(ByVal dsTabEst As DataSet, ByVal dtTabEstNum As DataTable, ByVal dtTabEstDat As DataTable,
                                          ByVal dtTabEstCve As DataTable) As DataSet
            ' Passes the DataSet and the three tables to m_DAL, which returns the DataSet with its
            ' relationships.
            Return Me.m_DAL.LoadRelationships(dsTabEst, dtTabEstNum, dtTabEstDat, dtTabEstCve)
        End Function


        ''' <summary>
        ''' Loads the CrystalReport file on the given path.  
        ''' If file is correctly loaded, the cross table database connection is set
        ''' to be equal as the one of the current program.  
        ''' </summary>
        Public Shared Function LoadRPT(ByVal FilePath As String, ByVal ReportParameters As Hashtable) As ReportDocument
            ' Every occurrence of lbMinetra.EnDc is removed from the configured password before
            ' it is used for the report logon.
            Dim Password As String = CONFIG.Password
            If Password.Contains(lbMinetra.EnDc) Then
                Password = Password.Replace(lbMinetra.EnDc, Nothing)
            End If
            Dim c As Integer
            Dim param As Object
            Dim result As ReportDocument = Nothing
            Dim mtable As Table
            Try
                ' A null or blank path shows a message box and returns Nothing. Any load, logon or
                ' parameter failure is also shown in a message box with the stack trace and
                ' returns Nothing, so callers only need to test for Nothing.
                If Not FilePath Is Nothing AndAlso Not FilePath.Trim = String.Empty Then
                    Dim rd As New ReportDocument
                    ' OpenReportByTempCopy has Crystal open a temporary copy of the file rather
                    ' than the file itself.
                    rd.Load(FilePath, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)

                    '****  Set the database info
                    Dim cis As New ConnectionInfo
                    With cis
                        .ServerName = CONFIG.Server
                        .DatabaseName = CONFIG.DbSystem
                        .UserID = CONFIG.Username
                        .Password = Password
                        ' Integrated security is chosen exactly when no user name is configured.
                        .IntegratedSecurity = String.IsNullOrEmpty(CONFIG.Username)
                    End With

                    ' Every main-report table receives the same logon and is re-pointed at the
                    ' configured database, keeping only the text after the last dot of its
                    ' Location. Example: OldDb.dbo.Clientes with DbSystem Prod becomes
                    ' Prod.dbo.Clientes. A Location with no dot keeps the whole string, because
                    ' LastIndexOf returns -1.
                    For Each mTable In rd.Database.Tables
                        With mtable
                            Dim m_loginfo = .LogOnInfo
                            m_loginfo.ConnectionInfo = cis
                            .ApplyLogOnInfo(m_loginfo)
                            .Location = String.Format("{0}.dbo.{1}", cis.DatabaseName, .Location.Substring(.Location.LastIndexOf(".") + 1))
                            .LogOnInfo.ConnectionInfo.ServerName = cis.ServerName
                        End With
                    Next
                    ' Each subreport exposes its own table collection, so its tables get the same
                    ' logon and Location rewrite as the main report.
                    If rd.Subreports.Count > 0 Then
                        For c = 0 To rd.Subreports.Count - 1
                            For Each mTable In rd.Subreports(c).Database.Tables
                                Dim m_loginfo = mtable.LogOnInfo
                                m_loginfo.ConnectionInfo = cis
                                mtable.ApplyLogOnInfo(m_loginfo)
                                mtable.Location = String.Format("{0}.dbo.{1}", cis.DatabaseName, mtable.Location.Substring(mtable.Location.LastIndexOf(".") + 1))
                                mtable.LogOnInfo.ConnectionInfo.ServerName = cis.ServerName
                            Next
                        Next
                    End If

                    '***   LOAD PARAMETERS
                    If Not ReportParameters Is Nothing AndAlso ReportParameters.Count > 0 Then
                        ' Each hashtable key is used as the parameter name and its value is set as
                        ' is. An exception from SetParameterValue lands in the catch block, so no
                        ' document is returned.
                        For Each param In ReportParameters.Keys
                            rd.SetParameterValue(param, ReportParameters(param))
                        Next
                    End If

                    result = rd
                Else
                    MessageBox.Show("Falta especificar la ruta al archivo RPT. ")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo un error al Cargar el Reporte Seleccionado. {0}{1}{2}.", ex.Message, lbMinetra.Cr, ex.StackTrace))
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Loads the CrystalReport file on the given path.  
        ''' If file is correctly loaded, the cross table database connection is set
        ''' to be equal as the one of the current program.  
        ''' </summary>
        ''' <param name="p_connectionString">ADO.Net Connection string </param>
        Public Shared Function LoadRPT(ByVal FilePath As String, ByVal ReportParameters As Hashtable, p_connectionString As String) As ReportDocument
            ' Same flow as the two-argument LoadRPT, except the logon can come from
            ' p_connectionString. When that string is blank, the CONFIG values and the cleaned
            ' password are used as before.
            Dim Password As String = CONFIG.Password
            If Password.Contains(lbMinetra.EnDc) Then
                Password = Password.Replace(lbMinetra.EnDc, Nothing)
            End If
            Dim c As Integer
            Dim param As Object
            Dim paramValue As Object
            Dim result As ReportDocument = Nothing
            Dim mtable As Table
            Dim m_integratedSecurity As Boolean
            Try
                If Not FilePath Is Nothing AndAlso Not FilePath.Trim = String.Empty Then
                    Dim rd As New ReportDocument
                    rd.Load(FilePath, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)

                    '****  Set the database info
                    Dim cis As New ConnectionInfo
                    Dim SerVer As String = String.Empty
                    Dim DbSystem As String = String.Empty
                    Dim Username As String = String.Empty
                    Dim Password_ As String = String.Empty
                    ' ToString is called before the blank check, so p_connectionString must not be
                    ' Nothing.
                    If p_connectionString.ToString.Trim = String.Empty Then
                        SerVer = CONFIG.Server
                        DbSystem = CONFIG.DbSystem
                        Username = CONFIG.Username
                        Password_ = Password
                        m_integratedSecurity = String.IsNullOrEmpty(CONFIG.Username)
                    Else
                        ' The string is read by position, not by keyword. Segment 0 drops its
                        ' first 7 characters for the server, segments 1 and 2 drop 4 each for user
                        ' and password, and segment 3 drops 9 for the database; later segments are
                        ' ignored. Example: "Server=SRV1;UID=usr;PWD=x;Database=DB1" gives SRV1,
                        ' usr, x and DB1.
                        Dim m_Par As Array = p_connectionString.Split(";")
                        Dim CadenaCnx As String
                        For i As Integer = 0 To m_Par.Length - 1
                            CadenaCnx = m_Par(i).ToString.Trim
                            Select Case i
                                Case 0 ' For server
                                    CadenaCnx = Mid(CadenaCnx, 8)
                                    SerVer = CadenaCnx.ToString.Trim
                                Case 1
                                    CadenaCnx = Mid(CadenaCnx, 5)
                                    Username = CadenaCnx.ToString.Trim
                                Case 2
                                    CadenaCnx = Mid(CadenaCnx, 5)
                                    Password_ = CadenaCnx.ToString.Trim
                                    ' The password segment gets the same lbMinetra.EnDc removal as
                                    ' the configured password.
                                    If Password_.Contains(lbMinetra.EnDc) Then
                                        Password_ = Password_.Replace(lbMinetra.EnDc, Nothing)
                                    End If
                                Case 3
                                    CadenaCnx = Mid(CadenaCnx, 10)
                                    DbSystem = CadenaCnx.ToString.Trim
                            End Select
                        Next
                    End If

                    With cis
                        .ServerName = SerVer
                        .DatabaseName = DbSystem
                        .UserID = Username
                        .Password = Password_
                        ' m_integratedSecurity is assigned only in the blank-string branch. With
                        ' an explicit connection string it stays False, and the parsed user and
                        ' password are used.
                        .IntegratedSecurity = m_integratedSecurity
                    End With

                    For Each mTable In rd.Database.Tables
                        With mtable
                            Dim m_loginfo = .LogOnInfo
                            m_loginfo.ConnectionInfo = cis
                            .ApplyLogOnInfo(m_loginfo)
                            .Location = String.Format("{0}.dbo.{1}", cis.DatabaseName, .Location.Substring(.Location.LastIndexOf(".") + 1))
                            .LogOnInfo.ConnectionInfo.ServerName = cis.ServerName
                        End With
                    Next
                    If rd.Subreports.Count > 0 Then
                        For c = 0 To rd.Subreports.Count - 1
                            For Each mTable In rd.Subreports(c).Database.Tables
                                Dim m_loginfo = mtable.LogOnInfo
                                m_loginfo.ConnectionInfo = cis
                                mtable.ApplyLogOnInfo(m_loginfo)
                                mtable.Location = String.Format("{0}.dbo.{1}", cis.DatabaseName, mtable.Location.Substring(mtable.Location.LastIndexOf(".") + 1))
                                mtable.LogOnInfo.ConnectionInfo.ServerName = cis.ServerName
                            Next
                        Next
                    End If

                    '***   LOAD PARAMETERS
                    If Not ReportParameters Is Nothing AndAlso ReportParameters.Count > 0 Then
                        ' Same parameter loop as the other overload; each value is read into
                        ' paramValue before being set.
                        For Each param In ReportParameters.Keys
                            paramValue = ReportParameters(param)
                            rd.SetParameterValue(param, paramValue)
                        Next
                    End If

                    result = rd
                Else
                    MessageBox.Show("Falta especificar la ruta al archivo RPT. ")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Se produjo un error al Cargar el Reporte Seleccionado. {0}{1}{2}.", ex.Message, lbMinetra.Cr, ex.StackTrace))
            End Try
            Return result
        End Function


#End Region

#Region "GestorReporte / Cuestionario"
#Region "Interface"

        ''' <summary>
        ''' Returns the question that m_QDAL finds for this id.
        ''' </summary>
        Public Function GetVariable(ByVal Id As Integer) As CLS_ReportQuestionInfo
            Return Me.m_QDAL.GetVariable(Id)
        End Function

        ''' <summary>
        ''' Validate throws on an invalid question rather than returning False, so the If only skips
        ''' Nothing. Id is forced to 0 so each save is an insert. The inserted id is returned, or 0
        ''' for Nothing.
        ''' </summary>
        Public Function SaveQuestion(ByVal ReportQuestionInfo As CLS_ReportQuestionInfo) As Integer
            Dim m_Return As Integer
            If Not ReportQuestionInfo Is Nothing AndAlso Validate(ReportQuestionInfo) Then
                ReportQuestionInfo.Id = 0
                m_Return = Me.m_QDAL.Insert(ReportQuestionInfo)
            End If
            Return m_Return
        End Function

        ''' <summary>
        ''' Passes the question id to m_QDAL and returns its integer result.
        ''' </summary>
        Public Function DeleteQuestions(ByVal QuesrionId As Integer) As Integer
            Return Me.m_QDAL.Delete(QuesrionId)
        End Function

        ''' <summary>
        ''' A ReportId of exactly 0 or an empty FilterName throws; a negative ReportId passes. Only
        ''' these two checks are made, and the function never returns False.
        ''' </summary>
        Private Function Validate(ByVal Question As CLS_ReportQuestionInfo) As Boolean
            If Question.ReportId = 0 Then Throw New Exception("El reporte a guardar no es válido. ")
            If String.IsNullOrEmpty(Question.FilterName) Then Throw New Exception("El nombre de la variable es Requerido y debe ser único en cada reporte. ")
            Return True
        End Function

        ''' <summary>
        ''' Passes the query object to m_QDAL. GetReportVariables relies on this with only ReportId
        ''' set.
        ''' </summary>
        Public Function FindBy(ByVal Variable As CLS_ReportQuestionInfo) As List(Of CLS_ReportQuestionInfo)
            Return Me.m_QDAL.FindBy(Variable)
        End Function

        ''' <summary>
        ''' Returns the question help table from m_QDAL unchanged.
        ''' </summary>
        Public Function GetSimpleHelpQuestionTable() As DataTable
            Return Me.m_QDAL.GetSimpleHelpQuestionTable
        End Function

#End Region

#End Region
        ''' <summary>
        ''' Borra los FileAttach asociados al reporte. 
        ''' </summary>
        Public Function CleanReportFileAttach(ByVal IdReport As Integer) As Integer
            ' Delegates to m_DAL with the report id and returns its integer result.
            Return Me.m_DAL.CleanReportFileAttach(IdReport)
        End Function
    End Class
End Namespace
