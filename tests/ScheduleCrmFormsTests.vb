''' <summary>
''' The schedule windows that the client forms (eBOOK xEBC850010, CRM xCRC150011/150410/150510) open, against the SQL
''' Server stand-in, on the agenda book Agenda_Sistema that database/ ships.
''' </summary>
Public Class ScheduleCrmFormsTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    ' The new-activity window (xSCC150011, as CRM's new-task button opens it): OK saves the activity for the client
    ' through the schedule's business class, and the activity list (xSCC100011) filtered on that client then lists it.
    <Fact>
    Public Sub ActivityEditorSaves_ActivityListThenListsIt()
        Dim client As Integer = New Random().Next(100000, 999999)
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = "ana"}
        Try
            Dim listed As DataView = Nothing
            ' Any message the windows show (a failed save or read) is caught here and fails the test.
            Dim seen = ProgramRunner.Run(
                Sub()
                    Using editor As New Schedule.Forms.xSCC150011 With {.HelpId1 = client, .Help1Answer = "Proyecto Norte"}
                        editor.Show()
                        editor.Controls.Find("txtActivityType", True).Single().Text = "Visita"
                        editor.Controls.Find("txtComment", True).Single().Text = "Revisar contrato"
                        CType(editor.Controls.Find("ButtonOK", True).Single(), Button).PerformClick()
                        Assert.Equal(DialogResult.OK, editor.DialogResult)
                    End Using
                    Using list As New Schedule.Forms.xSCC100011 With {.DesiredFilter = String.Format("HelpId1 = {0}", client), .GridTitle = "Proyecto Norte"}
                        list.Show()
                        listed = list.Activities
                    End Using
                End Sub)
            Assert.Empty(seen)
            Assert.Equal(1, listed.Count)
            Dim activity = listed(0)
            Assert.Equal("Visita", activity("ActivityTypeName"))
            Assert.Equal("Proyecto Norte", activity("Help1"))
            Assert.Equal("ana", activity("AssignedUser"))
            Assert.Equal(LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo.eStatus.PROGRAMADA, CType(activity("StatusId"), LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo.eStatus))
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
    End Sub

    ' The messages list (DORVOVIK xPWR100010): a double-click on a message opens the message viewer (xPWC210010, the
    ' viewer xPWC260010 on the list's current row) with that message's subject.
    <Fact>
    Public Sub MessagesList_DoubleClickOpensTheFocusedMessage()
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Nombre = "Ana"}
        Try
            Dim subject As String = Nothing
            Dim seen = ProgramRunner.Run(
                Sub()
                    Using list As New DORVOVIK.Forms.xPWR100010
                        list.Flags = New List(Of LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo) From {
                            New LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects.CLS_MessageInfo With {.Asunto = "Contrato firmado", .HTMLField = "<p>listo</p>"}}
                        list.Show()
                        Dim grid = list.Controls.Find("GridControlMain", True).Single()
                        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
                    End Using
                End Sub,
                onWindow:=Sub(f) subject = f.Controls.Find("LblAsunto", True).Single().Text)
            Assert.Equal({"xPWC210010"}, seen)
            Assert.Equal("Contrato firmado", subject)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
    End Sub

    ' The CRM client window (xCRC150011): for a saved client its new-task button opens the new-activity
    ' window on that client, with the project's text; an unsaved client (ClientId 0) is refused first.
    <Fact>
    Public Sub CrmClientWindow_NewTaskOpensTheActivityWindowOnTheClient()
        Dim opened As Integer = -1
        Dim project As String = Nothing
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = "ana"}
        Dim seen As List(Of String)
        Try
            seen = ProgramRunner.Run(
                Sub()
                    Using client As New CRM.Forms.xCRC150011 With {.ClientId = 42}
                        client.Controls.Find("cmbProyecto", True).Single().Text = "Proyecto Norte"
                        NewTaskButton(client).PerformClick()
                    End Using
                End Sub,
                onWindow:=Sub(f)
                              opened = CType(f, Schedule.Forms.xSCC150011).HelpId1
                              project = CType(f, Schedule.Forms.xSCC150011).Help1Answer
                          End Sub)
            Assert.Equal({"xSCC150011"}, seen)
            Assert.Equal(42, opened)
            Assert.Equal("Proyecto Norte", project)
            seen = ProgramRunner.Run(
                Sub()
                    Using client As New CRM.Forms.xCRC150011
                        NewTaskButton(client).PerformClick()
                    End Using
                End Sub)
            Assert.Equal({"Antes de insertar detalles el documento debe ser guardado"}, seen)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
    End Sub

    Private Shared Function NewTaskButton(ByVal client As CRM.Forms.xCRC150011) As DevExpress.XtraBars.BarButtonItem
        Return CType(GetType(CRM.Forms.xCRC150011).GetProperty("btnNewTask", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(client), DevExpress.XtraBars.BarButtonItem)
    End Function

    ' The calendar (xSCC130011) reads the appointments of the user picked in it: another user's appointment in the same
    ' schedule stays out.
    <Fact>
    Public Sub Appointments_ListOnlyThePickedUsers()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim activity As Integer = New Random().Next(100000, 999999)
        Dim code = "T" & activity
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO Actividades (ACT_PK_HERE) VALUES ({0})", activity), cs)
        For Each user In {"ana", "luis"}
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO Agenda_Sistema (AGE_USR_ASIGNADO, AGC_PK_Clave, AGE_FK_Activity) VALUES ('{0}', '{1}', {2})", user, code, activity), cs)
        Next
        Dim schedule As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo With {.BookId = SqlServerFixture.Book(cs, "Agenda_Sistema"), .Code = code}
        Dim listed = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_ScheduleAppointment().GetAppointments("ana", New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) From {schedule})
        Assert.Equal({"ana"}, listed.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("AGE_USR_ASIGNADO"))).ToArray())
    End Sub

    ' The schedule's business class (CLS_ScheduleAppointment.Save): an appointment moved to another day leaves a cancelled
    ' copy whose note cites the day it was first set for, not the new one.
    <Fact>
    Public Sub AppointmentMovedToAnotherDay_CancelledCopyCitesTheOldDay()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim code = "M" & New Random().Next(100000, 999999)
        Dim schedule As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleAppointment With {
            .ScheduleConfigInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo With {.BookId = SqlServerFixture.Book(cs, "Agenda_Sistema"), .Code = code}}
        Dim first As New Date(2030, 3, 10, 9, 0, 0), moved As New Date(2030, 3, 12, 9, 0, 0)
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = "ana"}
        Dim id As Integer
        Try
            id = schedule.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo With {
                .ActivityTypeName = "Visita", .Comment = "Revisar", .StartDate = first,
                .StatusId = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo.eStatus.PROGRAMADA})
            ' The data layer reads an appointment by AGE_PK_CODIGO, which database/'s Agenda_Sistema leaves empty on insert:
            ' the row's CVE_ENC goes there.
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("UPDATE Agenda_Sistema SET AGE_PK_CODIGO = CVE_ENC WHERE AGC_PK_Clave = '{0}'", code), cs)
            Dim appointment = schedule.GetEntityObject(id)
            appointment.StartDate = moved
            schedule.Save(appointment)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
        Dim notes = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT AGE_COMENTARIO FROM Agenda_Sistema WHERE AGC_PK_Clave = '{0}' AND CVE_ENC <> {1}", code, id), cs)
        Dim note = CStr(notes.Rows.Cast(Of DataRow).Single()(0))
        Assert.Contains(first.ToShortDateString(), note)
        Assert.DoesNotContain(moved.ToShortDateString(), note)
    End Sub

    ' A message (DORVOVIK CLS_Message) is stored in 80-character parts (Message, Message2, Message3), beside its subject and
    ' place; read back (GetMessage, as the messages viewer takes it) it is whole and its subject and place are as stored.
    <Fact>
    Public Sub MessageReadBack_IsWholeWithItsSubjectAndPlace()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('Messages') IS NULL CREATE TABLE Messages (ID INT IDENTITY(1,1), MessageType INT, DestinationId INT, SenderId INT, SenderName NVARCHAR(50), CreationDate DATETIME, CreationHour NVARCHAR(10), InitialHour NVARCHAR(10), NeedReadConfirmation INT, Message NVARCHAR(80), Message2 NVARCHAR(80), Message3 NVARCHAR(80), InitialDate DATETIME, FinalDate DATETIME, Status INT, Asunto NVARCHAR(500), Ubicacion NVARCHAR(100), ScheduleCode NVARCHAR(20), ActivityId INT, HTMLField NVARCHAR(500), IdConfirmationMessage INT, DestinoMails NVARCHAR(100))", cs)
        Dim text = String.Join(" ", Enumerable.Repeat("Revisar el contrato del cliente antes de la visita.", 3))
        Dim id = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("INSERT INTO Messages (MessageType, Status, Message, Message2, Message3, Asunto, Ubicacion) VALUES (0, 0, '{0}', '{1}', '{2}', 'Contrato', 'Sala 2') SELECT CONVERT(NUMERIC, SCOPE_IDENTITY())", Mid(text, 1, 80), Mid(text, 81, 80), Mid(text, 161, 80)), cs))
        Dim message = New LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer.CLS_Message() With {.ConnectionString = cs}.GetMessage(id)
        Assert.Equal({text, "Contrato", "Sala 2"}, {message.Message, message.Asunto, message.Ubicacion})
    End Sub

    ' A company replicated to a hotel (CLS_HotelBAL.ReplicateCompany) goes first as the est message: each value, the
    ' company's name among them (upper-cased as the company keeps it), follows its segment's second marker.
    <Fact>
    Public Sub HotelEstMessage_CarriesTheCompanyName()
        Dim chain = LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyBAL.GetTabEstChain(New LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyInfo With {.CveCia = "H01", .NomCia = "Hotel Sol", .TypTab = "E"c})
        Assert.Contains("%*R" & ChrW(17) & "%*RHOTEL SOL%*X", chain)
    End Sub

End Class
