' Manages signature-cycle configuration records and generates the SQL reports and read-only
' subsets that display them. Reads, saves and deletes go to one data-access object, which also
' holds the connection string. Subset builders always create or update the report first, then
' store its Id as the subset's SourceId. Reports are built by filling placeholders in
' resource-string SQL templates with table names resolved through CLS_MAESTRA. Report names and
' subset codes come from the cycle name with spaces removed, so both lookups depend on that name.
' The class also ensures a permission record exists, reads the current user's permissions, and
' supplies the book's template field layout.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.eBookApp
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.eBookApp
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_CicloDeFirmasBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    ''' <summary>
    ''' These constants hold the same literals that the IInternalBook properties near the end of the
    ''' class return; both copies must change together to stay in agreement.
    ''' </summary>
    Public Const m_BookName As String = "iCicloDeFirmas"
    Public Const m_BookDescription As String = "Configuracion de Ciclo de Firmas."
    Public Const m_Version As String = "4.4.6.7"

    ''' <summary>
    ''' Every entity read and write and the ConnectionString property go through this one instance,
    ''' so the connection string set here is the one every data call uses.
    ''' </summary>
    Private oDataAccess As New CLS_CicloDeFirmasDAL
    ''' <summary>
    ''' Used only by GetConsultaOrdenPaso, which replaces it with a new builder on each call.
    ''' </summary>
    Private sSqlStm As StringBuilder

    ''' <summary>
    ''' Matches the value FixedHeaderTable returns.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    ''' <summary>
    ''' Nothing is stored on this class; getting and setting act directly on the data-access object.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return Me.oDataAccess.ConnectionString
        End Get
        Set(ByVal value As String)
            Me.oDataAccess.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Each GetEntityObject overload delegates to the data layer. A DataRow is mapped to an info
    ''' object, no argument returns the whole table, an Integer looks up by Id and a String looks up
    ''' by code.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As DataRow) As CLS_CicloDeFirmasInfo
        Return Me.oDataAccess.GetEntityObject(Row)
    End Function

    Public Function GetEntityObject() As DataTable
        Return Me.oDataAccess.GetEntityObject()
    End Function

    Public Function GetEntityObject(ByVal Id As Integer) As CLS_CicloDeFirmasInfo
        Return Me.oDataAccess.GetEntityObject(Id)
    End Function
    Public Function GetEntityObject(ByVal Code As String) As CLS_CicloDeFirmasInfo
        Return Me.oDataAccess.GetEntityObject(Code)
    End Function

    ''' <summary>
    ''' A zero Id marks a new record: Insert runs and its return value becomes the result. Any other
    ''' Id runs Update and returns the Id unchanged. For example, Id 0 inserts and returns the new
    ''' key, and Id 17 updates and returns 17.
    ''' </summary>
    Public Function Save(ByVal CicloDeFirmasInfo As CLS_CicloDeFirmasInfo) As Integer
        If Not CicloDeFirmasInfo Is Nothing AndAlso CicloDeFirmasInfo.Id = 0 Then
            Return Me.oDataAccess.Insert(CicloDeFirmasInfo)
        Else
            Me.oDataAccess.Update(CicloDeFirmasInfo)
            Return CicloDeFirmasInfo.Id
        End If
    End Function
    ''' <summary>
    ''' The Id that Save returns is written back into CicloInfo before the subset is built, because
    ''' createCicloSubSet stores CicloInfo.Id as IdCicloDeFirmas. Without this, a newly inserted
    ''' cycle would produce a subset linked to Id 0.
    ''' </summary>
    Public Function SaveAndCreateSubset(ByVal CicloInfo As CLS_CicloDeFirmasInfo) As Integer
        CicloInfo.Id = Me.Save(CicloInfo)
        Me.createCicloSubSet(CicloInfo)
        Return CicloInfo.Id
    End Function

    ''' <summary>
    ''' Returns whatever integer the data layer's Delete produces.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Return Me.oDataAccess.Delete(Id)
    End Function

    ''' <summary>
    ''' Loads the full table and scans it in memory for the first row whose IdPlantillaConOrigen
    ''' equals BookId, then loads that cycle again by Id. It returns Nothing when the table is
    ''' empty, when no row matches, or when the matched Id is not positive. Only the first match is
    ''' used; GetCiclosByBookId returns every cycle for a book.
    ''' </summary>
    Public Function GetCicloByBookId(ByVal BookId As Integer) As CLS_CicloDeFirmasInfo
        Dim oTable As DataTable = Me.GetEntityObject
        If Not oTable Is Nothing AndAlso oTable.Rows.Count > 0 Then
            ' When no row matches, FirstOrDefault yields Nothing and CInt turns it into 0. The
            ' check below then sends the method to the Nothing result.
            Dim the_id As Integer = CInt((From Row As DataRow In oTable.Rows Where Row("IdPlantillaConOrigen") = BookId Select Row("Id")).FirstOrDefault)
            If the_id > 0 Then
                Return GetEntityObject(the_id)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns all cycles for the book as a table, unlike GetCicloByBookId, which picks one.
    ''' </summary>
    Public Function GetCiclosByBookId(ByVal BookId As Integer) As DataTable
        Return Me.oDataAccess.getEntityObjectByBookId(BookId)
    End Function

    ''' <summary>
    ''' The subset code is "CF_SUBSET_" plus the cycle name without spaces, so "Ciclo A" gives
    ''' "CF_SUBSET_CicloA". Names that differ only in spaces share one code. A subset is created
    ''' only when none exists with that code; an existing one is left untouched, and its report is
    ''' not regenerated. The result is True whenever no exception occurs.
    ''' </summary>
    Public Function createCicloSubSet(ByVal CicloInfo As CLS_CicloDeFirmasInfo) As Boolean
        Dim oSBAL = New CLS_SubSet
        Dim sSubSetCode As String = String.Format("CF_SUBSET_{0}", CicloInfo.Nombre.Replace(" ", String.Empty))
        Dim oSubSubInfo As CLS_SubsetInfo = oSBAL.GetSubSetConfiguration(sSubSetCode)
        If oSubSubInfo Is Nothing Then
            oSubSubInfo = New CLS_SubsetInfo
            oSubSubInfo.AllowDelete = False
            oSubSubInfo.AllowEdit = False
            oSubSubInfo.AllowEditOnGrid = False
            oSubSubInfo.AllowNew = False
            oSubSubInfo.IdCicloDeFirmas = CicloInfo.Id
            oSubSubInfo.Code = sSubSetCode
            oSubSubInfo.DisplayEmailButton = True
            oSubSubInfo.DisplayExcelButton = True
            oSubSubInfo.DisplayPreviewButton = True
            oSubSubInfo.ReadOnly = True
            ' Calling ReporteBaseFirmas here creates or updates the report during subset creation,
            ' and its Id becomes the subset's data source.
            oSubSubInfo.SourceId = Me.ReporteBaseFirmas(CicloInfo)
            oSubSubInfo.SourceType = CLS_SubsetInfo.eSubSetSourceType.Report
            oSubSubInfo.Title = String.Format("Politicas - {0}", CicloInfo.Nombre)
            oSBAL.Save(oSubSubInfo)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fills the resource SQL template with a fixed column list, the header table names of three
    ''' books and the cycle Id. It then creates or updates the report named "CF Politicas Pendientes
    ''' " plus the spaceless cycle name and returns that report's Id.
    ''' </summary>
    Public Function ReporteBaseFirmas(ByVal CicloInfo As CLS_CicloDeFirmasInfo) As Integer
        Dim the_rep_id As Integer = 0
        Dim the_rep_info As CLS_ReportInfo
        Dim sSelectStm As String
        Dim oFieldStruc As CLS_Template_Field_Collection
        Dim sSelectFrm As StringBuilder
        Dim sTableAlias As String = "m"
        Dim oMaestra As New CLS_MAESTRA
        ' Table names are resolved from fixed book enum values, not from the cycle's own BookId.
        Dim sCicloMaestraTableName As String = oMaestra.GetHeaderTableName(CSglobales.enumBooks.CicloDocente)
        Dim sInscripMaestraTableName As String = oMaestra.GetHeaderTableName(CSglobales.enumBooks.InscripDocente)
        Dim sPlanDocenteTableName As String = oMaestra.GetHeaderTableName(CSglobales.enumBooks.PlanDocente)


        'Nombre de la tabla Maestra para el libro las Politicas.
        Dim oBkBAL As New BusinessLayer.CLS_Book
        Dim BookInfo As CLS_BookInfo = oBkBAL.GetBook(CicloInfo.BookId)
        Dim oTemplate As New CLS_Template(BookInfo.TemplateId)
        oFieldStruc = Nothing

        'Campos para la lista de maestras con las politicas.
        sSelectFrm = New StringBuilder
        ' oFieldStruc is set to Nothing just above, so this branch is always taken. The column
        ' list becomes "m, 'Politicas Pendientes para la Inscripción Docente' as
        ' Info_Descripcion".
        If oFieldStruc Is Nothing Then sSelectFrm.AppendFormat("{0}, 'Politicas Pendientes para la Inscripción Docente' as Info_Descripcion " & vbCrLf, sTableAlias)
        sSelectStm = ResourceStrings.GetStringAa()
        sSelectStm = sSelectStm.Replace("{Campos}", sSelectFrm.ToString)
        'Ciclo maestra.
        sSelectStm = sSelectStm.Replace("{CICLO_MAESTRA}", sCicloMaestraTableName)
        'Inscripcion Maestra
        sSelectStm = sSelectStm.Replace("{INSC_MAESTRA}", sInscripMaestraTableName)
        'Plan docente maestra.
        sSelectStm = sSelectStm.Replace("{PLAN_MAESTRA}", sPlanDocenteTableName)

        ' The integer Id becomes its decimal text, so Id 12 is inserted as 12.
        sSelectStm = sSelectStm.Replace("{ID_CICLO_MAESTRA}", CicloInfo.Id)

        ' The three authorization placeholders are replaced with empty strings, so whatever the
        ' template puts at those points drops out of the query.
        sSelectStm = sSelectStm.Replace("{FIELDS_AUTORIZA}", "")
        sSelectStm = sSelectStm.Replace("{AUTORIZAJOIN}", "")
        sSelectStm = sSelectStm.Replace("{INFO_AUTORIZA}", "")


        Dim sReportName As String = String.Format("CF Politicas Pendientes {0}", CicloInfo.Nombre.Replace(" ", String.Empty))
        Dim oRepBal = New CLS_ReportBAL

        ' The report is looked up by name. If it is missing or has a non-positive Id, the save
        ' starts from a new info object; otherwise the stored report gets the new SQL and
        ' description.
        the_rep_info = oRepBal.GetReport(sReportName)
        If the_rep_info Is Nothing OrElse the_rep_info.Id <= 0 Then
            the_rep_info = New CLS_ReportInfo
        End If
        With the_rep_info
            .Name = sReportName
            .Description = String.Format("Politicas de firmas para el ciclo: {0}", CicloInfo.Nombre)
            .ReportType = CLS_ReportInfo.eReportType.Principal
            .SQLStatement = sSelectStm
            ' The value Save returns is kept only when the info object's Id is still non-positive
            ' after saving; otherwise the object's own Id is returned.
            the_rep_id = oRepBal.Save(the_rep_info)
            If .Id > 0 Then
                the_rep_id = .Id
            Else
                the_rep_id = the_rep_id
            End If
        End With
        Return the_rep_id
    End Function

    ''' <summary>
    ''' Pending-signature report and subset (type 1), with no sub-variable.
    ''' </summary>
    Public Function CicloSubSetGen(ByVal CicloInfo As CLS_CicloDeFirmasInfo) As Integer
        Return Me.CicloSubSet(CicloInfo, 1)
    End Function

    ''' <summary>
    ''' Zero and negative values both fall back to the default of 0. So VariableSub -3 still writes
    ''' "0" into the control placeholders, not "-3".
    ''' </summary>
    Public Function HistorialFirmasSubSet(ByVal CicloInfo As CLS_CicloDeFirmasInfo, Optional ByVal VariableSub As Integer = 0) As Integer
        'historial de firmas
        If VariableSub <= 0 Then
            Return Me.CicloSubSet(CicloInfo, 4)
        End If
        Return Me.CicloSubSet(CicloInfo, 4, VariableSub)
    End Function

    Public Function CicloSubSetR(ByVal CicloInfo As CLS_CicloDeFirmasInfo, Optional ByVal VariableSub As Integer = 0) As Integer
        'Politicas para trámites pendientes FirmaR
        If VariableSub <= 0 Then
            Return Me.CicloSubSet(CicloInfo, 2)
        End If
        Return Me.CicloSubSet(CicloInfo, 2, VariableSub)
    End Function

    Public Function CicloSubSetxR(ByVal CicloInfo As CLS_CicloDeFirmasInfo, Optional ByVal VariableSub As Integer = 0) As Integer
        'Caso de Trámite FirmasxR
        If VariableSub <= 0 Then
            Return Me.CicloSubSet(CicloInfo, 3)
        End If
        Return Me.CicloSubSet(CicloInfo, 3, VariableSub)
    End Function

    ''' <summary>
    ''' Maps TipoFirma 1 to 4 to a subset code prefix and a title. Unlike createCicloSubSet, it
    ''' always overwrites the stored subset's settings and regenerates its report, so calling it
    ''' again refreshes both. A TipoFirma outside 1 to 4 leaves the code and title empty. The result
    ''' is the subset Id.
    ''' </summary>
    Public Function CicloSubSet(ByVal CicloInfo As CLS_CicloDeFirmasInfo, ByVal TipoFirma As Integer, Optional ByVal VariableSub As Integer = 0) As Integer

        Dim stipo As Integer = 0

        Dim oSBAL = New CLS_SubSet
        Dim sSubSetCode As String = String.Empty
        Dim sTitulo As String = String.Empty
        ' Codes use the spaceless name, so type 2 for "Ciclo A" gives
        ' "SUB_CF_POLITICAS_FIRMAR_CicloA".
        Select Case TipoFirma
            Case 1
                sSubSetCode = "SUB_CF_POLITICAS_PEND_FIRMA_" & CicloInfo.Nombre.Replace(" ", String.Empty)
                sTitulo = "Pendientes Para la Firma"
            Case 2
                sSubSetCode = "SUB_CF_POLITICAS_FIRMAR_" & CicloInfo.Nombre.Replace(" ", String.Empty)
                sTitulo = "por Firmar"
            Case 3
                sSubSetCode = "SUB_CF_HISTORIAL_FIRMAS_" & CicloInfo.Nombre.Replace(" ", String.Empty)
                sTitulo = "Trámites de Firma"
            Case 4
                sSubSetCode = "SUB_CF_HISTORIAL_POL_FIRMAS_" & CicloInfo.Nombre.Replace(" ", String.Empty)
                sTitulo = "Historial de Firmas"

        End Select
        Dim oSubSubInfo As CLS_SubsetInfo = oSBAL.GetSubSetConfiguration(sSubSetCode)
        If oSubSubInfo Is Nothing Then
            oSubSubInfo = New CLS_SubsetInfo
        End If
        With oSubSubInfo
            .AllowDelete = False
            .AllowEdit = False
            .AllowEditOnGrid = False
            .AllowNew = False
            .IdCicloDeFirmas = CicloInfo.Id
            .Code = sSubSetCode
            .DisplayEmailButton = True
            .DisplayExcelButton = True
            .DisplayPreviewButton = True
            .ReadOnly = True
            .MultiSelect = True
            ' A positive VariableSub is passed on; otherwise 0 is passed and ends up in the two
            ' VariableSub placeholders of the report SQL.
            If VariableSub > 0 Then
                .SourceId = Me.ReporteFirmas(CicloInfo, TipoFirma, VariableSub)
            Else
                .SourceId = Me.ReporteFirmas(CicloInfo, TipoFirma, 0)
            End If
            .SourceType = CLS_SubsetInfo.eSubSetSourceType.Report
            ' This title uses the spaceless name, unlike the title in createCicloSubSet. Type 4
            ' for "Ciclo A" gives "Políticas Historial de Firmas del Ciclo: CicloA".
            .Title = "Políticas " & sTitulo & " del Ciclo: " & CicloInfo.Nombre.Replace(" ", String.Empty)
            ' The subset's own Id takes precedence over the value Save returns whenever it is
            ' positive.
            stipo = oSBAL.Save(oSubSubInfo)
            If .Id > 0 Then
                stipo = .Id
            End If
        End With
        Return stipo
    End Function

    ''' <summary>
    ''' Builds a type-specific report: it derives the report name, assembles a column list from the
    ''' cycle book's template, chooses the SQL template for the type and replaces many table and
    ''' value placeholders. It then saves the report under the rules in the comment below and
    ''' returns its Id.
    ''' </summary>
    Public Function ReporteFirmas(ByVal CicloInfo As CLS_CicloDeFirmasInfo, ByVal TipoFirma As Integer, Optional ByVal VariableSub As Integer = 0) As Integer
        Dim sSelectStmTemplate As String
        Dim sDescription As String = String.Empty
        Dim the_rep_id As Integer = 0
        Dim the_rep_info As CLS_ReportInfo

        Dim sSelectStm As String
        Dim oFieldStruc As CLS_Template_Field_Collection
        Dim sFieldList As String
        Dim oQLst As List(Of CLS_ReportQuestionInfo)
        Dim oQInfo As CLS_ReportQuestionInfo

        ' This text is both the report's lookup key and its Name; type 1 for "Ciclo A" gives
        ' "Ciclo Política -CicloA". Renaming a cycle therefore leads to a different report.
        Select Case TipoFirma
            Case 1
                sDescription = "Ciclo Política -" & CicloInfo.Nombre.Replace(" ", String.Empty)
            Case 2
                sDescription = "Ciclo -Firmar- " & CicloInfo.Nombre.Replace(" ", String.Empty)
            Case 3
                sDescription = "Ciclo Firmas -" & CicloInfo.Nombre.Replace(" ", String.Empty)


            Case 4
                sDescription = "Consulta Rápida Ciclo Firmas -" & CicloInfo.Nombre.Replace(" ", String.Empty)
        End Select

        Dim oRepBal = New CLS_ReportBAL

        ' Same lookup rule as ReporteBaseFirmas: a missing report or one with a non-positive Id
        ' starts from a new info object.
        the_rep_info = oRepBal.GetReport(sDescription)
        If the_rep_info Is Nothing OrElse the_rep_info.Id <= 0 Then
            the_rep_info = New CLS_ReportInfo
        End If

        Dim oMaestra As New CLS_MAESTRA
        Dim sTableName As String
        Dim sAttLogTableName As String
        Dim sAttDetalleLog As String
        Dim sDetailLog As String
        Dim sMaestra As String
        Dim iBook As Integer
        Dim sCicloMaestraTableName As String
        Dim sCicloInscripcionTableName As String
        Dim sCicloInscripcionDetalleTableName As String
        Dim sPlanDocenteTableName As String
        Dim sPlanDocenteDetalleTableName As String
        Dim sAutModDetalleTableName As String
        Dim sAutModTableName As String
        Dim sOfeSeccGralTableName As String
        Dim sOfeSeccSchedTableName As String
        Dim sDocenIndivMaestra As String
        'Codigo para determinar en que libro nos encontramos insertado y obtener la tabla maestra de ahí.
        sTableName = oMaestra.GetHeaderTableName(CicloInfo.BookId)
        sAttLogTableName = oMaestra.GetHeaderTableName(CSglobales.enumBooks.CicloDocente)
        ' iBook is the book that owns the CicloDocente header table. It is written into {BOOKLOG},
        ' and its header table name is resolved again for {ATTLOG}.
        iBook = oMaestra.GetBookIdbyTableName(sAttLogTableName)
        sAttDetalleLog = oMaestra.GetHeaderTableName(iBook)
        sDetailLog = oMaestra.GetDetailTableName(CSglobales.enumBooks.CicloDocente)
        sMaestra = oMaestra.GetHeaderTableName(CSglobales.enumBooks.InscripDocente)


        sCicloMaestraTableName = oMaestra.GetHeaderTableName(CSglobales.enumBooks.CicloDocente)
        sCicloInscripcionTableName = oMaestra.GetHeaderTableName(CSglobales.enumBooks.CicloDocente_Inscripciones)
        sCicloInscripcionDetalleTableName = oMaestra.GetDetailTableName(CSglobales.enumBooks.CicloDocente_Inscripciones)
        sPlanDocenteTableName = oMaestra.GetHeaderTableName(CSglobales.enumBooks.PlanDocente)
        sPlanDocenteDetalleTableName = oMaestra.GetDetailTableName(CSglobales.enumBooks.PlanDocente)
        ' The variable names are the reverse of their contents: sAutModDetalleTableName holds the
        ' header table and fills {AUT_MOD_MAESTRA}, while sAutModTableName holds the detail table
        ' and fills {AUT_MOD_DETALLE}.
        sAutModDetalleTableName = oMaestra.GetHeaderTableName(CSglobales.enumBooks.AutMod)
        sAutModTableName = oMaestra.GetDetailTableName(CSglobales.enumBooks.AutMod)
        sOfeSeccGralTableName = oMaestra.GetHeaderTableName(CSglobales.enumBooks.OfeSecc)
        sOfeSeccSchedTableName = oMaestra.GetDetailTableName(CSglobales.enumBooks.OfeSecc)
        sDocenIndivMaestra = oMaestra.GetHeaderTableName(CSglobales.enumBooks.DocenIndiv)


        'Nombre de la tabla Maestra para el libro las Politicas.
        Dim oBkBAL As New BusinessLayer.CLS_Book
        Dim BookInfo As CLS_BookInfo = oBkBAL.GetBook(CicloInfo.BookId)
        Dim oTemplate As New CLS_Template(BookInfo.TemplateId)
        Dim oFieldStrucB As CLS_Template_Field_Collection
        'campos extras de políticas
        Dim oFieldStrucC As CLS_Template_Field_Collection
        ' Starts from all template fields sorted by TabIndex. A non-empty set of base fields
        ' replaces that list; then mandatory fields are appended, skipping any whose FieldName the
        ' list already contains, so no column appears twice.
        oFieldStruc = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(oTemplate.Id))
        ''Validar los campos que ya son base.
        oFieldStrucC = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(oTemplate.Id))
        oFieldStrucB = CLS_Template_Field_Collection.getBaseFields(oTemplate.Fields)
        If Not oFieldStrucB Is Nothing AndAlso oFieldStrucB.Count > 0 Then
            oFieldStruc = oFieldStrucB
        End If
        'Unir las listas de campos.
        If Not oFieldStrucC Is Nothing AndAlso oFieldStrucC.Count > 0 Then
            For Each oFieldinfoR As CLS_Template_Fields In oFieldStrucC
                ' Si el campo ya existe no lo agrego pues sino se duplicaria.
                If oFieldStruc.Contains(oFieldinfoR.FieldName) Then
                    Continue For
                End If
                oFieldStruc.Add(oFieldinfoR)
            Next
        End If

        sFieldList = String.Empty

        If Not oFieldStruc Is Nothing Then
            For Each oFieldinfo As CLS_Template_Fields In oFieldStruc
                ' Only fields in section "H" add columns. Each adds "[Name], 'Description' as
                ' Info_Descripcion", a line break and ", "; for example, field Cedula with
                ' description Cédula adds "[Cedula], 'Cédula' as Info_Descripcion" followed by the
                ' separator.
                Select Case oFieldinfo.SectionType
                    Case "H"
                        sFieldList &= String.Format("[{0}], '{1}' as Info_Descripcion" & vbCrLf & ", ", oFieldinfo.FieldName, oFieldinfo.Description)

                End Select
            Next
        End If


        ' This is a case-sensitive substring test over the whole list, so "Nombre" inside any
        ' field name or description also suppresses the default column.
        If Not sFieldList.Contains("Nombre") Then
            sFieldList = " mp.Nombre as Info_Descripcion, " & sFieldList
        End If


        ' Drops the trailing ", " left by the last entry. The list is never shorter than two
        ' characters here: with no "H" fields it holds at least the mp.Nombre prefix, which ends
        ' up as " mp.Nombre as Info_Descripcion".
        sFieldList = sFieldList.Substring(0, sFieldList.Length - 2)

        sSelectStmTemplate = String.Empty
        ' Each TipoFirma has its own resource template. Any other value leaves the template empty,
        ' and the report SQL comes out empty.
        Select Case TipoFirma
            Case 1
                sSelectStmTemplate = ResourceStrings.GetStringJ()
            Case 2
                sSelectStmTemplate = ResourceStrings.GetStringO()
            Case 3
                sSelectStmTemplate = ResourceStrings.GetStringN()
            Case 4
                sSelectStmTemplate = ResourceStrings.GetStringQ()
        End Select
        ' {Campos} is replaced first, so any placeholder token that appears inside a field name or
        ' description is substituted by the later replacements as well.
        sSelectStm = sSelectStmTemplate.Replace("{Campos}", sFieldList)

        sSelectStm = sSelectStm.Replace("{MAESTRA}", sTableName)
        sSelectStm = sSelectStm.Replace("{CICLO_MAESTRA}", sCicloMaestraTableName)
        sSelectStm = sSelectStm.Replace("{CICLO_INSCRIPCIONES_TABLE}", sCicloInscripcionTableName)
        sSelectStm = sSelectStm.Replace("{CICLO_INSCRIPCIONES_DETALLE}", sCicloInscripcionDetalleTableName)
        sSelectStm = sSelectStm.Replace("{PLAN_DOCENTE_MAESTRA}", sPlanDocenteTableName)
        sSelectStm = sSelectStm.Replace("{PLAN_DOCENTE_DETALLE}", sPlanDocenteDetalleTableName)
        sSelectStm = sSelectStm.Replace("{AUT_MOD_MAESTRA}", sAutModDetalleTableName)
        sSelectStm = sSelectStm.Replace("{AUT_MOD_DETALLE}", sAutModTableName)
        sSelectStm = sSelectStm.Replace("{OFERTA_SECCION_MAESTRA}", sOfeSeccGralTableName)
        sSelectStm = sSelectStm.Replace("{OFERTA_SECCION_DETALLE}", sOfeSeccSchedTableName)

        sSelectStm = sSelectStm.Replace("{DOCEN_INDIV_MAESTRA}", sDocenIndivMaestra)

        sSelectStm = sSelectStm.Replace("{TABLENAME}", sTableName)
        sSelectStm = sSelectStm.Replace("{ATTLOG}", sAttDetalleLog)
        sSelectStm = sSelectStm.Replace("{BOOKLOG}", iBook)
        ' {BOOKID} receives a table name, the InscripDocente header table, not a numeric book id.
        sSelectStm = sSelectStm.Replace("{BOOKID}", sMaestra)
        sSelectStm = sSelectStm.Replace("{inscActiv_VARIABLE}", sTableName)
        sSelectStm = sSelectStm.Replace("{INSC_WEB_MAESTRA}", sMaestra)

        ' The template may also spell these two placeholders with spaces instead of underscores,
        ' so both forms are replaced.
        sSelectStm = sSelectStm.Replace("{CICLO MAESTRA}", sCicloMaestraTableName)
        sSelectStm = sSelectStm.Replace("{PLAN MAESTRA}", sPlanDocenteTableName)

        ' Each placeholder includes its closing brace, so "{CONTROL_VARIABLE}" cannot match inside
        ' the longer "{CONTROL_VARIABLE_ID_CICLO}" and the order of these replacements does not
        ' matter. Integers such as BookId, Id, TipodeCiclo and VariableSub are inserted as decimal
        ' text.
        sSelectStm = sSelectStm.Replace("{CONTROL_VARIABLE}", CicloInfo.BookId)
        sSelectStm = sSelectStm.Replace("{CONTROL_VARIABLE_ID_CICLO}", CicloInfo.Id)
        sSelectStm = sSelectStm.Replace("{TIPOCICLO}", CInt(CicloInfo.TipodeCiclo))
        sSelectStm = sSelectStm.Replace("{CICLOPENDIENTE_VARIABLE}", sCicloInscripcionTableName)
        sSelectStm = sSelectStm.Replace("{CONTROL_VARIABLE_MATRICULA}", VariableSub)
        sSelectStm = sSelectStm.Replace("{CONTROL_VARIABLE_INSC_WEB}", VariableSub)
        sSelectStm = sSelectStm.Replace("{SOL_MOD_BASE_MAESTRA}", sDocenIndivMaestra)

        ' Name is set to the same text used for the GetReport lookup, so the next call finds this
        ' report again.
        With the_rep_info
            .Name = sDescription
            .Description = String.Format("Consulta SQL para plantilla de notificación con el Ciclo de Firmas: {0}", CicloInfo.Nombre)
            .ReportType = CLS_ReportInfo.eReportType.Principal
            .SQLStatement = sSelectStm
            ' Type 1 is always saved, and it is saved without filter questions. Types 2 to 4 carry
            ' one read-only "Firmado7Puesto" question compared with ">" and fed from environment
            ' variable 5. They are saved only when ActualizarPorPrilaza is set on the report.
            ' Otherwise the stored report is kept as it is and its Id is returned.
            If TipoFirma = 1 Then
                the_rep_id = oRepBal.Save(the_rep_info)
            Else
                oQLst = New List(Of CLS_ReportQuestionInfo)
                oQInfo = New CLS_ReportQuestionInfo
                oQInfo.FilterName = "Firmado7Puesto"
                oQInfo.FilterPrompt = "Firmar por el puesto:"
                oQInfo.FieldType = "NUM"
                oQInfo.CompareOperator = ">"
                oQInfo.EnvironmentVariable = 5
                oQInfo.SoloLectura = True
                oQLst.Add(oQInfo)
                If .ActualizarPorPrilaza Then
                    the_rep_id = oRepBal.Save(the_rep_info, oQLst)
                Else
                    the_rep_id = .Id
                End If
            End If
            ' When a new report of type 2 to 4 is not saved because ActualizarPorPrilaza is off,
            ' its Id stays non-positive. That value is returned, and CicloSubSet stores it as
            ' SourceId.
            If .Id > 0 Then
                the_rep_id = .Id
            Else
                the_rep_id = the_rep_id
            End If

        End With

        Return the_rep_id

    End Function

#Region "Codigo py"
    ''' <summary>
    ''' The helpers in this region delegate to the data layer and return its results unchanged.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Return Me.oDataAccess.GetSimpleHelpTable()
    End Function

    Public Function GetProcessHelpTable() As DataTable
        Return Me.oDataAccess.GetProcessHelpTable()
    End Function

    ''' <summary>
    ''' CicloId has no declared type, so it reaches the data layer as Object.
    ''' </summary>
    Public Function GetProcessHelpTableById(ByVal CicloId) As DataTable
        Return Me.oDataAccess.GetProcessHelpById(CicloId)
    End Function

    ''' <summary>
    ''' Passes the query text straight to the data layer and returns its integer result.
    ''' </summary>
    Public Function ExecuteProcedureTerminalCF(ByVal query As String) As Integer
        Return Me.oDataAccess.ExecuteProcedureTerminalCF(query)
    End Function

    ''' <summary>
    ''' Looks up the system record "CSEBOOKCICLOFIRMAS" and creates it when it is missing or has a
    ''' non-positive Id. With a positive system Id, it registers permissions 0 to 3. It returns True
    ''' only on that path; a Save that returns 0 yields False with no permissions created. Any
    ''' exception is written to the console and rethrown as a new Exception that carries only the
    ''' original message text.
    ''' </summary>
    Public Function VerificaPermisivoCicloFirmas() As Boolean

        Dim Ok As Boolean
        Try
            Dim oSystemBAL As New CoreFoundation.DORVOVIK.BusinessLayer.CLS_System
            Dim oSystemInfo As CoreFoundation.DORVOVIK.EntityObjects.CLS_SystemInfo
            oSystemInfo = oSystemBAL.GetEntityObject("CSEBOOKCICLOFIRMAS")
            Dim SystemId As Integer = 0
            If oSystemInfo Is Nothing OrElse oSystemInfo.Id <= 0 Then
                oSystemInfo = New CoreFoundation.DORVOVIK.EntityObjects.CLS_SystemInfo
                With oSystemInfo
                    .Code = "CSEBOOKCICLOFIRMAS"
                    .Description = "Permiso de acceso al libro de Configuración de Ciclo de Firmas"
                End With
                SystemId = oSystemBAL.Save(oSystemInfo)
            Else
                SystemId = oSystemInfo.Id
            End If
            If SystemId > 0 Then
                Dim oPermBal As New CoreFoundation.DORVOVIK.BusinessLayer.CLS_Permission
                oPermBal.CreateSystemPermission(SystemId, 0, "Permite el acceso al libro de CicloDeFirmas.", True)
                oPermBal.CreateSystemPermission(SystemId, 1, "Permite la creacion de nuevos ciclos de firmas.", True)
                oPermBal.CreateSystemPermission(SystemId, 2, "Permite la creación de sub-sets.", True)
                'Ciclo de Firmas
                oPermBal.CreateSystemPermission(SystemId, 3, "Envio de correos.", True)
                Ok = True
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Se produjo el siguiente error al verificar los Permisos del Ciclo Firmas." & vbCrLf & vbCrLf & "Mensaje de error:" & vbCrLf & "{0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Ok
    End Function

    ''' <summary>
    ''' Reads the same system record but never creates it. If it is missing or its Id is not
    ''' positive, the result is Nothing, so VerificaPermisivoCicloFirmas has to run first for this
    ''' to return permissions. Permissions are resolved for the global gUsuario's ID, position and
    ''' group.
    ''' </summary>
    Public Function GetUserPermissionsOverCicloFirma() As CLS_PERMISOS
        Dim oCicloPermisoInfo As CLS_PERMISOS = Nothing
        Try
            Dim oSystemBAL As New CoreFoundation.DORVOVIK.BusinessLayer.CLS_System
            Dim oSystemInfo As CoreFoundation.DORVOVIK.EntityObjects.CLS_SystemInfo
            oSystemInfo = oSystemBAL.GetEntityObject("CSEBOOKCICLOFIRMAS")
            If Not oSystemInfo Is Nothing Then
                If oSystemInfo.Id > 0 Then
                    oCicloPermisoInfo = CLS_PERMISOS.GetAllPerms_(oSystemInfo.Id, gUsuario.ID, gUsuario.Puesto, gUsuario.GroupId)
                End If
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Se produjo el siguiente error al verificar los Permisos del Ciclo Firmas." & vbCrLf & vbCrLf & "Mensaje de error:" & vbCrLf & "{0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return oCicloPermisoInfo
    End Function

#End Region

    ''' <summary>
    ''' These interface properties return literals equal to the constants at the top of the class.
    ''' </summary>
    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return "iCicloDeFirmas"
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return "Configuracion de Ciclo de Firmas."
        End Get
    End Property

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return "4.4.6.7"
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Builds sixteen field definitions, all in section "E". The first four carry BaseField 1 to 4
    ''' and the rest carry 0; Coord_Y mostly grows in steps of 20 and TabIndex in steps of 5. A new
    ''' CLS_Template_Fields is created before each block, because reusing the same instance would
    ''' add one object several times, with only the last settings.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim oFieldStruc As New CLS_Template_Field_Collection
        Dim FieldInfo As New CLS_Template_Fields

        With FieldInfo
            .BaseField = 1
            .Coord_X = 5
            .Coord_Y = 5
            .Description = "Nombre de la plantilla: (Formalidades a Solicitar Actualización) / (Tablas de Códigos) / (Guía de Avalúo, Definiciones y Ejemplos) / (Guía de Avalúo, Insumos y procedimientos) / (Planos y Entregables) / (Planos y Entregables para Catastros no integrados) / (Tipologías Avalúos) / (Ajustes de comparables)"
            .FieldName = "Nombre de la plantilla: (Formalidades a Solicitar Actualización) / (Tablas de Códigos) / (Guía de Avalúo, Definiciones y Ejemplos) / (Guía de Avalúo, Insumos y procedimientos) / (Planos y Entregables) / (Planos y Entregables para Catastros no integrados) / (Tipologías Avalúos) / (Ajustes de comparables)"
            .FieldType = "TXT"
            .isMandatory = True
            .Letter = String.Empty
            .Length = 50
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 0
            oFieldStruc.Add(FieldInfo)
        End With
        'Id de la plantilla
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Id de plantilla"
            .FieldName = "Id de plantilla"
            .FieldType = "NUM"
            .isMandatory = True
            .Letter = String.Empty
            .Length = 50
            .isMandatory = True
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 5
            oFieldStruc.Add(FieldInfo)
        End With
        'Instruccion para el ciclo de firmas
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Instruccion para el ciclo de firmas"
            .FieldName = "Instruccion para el ciclo de firmas"
            .FieldType = "NUM"
            .MultiLine = True
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .Width = 400
            .TabIndex = 10
            oFieldStruc.Add(FieldInfo)
        End With
        'Libro origen
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Libro origen"
            ' This field name is the column GetCicloByBookId compares against BookId.
            .FieldName = "IdPlantillaConOrigen"
            .FieldType = "LOO"
            .isMandatory = True
            .Letter = "A"
            .Length = 50
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 15
            oFieldStruc.Add(FieldInfo)
        End With
        'Tipo de Ciclo
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 125
            .Description = "Tipo de Ciclo"
            .FieldName = "Ciclo Firmas de Políticas"
            .FieldType = "LOO"
            .isMandatory = True
            .Letter = "E"
            .Length = 50
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 35
            oFieldStruc.Add(FieldInfo)
        End With
        'Fecha de inicio política
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "Fecha inicio danto la firma de la política"
            .FieldName = "Fecha de inicio de Políticas Pendientes"
            .FieldType = "DAT"
            .isMandatory = False
            .Letter = "E"
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 40
            oFieldStruc.Add(FieldInfo)
        End With
        'Fecha fin de política
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 165
            .Description = "Fecha fin de políticas pendientes"
            .FieldName = "Fecha Fin de Políticas Pendientes"
            .FieldType = "DAT"
            .isMandatory = False
            .Letter = "E"
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 45
            oFieldStruc.Add(FieldInfo)
        End With
        'Ver políticas posterior a Fecha de Inicio (1) o Últimas No Firmadas(0)?
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 185
            .Description = "Ver políticas posterior a Fecha de Inicio (1) o Últimas No Firmadas(0)?"
            .FieldName = "Ver políticas posterior a Fecha de Inicio (1) o Últimas No Firmadas(0)?"
            .FieldType = "LOO"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 50
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 50
            oFieldStruc.Add(FieldInfo)
        End With
        'Fecha de actualizacion 
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 205
            .Description = "Fecha de actualizacion"
            .FieldName = "dato_fechaactualiz"
            .FieldType = "DAT"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 55
            oFieldStruc.Add(FieldInfo)
        End With
        'AREA: Cambio
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 225
            .Description = "Cambio"
            .FieldName = "Cambio"
            .FieldType = "LOO"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 50
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 60
            oFieldStruc.Add(FieldInfo)
        End With
        'DATOS DEL CICLO FIRMAS
        'Ficha de creación.
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 245
            .Description = "Fec_Cread"
            .FieldName = "Fec_Cread"
            .FieldType = "DAT"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 65
            oFieldStruc.Add(FieldInfo)
        End With
        'Ficha de Activación.
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 265
            .Description = "Fec_Activ"
            .FieldName = "Fec_Activ"
            .FieldType = "DAT"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 70
            oFieldStruc.Add(FieldInfo)
        End With
        'Estado de la configuración
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 285
            .Description = "Estado"
            .FieldName = "Estado"
            .FieldType = "LOO"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 75
            oFieldStruc.Add(FieldInfo)
        End With
        'Fecha de cierre del ciclo de digitación.
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 305
            .Description = "Fec_Cierr"
            .FieldName = "Fec_Cierr"
            .FieldType = "DAT"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 80
            oFieldStruc.Add(FieldInfo)
        End With
        'Numero de Ejecuciones.
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 325
            .Description = "Numero_de_aparacion"
            .FieldName = "Numero_de_aparacion"
            .FieldType = "LOO"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 10
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 85
            oFieldStruc.Add(FieldInfo)
        End With
        'Tipo de vigencia del ciclo en dias horas etc
        FieldInfo = New CLS_Template_Fields
        With FieldInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 345
            .Description = "Tipo_de_vigencia"
            .FieldName = "Tipo_de_vigencia"
            .FieldType = "NUM"
            .isMandatory = False
            .Letter = String.Empty
            .Length = 400
            .Read_Only = False
            .SectionType = Convert.ToChar("E")
            .TabIndex = 90
            oFieldStruc.Add(FieldInfo)
        End With
        Return oFieldStruc
    End Function

#Region "SQL"
    ''' <summary>
    ''' Returns a SQL fragment, not a complete query. It selects Orden from two anexo tables joined
    ''' by UNION, which also removes duplicate values, and it refers to the aliases m and mt, so it
    ''' only works inside an outer query that defines them. The final line comes from a resource
    ''' lookup.
    ''' </summary>
    Public Function GetConsultaOrdenPaso() As String
        Me.sSqlStm = New StringBuilder
        Me.sSqlStm.AppendLine("SELECT acif.Orden FROM anexo_final_" & Constantes.iCicloDeFirmas & " acif WHERE acif.IdCicloDeFirmas=m.IdCicloDeFirmas AND acif.IdPuesto=mt.Description ")
        Me.sSqlStm.AppendLine("UNION ")
        Me.sSqlStm.AppendLine("SELECT acic.Orden FROM anexo_consulta_" & Constantes.iCicloDeFirmas & " acic WHERE acic.IdCicloDeFirmas=m.IdCicloDeFirmas AND acic.IdUsuario= ")
        Me.sSqlStm.AppendLine(ResourceStrings2.Lookup(889412739))
        Return Me.sSqlStm.ToString()
    End Function
#End Region

End Class
End Namespace
