' Builds or refreshes the Crystal Reports files behind a set of standard accounting reports for
' one accounting system, and stores each finished file as an attachment tied to that report's Id.
' VerificaReportes drives the sequence. For each report, a business-layer object fetches or
' creates the report record. When that record's ActualizarPorPrilaza flag is set, the matching
' Verifica method locates the template .rpt and hands it to CreateNewRpt, which points every table
' and subreport table at the configured server and database and saves a copy. The method then
' reads that copy back as bytes and replaces the report's attachments with it. The resulting Ids
' are written back onto the CLS_AccountingSystemInfo passed in, and the splash manager is the only
' state the methods share.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports DevExpress.XtraSplashScreen

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook
''' <summary>
''' Holds no data beyond the splash manager. Every method creates the business-layer objects it
''' needs on each call, so nothing carries over from one report, or one accounting system, to the
''' next.
''' </summary>
Public Class CLS_SistemasContables

#Region " Propiedades "

    ''' <summary>
    ''' Wait form that receives the progress texts. VerificaReportes and the Verifica methods call
    ''' SetWaitFormDescription on it with no null check, so it must be assigned before any of them
    ''' runs. If it is left unset, the first message raises NullReferenceException. Methods with a
    ''' Try block catch that and show it; the others let it propagate.
    ''' </summary>
    Public Property SplashScreenManager As SplashScreenManager

#End Region

#Region " Metodos y funciones miembros "

#Region " Metodos y funciones miembros publicos "

    ''' <summary>
    ''' Metodo que crea los reportes y verifica que existan
    ''' </summary>
    ''' <param name="AccountingSystemInfo"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasBookName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <param name="ClaveBusquedaTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaReportes(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo, _
                                     ByVal CuentasTableName As String, _
                                     ByVal DeptosTableName As String, _
                                     ByVal SaldosTableName As String, _
                                     ByVal PolizasBookName As String, _
                                     ByVal PolizasTableName As String, _
                                     ByVal ClaveBusquedaTableName As String) As Boolean


        ' Report names are a fixed label plus .Clave. For example, Clave "A1" gives "Balanza de
        ' Comprobacion_A1_mens" for the monthly balance and "Auxiliar Anual_A1" for the annual
        ' auxiliary. Each call's returned Id is stored on the matching property of
        ' AccountingSystemInfo.
        With AccountingSystemInfo
            'Crea los reportes Standart
            SplashScreenManager.SetWaitFormDescription("Verificando balanza de comprobacion...")
            ' VerificaBalanzaDeComprobacion has a Try block. On an exception it shows the message
            ' and ends without reaching its Return, so the Integer default 0 is stored here
            ' instead of a real Id.
            .IdBalanzaComprobacion = VerificaBalanzaDeComprobacion(String.Format("Balanza de Comprobacion_{0}_mens", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando balanza de comprobacion anual...")
            ' The monthly and annual balances share a base label and differ only by the _mens and
            ' _anual suffixes, which keeps two separate records for the same Clave.
            .IdBalanzaComprobacionAnual = VerificaBalanzaDeComprobacionAnual(String.Format("Balanza de Comprobacion_{0}_anual", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando auxiliar mensual...")
            ' VerificaAuxiliarMensual has no Try block. An exception from it leaves
            ' VerificaReportes at this line, and none of the properties assigned below are
            ' touched.
            .IdAuxMensual = VerificaAuxiliarMensual(String.Format("Auxiliar Mensual_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando auxiliar anual...")
            ' Like the monthly auxiliary, this call has no Try block, so a failure here also stops
            ' every later report in this sequence.
            .IdAuxAnual = VerificaAuxiliarAnual(String.Format("Auxiliar Anual_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando auxiliar mensual por departamento...")
            ' The four department and department-level auxiliaries go through
            ' CLS_CuentaContableBAL, like the two plain auxiliaries above. The balances, balance
            ' sheet and income statements go through CLS_SaldoBAL.
            .IdAuxiliarMensualDepto = VerificaAuxiliarMensualDepto(String.Format("Auxiliar Mensual Por Depto_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando auxiliar anual por departamento...")
            .IdAuxiliarAnualDepto = VerificaAuxiliarAnualDepto(String.Format("Auxiliar Anual Por Depto_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando auxiliar mensual por departamento por nivel...")
            ' The method called here stores its attachment with an _RPTNvl.rpt name, while its
            ' annual counterpart on the next call keeps _RPT.rpt.
            .IdAuxiliarMensualDeptoNivel = VerificaAuxiliarMensualDeptoNivel(String.Format("Auxiliar Mensual Por Nivel De Depto_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando auxiliar anual por departamento por nivel...")
            .IdAuxiliarAnualDeptoNivel = VerificaAuxiliarAnualDeptoNivel(String.Format("Auxiliar Anual Por Nivel De Depto_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando polizas por fecha...")
            ' The poliza reports take the book name and the search-key table instead of the
            ' balances table. Inside the called method the book name also goes to the
            ' CLS_PolizaBAL constructor. This call has no Try block, so an exception from it stops
            ' the sequence here.
            .IdPolizasPorFecha = VerificaPolizasPorFecha(String.Format("Polizas Por Fecha_{0}", .Clave), PolizasBookName, CuentasTableName, DeptosTableName, PolizasTableName, ClaveBusquedaTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando polizas por fecha resumidas...")
            ' Must run after the previous line, because the summary is built from the Id just
            ' stored in .IdPolizasPorFecha. Moving it earlier would pass whatever value the
            ' property held before this sequence began.
            .IdPolizasXFechaResumen = VerificaPolizasPorFechaResumido(String.Format("Resumen De Polizas Por Fecha_{0}", .Clave), PolizasBookName, .IdPolizasPorFecha)
            SplashScreenManager.SetWaitFormDescription("Verificando polizas por fecha resumidas por departamento...")
            ' Unlike the plain summary, the department summary is built from the table names
            ' directly, not from IdPolizasPorFecha, so it does not depend on the order of the two
            ' lines above.
            .IdPolizasXFechaResumenDepto = VerificaPolizasPorFechaResumenDepto(String.Format("Resumen De Polizas Por Fecha Por Depto_{0}", .Clave), PolizasBookName, CuentasTableName, DeptosTableName, PolizasTableName, ClaveBusquedaTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando balance general...")
            ' Balance sheet, income statement and income statement by department all use
            ' CLS_SaldoBAL and the same four table names as the balances.
            .IdBalanceGeneral = VerificaBalanceGeneral(String.Format("Balance General_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando estados de resultados...")
            .IdEstadoResultados = VerificaEstadoResultados(String.Format("Estados De Resultados_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Verificando estados de resultados por departamento...")
            ' Last report in the sequence. Reaching it requires that none of the calls without a
            ' Try block threw before it.
            .IdEstadoResultadosxDepto = VerificaEstadoResultadosPorDepto(String.Format("Estados De Resultados Por Depto_{0}", .Clave), CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
        End With

        ' True comes back on every path that gets this far. A failure inside a method with a Try
        ' block shows a message and leaves a 0 Id rather than changing this result. A failure in
        ' the others escapes as an exception, so this line is not reached.
        Return True

    End Function

    ''' <summary>
    ''' metodo que verifica que exista el reporte de balanza de comprobacion por,
    ''' mes y si no existe, lo crea los datos del reporte
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaBalanzaDeComprobacion(ByVal ReportName As String, _
                                                  ByVal CuentasTableName As String, _
                                                  ByVal DeptosTableName As String, _
                                                  ByVal SaldosTableName As String, _
                                                  ByVal PolizasTableName As String) As Integer

        ' Catching here keeps one failed report from aborting VerificaReportes. The Catch shows
        ' the message and falls through to End Function with no Return, so the caller receives 0.
        Try
            ' The business object returns the report record, creating it on first use under
            ' ReportName. Its Id, StoredProcedure and ActualizarPorPrilaza fields drive every step
            ' below.
            Dim ReportInfo As CLS_ReportInfo = New CLS_SaldoBAL().GetOrCreateBalanzaComprobacionReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            ' This text is set before the flag check, so it appears even when no rebuild follows.
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")
            'entramos solamente si existe la informacion
            If ReportInfo.ActualizarPorPrilaza Then

                ' A fresh CLS_ReportBAL is used both to find the template and to clear the
                ' report's old attachments further down.
                Dim ReportBO As CLS_ReportBAL = New CLS_ReportBAL
                ' The template location is resolved from the working directory and the report Id.
                ' CreateNewRpt treats a Nothing or blank path as a missing template: it shows a
                ' message instead of building.
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' Returns the path of the saved copy, or Nothing if the template path was blank or
                ' any Crystal step threw. In either of those cases CreateNewRpt has already shown
                ' its own message.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' Matches the name CreateNewRpt saves under: both drop the first 8 characters of
                ' the stored procedure name and append _RPT.rpt. For example, "ABCDEFGHBalanza"
                ' becomes "Balanza_RPT.rpt". A name of exactly 8 characters gives "_RPT.rpt", and
                ' a shorter one makes Substring throw ArgumentOutOfRangeException.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As CLS_FileAttach = New CLS_FileAttach
                ' The bytes come from the path CreateNewRpt returned, so the stored content is the
                ' file just saved. If the build failed, the Nothing path is handed on as is.
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                ' ProgramSec "eBook" together with IdSec ties the attachment to this report
                ' record. AttachDate takes the local clock through Now.
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                    .ProgramSec = "eBook", _
                                                                    .IdSec = ReportInfo.Id, _
                                                                    .AttachDate = Now, _
                                                                    .FileName = FileFullName, _
                                                                    .FileData = FileData _
                                                                  }
                ' Old attachments for this Id are cleared before the new one is saved. Running
                ' Save first would expose the freshly stored file to the cleanup.
                ReportBO.CleanReportFileAttach(ReportInfo.Id)
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' On success the Id comes back whether or not a rebuild happened. Callers get the
            ' record even when ActualizarPorPrilaza is False and no file work was done.
            Return ReportInfo.Id

        Catch ex As Exception
            ' The message box is informational only. Execution then reaches End Function, which
            ' returns 0 to VerificaReportes.
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica la existencia del reporte de balanza anual
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaBalanzaDeComprobacionAnual(ByVal ReportName As String, _
                                                       ByVal CuentasTableName As String, _
                                                       ByVal DeptosTableName As String, _
                                                       ByVal SaldosTableName As String, _
                                                       ByVal PolizasTableName As String) As Integer

        Try

            ' Same flow as the monthly balance, but the record comes from the annual lookup in
            ' CLS_SaldoBAL. The _anual suffix in ReportName therefore maps to its own record and
            ' Id.
            Dim ReportInfo As CLS_ReportInfo = New CLS_SaldoBAL().GetOrCreateBalanzaComprobacionAnualReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")
            'entramos solamente si existe la informacion
            If ReportInfo.ActualizarPorPrilaza Then

                Dim ReportBO As CLS_ReportBAL = New CLS_ReportBAL
                ' The template is chosen by this report's Id, so the annual balance can use a
                ' different .rpt layout from the monthly one.
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' The attachment name comes from the stored procedure, not from ReportName, so the
                ' Clave carried in ReportName does not appear in the stored file name.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As CLS_FileAttach = New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                ' Clearing before saving leaves this report Id with the single new attachment, as
                ' in the monthly balance.
                ReportBO.CleanReportFileAttach(ReportInfo.Id)
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Stored by VerificaReportes into IdBalanzaComprobacionAnual.
            Return ReportInfo.Id

        Catch ex As Exception
            ' A failure here shows a message and returns 0, and VerificaReportes goes on with the
            ' monthly auxiliary.
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica que el reporte de saldos auxiliares mensuales por departamento exista
    ''' si no existe, lo crea
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaAuxiliarMensualDepto(ByVal ReportName As String, _
                                                 ByVal CuentasTableName As String, _
                                                 ByVal DeptosTableName As String, _
                                                 ByVal SaldosTableName As String, _
                                                 ByVal PolizasTableName As String) As Integer

        Try
            ' Department-based auxiliaries come from CLS_CuentaContableBAL, which receives the
            ' same four table names that the balance reports pass to CLS_SaldoBAL.
            Dim ReportInfo As CLS_ReportInfo = New CLS_CuentaContableBAL().GetOrCreateAuxiliarMensualDeptoReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            ' Set before the flag check, so this text flashes even when the record needs no
            ' update.
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")

            'revisamos si hay que actualizar informacion
            If ReportInfo.ActualizarPorPrilaza Then

                Dim ReportBO As CLS_ReportBAL = New CLS_ReportBAL
                ' Each report Id has its own template path, which is why the department and level
                ' variants can use different layouts.
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' The build depends on the global configuration that CreateNewRpt reads. Changing
                ' the server or database there changes where every rebuilt report points.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' For this report the attachment name ends in _RPT.rpt, matching the saved file
                ' name exactly.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As CLS_FileAttach = New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Saved only after the cleanup above, so this attachment survives as the current
                ' file for the Id.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdAuxiliarMensualDepto on the accounting system info.
            Return ReportInfo.Id

        Catch ex As Exception
            ' The exception text goes to the user and the method returns 0, so the department
            ' auxiliary Id stays 0 while the sequence continues.
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica que el reporte de saldos auxiliares mensuales por departamento por nivel exista
    ''' si no existe, lo crea
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaAuxiliarMensualDeptoNivel(ByVal ReportName As String, _
                                                      ByVal CuentasTableName As String, _
                                                      ByVal DeptosTableName As String, _
                                                      ByVal SaldosTableName As String, _
                                                      ByVal PolizasTableName As String) As Integer

        Try

            ' The level variant of the monthly department auxiliary. It keeps its own record under
            ' the "Por Nivel De Depto" name built in VerificaReportes.
            Dim ReportInfo As CLS_ReportInfo = New CLS_CuentaContableBAL().GetOrCreateAuxiliarMensualDeptoNivelReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")
            'revisamos si hay que actualizar informacion
            If ReportInfo.ActualizarPorPrilaza Then

                Dim ReportBO As CLS_ReportBAL = New CLS_ReportBAL
                ' Template lookup by the level report's own Id, independent of the plain
                ' department report above.
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' The file CreateNewRpt writes is still named with the _RPT.rpt suffix; only the
                ' attachment name on the next line differs.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' The attachment name ends in _RPTNvl.rpt, while the saved file is named _RPT.rpt.
                ' The attached bytes still come from ReportPath, so only the recorded file name
                ' differs.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPTNvl.rpt"
                Dim FileAttachBO As CLS_FileAttach = New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Persists the level report's file under the _RPTNvl.rpt name for this Id.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdAuxiliarMensualDeptoNivel.
            Return ReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica que el reporte de saldos auxiliares anuales por departamento exista
    ''' si no existe, lo crea
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaAuxiliarAnualDepto(ByVal ReportName As String, _
                                               ByVal CuentasTableName As String, _
                                               ByVal DeptosTableName As String, _
                                               ByVal SaldosTableName As String, _
                                               ByVal PolizasTableName As String) As Integer

        Try

            ' Annual counterpart of the monthly department auxiliary, fetched or created through
            ' CLS_CuentaContableBAL.
            Dim ReportInfo As CLS_ReportInfo = New CLS_CuentaContableBAL().GetOrCreateAuxiliarAnualDeptoReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")
            'revisamos si hay que actualizar informacion
            If ReportInfo.ActualizarPorPrilaza Then

                Dim ReportBO As CLS_ReportBAL = New CLS_ReportBAL
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' With no subreports, every main table is pointed at this record's stored
                ' procedure. With subreports, their tables keep their own object names.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' Uses the plain _RPT.rpt suffix, matching the saved file.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As CLS_FileAttach = New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Saved after the Id's old attachments were cleared on the line above.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdAuxiliarAnualDepto.
            Return ReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica que el reporte de saldos auxiliares anuales por departamento por nivel exista
    ''' si no existe, lo crea
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaAuxiliarAnualDeptoNivel(ByVal ReportName As String, _
                                                    ByVal CuentasTableName As String, _
                                                    ByVal DeptosTableName As String, _
                                                    ByVal SaldosTableName As String, _
                                                    ByVal PolizasTableName As String) As Integer

        Try

            ' Annual department-level auxiliary, with its own record and Id separate from the
            ' monthly level report.
            Dim ReportInfo As CLS_ReportInfo = New CLS_CuentaContableBAL().GetOrCreateAuxiliarAnualDeptoNivelReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")
            'revisamos si hay que actualizar informacion
            If ReportInfo.ActualizarPorPrilaza Then

                Dim ReportBO As CLS_ReportBAL = New CLS_ReportBAL
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' The resulting path lies in the working directory and is named from the stored
                ' procedure, so two reports with the same stored procedure would write to the same
                ' file one after the other.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' Unlike the monthly level report, this one keeps the _RPT.rpt suffix in the
                ' attachment name.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As CLS_FileAttach = New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Stores the rebuilt file for the annual level report.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdAuxiliarAnualDeptoNivel.
            Return ReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica que al reporte de Polizas por fecha resumido por departamento exista
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="PolizasBookName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptoTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <param name="ClaveBusquedaTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaPolizasPorFechaResumenDepto(ByVal ReportName As String, _
                                                        ByVal PolizasBookName As String, _
                                                        ByVal CuentasTableName As String, _
                                                        ByVal DeptoTableName As String, _
                                                        ByVal PolizasTableName As String, _
                                                        ByVal ClaveBusquedaTableName As String) As Integer

        Try

            ' CLS_PolizaBAL is constructed with the book name and also receives it as an argument,
            ' together with the search-key table that the balance reports do not use.
            Dim ReportInfo As CLS_ReportInfo = New CLS_PolizaBAL(PolizasBookName).GetOrCreatePolizasPorFechaResumenDeptoReport(ReportName, PolizasBookName, CuentasTableName, DeptoTableName, PolizasTableName, ClaveBusquedaTableName)

            'primero verifica si hay que actualizar datos
            If ReportInfo.ActualizarPorPrilaza Then

                ' Here the progress text sits inside the flag check, so it only appears when a
                ' rebuild actually happens.
                SplashScreenManager.SetWaitFormDescription("Generando reporte...")
                Dim ReportBO As New CLS_ReportBAL
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                ' The poliza reports fill Empresa, Cuentas and a date range under these keys,
                ' instead of the title keys used by the balance reports.
                HashParams.Add("Empresa", String.Empty)
                HashParams.Add("Cuentas", String.Empty)
                HashParams.Add("FechaInicial", String.Empty)
                HashParams.Add("FechaFinal", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' Same repointing as the other reports. Main tables go to this record's stored
                ' procedure in the configured database.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' The _RPT.rpt suffix matches the file name CreateNewRpt saves.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Persists the department summary's file after the cleanup.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdPolizasXFechaResumenDepto. This report does not depend on the plain
            ' summary's Id.
            Return ReportInfo.Id

        Catch ex As Exception
            ' Failure shows a message and returns 0, so the balance sheet step in VerificaReportes
            ' still runs.
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''' <summary>
    ''' Verifica que el reporte de estado de resultados exista si no existe, lo crea
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaEstadoResultados(ByVal ReportName As String, _
                                             ByVal CuentasTableName As String, _
                                             ByVal DeptosTableName As String, _
                                             ByVal SaldosTableName As String, _
                                             ByVal PolizasTableName As String) As Integer

        Try

            ' Income statement record from CLS_SaldoBAL. Its flag decides whether the file is
            ' rebuilt now.
            Dim ReportInfo As CLS_ReportInfo = New CLS_SaldoBAL().GetOrCreateEstadoResultadosReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            'primero verifica si hay que actualizar datos
            If ReportInfo.ActualizarPorPrilaza Then

                ' Shown only when a rebuild follows, unlike the balance methods, which set it
                ' before the check.
                SplashScreenManager.SetWaitFormDescription("Generando reporte...")
                Dim ReportBO As New CLS_ReportBAL
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' The template chosen by this report's Id is repointed and saved under the stored
                ' procedure name.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' Same 8-character trim as CreateNewRpt, so the attachment name equals the saved
                ' file name.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Saved after the cleanup, leaving this file as the Id's attachment.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdEstadoResultados.
            Return ReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function

    ''' <summary>
    ''' Verifica que el reporte de estadoresultados por departamento exista, si no existe, lo crea
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaEstadoResultadosPorDepto(ByVal ReportName As String, _
                                                     ByVal CuentasTableName As String, _
                                                     ByVal DeptosTableName As String, _
                                                     ByVal SaldosTableName As String, _
                                                     ByVal PolizasTableName As String) As Integer

        Try

            ' Department version of the income statement, with its own record fetched or created
            ' through CLS_SaldoBAL.
            Dim ReportInfo As CLS_ReportInfo = New CLS_SaldoBAL().GetOrCreateEstadoResultadosDeptoReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            ' Set before the flag check, so it appears even when no file work follows.
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")

            'primero verifica si hay que actualizar datos
            If ReportInfo.ActualizarPorPrilaza Then

                Dim ReportBO As New CLS_ReportBAL
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' On a blank template path or a Crystal error the result is Nothing, and the
                ' message has already been shown by CreateNewRpt.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Stores the rebuilt department income statement.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdEstadoResultadosxDepto.
            Return ReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica que el reporte de Balance General exista si no existe, lo crea
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaBalanceGeneral(ByVal ReportName As String, _
                                           ByVal CuentasTableName As String, _
                                           ByVal DeptosTableName As String, _
                                           ByVal SaldosTableName As String, _
                                           ByVal PolizasTableName As String) As Integer

        Try

            ' Balance sheet record from CLS_SaldoBAL, using the same four table names as the
            ' balances.
            Dim ReportInfo As CLS_ReportInfo = _
            New CLS_SaldoBAL().GetOrCreateBalanceGeneralReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
            ' Shown before the flag check, whether or not a rebuild follows.
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")

            'primero verifica si hay que actualizar datos
            If ReportInfo.ActualizarPorPrilaza Then

                Dim ReportBO As New CLS_ReportBAL
                Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
                Dim HashParams As New Hashtable

                HashParams.Add("Empresa", "")
                HashParams.Add("Razon Social", "")
                HashParams.Add("Titulo", "")
                HashParams.Add("Subtitulo", String.Empty)

                SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
                ' Repoints the balance sheet template at the configured database and saves it to
                ' the working directory.
                Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
                ' Attachment name derived the same way as the saved file name.
                Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
                Dim FileAttachBO As New CLS_FileAttach
                Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
                Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                                   .ProgramSec = "eBook", _
                                                                   .IdSec = ReportInfo.Id, _
                                                                   .AttachDate = Now, _
                                                                   .FileName = FileFullName, _
                                                                   .FileData = FileData _
                                                                 }
                'primero limpia los archivos cargados
                ReportBO.CleanReportFileAttach(ReportInfo.Id)

                ' Saved after the Id's earlier attachments were cleared.
                FileAttachBO.Save(FileAttachInfo)

            End If

            ' Becomes IdBalanceGeneral.
            Return ReportInfo.Id

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Function


    ''' <summary>
    ''' Verifica que el reporte de polizas por fecha exista, si no existe lo crea.
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="PolizasBookName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptoTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <param name="ClaveBusquedaTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaPolizasPorFecha(ByVal ReportName As String, _
                                            ByVal PolizasBookName As String, _
                                            ByVal CuentasTableName As String, _
                                            ByVal DeptoTableName As String, _
                                            ByVal PolizasTableName As String, _
                                            ByVal ClaveBusquedaTableName As String) As Integer

        ' No Try block here. Any exception, from the business object, from Substring or from
        ' saving, reaches the caller, and in VerificaReportes that stops every later report.
        Dim ReportInfo As CLS_ReportInfo = _
        New CLS_PolizaBAL(PolizasBookName).GetOrCreatePolizasPorFechaReport(ReportName, PolizasBookName, CuentasTableName, DeptoTableName, PolizasTableName, ClaveBusquedaTableName)

        'primero verifica si hay que actualizar datos
        If ReportInfo.ActualizarPorPrilaza Then
            ' Only shown when the record asks for a rebuild.
            SplashScreenManager.SetWaitFormDescription("Generando reporte...")
            Dim ReportBO As New CLS_ReportBAL
            Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
            Dim HashParams As New Hashtable

            ' Only Empresa and Cuentas are filled here, with no date range, unlike the department
            ' summary.
            HashParams.Add("Empresa", String.Empty)
            HashParams.Add("Cuentas", String.Empty)

            SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
            ' A blank template path gives Nothing and a message rather than an exception, even
            ' without a Try here, because CreateNewRpt catches its own errors.
            Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
            ' Same trim-and-suffix rule as the saved file, so the two names match.
            Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
            Dim FileAttachBO As New CLS_FileAttach
            Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
            Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                               .ProgramSec = "eBook", _
                                                               .IdSec = ReportInfo.Id, _
                                                               .AttachDate = Now, _
                                                               .FileName = FileFullName, _
                                                               .FileData = FileData _
                                                             }
            'primero limpia los archivos cargados
            ReportBO.CleanReportFileAttach(ReportInfo.Id)

            ' Persists the detailed report's file after its old attachments are cleared.
            FileAttachBO.Save(FileAttachInfo)

        End If

        ' This Id is what VerificaReportes later passes to VerificaPolizasPorFechaResumido, so the
        ' summary depends on this call completing.
        Return ReportInfo.Id

    End Function


    ''' <summary>
    ''' Metodo que verifica que exista el reporte de polizas por fecha resumidas, 
    ''' y si no existe, lo crea, lo siguiente es llenarlo con datos
    ''' y mostrarlo si lo requiere
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="PolizasBookName"></param>
    ''' <param name="IdReportePolizasXFecha"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaPolizasPorFechaResumido(ByVal ReportName As String, _
                                                    ByVal PolizasBookName As String, _
                                                    ByVal IdReportePolizasXFecha As Integer) As Integer

        ' The summary is derived from the detailed report. Only its own name and
        ' IdReportePolizasXFecha are passed, with no table names or search-key table.
        Dim ReportInfo As CLS_ReportInfo = _
        New CLS_PolizaBAL(PolizasBookName).GetOrCreatePolizasPorFechaResumidoReport(ReportName, IdReportePolizasXFecha)

        'primero verifica si hay que actualizar datos
        If ReportInfo.ActualizarPorPrilaza Then

            ' No "Generando reporte..." text is set in this method, so the wait form keeps the
            ' previous text until the RPT step below.
            Dim ReportBO As New CLS_ReportBAL
            Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
            Dim HashParams As New Hashtable

            HashParams.Add("Empresa", String.Empty)
            HashParams.Add("Cuentas", String.Empty)

            ' Like the detailed report, this method has no Try block, so exceptions go straight to
            ' the caller.
            SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")

            ' The summary's own stored procedure decides where its main tables point, even though
            ' it was created from the detailed report's Id.
            Dim ReportPath As String = CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
            ' Uses the _RPT.rpt suffix, matching the file CreateNewRpt saves.
            Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
            Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
            Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                               .ProgramSec = "eBook", _
                                                               .IdSec = ReportInfo.Id, _
                                                               .AttachDate = Now, _
                                                               .FileName = FileFullName, _
                                                               .FileData = FileData _
                                                             }
            'primero limpia los archivos cargados
            ReportBO.CleanReportFileAttach(ReportInfo.Id)
            ' The attachment object is created only after the cleanup here. The required order,
            ' clearing before saving, is the same as in the other methods.
            Dim FileAttachBO As New CLS_FileAttach
            FileAttachBO.Save(FileAttachInfo)

        End If

        ' Becomes IdPolizasXFechaResumen.
        Return ReportInfo.Id

    End Function


    ''' <summary>
    '''metodo que verifica que exista el reporte auxiliar mensual, y si no existe, lo crea y lo carga
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaAuxiliarMensual(ByVal ReportName As String, _
                                            ByVal CuentasTableName As String, _
                                            ByVal DeptosTableName As String, _
                                            ByVal SaldosTableName As String, _
                                            ByVal PolizasTableName As String) As Integer

        ' Monthly auxiliary record from CLS_CuentaContableBAL. There is no Try block, so a failure
        ' here propagates to VerificaReportes.
        Dim ReportInfo As CLS_ReportInfo = New CLS_CuentaContableBAL().GetOrCreateAuxiliarMensualReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        'revisamos si hay que actualizar informacion
        If ReportInfo.ActualizarPorPrilaza Then

            Dim ReportBO As New CLS_ReportBAL
            Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
            Dim HashParams As New Hashtable

            ' Same three title keys as the balances, without Subtitulo.
            HashParams.Add("Empresa", String.Empty)
            HashParams.Add("Titulo", String.Empty)
            HashParams.Add("Razon Social", String.Empty)

            ' Set only when the record needs rebuilding, so an up-to-date report passes silently.
            SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
            ' CreateNewRpt reads no instance state, so building a fresh instance with the same
            ' splash manager yields the same path as calling it on Me.
            Dim ReportPath As String = (New CLS_SistemasContables With {.SplashScreenManager = Me.SplashScreenManager}).CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
            ' Matches the saved file name: the stored procedure name minus its first 8 characters,
            ' plus _RPT.rpt.
            Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
            Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
            Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                               .ProgramSec = "eBook", _
                                                               .IdSec = ReportInfo.Id, _
                                                               .AttachDate = Now, _
                                                               .FileName = FileFullName, _
                                                               .FileData = FileData _
                                                             }
            'primero limpia los archivos cargados
            ReportBO.CleanReportFileAttach(ReportInfo.Id)

            Dim FileAttachBO As New CLS_FileAttach
            ' Persists the monthly auxiliary's file.
            FileAttachBO.Save(FileAttachInfo)

        End If

        ' Becomes IdAuxMensual.
        Return ReportInfo.Id

    End Function


    ''' <summary>
    ''' Metodo que verifica si exista el reporte de auxiliar anual, y si no existe, 
    ''' lo crea y lo carga con los datos actuales
    ''' </summary>
    ''' <param name="ReportName"></param>
    ''' <param name="CuentasTableName"></param>
    ''' <param name="DeptosTableName"></param>
    ''' <param name="SaldosTableName"></param>
    ''' <param name="PolizasTableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VerificaAuxiliarAnual(ByVal ReportName As String, _
                                          ByVal CuentasTableName As String, _
                                          ByVal DeptosTableName As String, _
                                          ByVal SaldosTableName As String, _
                                          ByVal PolizasTableName As String) As Integer

        ' Annual auxiliary record. Like the monthly one it has no Try block, so a failure here
        ' ends the sequence in VerificaReportes.
        Dim ReportInfo As CLS_ReportInfo = New CLS_CuentaContableBAL().GetOrCreateAuxiliarAnualReport(ReportName, CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        'revisamos si hay que actualizar informacion
        If ReportInfo.ActualizarPorPrilaza Then

            Dim ReportBO As New CLS_ReportBAL
            Dim RptFilePath As String = ReportBO.GetRPTFilePath(Environment.CurrentDirectory, ReportInfo.Id)
            Dim HashParams As New Hashtable

            HashParams.Add("Empresa", String.Empty)
            HashParams.Add("Titulo", String.Empty)
            HashParams.Add("Razon Social", String.Empty)

            SplashScreenManager.SetWaitFormDescription("Creando archivo RPT...")
            ' Same fresh-instance call as in the monthly auxiliary; the result equals calling
            ' CreateNewRpt directly.
            Dim ReportPath As String = (New CLS_SistemasContables With {.SplashScreenManager = Me.SplashScreenManager}).CreateNewRpt(RptFilePath, HashParams, ReportInfo.StoredProcedure)
            ' Attachment name derived exactly as the saved file name.
            Dim FileFullName As String = ReportInfo.StoredProcedure.Substring(8) & "_RPT.rpt"
            Dim FileData() As Byte = CLS_FileAccess.GetFileAsByteArray(ReportPath)
            Dim FileAttachInfo As New CLS_FileAttachInfo With { _
                                                               .ProgramSec = "eBook", _
                                                               .IdSec = ReportInfo.Id, _
                                                               .AttachDate = Now, _
                                                               .FileName = FileFullName, _
                                                               .FileData = FileData _
                                                             }
            'primero limpia los archivos cargados
            ReportBO.CleanReportFileAttach(ReportInfo.Id)

            Dim FileAttachBO As New CLS_FileAttach
            ' Saved after the report's old attachments were cleared.
            FileAttachBO.Save(FileAttachInfo)

        End If

        ' Becomes IdAuxAnual.
        Return ReportInfo.Id

    End Function


    ''' <summary>
    ''' Metodo que guarda los reportes en disco duro
    ''' </summary>
    ''' <param name="FilePath"></param>
    ''' <param name="ReportParameters"></param>
    ''' <param name="Stp_name"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateNewRpt(ByVal FilePath As String, _
                                 ByVal ReportParameters As Hashtable, _
                                 ByVal Stp_name As String) As String

        ' Stays Nothing unless SaveAs completes. That is how callers can tell that no file was
        ' produced.
        Dim NewReportPath As String = Nothing

        ' Every failure, from loading to saving, is reported in a message box here rather than
        ' thrown, so callers get Nothing instead of an exception.
        Try

            ' A Nothing or whitespace-only path skips the build and shows a message. Nothing
            ' checks that the file exists, so a missing file surfaces as a load error caught
            ' below.
            If FilePath IsNot Nothing AndAlso Not FilePath.Trim = String.Empty Then

                'seteamos la conexion
                Using Report As New ReportDocument
                ' OpenReportByTempCopy makes the engine work on a temporary copy. The changes
                ' below do not alter the template itself; only SaveAs writes a new file.
                Report.Load(FilePath, OpenReportMethod.OpenReportByTempCopy)
                ' One ConnectionInfo, built from the global configuration, is shared by every main
                ' table and every subreport table. All of them end up on the same server and
                ' database.
                Dim SCI As New ConnectionInfo
                SCI.ServerName = LORVAVEX.EVRERA.GLOBAL.CONFIG.Server
                SCI.DatabaseName = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem
                SCI.UserID = LORVAVEX.EVRERA.GLOBAL.CONFIG.Username
                SCI.Password = LORVAVEX.EVRERA.GLOBAL.CONFIG.Password
                ' An empty or missing user name switches to Windows integrated authentication.
                ' Otherwise the configured user and password are used.
                SCI.IntegratedSecurity = String.IsNullOrEmpty(SCI.UserID)

                Dim SCT As CrystalDecisions.CrystalReports.Engine.Tables = Report.Database.Tables
                Dim SCT_cur As Table
                Dim STL As TableLogOnInfo

                ' Logon is applied to each table before its Location is rewritten. The server name
                ' is then set again on the table's own LogOnInfo.
                For Each SCT_cur In SCT
                    STL = SCT_cur.LogOnInfo
                    STL.ConnectionInfo = SCI
                    SCT_cur.ApplyLogOnInfo(STL)

                    ' Only a table whose Location is exactly "receta_act_recet" keeps its own
                    ' name. That string has no dot, so LastIndexOf returns -1, the +1 gives 0, and
                    ' the whole name is kept as "<database>..receta_act_recet".
                    If SCT_cur.Location = "receta_act_recet" Then
                        SCT_cur.Location = String.Format("{0}..{1}", SCI.DatabaseName, SCT_cur.Location.Substring(SCT_cur.Location.LastIndexOf(".") + 1))
                    Else
                        ' Every other main table is pointed at the stored procedure. For example,
                        ' database "Conta" and Stp_name "ABCDEFGHRep" give "Conta..ABCDEFGHRep".
                        ' The empty middle part leaves SQL Server to resolve the default schema.
                        SCT_cur.Location = String.Format("{0}..{1}", SCI.DatabaseName, Stp_name)
                    End If

                    ' The server is written onto the table's own logon info after the location
                    ' change, alongside the ConnectionInfo already applied.
                    SCT_cur.LogOnInfo.ConnectionInfo.ServerName = SCI.ServerName

                Next

                'Revisamos si el reporte cuenta con subreportes
                If Report.Subreports.Count > 0 Then

                    ' Subreports are walked by index. Each one's tables get the same shared
                    ' connection but keep their own object names.
                    For i As Integer = 0 To Report.Subreports.Count - 1

                        ' Subreport tables are never pointed at Stp_name. Each keeps the object it
                        ' already referenced, in the configured database.
                        For Each SubTable As Table In Report.Subreports.Item(i).Database.Tables

                            Dim SubSTL As TableLogOnInfo = SubTable.LogOnInfo
                            SubSTL.ConnectionInfo = SCI
                            SubTable.ApplyLogOnInfo(SubSTL)
                            ' Takes the text after the last dot of the current Location. For
                            ' example, "Old.dbo.spDetalle" becomes "<database>..spDetalle", and a
                            ' Location with no dot is kept whole.
                            SubTable.Location = String.Format("{0}..{1}", SCI.DatabaseName, SubTable.Location.Substring(SubTable.Location.LastIndexOf(".") + 1))
                            ' Same server override as for the main tables.
                            SubTable.LogOnInfo.ConnectionInfo.ServerName = SCI.ServerName

                        Next

                    Next

                End If

                ' Drops the first 8 characters of Stp_name, matching the FileFullName each
                ' Verifica method computes. A shorter name throws here and is caught below,
                ' returning Nothing.
                Dim ReportName As String = Stp_name.Substring(8)
                ' The file goes into the current working directory under a name fixed by the
                ' stored procedure. Each rebuild of the same stored procedure writes to the same
                ' path, and the directory must be writable.
                Dim RptFullPath As String = String.Format("{0}\{1}_RPT.rpt", Environment.CurrentDirectory, ReportName)

                ' Writes the repointed report. NewReportPath is assigned only after this returns,
                ' so a failed save leaves it Nothing.
                Report.SaveAs(RptFullPath)
                NewReportPath = RptFullPath
                End Using

            Else

                ' Covers only the Nothing or blank path case; the method then returns Nothing.
                MessageBox.Show("El documento a copiar no existe en el disco duro, proceda a actualizarlo.")

            End If

        Catch ex As Exception
            ' Shows the engine's error text and lets the method return Nothing, which the Verifica
            ' methods pass on when reading the file's bytes.
            MessageBox.Show(String.Format("No se pudo crear el archivo rpt," & vbCrLf & "Error: {0}", ex.Message))
        End Try

        ' Either the full path of the saved .rpt or Nothing. The Verifica methods use it only to
        ' read the bytes they attach.
        Return NewReportPath

    End Function

#End Region

#End Region

End Class
End Namespace
