' xEBC850010 (integrator capture screen): the members its own pieces call and no other piece holds.
' The constructor builds the screen and joins Shown, KeyDown and the e-mail button to
' the handlers the pieces hold. LoadIntegradorScreenConfig fills the principal header book with the client's row, as
' the piece that loads the additional books fills each header tab (xEBC850010.KardexTabs.vb). CreateValidationRules and
' CreateTransitionFormList: nothing in the tree tells what they hold, so they do nothing.
Namespace eBook.Forms
Partial Public Class xEBC850010

    Private corEntityClientConfiguration As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo
    Private corEntityIntegradorConfig As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
    ' The integrator's schedule; the piece holding the agenda buttons (xEBC850010.ButtonEvents.vb, out of the build) declares it too.
    Private ka As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Me.Shown, AddressOf Form_Shown
        AddHandler Me.KeyDown, AddressOf FormGeneric_KeyDown
        AddHandler EmailBarButtonItem.ItemClick, AddressOf SendEmailBarButtonItem_ItemClick
    End Sub

    Private Function ActualizaTituloForm() As String
        Return Me.Text
    End Function

    ''' <summary>
    ''' Hands the loaded configurations to the pieces that read them under their own names, and fills the
    ''' principal header book with the client's row (a new row holding the client id when there is none).
    ''' </summary>
    Private Sub LoadIntegradorScreenConfig(ByVal bookId As Integer)
        _objCLS_IntegradorConfigInfo = corEntityIntegradorConfig
        ja = corEntityIntegradorConfig
        la = corEntityClientConfiguration
        With BookHeaderXtraUserControlPrincipal
            .BookId = bookId
            If corEntityIntegradorConfig.ViewId > 0 Then .TemplateId = corEntityIntegradorConfig.ViewId
            Dim BD As New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(bookId, String.Format("{0} = {1}", My.Resources.db_CCId, ClientId))
            If BD.HeaderTable IsNot Nothing Then
                BD.HeaderTable.Columns(My.Resources.db_CCId).DefaultValue = ClientId
                If BD.HeaderTable.Rows.Count <= 0 Then BD.HeaderTable.Rows.Add(BD.HeaderTable.NewRow())
            End If
            .BookDataset = BD
            .ProgramMessageStaticBarItem = ProgramMessageBarStaticItem
            .LoadControls()
            If ClientId > 0 Then
                .objDocumentUI.SetDocumentNumber(BD.HeaderTable)
            Else
                .objDocumentUI.InitializeEnvironmentVariables()
            End If
        End With
    End Sub

    Private Sub CreateValidationRules()
    End Sub

    Private Sub CreateTransitionFormList()
    End Sub

    Private Sub SetFocus()
        BookHeaderXtraUserControlPrincipal.Focus()
    End Sub

    ''' <summary>Loads the integrator's schedule, which the agenda buttons open.</summary>
    Private Sub CargaAgenda()
        ka = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL().GetScheduleConfig(corEntityIntegradorConfig.ScheduleId)
    End Sub

    ''' <summary>The header's own checks: the element and the client must be identified.</summary>
    Private Function ValidateHeaderData() As Boolean
        Return ValidateElement() AndAlso ValidateClient()
    End Function

End Class
End Namespace
