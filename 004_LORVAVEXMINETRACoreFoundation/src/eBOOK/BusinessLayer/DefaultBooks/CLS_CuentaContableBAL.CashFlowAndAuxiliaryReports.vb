' Seeds a header table with default rows and builds or refreshes five book report definitions: a
' monthly balance, two monthly by-department balances, and two annual by-department balances. Each
' GetOrCreate method follows the same steps. It fills a SQL script by putting four table names
' into a resource template, then finds the report by name or starts a new one. It overwrites the
' description, type, script and filter questions. Only when that report's ActualizarPorPrilaza is
' true does it save the report and then attach a template file under the Id the save returned.
' InsertaRegistrosDefaultFlujo stands apart and writes only when its header table is empty.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.DefaultBooks
Partial Public Class CLS_CuentaContableBAL
    Inherits CLS_BaseDefaultBook

#Region " Flujo "
    ''' <summary>
    ''' Adds five fixed rows to the header table of the dataset opened below and writes them back
    ''' with Update. It does this only when the table exists and has no rows, so calling it again
    ''' after a successful run changes nothing. A table holding even one row is left as it is, with
    ''' no check on which rows it holds.
    ''' </summary>
    Public Sub InsertaRegistrosDefaultFlujo()
        Try
            ' The dataset is opened with two fixed names; which data they select is decided inside
            ' CLS_BookDataset.
            Dim dsTabla As New CLS_BookDataset("argumentos", "EbookVAll")
            With dsTabla
                ' A missing header table is skipped without any error, and the method simply
                ' returns.
                If Not .HeaderTable Is Nothing Then
                    If .HeaderTable.Rows.Count = 0 Then
                        Dim newrow As DataRow

                        ' Each row is created with NewRow so it gets the table's columns and
                        ' defaults, and Rows.Add then puts it in the table; a row built but never
                        ' added would not be written by Update.
                        newrow = .HeaderTable.NewRow
                        ' This first row sets no "imprimir" value, so that column keeps whatever
                        ' default the table gives it; the other four rows set it explicitly.
                        newrow("Cuenta") = "1.01.01"
                        newrow("filter") = "Banco"
                        newrow("cte") = 1
                        newrow("tipo") = 1
                        .HeaderTable.Rows.Add(newrow)

                        newrow = .HeaderTable.NewRow
                        newrow("Cuenta") = "1.01"
                        newrow("filter") = "Caja y Bancos"
                        newrow("cte") = 1
                        newrow("tipo") = 2
                        newrow("imprimir") = 1
                        .HeaderTable.Rows.Add(newrow)

                        ' The "Cuenta" keys mix levels ("1", "1.01", "1.01.01"), so parent and
                        ' child accounts sit side by side in the same table; the "cte", "tipo" and
                        ' "imprimir" values are used exactly as written here.
                        newrow = .HeaderTable.NewRow
                        newrow("Cuenta") = "1"
                        newrow("filter") = "Activo"
                        newrow("cte") = 1
                        newrow("tipo") = 8
                        newrow("imprimir") = 2
                        .HeaderTable.Rows.Add(newrow)

                        newrow = .HeaderTable.NewRow
                        newrow("Cuenta") = "2.01"
                        newrow("filter") = "Pasivo"
                        newrow("cte") = 1
                        newrow("tipo") = 2
                        newrow("imprimir") = 1
                        .HeaderTable.Rows.Add(newrow)

                        newrow = .HeaderTable.NewRow
                        newrow("Cuenta") = "4.01.01"
                        newrow("filter") = "Capital Contable"
                        newrow("cte") = 1
                        newrow("tipo") = 8
                        newrow("imprimir") = 4
                        .HeaderTable.Rows.Add(newrow)

                        ' Nothing reaches storage until this single Update after all five adds; an
                        ' exception before it leaves the added rows only in memory.
                        .Update()
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any failure, including one raised by Update, goes back to the caller as the same
            ' exception; nothing is logged or undone here.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the SQL text for the monthly balance by taking a resource template and replacing each
    ''' of its four placeholders with the given table name. Every occurrence of each placeholder is
    ''' replaced, not just the first.
    ''' </summary>
    Public Function GetAuxiliarDecuentasMensualScript(ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                      ByVal SaldosTableName As String, ByVal PolizasTableName As String) As String

        ' The Replace calls run in order on the growing result, so a table name that itself
        ' contains a later token, for example a cuentas name containing "@DEPTOS_TABLE@", would be
        ' replaced again; an empty name simply deletes its placeholder.
        Return ResourceStrings.GetStringIa().Replace("@CUENTAS_TABLE@", CuentasTableName).Replace("@DEPTOS_TABLE@", DeptosTableName).Replace("@SALDOS_TABLE@", SaldosTableName).Replace("@POLIZAS_TABLE@", PolizasTableName)
    End Function

    ''' <summary>
    ''' Finds the report definition by name, or starts a new one when none is found. The
    ''' description, type, SQL script and filter prompts are always overwritten with the values
    ''' below. Both the save and the template attachment depend on ActualizarPorPrilaza.
    ''' </summary>
    Public Function GetOrCreateAuxiliarMensualReport(ByVal ReportName As String,
                                                     ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                     ByVal SaldosTableName As String, ByVal PolizasTableName As String) As CLS_ReportInfo
        ' The script is built before the lookup, so it is computed even when nothing ends up
        ' saved, and it always replaces the script on the returned object.
        Dim vscript As String = GetAuxiliarDecuentasMensualScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
        Dim bpReports As New CLS_ReportBAL
        ' The function's own name serves as the result variable, so every assignment to it below
        ' changes what the caller receives.
        GetOrCreateAuxiliarMensualReport = bpReports.GetReport(ReportName)
        ' A report found with Id zero or below counts as not found and is swapped for a fresh
        ' object, which drops everything the lookup returned; the fresh object's
        ' ActualizarPorPrilaza is whatever CLS_ReportInfo starts with.
        If GetOrCreateAuxiliarMensualReport Is Nothing OrElse GetOrCreateAuxiliarMensualReport.Id <= 0 Then
            GetOrCreateAuxiliarMensualReport = New CLS_ReportInfo
        End If

        With GetOrCreateAuxiliarMensualReport
            .Name = ReportName
            .Description = "Balanza de Comprobación Mensual"
            .ReportType = CLS_ReportInfo.eReportType.BookReport
            .SQLStatement = vscript
            ' The question list is built anew on every call and passed only to Save; it is never
            ' set on the report, so when nothing is saved these questions are not carried by the
            ' returned object.
            Dim qList As New List(Of CLS_ReportQuestionInfo)

            Dim qalfa As New CLS_ReportQuestionInfo
            With qalfa
                .FilterName = "MesID"
                .FilterPrompt = "Mes"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses
                .Obligatorio = True
                ' Month and year come from environment variables here, while the by-department
                ' variants below take them from the clock; editing one method does not change the
                ' others.
                .EnvironmentVariable = Common.EntityObjects.CLS_EnvironmentVariables.eVariable.MesProcesoSinf
            End With
            qList.Add(qalfa)

            Dim qnum As New CLS_ReportQuestionInfo
            With qnum
                .FilterName = "AnioID"
                .FilterPrompt = "Año"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios
                .Obligatorio = True
                .EnvironmentVariable = Common.EntityObjects.CLS_EnvironmentVariables.eVariable.AnioProcesoSinf
            End With
            qList.Add(qnum)

            Dim qfil As New CLS_ReportQuestionInfo
            With qfil
                .FilterName = "Cuenta"
                .FilterPrompt = "Cuenta"
                .FieldType = SConstantes.Campo_String
                .CompareOperator = "="
                ' All five reports use the same account help; here Cuenta is optional, while both
                ' annual reports make it required.
                .HelpId = GetHelp_Cuenta()
                .Obligatorio = False
            End With
            qList.Add(qfil)

            'Agrega Nivel de reporte
            Dim qNivel As New CLS_ReportQuestionInfo
            With qNivel
                .FilterName = "Nivel"
                .FilterPrompt = "Nivel"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                ' The level question has no help id and no Obligatorio setting, so it relies on
                ' its default, the TresMasMenos member of eNivelCuenta.
                .DefaultValue = CLS_CuentaContableBAL.eNivelCuenta.TresMasMenos
            End With
            qList.Add(qNivel)

            ' Save returns the stored Id and it is written back onto the report. The attachment
            ' below uses that Id as IdSec, so the save has to come first. When ActualizarPorPrilaza is
            ' false nothing is persisted, but the caller still gets the object with the new name,
            ' description, script and type set in memory.
            If .ActualizarPorPrilaza Then .Id = bpReports.Save(GetOrCreateAuxiliarMensualReport, qList)
        End With

        'Finalmente Cargamos la imagen del reporte Default 
        If GetOrCreateAuxiliarMensualReport.ActualizarPorPrilaza Then
            ' The template bytes are read from resources on every call and overwrite any existing
            ' attachment's data.
            Dim img As Byte() = ResourceStrings.GetBytesO()
            Dim bp As New CLS_FileAttach
            ' The attachment is looked up by the pair vProgramSecReports and the report Id just
            ' saved. A result with Id zero or below counts as none, and a new one is built with
            ' the same pair so that the next call finds it.
            Dim fa As CLS_FileAttachInfo = bp.GetFileAttach(vProgramSecReports, GetOrCreateAuxiliarMensualReport.Id, False)
            If fa Is Nothing OrElse fa.Id <= 0 Then
                fa = New CLS_FileAttachInfo With {.ProgramSec = vProgramSecReports, .IdSec = GetOrCreateAuxiliarMensualReport.Id}
            End If
            ' AttachDate is reset to the current time on every refresh, even when the bytes have
            ' not changed.
            fa.AttachDate = Now
            fa.FileName = "RptAuxCtaMensual.rpt"
            fa.FileData = img
            bp.Save(fa)
        End If
    End Function

    ''' <summary>
    ''' Follows the same steps as GetOrCreateAuxiliarMensualReport, with its own department script
    ''' and template. It asks four questions: month, year, an optional account and an optional
    ''' department. It has no level question, and month and year default from the clock instead of
    ''' from environment variables.
    ''' </summary>
    Public Function GetOrCreateAuxiliarMensualDeptoReport(ByVal ReportName As String,
                                                     ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                     ByVal SaldosTableName As String, ByVal PolizasTableName As String) As CLS_ReportInfo
        Dim vscript As String = GetAuxiliarMensualDeptoScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
        Dim bpReports As New CLS_ReportBAL
        ' Same lookup rule as the monthly report: Nothing or an Id of zero or below produces a
        ' new, empty report object.
        GetOrCreateAuxiliarMensualDeptoReport = bpReports.GetReport(ReportName)
        If GetOrCreateAuxiliarMensualDeptoReport Is Nothing OrElse GetOrCreateAuxiliarMensualDeptoReport.Id <= 0 Then
            GetOrCreateAuxiliarMensualDeptoReport = New CLS_ReportInfo
        End If

        With GetOrCreateAuxiliarMensualDeptoReport
            .Name = ReportName
            .Description = "Balanza de Comprobación Mensual por Departamento"
            .ReportType = CLS_ReportInfo.eReportType.BookReport
            .SQLStatement = vscript
            Dim qList As New List(Of CLS_ReportQuestionInfo)

            Dim qalfa As New CLS_ReportQuestionInfo
            With qalfa
                .FilterName = "MesID"
                .FilterPrompt = "Mes"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses
                .Obligatorio = True
                ' The default is read from the clock while this method runs, so a call made in the
                ' third month sets 3, and that value stays until the method runs again; it does
                ' not follow the month in which the report is later executed.
                .DefaultValue = Now.Month
            End With
            qList.Add(qalfa)

            Dim qnum As New CLS_ReportQuestionInfo
            With qnum
                .FilterName = "AnioID"
                .FilterPrompt = "Año"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios
                .Obligatorio = True
                ' The year default is captured the same way, from the clock at the time of this
                ' call.
                .DefaultValue = Now.Year
            End With
            qList.Add(qnum)

            Dim qfil As New CLS_ReportQuestionInfo
            With qfil
                .FilterName = "Cuenta"
                .FilterPrompt = "Cuenta"
                .FieldType = SConstantes.Campo_String
                .CompareOperator = "="
                .HelpId = GetHelp_Cuenta()
                .Obligatorio = False
            End With
            qList.Add(qfil)

            'Agrega preguntas para el departamento
            Dim bpDepto As New CLS_DepartamentoBAL

            Dim qDepto As New CLS_ReportQuestionInfo
            With qDepto
                .FilterName = "DeptoID"
                ' The prompt is SConstantes.SNPS joined to " Departamento" with its leading space,
                ' so the text shown depends on that constant.
                .FilterPrompt = SConstantes.SNPS & " Departamento"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                ' Department help comes from a fresh CLS_DepartamentoBAL instance, while the
                ' month, year and account helps come from shared members or from this class.
                .HelpId = bpDepto.GetHelp_DepartamentoNivel8()
                .Obligatorio = False
            End With
            qList.Add(qDepto)

            ' As in the monthly report, Save comes first because the attachment below uses the Id
            ' it returns; without ActualizarPorPrilaza the caller gets the new values in memory
            ' only.
            If .ActualizarPorPrilaza Then .Id = bpReports.Save(GetOrCreateAuxiliarMensualDeptoReport, qList)
        End With

        'Finalmente Cargamos la imagen del reporte Default 
        If GetOrCreateAuxiliarMensualDeptoReport.ActualizarPorPrilaza Then
            ' Each report uses its own resource bytes and file name; all attachments share
            ' vProgramSecReports and are told apart only by report Id.
            Dim img As Byte() = ResourceStrings.GetBytesQ()
            Dim bp As New CLS_FileAttach
            Dim fa As CLS_FileAttachInfo = bp.GetFileAttach(vProgramSecReports, GetOrCreateAuxiliarMensualDeptoReport.Id, False)
            If fa Is Nothing OrElse fa.Id <= 0 Then
                fa = New CLS_FileAttachInfo With {.ProgramSec = vProgramSecReports, .IdSec = GetOrCreateAuxiliarMensualDeptoReport.Id}
            End If
            fa.AttachDate = Now
            fa.FileName = "RptAuxCtaMensualPorDepto.rpt"
            fa.FileData = img
            bp.Save(fa)
        End If
    End Function

    ''' <summary>
    ''' Fills the monthly by-department script from its own resource template, using the same four
    ''' tokens and chained Replace as GetAuxiliarDecuentasMensualScript.
    ''' </summary>
    Public Function GetAuxiliarMensualDeptoScript(ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                  ByVal SaldosTableName As String, ByVal PolizasTableName As String) As String

        Return ResourceStrings.GetStringGa().Replace("@CUENTAS_TABLE@", CuentasTableName).Replace("@DEPTOS_TABLE@", DeptosTableName).Replace("@SALDOS_TABLE@", SaldosTableName).Replace("@POLIZAS_TABLE@", PolizasTableName)
    End Function

    ''' <summary>
    ''' Combines the by-department questions with the level question: month and year default from
    ''' the clock, then an optional account, an optional department, and a level defaulting to
    ''' TresMasMenos.
    ''' </summary>
    Public Function GetOrCreateAuxiliarMensualDeptoNivelReport(ByVal ReportName As String,
                                                     ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                     ByVal SaldosTableName As String, ByVal PolizasTableName As String) As CLS_ReportInfo
        Dim vscript As String = GetAuxiliarMensualDeptoNivelScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
        Dim bpReports As New CLS_ReportBAL
        GetOrCreateAuxiliarMensualDeptoNivelReport = bpReports.GetReport(ReportName)
        If GetOrCreateAuxiliarMensualDeptoNivelReport Is Nothing OrElse GetOrCreateAuxiliarMensualDeptoNivelReport.Id <= 0 Then
            GetOrCreateAuxiliarMensualDeptoNivelReport = New CLS_ReportInfo
        End If

        With GetOrCreateAuxiliarMensualDeptoNivelReport
            .Name = ReportName
            ' The "(Nivel 2)" in the description only tells this definition apart from the plain
            ' by-department one; it sets no filter.
            .Description = "Balanza de Comprobación Mensual por Departamento (Nivel 2)"
            .ReportType = CLS_ReportInfo.eReportType.BookReport
            .SQLStatement = vscript
            Dim qList As New List(Of CLS_ReportQuestionInfo)

            Dim qalfa As New CLS_ReportQuestionInfo
            With qalfa
                .FilterName = "MesID"
                .FilterPrompt = "Mes"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses
                .Obligatorio = True
                .DefaultValue = Now.Month
            End With
            qList.Add(qalfa)

            Dim qnum As New CLS_ReportQuestionInfo
            With qnum
                .FilterName = "AnioID"
                .FilterPrompt = "Año"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios
                .Obligatorio = True
                .DefaultValue = Now.Year
            End With
            qList.Add(qnum)

            Dim qfil As New CLS_ReportQuestionInfo
            With qfil
                .FilterName = "Cuenta"
                .FilterPrompt = "Cuenta"
                .FieldType = SConstantes.Campo_String
                .CompareOperator = "="
                .HelpId = GetHelp_Cuenta()
                .Obligatorio = False
            End With
            qList.Add(qfil)

            'Agrega preguntas para el departamento
            Dim bpDepto As New CLS_DepartamentoBAL

            Dim qDepto As New CLS_ReportQuestionInfo
            With qDepto
                .FilterName = "DeptoID"
                .FilterPrompt = SConstantes.SNPS & " Departamento"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = bpDepto.GetHelp_DepartamentoNivel8()
                .Obligatorio = False
            End With
            qList.Add(qDepto)

            'Agrega Nivel de reporte
            Dim qNivel As New CLS_ReportQuestionInfo
            With qNivel
                .FilterName = "Nivel"
                .FilterPrompt = "Nivel"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .DefaultValue = CLS_CuentaContableBAL.eNivelCuenta.TresMasMenos
            End With
            qList.Add(qNivel)

            ' Same save-then-attach order as the other reports; the Id written back here becomes
            ' IdSec below.
            If .ActualizarPorPrilaza Then .Id = bpReports.Save(GetOrCreateAuxiliarMensualDeptoNivelReport, qList)
        End With

        'Finalmente Cargamos la imagen del reporte Default 
        If GetOrCreateAuxiliarMensualDeptoNivelReport.ActualizarPorPrilaza Then
            ' This report gets its own template bytes and file name, kept apart from the plain
            ' by-department template by its different report Id.
            Dim img As Byte() = ResourceStrings.GetBytesS()
            Dim bp As New CLS_FileAttach
            Dim fa As CLS_FileAttachInfo = bp.GetFileAttach(vProgramSecReports, GetOrCreateAuxiliarMensualDeptoNivelReport.Id, False)
            If fa Is Nothing OrElse fa.Id <= 0 Then
                fa = New CLS_FileAttachInfo With {.ProgramSec = vProgramSecReports, .IdSec = GetOrCreateAuxiliarMensualDeptoNivelReport.Id}
            End If
            fa.AttachDate = Now
            fa.FileName = "RptAuxMensualDeptoNivel.rpt"
            fa.FileData = img
            bp.Save(fa)
        End If
    End Function

    ''' <summary>
    ''' Fills the monthly by-department level script from its own template with the same four
    ''' table-name tokens.
    ''' </summary>
    Public Function GetAuxiliarMensualDeptoNivelScript(ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                       ByVal SaldosTableName As String, ByVal PolizasTableName As String) As String

        Return ResourceStrings.GetStringHa().Replace("@CUENTAS_TABLE@", CuentasTableName).Replace("@DEPTOS_TABLE@", DeptosTableName).Replace("@SALDOS_TABLE@", SaldosTableName).Replace("@POLIZAS_TABLE@", PolizasTableName)
    End Function

    ''' <summary>
    ''' Annual by-department report. It has no month question, takes the year from the
    ''' AnioProcesoSinf environment variable, makes the account required, and asks for an optional
    ''' department. It has no level question.
    ''' </summary>
    Public Function GetOrCreateAuxiliarAnualDeptoReport(ByVal ReportName As String,
                                                         ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                         ByVal SaldosTableName As String, ByVal PolizasTableName As String) As CLS_ReportInfo
        Dim vscript As String = GetAuxiliarAnualDeptoScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
        Dim bpReports As New CLS_ReportBAL
        GetOrCreateAuxiliarAnualDeptoReport = bpReports.GetReport(ReportName)
        If GetOrCreateAuxiliarAnualDeptoReport Is Nothing OrElse GetOrCreateAuxiliarAnualDeptoReport.Id <= 0 Then
            GetOrCreateAuxiliarAnualDeptoReport = New CLS_ReportInfo
        End If

        With GetOrCreateAuxiliarAnualDeptoReport
            .Name = ReportName
            .Description = "Balanza de Comprobación Anual por Departamento"
            .ReportType = CLS_ReportInfo.eReportType.BookReport
            .SQLStatement = vscript
            Dim qList As New List(Of CLS_ReportQuestionInfo)

            Dim qnum As New CLS_ReportQuestionInfo
            With qnum
                .FilterName = "AnioID"
                .FilterPrompt = "Año"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios
                .Obligatorio = True
                .EnvironmentVariable = Common.EntityObjects.CLS_EnvironmentVariables.eVariable.AnioProcesoSinf
            End With
            qList.Add(qnum)

            Dim qfil As New CLS_ReportQuestionInfo
            With qfil
                .FilterName = "Cuenta"
                .FilterPrompt = "Cuenta"
                .FieldType = SConstantes.Campo_String
                .CompareOperator = "="
                .HelpId = GetHelp_Cuenta()
                ' Both annual reports mark the account as required, unlike the three monthly ones.
                .Obligatorio = True
            End With
            qList.Add(qfil)

            'Agrega preguntas para el departamento
            Dim bpDepto As New CLS_DepartamentoBAL

            Dim qDepto As New CLS_ReportQuestionInfo
            With qDepto
                .FilterName = "DeptoID"
                .FilterPrompt = SConstantes.SNPS & " Departamento"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = bpDepto.GetHelp_DepartamentoNivel8()
                .Obligatorio = False
            End With
            qList.Add(qDepto)

            ' Saved only when ActualizarPorPrilaza is set; otherwise the returned report keeps its
            ' old Id, or the new object's initial Id.
            If .ActualizarPorPrilaza Then .Id = bpReports.Save(GetOrCreateAuxiliarAnualDeptoReport, qList)
        End With

        'Finalmente Cargamos la imagen del reporte Default 
        If GetOrCreateAuxiliarAnualDeptoReport.ActualizarPorPrilaza Then
            ' Template bytes and file name specific to this annual report, attached under the Id
            ' saved above.
            Dim img As Byte() = ResourceStrings.GetBytesL()
            Dim bp As New CLS_FileAttach
            Dim fa As CLS_FileAttachInfo = bp.GetFileAttach(vProgramSecReports, GetOrCreateAuxiliarAnualDeptoReport.Id, False)
            If fa Is Nothing OrElse fa.Id <= 0 Then
                fa = New CLS_FileAttachInfo With {.ProgramSec = vProgramSecReports, .IdSec = GetOrCreateAuxiliarAnualDeptoReport.Id}
            End If
            fa.AttachDate = Now
            fa.FileName = "RptAuxAnualXDepto.rpt"
            fa.FileData = img
            bp.Save(fa)
        End If
    End Function

    ''' <summary>
    ''' Fills the annual by-department script from its own template with the same four table-name
    ''' tokens.
    ''' </summary>
    Public Function GetAuxiliarAnualDeptoScript(ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                              ByVal SaldosTableName As String, ByVal PolizasTableName As String) As String

        Return ResourceStrings.GetStringDa().Replace("@CUENTAS_TABLE@", CuentasTableName).Replace("@DEPTOS_TABLE@", DeptosTableName).Replace("@SALDOS_TABLE@", SaldosTableName).Replace("@POLIZAS_TABLE@", PolizasTableName)
    End Function

    ''' <summary>
    ''' Like GetOrCreateAuxiliarAnualDeptoReport, but the year defaults from the clock instead of an
    ''' environment variable, and a level question defaulting to TresMasMenos is added after the
    ''' department.
    ''' </summary>
    Public Function GetOrCreateAuxiliarAnualDeptoNivelReport(ByVal ReportName As String,
                                                             ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                             ByVal SaldosTableName As String, ByVal PolizasTableName As String) As CLS_ReportInfo
        Dim vscript As String = GetAuxiliarAnualDeptoNivelScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
        Dim bpReports As New CLS_ReportBAL
        GetOrCreateAuxiliarAnualDeptoNivelReport = bpReports.GetReport(ReportName)
        If GetOrCreateAuxiliarAnualDeptoNivelReport Is Nothing OrElse GetOrCreateAuxiliarAnualDeptoNivelReport.Id <= 0 Then
            GetOrCreateAuxiliarAnualDeptoNivelReport = New CLS_ReportInfo
        End If

        With GetOrCreateAuxiliarAnualDeptoNivelReport
            .Name = ReportName
            .Description = "Balanza de Comprobación Anual por Departamento (Nivel 2)"
            .ReportType = CLS_ReportInfo.eReportType.BookReport
            .SQLStatement = vscript
            Dim qList As New List(Of CLS_ReportQuestionInfo)

            Dim qnum As New CLS_ReportQuestionInfo
            With qnum
                .FilterName = "AnioID"
                .FilterPrompt = "Año"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios
                .Obligatorio = True
                ' Unlike the plain annual report, the year here is fixed from the clock when this
                ' method runs, so a saved definition keeps that year until it is refreshed.
                .DefaultValue = Now.Year
            End With
            qList.Add(qnum)

            Dim qfil As New CLS_ReportQuestionInfo
            With qfil
                .FilterName = "Cuenta"
                .FilterPrompt = "Cuenta"
                .FieldType = SConstantes.Campo_String
                .CompareOperator = "="
                .HelpId = GetHelp_Cuenta()
                .Obligatorio = True
            End With
            qList.Add(qfil)

            'Agrega preguntas para el departamento
            Dim bpDepto As New CLS_DepartamentoBAL

            Dim qDepto As New CLS_ReportQuestionInfo
            With qDepto
                .FilterName = "DeptoID"
                .FilterPrompt = SConstantes.SNPS & " Departamento"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .HelpId = bpDepto.GetHelp_DepartamentoNivel8()
                .Obligatorio = False
            End With
            qList.Add(qDepto)

            'Agrega Nivel de reporte
            Dim qNivel As New CLS_ReportQuestionInfo
            With qNivel
                .FilterName = "Nivel"
                .FilterPrompt = "Nivel"
                .FieldType = SConstantes.Campo_Char
                .CompareOperator = "="
                .DefaultValue = CLS_CuentaContableBAL.eNivelCuenta.TresMasMenos
            End With
            qList.Add(qNivel)

            ' The same save rule applies; the Id assigned here is the one the attachment lookup
            ' below depends on.
            If .ActualizarPorPrilaza Then .Id = bpReports.Save(GetOrCreateAuxiliarAnualDeptoNivelReport, qList)
        End With

        'Finalmente Cargamos la imagen del reporte Default 
        Dim img As Byte()
        ' img is declared outside the block but used only inside it, so this behaves the same as
        ' the other four reports.
        If GetOrCreateAuxiliarAnualDeptoNivelReport.ActualizarPorPrilaza Then
            img = ResourceStrings.GetBytesN()
            Dim bp As New CLS_FileAttach
            Dim fa As CLS_FileAttachInfo = bp.GetFileAttach(vProgramSecReports, GetOrCreateAuxiliarAnualDeptoNivelReport.Id, False)
            If fa Is Nothing OrElse fa.Id <= 0 Then
                fa = New CLS_FileAttachInfo With {.ProgramSec = vProgramSecReports, .IdSec = GetOrCreateAuxiliarAnualDeptoNivelReport.Id}
            End If
            fa.AttachDate = Now
            fa.FileName = "RptAuxAnualXDeptoNivel.rpt"
            fa.FileData = img
            ' The attachment is saved last, so a failure here leaves the report already saved with
            ' its new Id but without its template, and the exception reaches the caller.
            bp.Save(fa)
        End If
    End Function
#End Region

End Class
End Namespace
