' CLS_ControlsLayouts: reads the saved layout of a form's control (the eControlLayout book, through
' CoreFoundation's CLS_eControlLayout_BAL) and lays it back on the control.
' Used by CLS_ProcessButtons and, for SaveLayout, xEBC560013's closing.
Namespace Common.Classes
    Public Class CLS_ControlsLayouts

        ''' <summary>The user's layout of the control, else the default one; empty when neither is kept.</summary>
        Public Shared Function GetLayoutXml(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As String
            Return New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_eControlLayout_BAL().GetLayoutXml(FormName, LayoutName, ExtraKey)
        End Function

        ''' <summary>Lays a layout kept as XML text on a form's dock manager.</summary>
        Public Shared Sub RestoreLayout(ByVal Target As DevExpress.XtraBars.Docking.DockManager, ByVal LayoutXml As String)
            Using stream As New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(LayoutXml))
                Target.RestoreLayoutFromStream(stream)
            End Using
        End Sub

        ''' <summary>Keeps a grid view's layout as the signed-in user's layout of the control.</summary>
        Public Shared Sub SaveLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal View As DevExpress.XtraGrid.Views.Base.BaseView)
            Using stream As New IO.MemoryStream()
                View.SaveLayoutToStream(stream)
                Dim layout As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info With {
                    .FormName = FormName, .LayoutName = LayoutName, .ExtraKey = ExtraKey, .LayoutXml = System.Text.Encoding.UTF8.GetString(stream.ToArray())}
                Call New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_eControlLayout_BAL().SaveUserLayout(gUsuario.Login, layout)
            End Using
        End Sub
    End Class
End Namespace
