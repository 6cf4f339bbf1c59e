' Lets the user edit a template in a rich-text editor. Double-clicking a grid row inserts that
' row's field name at the caret. The save button stores the editor's HTML and accepts the dialog.
' A timer copies the HTML into a browser preview, and closing the form compares the current HTML
' with the last saved snapshot to offer saving.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraRichEdit.API.Native

Partial Public Class xEBD640010
    Inherits eBookGeneralRibbonForm

    Private y As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' Snapshot of the editor HTML taken at each save. While it is Nothing, Visual Basic string
    ''' comparison treats it as empty, so any non-empty document counts as changed when the form
    ''' closes.
    ''' </summary>
    Private Lc As String

    Private Sub InsertField_Click(sender As Object, e As EventArgs) Handles GridView1.DoubleClick
        Try
            If IsRow(GridView1) = True Then

                Dim selection As CLS_Template_Fields = TryCast(GridView1.GetFocusedRow, CLS_Template_Fields)
                If selection IsNot Nothing Then
                    If Not String.IsNullOrWhiteSpace(selection.FieldName) = True Then
                        Dim docPosition As DocumentPosition = RichEditControl1.Document.CaretPosition
                        Dim subDocument As SubDocument = Nothing

                        Try
                            subDocument = docPosition.BeginUpdateDocument()
                            ' The name is upper-cased, then trimmed, then wrapped in tildes, so "
                            ' name " becomes "~NAME~".
                            subDocument.InsertText(docPosition, String.Format("~{0}~", selection.FieldName.ToUpper().Trim))
                        Finally
                            ' Runs in Finally so every BeginUpdateDocument is paired with
                            ' EndUpdateDocument, even if InsertText throws.
                            If subDocument IsNot Nothing Then docPosition.EndUpdateDocument(subDocument)
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message), "Plantilla", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            ' The snapshot is taken before anything else, so the close check that follows finds no
            ' change.
            Lc = RichEditControl1.HtmlText

            ' Whitespace-only text is saved as an empty string instead of the editor's HTML
            ' wrapper markup.
            If String.IsNullOrWhiteSpace(RichEditControl1.Text) Then
                FlyoutHtmlText = String.Empty
            Else
                FlyoutHtmlText = RichEditControl1.HtmlText
            End If

            ' Setting DialogResult closes a modal form, which raises FormClosing.
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message), "Plantilla", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub LoaderTimer_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Stopping the timer first means the preview loads once per timer start.
            Timer1.Stop()
            WebBrowser1.DocumentText = RichEditControl1.HtmlText
        Catch ex As Exception

        End Try
    End Sub

    Private Sub xEBD640010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If RichEditControl1.HtmlText <> Lc Then
                Dim msg As DialogResult = System.Windows.Forms.MessageBox.Show(String.Format("Do you want to save the changes ?"), "Template", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If msg = System.Windows.Forms.DialogResult.Yes Then
                    ' Runs the save handler, which updates the snapshot and sets DialogResult
                    ' while the close goes ahead.
                    BarButtonItem1.PerformClick()
                ElseIf msg = System.Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message), "Plantilla", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
