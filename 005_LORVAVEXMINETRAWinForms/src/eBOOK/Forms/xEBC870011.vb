' Edits one integrator configuration record in a ribbon form. On first activation it creates the
' configuration object if the caller supplied none, keyed by idConfiguracion, then calls
' LoadAdditionalConfig. The Save button calls ValidateConfig, then getAndSaveAdditionalData, then
' persists AdditionalConfigBook through CLS_IntegradorConfigBAL and closes with DialogResult.OK.
' Both handlers use the bEnableEvents flag as a re-entrancy guard and reset it, the cursor and the
' status message in Finally blocks.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Presentacion

Namespace eBook.Forms
Partial Public Class xEBC870011
    Inherits eBookGeneralRibbonForm

#Region " Windows Form Designer generated code "
        Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
        Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
        Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
        Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
        Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
        Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
        Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
        Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
        Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents CheckEdit4 As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents CheckEdit5 As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents CheckEdit6 As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
#End Region

    ''' <summary>
    ''' The caller may set this before showing the form; if it is left Nothing, the first activation
    ''' creates an empty one so later steps always have an object.
    ''' </summary>
    Public Property AdditionalConfigBook As CLS_IntegradorConfigInfo
    ''' <summary>
    ''' Used only as the Id of a newly created configuration; ignored when AdditionalConfigBook is
    ''' already set.
    ''' </summary>
    Public Property idConfiguracion As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xEBC870011_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus, so clearing bStart limits loading to
        ' the first activation.
        If bStart Then
            bStart = False
            ' bEnableEvents stays False during loading, so Save does nothing until the Finally
            ' block sets it back.
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.Text = eBookStringConstants.APP_NAME
                Me.FormNameBarStaticItem.Caption = Me.Name
                Try
                    If AdditionalConfigBook Is Nothing Then
                        AdditionalConfigBook = New CLS_IntegradorConfigInfo
                        AdditionalConfigBook.Id = Me.idConfiguracion
                    End If

                    SetProgramMessage(eBookStringConstants.LOAD_ADITIONAL_INFO)
                    LoadAdditionalConfig()
                Catch ex As Exception
                    ' A load failure is reported but the form stays open, and because bStart is
                    ' already False, loading is not retried on a later activation.
                    MessageBox.Show(String.Format(eBookErrorLoadConstants.ERROR_LOADDATA, ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub xEBC870011_Save(sender As Object, e As ItemClickEventArgs) Handles bbiSave.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Salvando datos del libro interno admisión empresas")
                ' If validation fails, nothing is saved and the form stays open; the Finally block
                ' still re-enables events.
                If ValidateConfig() Then

                    SetProgramMessage("Preparando datos para salvar")
                    getAndSaveAdditionalData()

                    SetProgramMessage(eBookStringConstants.SAVING_COMPLETE_TRANSACTION)
                    ' This runs after getAndSaveAdditionalData, so any changes that step makes to
                    ' AdditionalConfigBook are included in what is saved.
                    Dim bc As New CLS_IntegradorConfigBAL()
                    bc.Save(AdditionalConfigBook)

                    MessageBox.Show("La información fue salvada correctamente", "Confirmación de grabación", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                ' On an exception, DialogResult is not set to OK and the form stays open, so the
                ' user can retry.
                MessageBox.Show(String.Format(eBookErrorSaveConstants.ERROR_SAVEDATA, ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub
End Class
End Namespace
