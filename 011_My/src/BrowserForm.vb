#Region " Imports "

Imports System.IO
Imports System.ComponentModel

#End Region

Public NotInheritable Class BrowserForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shown as the window caption when the launch is automated, and inserted into the full-view
    ''' address just before the extra query text.
    ''' </summary>
    Public ReportTitle As String
    ''' <summary>
    ''' Used as the caption for non-automated launches, and passed with BasePath to BorraXMLTemp
    ''' when the form closes.
    ''' </summary>
    Public TempFileName As String
    Public IsSimpleView As Boolean
    Public BasePath As String
    Dim xmlClient As New EscribeXmlClient

    Private strPass As String

    ''' <summary>
    ''' The stored text is appended verbatim to the end of the full-view address, so it must be set
    ''' before the form loads.
    ''' </summary>
    Public Sub SetExtraQuery(ByVal query As String)

        Me.strPass = query

    End Sub

#Region "Eventos del Formulario "

    Private Sub Form_Report_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim ds As DataSet
        Dim mibookpass As FileInfo
        If Not LaunchModule.IsAutomated Then
            Me.Text = TempFileName
        Else
            Me.Text = ReportTitle
        End If

        mibookpass = New FileInfo(Application.StartupPath & "\book.pass")
        Dim dsbook As DataSet = New DataSet("Book_Data")
        ds = dsbook

        If mibookpass.Exists Then
            ds.ReadXml(Application.StartupPath & "\book.pass")
        Else
            MessageBox.Show("Es necesait configurarse para su uso.", "eBook", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MyBase.Dispose()
            Exit Sub
        End If
        If Not Me.IsSimpleView Then

            Me.WebBrowser.Navigate("file:///" & ds.Tables(0).Rows(0)("DIR_WEB") & ResourceStrings.a(287859711) & ReportTitle & Me.strPass)

        Else

            Me.WebBrowser.Navigate("file:///" & ds.Tables(0).Rows(0)("DIR_WEB") & ResourceStrings.a(287859231))

        End If

    End Sub

    Private Sub FormBook_Report_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        ' Temporary XML cleanup runs only when the launch was not automated.
        If Not LaunchModule.IsAutomated Then
            xmlClient.BorraXMLTemp(Me.TempFileName, Me.BasePath)
        End If

    End Sub

#End Region

End Class
