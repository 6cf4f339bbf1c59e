' Records client-update activities and performs a one-time setup when the form is first activated.
' The setup runs only while the bStart and bEnableEvents flags, shared with the rest of the class,
' allow it. It restricts the client field for users whose level is not 1, loads the "CRC15" book
' and copies six header values into class members, then loads the user's client configuration,
' binds the controls and loads the general configuration. AddTracking saves a closed
' "Actualización" activity tied to ClientId and the current client text. Both methods report
' exceptions in a message box instead of passing them on.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Partial Public Class xCRC150510

    Inherits eBookGeneralRibbonForm

    Friend WithEvents LayoutControlItem81 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem82 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem83 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem84 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem85 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem86 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem87 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem88 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem89 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem90 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem91 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem92 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem93 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem94 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem95 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LookUpEdit81 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem96 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ActionBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TextEdit81 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit82 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem97 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem98 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem99 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem81 As DevExpress.XtraLayout.EmptySpaceItem


#Region "Propertes"


    ''' <summary>
    ''' Stored on each tracking record as HelpId1, next to the client text in Help1.
    ''' </summary>
    Public Property ClientId() As Integer

#End Region

#Region "Methods"

    Private Sub AddTracking(ByVal TrackingComment As String)

        Dim _Activity As New CLS_ScheduleAppointmentInfo
        ' Now is read once so the date, hour and minute all come from the same instant.
        Dim _Now As DateTime = Now


        _Activity.ActivityTypeName = "Actualización"
        _Activity.AssignedUser = gUsuario.Login
        _Activity.Comment = TrackingComment
        _Activity.Help1 = gcliente.Text
        _Activity.HelpId1 = ClientId
        _Activity.HighPriority = "N"
        ' Seconds are dropped: at 14:37:52 the start becomes 14:37:00, with StartHour 14 and
        ' StartMinute 37.
        _Activity.StartDate = New DateTime(_Now.Year, _Now.Month, _Now.Day, _Now.Hour, _Now.Minute, 0)
        _Activity.StartHour = _Now.Hour
        _Activity.StartMinute = _Now.Minute
        _Activity.StatusId = CLS_ScheduleAppointmentInfo.eStatus.Closed
        _Activity.Supervisor = gUsuario.Login

        Try
            Dim _BalActivity As New CLS_ScheduleAppointment
            _BalActivity.Save(_Activity)

        Catch ex As Exception
            ' A failed save only shows the message, so the caller goes on as if tracking had
            ' succeeded.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles both Activated and FormClosing, but the bStart guard lets the body run only on the
    ''' first of these events while bStart is True.
    ''' </summary>
    Private Sub minetraStandardForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.FormClosing



        If Not bStart Then
            Exit Sub
        End If

        ' bStart is cleared before the bEnableEvents check, so setup is not retried on a later
        ' activation even when it was skipped here.
        bStart = False
        If Not bEnableEvents Then
            Exit Sub

        End If

        Try

            ' Events are switched off during loading and switched back on in Finally, so the flag
            ' is True again after both success and failure.
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            FormNameBarStaticItem.Caption = Name

            If Not gUsuario Is Nothing Then
                If gUsuario.Nivel <> 1 Then
                    gcliente.Properties.ReadOnly = True
                    ' Only LayoutControlItem entries are examined. Other layout items, such as
                    ' empty space items, fail the TryCast and are skipped.
                    For Each _Item As DevExpress.XtraLayout.BaseLayoutItem In LayoutControl1.Items

                        Dim litem As DevExpress.XtraLayout.LayoutControlItem = TryCast(_Item, DevExpress.XtraLayout.LayoutControlItem)
                        If litem Is Nothing Then Continue For
                        ' GetType.Equals matches the exact editor types only, so subclasses of
                        ' these editors are left unchanged.
                        If litem.Control.GetType.Equals(GetType(DevExpress.XtraEditors.LookUpEdit)) OrElse litem.Control.GetType.Equals(GetType(DevExpress.XtraEditors.TextEdit)) OrElse litem.Control.GetType.Equals(GetType(DevExpress.XtraEditors.ComboBoxEdit)) Then
                            ' The CObj call is late-bound, so Properties is resolved at run time
                            ' for any of the three editor types.
                            CObj(litem.Control).Properties.Enabled = True
                        End If

                    Next

                End If
            End If

            Dim _BalBook As New CLS_Book

            Book = New CLS_BookDataset(_BalBook.GetId("CRC15"))

            If Not Book Is Nothing Then


                If Book.HeaderTable IsNot Nothing Then
                    If Book.HeaderTable.Rows.Count > 0 Then
                        ' Only the first header row is read. A column holding DBNull leaves its
                        ' member at its earlier value.
                        If Not IsDBNull(Book.HeaderTable.Rows(0)("msg_ori")) Then
                            msg_ori = CInt(Book.HeaderTable.Rows(0)("msg_ori"))
                        End If
                        If Not IsDBNull(Book.HeaderTable.Rows(0)("msg_rep")) Then
                            msg_rep = CInt(Book.HeaderTable.Rows(0)("msg_rep"))
                        End If
                        If Not IsDBNull(Book.HeaderTable.Rows(0)("postata")) Then
                            postata = CInt(Book.HeaderTable.Rows(0)("postata"))
                        End If
                        If Not IsDBNull(Book.HeaderTable.Rows(0)("poscondom")) Then
                            poscondom = CInt(Book.HeaderTable.Rows(0)("poscondom"))
                        End If
                        If Not IsDBNull(Book.HeaderTable.Rows(0)("poseug")) Then
                            poseug = CInt(Book.HeaderTable.Rows(0)("poseug"))
                        End If
                        If Not IsDBNull(Book.HeaderTable.Rows(0)("posdeb")) Then
                            posdeb = CInt(Book.HeaderTable.Rows(0)("posdeb"))
                        End If
                    End If
                End If
            End If

            Dim _BalConfig As New CLS_ClientConfiguration
            ' If gUsuario is Nothing, this line throws and the Catch block below reports the
            ' error.
            ClientConfig = _BalConfig.GetConfig(gUsuario.Login)

            ' Binding runs after the header values and the client configuration have been loaded.
            BindControls()
            GeneralConfig = CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject()

        Catch ex As Exception
            MessageBox.Show(String.Format("minetraStandardForm_Activated: {0}", ex.Message))
        Finally
            ' Whatever the outcome, the program message is cleared and the wait cursor is reset.
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try

    End Sub

#End Region

End Class
