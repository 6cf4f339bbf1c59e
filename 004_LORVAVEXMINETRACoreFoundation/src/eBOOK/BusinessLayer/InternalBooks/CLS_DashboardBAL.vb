' Manages dashboard records by wrapping two data layers: one for the dashboard row and one for the
' questions (parameters) attached to it. Save validates a dashboard, writes it, then rewrites its
' questions with the dashboard id stamped into each question's ReportId. The stored XML content
' can be exported to a file. CheckParametersStatus compares the parameter counts in that XML
' against the current report definitions. The two shared helpers convert questions between the
' dashboard and report forms, and the remaining members describe the book and its editing template
' through IInternalBook.
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_DashboardBAL
    Inherits CLS_InternalBook



    Implements IInternalBook

    ''' <summary>
    ''' Data layer for dashboard rows; set only in the constructors and used by every dashboard read
    ''' and write.
    ''' </summary>
    Private ReadOnly Property oDataLayer() As CLS_DashboardDAL
    ''' <summary>
    ''' Data layer for question rows, linked to a dashboard through ReportId; it must use the same
    ''' connection as oDataLayer so questions land beside their dashboards.
    ''' </summary>
    Private ReadOnly Property oQuestionDataLayer() As CLS_DashboardQuestionDAL

    ''' <summary>
    ''' Builds both data layers with their parameterless constructors; a connection can be supplied
    ''' later through ConnectionString.
    ''' </summary>
    Public Sub New()

        oDataLayer = New CLS_DashboardDAL
        oQuestionDataLayer = New CLS_DashboardQuestionDAL
    End Sub


    ''' <summary>
    ''' The dashboard layer takes the string through its constructor while the question layer takes
    ''' it through its property, so both start on the same connection.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String)

        oDataLayer = New CLS_DashboardDAL(ConnectionString)
        oQuestionDataLayer = New CLS_DashboardQuestionDAL With {.ConnectionString = ConnectionString}
    End Sub

    ''' <summary>
    ''' Constant returned by FixedHeaderTable.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
        Get
            ' GetCurrentMethod here is the property getter, whose reflected type is this class, so
            ' the result is "Books - CLS_DashboardBAL".
            Return "Books - " & Reflection.MethodInfo.GetCurrentMethod().ReflectedType.Name
        End Get
    End Property

    Public ReadOnly Property BookName As String Implements IInternalBook.BookName
        Get
            Return "Dashboard"
        End Get
    End Property

    Public Property ConnectionString As String
        Get
            ' Reads only the dashboard layer's value, which the setter keeps equal to the question
            ' layer's.
            If Not oDataLayer Is Nothing Then
                Return oDataLayer.ConnectionString
            Else
                Return String.Empty
            End If
        End Get
        Set(ByVal value As String)
            ' Both data layers receive the new value, so the questions stay with their dashboards.
            If Not oDataLayer Is Nothing Then oDataLayer.ConnectionString = value
            If Not oQuestionDataLayer Is Nothing Then oQuestionDataLayer.ConnectionString = value
        End Set
    End Property

    Public Function GetEntityObject(ByVal Id As Integer) As CLS_DashboardInfo

        Return oDataLayer.GetEntityObject(Id)
    End Function

    ''' <summary>
    ''' Funcion que se encarga de insertar o actualizar en db el DashboardCfg
    ''' </summary>
    ''' <param name="DashboardCfg">objeto a insertar/actualizar</param>
    ''' <returns>retorna el id del objeto DashboardCfg</returns>
    Public Function Save(ByVal DashboardCfg As CLS_DashboardInfo,
                         ByVal DashboardQuestionList As List(Of CLS_DashboardQuestionInfo)) As Integer

        ' Id 0 marks a new dashboard and any other Id an existing one; a Nothing DashboardCfg
        ' reaches End Function without a Return, so the caller gets 0.
        Try
            If Not DashboardCfg Is Nothing Then
                With DashboardCfg
                    ' _isValid either returns True or throws, so this branch is always taken once
                    ' DashboardCfg is not Nothing.
                    If _isValid(DashboardCfg) Then

                        If DashboardCfg.Id = 0 Then
                            ' The id returned by Insert is written back onto the caller's object,
                            ' so the caller sees the new key and the questions below can reference
                            ' it.
                            DashboardCfg.Id = Me.oDataLayer.Insert(DashboardCfg)
                            If Not DashboardQuestionList Is Nothing Then
                                For Each Question As CLS_DashboardQuestionInfo In DashboardQuestionList
                                    ' Stamping ReportId before each insert ties the question to
                                    ' the dashboard just created, whatever ReportId the caller
                                    ' left on it.
                                    Question.ReportId = DashboardCfg.Id
                                    Me.oQuestionDataLayer.Insert(Question)
                                Next
                            End If
                        Else
                            Me.oDataLayer.Update(DashboardCfg)
                            ' Questions are replaced rather than merged: all stored ones are
                            ' cleared first, then the given list is inserted. For example, a
                            ' dashboard holding 3 questions saved with a list of 2 ends with those
                            ' 2, and saved with Nothing ends with none.
                            Me.oQuestionDataLayer.ClearQuestions(DashboardCfg)
                            If Not DashboardQuestionList Is Nothing Then
                                For Each Question As CLS_DashboardQuestionInfo In DashboardQuestionList
                                    Question.ReportId = DashboardCfg.Id
                                    Me.oQuestionDataLayer.Insert(Question)
                                Next
                            End If
                        End If

                        Return DashboardCfg.Id
                    End If
                End With
            End If
        Catch ex As Exception
            ' Every failure, including validation, is rewrapped as a plain Exception, so a missing
            ' name surfaces as "Error al salvar dashboard - Validación -  El nombre no puede estar
            ' Vacio.".
            Dim msg As String = String.Format("Error al salvar dashboard - {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Never returns False: it returns True or throws a validation message. A Nothing dashboard
    ''' counts as valid, and Name, XMLName and XMLContent must each be non-empty.
    ''' </summary>
    Private Function _isValid(ByVal Dashboard As CLS_DashboardInfo) As Boolean
        Try

            If Not Dashboard Is Nothing Then
                With Dashboard
                    If String.IsNullOrEmpty(.Name) Then Throw New Exception("El nombre no puede estar Vacio.")
                    If String.IsNullOrEmpty(.XMLName) Then Throw New Exception("El nombre del Archivo no debe estar vacio.")
                    If String.IsNullOrEmpty(.XMLContent) Then Throw New Exception("El nombre del Archivo no debe estar vacio.")

                End With

            End If

            Return True
        Catch ex As Exception

            Dim msg As String = String.Format("Validación -  {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function Delete(ByVal Id As Integer) As Boolean

        Return oDataLayer.Delete(Id)
    End Function

    Public Function FindBy(ByVal DashboardCfgInfo As CLS_DashboardInfo) As List(Of CLS_DashboardInfo)
        Return oDataLayer.FindBy(DashboardCfgInfo)
    End Function


    Public Function DownloadContentAsXMLFile(ByVal Dashboard As CLS_DashboardInfo,
                                             ByVal TempDirectory As String) As String
        Try
            ' Only Dashboard.Id is used; the record is reloaded from the database, so unsaved
            ' edits on the passed object are not written out. A Nothing Dashboard fails here and
            ' is reported through the catch below.
            Dim obj As CLS_DashboardInfo = Me.oDataLayer.GetEntityObject(Dashboard.Id)

            If obj Is Nothing Then
                Throw New Exception(String.Format("No existe dashboard con id {0}", Dashboard.Id))
            End If

            Dim ResultDirectory As String = String.Format("{0}", Funciones.mod_path_(TempDirectory))

            ' The target directory is created when missing, so callers may pass a directory that
            ' does not yet exist.
            If Not IO.Directory.Exists(ResultDirectory) Then
                IO.Directory.CreateDirectory(ResultDirectory)
            End If


            ' The file is named with the stored XMLName inside the result directory.
            Dim FilePath As String = String.Format("{0}\{1}", ResultDirectory, obj.XMLName)

            Dim xmlDoc As New XmlDocument
            Dim cressult As String = obj.XMLContent.Trim

            ' Removes runs of spaces between a closing '>' and an opening '<', so "<a>   <b>"
            ' becomes "<a><b>". Tabs and line breaks between tags are left as they are.
            cressult = Regex.Replace(cressult, "\> +\<", "><", RegexOptions.None)

            ' The StreamWriter constructor overwrites any existing file at FilePath.
            Dim escritor As New IO.StreamWriter(FilePath)

            escritor.Write(cressult)
            escritor.Close()

            ' Returns the full path of the written file so the caller can open or move it.
            Return FilePath
        Catch ex As Exception
            Dim msg As String = String.Format("Error escribiendo el documento - {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try


    End Function

    Public Function GetSimpleHelpTable() As DataTable

        Return Me.oDataLayer.GetSimpleHelpTable()
    End Function

    Public Function GetId(ByVal DashboardName As String) As Integer

        Return oDataLayer.GetId(DashboardName)
    End Function

    ''' <summary>
    ''' Funcion que se encarga de eliminar de db la pregunta del reporte
    ''' </summary>
    ''' <param name="QuestionId">id de la pregunta</param>
    ''' <returns>retorna 1 si se elimino la pregunta, 0 si no se elimino</returns>
    Public Function DeleteQuestion(ByVal QuestionId As Integer) As Integer
        ' Passes the question's id straight to the question layer; the dashboard itself is
        ' untouched.
        Return Me.oQuestionDataLayer.Delete(QuestionId)
    End Function

    ''' <summary>
    ''' funcion que me permite obtener las preguntas del dashboard 
    ''' </summary>
    ''' <param name="DashboardId">id del dashboard</param>
    Public Function GetDashboardsVariables(ByVal DashboardId As Integer) As List(Of CLS_DashboardQuestionInfo)

        ' Searches with a probe object whose only set value is ReportId, which for dashboard
        ' questions holds the dashboard id.
        Return Me.oQuestionDataLayer.FindBy(New CLS_DashboardQuestionInfo With {.ReportId = DashboardId})
    End Function

    ''' <summary>
    ''' Funcion que retorna como objeto query de reporte
    ''' </summary>
    ''' <param name="DashQuestion"></param>
    ''' <returns></returns>
    Public Shared Function GetAsReportQuestion(ByVal DashQuestion As CLS_DashboardQuestionInfo) As CLS_ReportQuestionInfo
        ' Pure field copy with no database access; Id and ReportId are carried over unchanged, so
        ' the result still points at the dashboard id.
        Dim rep As New CLS_ReportQuestionInfo
        With rep
            .AyudaMultiple = DashQuestion.AyudaMultiple
            .CompareOperator = DashQuestion.CompareOperator
            .DefaultValue = DashQuestion.DefaultValue
            .EnvironmentVariable = DashQuestion.EnvironmentVariable
            .FieldName = DashQuestion.FieldName
            .FieldTable = DashQuestion.FieldTable
            .FieldType = DashQuestion.FieldType
            .FilterName = DashQuestion.FilterName
            .FilterPrompt = DashQuestion.FilterPrompt
            .FiltroPadre = DashQuestion.FiltroPadre
            .HelpId = DashQuestion.HelpId
            .Id = DashQuestion.Id
            .Obligatorio = DashQuestion.Obligatorio
            .ReportId = DashQuestion.ReportId
            .SoloLectura = DashQuestion.SoloLectura
        End With
        Return rep
    End Function

    ''' <summary>
    ''' Funcion que me permite devolver la pregunta en modo 
    ''' </summary>
    ''' <param name="RepQuestion"></param>
    ''' <returns></returns>
    Public Shared Function GetAsDashboardQuestion(ByVal RepQuestion As CLS_ReportQuestionInfo) As CLS_DashboardQuestionInfo
        ' Exact inverse of GetAsReportQuestion, copying the same fields back, so a question
        ' converted both ways keeps its values.
        Dim dash As New CLS_DashboardQuestionInfo
        With dash
            .AyudaMultiple = RepQuestion.AyudaMultiple
            .CompareOperator = RepQuestion.CompareOperator
            .DefaultValue = RepQuestion.DefaultValue
            .EnvironmentVariable = RepQuestion.EnvironmentVariable
            .FieldName = RepQuestion.FieldName
            .FieldTable = RepQuestion.FieldTable
            .FieldType = RepQuestion.FieldType
            .FilterName = RepQuestion.FilterName
            .FilterPrompt = RepQuestion.FilterPrompt
            .FiltroPadre = RepQuestion.FiltroPadre
            .HelpId = RepQuestion.HelpId
            .Id = RepQuestion.Id
            .Obligatorio = RepQuestion.Obligatorio
            .ReportId = RepQuestion.ReportId
            .SoloLectura = RepQuestion.SoloLectura
        End With
        Return dash
    End Function


    ''' <summary>
    ''' Funcion que me permite saber si se puede o no ejecutar
    ''' </summary>
    ''' <param name="dashboardId"></param>
    ''' <returns></returns>
    Public Function CheckParametersStatus(ByVal dashboardId As Integer) As Boolean

        ' Returns True only when every report frame with parameters still matches its report's
        ' variable count. It returns False after a message on the first mismatch. It also gives
        ' False (the Boolean default) when the dashboard is missing, its Id is not positive, or
        ' its question list is Nothing.
        Try
            Dim dash As CLS_DashboardInfo = GetEntityObject(dashboardId)
            ' The XML is parsed before the Id check, so malformed content throws here and is
            ' reported through the catch below.
            Dim xDocdash As XDocument = If(dash Is Nothing, Nothing, XDocument.Parse(dash.XMLContent))

            ' Buscando los reportes 
            If Not dash Is Nothing Then
                If dash.Id > 0 Then

                    Dim DashboardVariable As List(Of CLS_DashboardQuestionInfo) = GetDashboardsVariables(dash.Id)

                    If Not DashboardVariable Is Nothing Then

                        Dim noParameterizedReports As New CLS_ReportBAL

                        ' Expects the layout Dashboard > reportFrames > reportFrame; a missing
                        ' Dashboard or reportFrames element throws and is reported as a
                        ' status-check error.
                        For Each reportXML In xDocdash.Element("Dashboard").Element("reportFrames").Elements("reportFrame")
                            Dim reportName As String
                            ' Each frame must contain a params element; n counts every param
                            ' beneath it.
                            Dim n As Integer = reportXML.Element("params").Descendants("param").Count
                            If n > 0 Then
                                ' If found something
                                reportName = IIf(String.IsNullOrEmpty(reportXML.Element("reportName")?.Value), reportXML.Attribute("reportName")?.Value, reportXML.Element("reportName")?.Value)
                                ' IIf evaluates both arguments, so GetId(reportName) runs even for
                                ' an empty name; the 0 is only chosen afterwards.
                                Dim reportId As Integer = IIf(String.IsNullOrEmpty(reportName), 0, noParameterizedReports.GetId(reportName))
                                Dim ReportVariables As List(Of CLS_ReportQuestionInfo) = noParameterizedReports.GetReportVariables(reportId)

                                ' Example: a frame with 3 params whose report now defines 4
                                ' variables fails the check. A Nothing variable list is treated as
                                ' a match.
                                If Not ReportVariables Is Nothing AndAlso ReportVariables.Count <> n Then
                                    ' Mostrando ventana de error 
                                    MessageBox.Show(String.Format("Una de las variables del reporte: {0} cambio.", reportName),
                                                    "Error al chequear parametros",
                                                    MessageBoxButtons.OK,
                                                    MessageBoxIcon.Information)
                                    ' Stops at the first mismatched frame after showing a modal
                                    ' message box, so later frames are not checked.
                                    Return False
                                End If

                            End If
                        Next


                        Return True
                    End If
                End If
            End If

        Catch ex As Exception
            Throw New Exception(String.Format("Error al chequear estado parametros: {0}", ex.Message))
        End Try

    End Function

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return "v1.0"
        End Get
    End Property

    ''' <summary>
    ''' Describes seven fields stacked at X 5 and Y 5 to 125 in steps of 20, with TabIndex 0 to 24
    ''' in steps of 4. Only Id is left editable. Eliminado leaves Read_Only and isMandatory unset
    ''' and defaults to 0.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim NewTfc As CLS_Template_Field_Collection = Nothing
        Try
            Dim myTfc As New CLS_Template_Field_Collection
            Dim tf As New CLS_Template_Fields

            With tf
                .Coord_X = 5 : .Coord_Y = 5 : .Description = "Id" : .FieldName = "Id" :
                .FieldType = "C" : .isMandatory = True : .Letter = String.Empty : .Length = 50 : .Read_Only = False : .SectionType = "E" : .TabIndex = 0 : myTfc.Add(tf)
            End With

            Dim tf2 As New CLS_Template_Fields
            With tf2
                .Coord_X = 5 : .Coord_Y = 25 : .Description = "Nombre" : .FieldName = "Nombre" :
                .FieldType = "C" : .isMandatory = True : .Length = 200 : .Letter = String.Empty : .Read_Only = True : .SectionType = "E" : .TabIndex = 4 : myTfc.Add(tf2)
            End With


            Dim tf19 As New CLS_Template_Fields
            With tf19
                .Coord_X = 5 : .Coord_Y = 45 : .Description = "Descripcion" : .FieldName = "XMLName" :
                .FieldType = "C" : .isMandatory = True : .Length = 5000 : .Letter = String.Empty : .Read_Only = True : .SectionType = "E" : .TabIndex = 8 : myTfc.Add(tf19)
            End With

            Dim tf30 As New CLS_Template_Fields
            With tf30
                .Coord_X = 5 : .Coord_Y = 65 : .Description = "Contenido" : .FieldName = "XMLContent" :
                .FieldType = "C" : .isMandatory = True : .Length = 4000 : .Letter = String.Empty : .Read_Only = True : .SectionType = "E" : .TabIndex = 12 : myTfc.Add(tf30)
            End With

            Dim tf18 As New CLS_Template_Fields
            With tf18
                .Coord_X = 5 : .Coord_Y = 85 : .Description = "DBRebind" : .FieldName = "DBRebind" :
                .FieldType = "L" : .isMandatory = True : .Letter = String.Empty : .Read_Only = True : .SectionType = "E" : .TabIndex = 16 : myTfc.Add(tf18)
            End With

            Dim tf3 As New CLS_Template_Fields
            With tf3
                .Coord_X = 5 : .Coord_Y = 105 : .Description = "Estado" : .FieldName = "Estado_idEstado" :
                .FieldType = "N" : .isMandatory = True : .Letter = "C" : .Read_Only = True : .SectionType = "E" : .TabIndex = 20 : myTfc.Add(tf3)
            End With

            Dim tf20 As New CLS_Template_Fields
            With tf20
                .Coord_X = 5 : .Coord_Y = 125 : .Description = "Eliminado" : .FieldName = "Eliminado" :
                .FieldType = "N" : .DefaultValue = 0 : .SectionType = "E" : .TabIndex = 24 : myTfc.Add(tf20)
            End With

            NewTfc = myTfc

        Catch ex As Exception
            Console.WriteLine(String.Format("Error al obtener estructura de campos {0}", ex.Message))
            ' Throw ex rethrows the same exception object, but its stack trace restarts at this
            ' line.
            Throw ex
        End Try

        ' NewTfc stays Nothing until every field has been added, so a partial collection is never
        ' returned.
        Return NewTfc
    End Function
End Class
End Namespace
