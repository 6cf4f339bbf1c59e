' Lets the user fill in and submit one new record. On load it fills a table through the data
' layer, appends a row seeded from the public fields, and binds the list and input controls to
' that table. Callers must set the public fields before the form loads, because Load copies them
' into the new row only once. Submit closes with DialogResult.OK only when both checked boxes hold
' text, and Exit closes without setting a result.
Imports LORVAVEX.EVRERA.DataAccess

Public Class RecordEntryForm

    ''' <summary>
    ''' Built with the system connection string; Load uses its adapter to fetch the rows.
    ''' </summary>
    Private dataLayer As CLS_DATA = New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
    ''' <summary>
    ''' Holds the table that Load fills and then extends; every control binding on the form points
    ''' at that table.
    ''' </summary>
    Private settingsData As DataSet = New DataSet(StringResources.a(-439593354))
    ''' <summary>
    ''' Seed values for the appended row, read only once, during Load.
    ''' </summary>
    Public EnteredName As String
    Public EnteredContact As String
    Public EnteredCode As String
    Public EnteredPassword As String
    Public SelectedRole As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

    Private Sub RecordEntryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The adapter has to be configured here before Fill can use it.
        dataLayer.SetDataAdapter_(StringResources.a(-439593024))

        dataLayer.DataAdapter.Fill(settingsData, StringResources.a(-439593982))
        ' Appends an empty row, which the following lines address as the last row, Rows.Count - 1.
        ' For example, with three fetched rows the new row is index 3.
        settingsData.Tables(StringResources.a(-439593982)).Rows.Add(settingsData.Tables(StringResources.a(-439593982)).NewRow)
        settingsData.Tables(StringResources.a(-439593982)).Rows(settingsData.Tables(StringResources.a(-439593982)).Rows.Count - 1)(StringResources.a(-439593968)) = StringResources.a(-439593886)

        settingsData.Tables(StringResources.a(-439593982)).Rows(settingsData.Tables(StringResources.a(-439593982)).Rows.Count - 1)(StringResources.a(-439602665)) = EnteredName

        settingsData.Tables(StringResources.a(-439593982)).Rows(settingsData.Tables(StringResources.a(-439593982)).Rows.Count - 1)(StringResources.a(-439602526)) = EnteredContact
        settingsData.Tables(StringResources.a(-439593982)).Rows(settingsData.Tables(StringResources.a(-439593982)).Rows.Count - 1)(StringResources.a(-439602564)) = EnteredCode
        settingsData.Tables(StringResources.a(-439593982)).Rows(settingsData.Tables(StringResources.a(-439593982)).Rows.Count - 1)(StringResources.a(-439602622)) = EnteredPassword

        settingsData.Tables(StringResources.a(-439593982)).Rows(settingsData.Tables(StringResources.a(-439593982)).Rows.Count - 1)(StringResources.a(-439593909)) = SelectedRole
        ItemListBox.DataSource = settingsData.Tables(StringResources.a(-439593982))
        ItemListBox.DisplayMember = StringResources.a(-439593968)
        ' Selecting the last item moves the table's shared binding position to the new row, so the
        ' boxes bound below show and edit that row, not the first.
        ItemListBox.SelectedIndex = settingsData.Tables(StringResources.a(-439593982)).Rows.Count - 1
        NameTextBox.DataBindings.Add(StringResources.a(-439593890), settingsData.Tables(StringResources.a(-439593982)), StringResources.a(-439602665))

        ContactTextBox.DataBindings.Add(StringResources.a(-439593890), settingsData.Tables(StringResources.a(-439593982)), StringResources.a(-439602526))
        CodeTextBox.DataBindings.Add(StringResources.a(-439593890), settingsData.Tables(StringResources.a(-439593982)), StringResources.a(-439602564))
        PasswordTextBox.DataBindings.Add(StringResources.a(-439593890), settingsData.Tables(StringResources.a(-439593982)), StringResources.a(-439602622))
        RoleComboBox.DataBindings.Add(StringResources.a(-439593901), settingsData.Tables(StringResources.a(-439593982)), StringResources.a(-439593909))

    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub

    Private Sub SubmitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        ' Or evaluates both tests, so an empty entry in either box shows the warning and keeps the
        ' form open.
        If (AmountTextBox.Text = String.Empty) Or (ContactTextBox.Text = String.Empty) Then
            MessageBox.Show(StringResources.a(-439593824), StringResources.a(-439599417), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Setting OK before Close lets a caller using ShowDialog tell a submit apart from
            ' Exit.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
