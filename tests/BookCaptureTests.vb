Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

''' <summary>
''' Jobs of the book-capture forms of part 005 that the back office (006) opens: the policy configurations
''' (xEBC800010), the policy editor (xEBC790010), the fiscal period close (xEBD220010) and the triggers (TriggersMinetra),
''' run against the SQL Server stand-in, on the books that database/ ships (the captures book, its fields, the triggers
''' book, the months and years); the active-users and general-configuration books, which it does not ship, are made here.
''' </summary>
Public Class BookCaptureTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ''' <summary>The active-users book, as CLS_ActiveUsersDAL reads it and the book helper writes it (CVE_BLOQ, USUARIO).</summary>
    Private Const ActiveUsersColumns As String = "Id INT IDENTITY(1,1), CVE_BLOQ INT, USUARIO VARCHAR(50), UsuarioActivo VARCHAR(50), FechaDeInicio DATETIME, Seccion VARCHAR(50), IdCaptura INT"

    ''' <summary>A book of the catalogue (tab_mc_blqs, where CLS_MAESTRA finds a book's table) with its table, for the books
    ''' that database/ does not ship.</summary>
    Private Sub Book(ByVal name As String, ByVal columns As String)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("IF OBJECT_ID('{0}') IS NULL CREATE TABLE {0} ({1})", name, columns), _cs)
        SqlServerFixture.Book(_cs, name)
    End Sub

    ' Back office, accounting systems (xEBC800010): a capture configuration saved through the policy business class, with
    ' its group, charge, credit and capture-id fields, is listed with its code, name, book, status and the id its fields go by.
    <Fact>
    Public Sub PolicyConfigurations_ListASavedConfiguration()
        Dim code As String = "POL" & New Random().Next(100000, 999999)
        Dim fields As New List(Of CLS_PolicyFieldConfigInfo) From {
            New CLS_PolicyFieldConfigInfo With {.FieldName = "Grupo", .SectionType = "H", .IsGroup = True},
            New CLS_PolicyFieldConfigInfo With {.FieldName = "Cargo", .SectionType = "D", .IsCharge = True},
            New CLS_PolicyFieldConfigInfo With {.FieldName = "Abono", .SectionType = "D", .IsCredit = True},
            New CLS_PolicyFieldConfigInfo With {.FieldName = "IdCaptura", .SectionType = "H", .IsIdCaptura = True}}
        Dim id As Integer = New CLS_PolicyBAL().Save(New CLS_PolicyConfigInfo With {.Code = code, .Name = "Ventas", .BookId = 7, .Status = CLS_PolicyConfigInfo.eStatus.Published}, fields)
        Using f As New LORVAVEX.MINETRA.WinForms.eBook.xEBC800010()
            f.Show()
            Dim listed = CType(CType(f.Controls.Find("GridControl1", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, List(Of CLS_PolicyConfigInfo)).Single(Function(p) p.Code = code)
            Assert.Equal({code, "Ventas", "7", "True", CStr(id), "4"}, {listed.Code, listed.Name, CStr(listed.BookId), CStr(listed.Status = CLS_PolicyConfigInfo.eStatus.Published), CStr(listed.Id), CStr(New CLS_PolicyBAL().GetFieldsConfiguration(CStr(listed.Id)).Count)})
        End Using
    End Sub

    ' Back office, triggers (EBM240010 opens TriggersMinetra): a trigger saved through the triggers business class is
    ' listed with its name and the table it is on.
    <Fact>
    Public Sub Triggers_ListASavedTrigger()
        Dim code As String = "TRG" & New Random().Next(100000, 999999)
        Call New CLS_TriggersSQL_BAL().Save(New CLS_TriggersSQL_Info With {.Name = "tr_" & code, .Code = code, .Description = "Meses", .BookNameTrigger = "Meses", .TriggerScript = "SELECT 1", .IsTriggerInserted = 1})
        ' As the start does once the licence is checked (CLS_LIC_Local): the books' database, where the list is read.
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = _cs
        Dim listed As DataRow = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.TriggersMinetra()
                    f.Show()
                    listed = CType(CType(f.Controls.Find("TriggersSQLGridControl", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow).Single(Function(r) CStr(r("Code")) = code)
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.Equal({"tr_" & code, "Meses"}, {CStr(listed("Name")), CStr(listed("BookNameTrigger"))})
    End Sub

    ' Back office, closing process of an accounting system (xEBD220010, opened as 006 opens it): while users work in
    ' the system's capture (the ActiveUsers book), the close lists them and does not go on.
    <Fact>
    Public Sub PeriodClose_ListsTheUsersStillInTheAccountingSystem()
        Book("eConfigGral", "num_doc INT")
        Book("ActiveUsers", ActiveUsersColumns)
        Dim captura As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO ActiveUsers (UsuarioActivo, FechaDeInicio, Seccion, IdCaptura) VALUES ('ANA', '2024-03-01T08:00:00', 'Polizas', {0})", captura), _cs)
        Dim sistema As New CLS_AccountingSystemInfo() With {.Clave = "EMP1", .IdCapturaContable = captura}
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD220010()
                    f.AccountingSystemInfo = sistema
                    f.SectionName = sistema.Clave
                    f.TipoDeProceso = LORVAVEX.MINETRA.WinForms.eBook.Forms.TipoENTIDAD.periodo
                    f.Show()
                End Using
            End Sub)
        Assert.Contains(seen, Function(m) m.StartsWith("Lista de usuario(s) usando Sistema Integrado.") AndAlso m.Contains("ANA : Acceso Iniciado a las "))
    End Sub

    ' The same close run silently (prop_silencioso, as an unattended close runs it): the users' list is the last it shows,
    ' the close itself does not start.
    <Fact>
    Public Sub PeriodClose_SilentStopsWhileUsersAreInTheAccountingSystem()
        Book("eConfigGral", "num_doc INT")
        Book("ActiveUsers", ActiveUsersColumns)
        Dim captura As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO ActiveUsers (UsuarioActivo, FechaDeInicio, Seccion, IdCaptura) VALUES ('ANA', '2024-03-01T08:00:00', 'Polizas', {0})", captura), _cs)
        Dim sistema As New CLS_AccountingSystemInfo() With {.Clave = "EMP1", .IdCapturaContable = captura}
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD220010() With {.prop_silencioso = True}
                    f.AccountingSystemInfo = sistema
                    f.SectionName = sistema.Clave
                    f.TipoDeProceso = LORVAVEX.MINETRA.WinForms.eBook.Forms.TipoENTIDAD.periodo
                    f.Show()
                End Using
            End Sub)
        Assert.StartsWith("Lista de usuario(s) usando Sistema Integrado.", seen.Last())
    End Sub

    ' Back office, policy editor (xEBC790010): while a policy capture is open its user stands in the active-users
    ' book under the capture (what the period close checks); closing the editor takes the user out.
    <Fact>
    Public Sub PolicyEditor_HoldsItsUserActiveWhileOpen()
        Book("ActiveUsers", ActiveUsersColumns)
        Dim id As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO dbCONF_CAPTURAS (CodSeq_t0, tabref, f5_010_text, f5_020, icref) VALUES ({0}, 7, 'POL{0}', 'Ventas', 'PUBLICADO')", id), _cs)
        Dim activos = Function() LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT UsuarioActivo FROM ActiveUsers WHERE IdCaptura = {0}", id), _cs).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = "LUIS" & id}
        Dim whileOpen As String() = Nothing
        Try
            ProgramRunner.Run(
                Sub()
                    Using f As New LORVAVEX.MINETRA.WinForms.eBook.xEBC790010() With {.ConfigurationId = id}
                        f.Show()
                        whileOpen = activos()
                        f.Close()
                    End Using
                End Sub)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
        Assert.Equal({"LUIS" & id}, whileOpen)
        Assert.Empty(activos())
    End Sub
    ' Back office, policy editor (xEBC790010): a user who holds none of the SINF system's permissions (the first is the
    ' approval) opens a policy capture of an accounting system that does not block editing: saving stays off.
    <Fact>
    Public Sub PolicyEditor_UserWithoutApprovalCannotSave()
        Book("ActiveUsers", ActiveUsersColumns)
        Dim id As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF NOT EXISTS (SELECT 1 FROM SYSTEM WHERE Code = 'SINF_SYSTEM_PERMISSIONS') INSERT INTO SYSTEM (Code, Description, WorkingPath) VALUES ('SINF_SYSTEM_PERMISSIONS', 'SINF', '')", LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
        Dim sistema As Integer = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("INSERT INTO eAccountingSystem (Clave, lBloquearEditarPolizas) VALUES ('EMP{0}', 'No'); SELECT SCOPE_IDENTITY()", id), _cs))
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO dbCONF_CAPTURAS (CodSeq_t0, tabref, f5_010_text, f5_020, icref, f5_190) VALUES ({0}, 7, 'POL{0}', 'Ventas', 'PUBLICADO', {1})", id, sistema), _cs)
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = id, .Login = "LUIS" & id}
        Dim saving As Boolean = True
        Try
            ProgramRunner.Run(
                Sub()
                    Using f As New LORVAVEX.MINETRA.WinForms.eBook.xEBC790010() With {.ConfigurationId = id}
                        f.Show()
                        saving = CType(GetType(LORVAVEX.MINETRA.WinForms.eBook.xEBC790010).GetProperty("NewPolicyBarButtonItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarButtonItem).Enabled
                        f.Close()
                    End Using
                End Sub)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
        Assert.False(saving)
    End Sub
End Class
