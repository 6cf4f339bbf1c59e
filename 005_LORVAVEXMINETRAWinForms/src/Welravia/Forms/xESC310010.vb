' Loads a tree menu from CLS_MENU when the form first loads, and shows in WebHelp the address held
' in the focused node's TREECOL2 column. Two buttons expand or collapse all nodes.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports DevExpress.XtraTreeList

Namespace Welravia.Forms
Public Class xESC310010


    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart limits loading to the first Load. bEnableEvents is cleared during loading and
        ' restored afterwards.
        If bStart Then

            bStart = False
            If bEnableEvents Then

                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                ' Showing the form first lets the wait cursor and status message appear while the
                ' menu loads.
                Me.Show()
                Try

                    SetProgramMessage("Cargando el menú de opciones ...")
                    Dim NewMenuBusiness As New CLS_MENU
                    TREECOMPONENT.DataSource = NewMenuBusiness.GetTreeMenuTable()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Ocurrió un error inesperado: " & vbNewLine & "{0}", ex.Message))

                Finally
                    ' Runs after success or failure, so the message, flag and cursor are always
                    ' reset.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try

            End If
        End If

    End Sub

    Private Sub Treecomponent_FocusedNodeChanged(sender As Object, e As FocusedNodeChangedEventArgs) Handles TREECOMPONENT.FocusedNodeChanged
        If e.Node IsNot Nothing Then
            ' Trimming makes a whitespace-only value count as empty, so WebHelp is left unchanged.
            Dim sHTML5_URL_INFO As String = e.Node.GetValue(TREECOL2.AbsoluteIndex).ToString().Trim()
            If Not String.IsNullOrEmpty(sHTML5_URL_INFO) Then WebHelp.Navigate(sHTML5_URL_INFO)
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        TREECOMPONENT.ExpandAll()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        TREECOMPONENT.CollapseAll()

    End Sub
End Class
End Namespace
