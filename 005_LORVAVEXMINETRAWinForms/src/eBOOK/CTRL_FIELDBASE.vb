' The frame of one header field control in the capture's layout, used by CTRL_BookCapture.PrepareFormLayout.
' It holds the field control and gives the layout item that shows it, captioned with the field.
Namespace eBOOK
Public Class CTRL_FIELDBASE
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly m_Control As CTRL_BASE

    Public Sub New(ByVal Control As CTRL_BASE)
        m_Control = Control
        Me.Size = Control.Size
        Me.Controls.Add(Control)
    End Sub

    ''' <summary>The layout item of the field; the field control is (back) in this frame when the item is shown.</summary>
    Public Function GetLayoutItem() As DevExpress.XtraLayout.LayoutControlItem
        If m_Control.Parent IsNot Me Then Me.Controls.Add(m_Control)
        Dim item As New DevExpress.XtraLayout.LayoutControlItem
        item.Control = Me
        item.Name = Me.Name & "_item"
        If m_Control.Field IsNot Nothing Then item.Text = m_Control.Field.Description
        item.TextVisible = False
        Return item
    End Function
End Class
End Namespace
