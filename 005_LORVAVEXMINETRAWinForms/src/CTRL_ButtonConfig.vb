' A partial DevExpress user control for editing one CLS_ButtonInfo, which the ProcessInfo property
' holds. Assigning ProcessInfo stores the object and calls DisplayProcess. The first Load creates
' an empty instance if none was assigned, then calls LoadCombobox. The button-type combo decides
' which layout items and editors are visible and enabled. The browse and dialog handlers write
' their results into the text editors or back into the held object. Most handlers share the V flag
' as a busy guard, so events that fire while another guarded handler is working are ignored.
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class CTRL_ButtonConfig
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ButtonTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents y As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents M As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents N As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents O As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents P As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Q As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents R As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents S As DevExpress.XtraEditors.TextEdit
    Friend WithEvents T As DevExpress.XtraLayout.LayoutControlItem

  ''' <summary>
  ''' Run-once flag for the Load body. It is cleared before any work and is never set back to True
  ''' in this class.
  ''' </summary>
  Private U As Boolean = True
  ''' <summary>
  ''' Shared busy guard. Each guarded handler runs only while this is True, sets it False for the
  ''' duration, and restores it in Finally so that an exception cannot leave the control locked.
  ''' </summary>
  Private V As Boolean = True
  ''' <summary>
  ''' Backing field of ProcessInfo. ParametersTextEdit_ButtonClick reads and writes it directly,
  ''' which bypasses the setter, so DisplayProcess is not run again there.
  ''' </summary>
  Private W As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
  ''' <summary>
  ''' Backing field of StatusBar. The setter only stores the value and triggers nothing.
  ''' </summary>
  Private X As MinetraXtraStatusBar

  Public Sub New()
    InitializeComponent()
  End Sub

#Region "Property Provider"
  ''' <summary>
  ''' Every assignment calls DisplayProcess, including the one Load makes when it substitutes a
  ''' fresh instance. The browse handlers read ExeFullPath and IconPath from this object, so it must
  ''' be set before they run.
  ''' </summary>
  Public Property ProcessInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
    Get
      Return W
    End Get
    Set(value As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo)
      W = value
      DisplayProcess()
    End Set
  End Property

  Public Property StatusBar As MinetraXtraStatusBar
    Get
      Return X
    End Get
    Set(value As MinetraXtraStatusBar)
      X = value
    End Set
  End Property

  ''' <summary>
  ''' The getter returns True only for LayoutVisibility.Always, so any other visibility state reads
  ''' as False. DoEvents lets pending window messages, such as the relayout, be processed before the
  ''' setter returns.
  ''' </summary>
  Public Property ShowGeneralInfoGroup As Boolean
    Get
      Return ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
    End Get
    Set(value As Boolean)
      If value Then
        ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
      Else
        ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
      End If
      System.Windows.Forms.Application.DoEvents()
    End Set
  End Property

#End Region

  ''' <summary>
  ''' Both U and V must be True for the body to run, so later Load events do nothing. Exceptions
  ''' from creating ProcessInfo or from LoadCombobox are shown in a message box instead of being
  ''' raised. The cursor and V are restored either way.
  ''' </summary>
  Private Sub ucb509010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    If U Then
      U = False
      If V Then
        V = False
        Me.Cursor = Cursors.WaitCursor
        Text = Global.p.Ea()
        Try
          If ProcessInfo Is Nothing Then
            ProcessInfo = New CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo()
          End If
          LoadCombobox()
        Catch ex As Exception
          MessageBox.Show(String.Format(Global.y.a(183300458), ex.Message))
        Finally
          DisplayStatus(String.Empty)
          V = True
          Me.Cursor = Cursors.Default
        End Try
      End If
    End If
  End Sub

  Private Sub BrowseExePath_Click(sender As Object, e As EventArgs)
    ExePathTextEdit.Text = CLS_FileAccess.PerformOpenFileDialog(Global.y.a(183300423), Global.y.a(183300437), Global.y.a(183300540))
    If ExePathTextEdit.Text = String.Empty Then
      ExePathTextEdit.Text = ProcessInfo.ExeFullPath
    End If
  End Sub

  ''' <summary>
  ''' With type index 4 selected, the open-file dialog gets a different second and third argument.
  ''' Other indices use the same arguments as BrowseExePath_Click. An empty dialog result puts back
  ''' ProcessInfo.ExeFullPath, so cancelling keeps the stored path.
  ''' </summary>
  Private Sub ExePathTextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ExePathTextEdit.ButtonClick
    If ButtonTypeComboBoxEdit.SelectedIndex = 4 Then
      ExePathTextEdit.Text = CLS_FileAccess.PerformOpenFileDialog(Global.y.a(183300423), Global.y.a(183300496), Global.y.a(183300548))
    Else
      ExePathTextEdit.Text = CLS_FileAccess.PerformOpenFileDialog(Global.y.a(183300423), Global.y.a(183300437), Global.y.a(183300540))
    End If
    If ExePathTextEdit.Text = String.Empty Then
      ExePathTextEdit.Text = ProcessInfo.ExeFullPath
    End If
  End Sub

  ''' <summary>
  ''' An empty dialog result restores ProcessInfo.IconPath. That value can also be empty, in which
  ''' case the field stays blank.
  ''' </summary>
  Private Sub IconPathTextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles IconPathTextEdit.ButtonClick
    IconPathTextEdit.Text = CLS_FileAccess.PerformOpenFileDialog(Global.y.a(183300423), Global.y.a(183300568), String.Empty)
    If IconPathTextEdit.Text = String.Empty Then
      IconPathTextEdit.Text = ProcessInfo.IconPath
    End If
  End Sub

  Private Sub CTRL_ButtonConfig_Shown(sender As Object, e As EventArgs)

  End Sub

  ''' <summary>
  ''' This handler and Editor_ButtonClick share the same body. Each calls OriginalValues under the V
  ''' guard. On failure it writes an Error entry to the event log and also shows the same text to
  ''' the user.
  ''' </summary>
  Private Sub Editor_EditValueChanged(sender As Object, e As EventArgs)
    If V Then
      V = False
      Me.Cursor = Cursors.WaitCursor
      Try
        OriginalValues()
      Catch ex As Exception
        Dim message As String = String.Format(Global.y.a(183301691), ex.Message)
        CLS_EventLog.WriteToEventLog(message, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
        MessageBox.Show(message)
      Finally
        DisplayStatus(String.Empty)
        V = True
        Me.Cursor = Cursors.Default
      End Try
    End If
  End Sub

  Private Sub Editor_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
    If V Then
      V = False
      Me.Cursor = Cursors.WaitCursor
      Try
        OriginalValues()
      Catch ex As Exception
        Dim message As String = String.Format(Global.y.a(183301691), ex.Message)
        CLS_EventLog.WriteToEventLog(message, Global.y.a(183268962), EventLogEntryType.Error, Global.y.a(183301729))
        MessageBox.Show(message)
      Finally
        DisplayStatus(String.Empty)
        V = True
        Me.Cursor = Cursors.Default
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Index 0 and -1 (no selection) leave the layout untouched. For any other index, the code first
  ''' hides and disables all six type-specific items and editors, then turns back on only those for
  ''' the chosen type. For example, switching from 3 to 2 hides Element, Parameters and
  ''' ElementOption and leaves only Option showing. BeginUpdate and EndUpdate batch these changes
  ''' into a single relayout.
  ''' </summary>
  Private Sub ButtonTypeComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ButtonTypeComboBoxEdit.SelectedIndexChanged
    If ButtonTypeComboBoxEdit.SelectedIndex > 0 Then
      MainLayoutControl.BeginUpdate()
      OptionLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
      ElementLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
      ParametersLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
      ElementOptionLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
      ExePathLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
      ArgumentsLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
      ExePathTextEdit.Enabled = False
      ArgumentsEdit.Enabled = False
      OptionEdit.Enabled = False
      ElementTextEdit.Enabled = False
      ElementOptionEdit.Enabled = False
      ParametersTextEdit.Enabled = False
      Select Case ButtonTypeComboBoxEdit.SelectedIndex
        Case 1
          ExePathLayoutControlItem.Text = Global.y.a(183301751)
          ArgumentsLayoutControlItem.Text = Global.y.a(183301708)
          ExePathLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          ArgumentsLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          ExePathTextEdit.Enabled = True
          ArgumentsEdit.Enabled = True
          ' An existing path is kept only when its lower-cased extension equals the expected value
          ' for type 1; otherwise it is cleared. Path.GetExtension includes the leading dot, so
          ' "C:\a\B.XYZ" yields ".xyz". Blank text is left alone.
          If Not String.IsNullOrWhiteSpace(ExePathTextEdit.Text) AndAlso Path.GetExtension(ExePathTextEdit.Text).ToLower() <> Global.y.a(183301802) Then
            ExePathTextEdit.Text = String.Empty
          End If
        Case 2
          OptionLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          OptionEdit.Enabled = True
        Case 3
          ElementLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          ParametersLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          ElementOptionLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          ElementTextEdit.Enabled = True
          ElementOptionEdit.Enabled = True
          ParametersTextEdit.Enabled = True
        Case 4
          ' Type 4 reuses the same two layout items under different captions and checks a
          ' different extension. This pairs with the filter that ExePathTextEdit_ButtonClick picks
          ' for index 4.
          ExePathLayoutControlItem.Text = Global.y.a(183301809)
          ArgumentsLayoutControlItem.Text = Global.y.a(183301774)
          ExePathLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          ArgumentsLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
          ExePathTextEdit.Enabled = True
          ArgumentsEdit.Enabled = True
          If Not String.IsNullOrWhiteSpace(ExePathTextEdit.Text) AndAlso Path.GetExtension(ExePathTextEdit.Text).ToLower() <> Global.y.a(183301860) Then
            ExePathTextEdit.Text = String.Empty
          End If
      End Select
      MainLayoutControl.EndUpdate()
    End If
  End Sub

  Private Sub OnRefreshRequested(sender As Object, e As EventArgs)
    DisplayProcess()
  End Sub

  ''' <summary>
  ''' Enum.Parse is case-sensitive and throws if ElementTextEdit.Text is empty or is not a member
  ''' name of eMinetraElement. That exception is caught and shown in a message box. W is handed to
  ''' the dialog, and its MinetraParameters are copied back after the dialog closes without checking
  ''' the dialog result.
  ''' </summary>
  Private Sub ParametersTextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ParametersTextEdit.ButtonClick
    Dim optionType As CLS_OptionTypeInfo.eMinetraElement
    If V Then
      Try
        V = False
        DisplayStatus(Global.y.a(183301875))
        optionType = CType([Enum].Parse(GetType(CLS_OptionTypeInfo.eMinetraElement), ElementTextEdit.Text), CLS_OptionTypeInfo.eMinetraElement)
        Using frm As New eBOOK.Forms.xEBC760010()
          frm.ProcessInfo = W
          frm.OptionType = optionType
          frm.ShowDialog()
          W.MinetraParameters = frm.ProcessInfo.MinetraParameters
          ParametersTextEdit.Text = W.MinetraParameters
        End Using
      Catch ex As Exception
        MessageBox.Show(ex.Message, Global.y.a(183301845), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
      Finally
        V = True
        DisplayStatus(String.Empty)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Opens xEBD570010 modally under the V guard. LoadCategoryInfo runs once the dialog closes,
  ''' whatever the user chose. Any error is shown as an exclamation message, and the status is
  ''' cleared in Finally.
  ''' </summary>
  Private Sub Q_Click(sender As Object, e As EventArgs) Handles Q.Click
    If V Then
      V = False
      Try
        Using frm As New eBOOK.Forms.xEBD570010()
          frm.ShowDialog()
          LoadCategoryInfo()
        End Using
      Catch ex As Exception
        MessageBox.Show(String.Format(Global.y.a(183301928), ex.Message), Global.y.a(183301845), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Finally
        DisplayStatus(String.Empty)
        V = True
      End Try
    End If
  End Sub

End Class
