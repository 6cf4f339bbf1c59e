' Draws a menu item by hand, with an optional icon to the left of its caption, and sizes the item
' around both. Measuring and drawing use the same layout: a 50-point tab stop, visible hotkey
' prefixes, and a left column as wide as the icon (or 32 pixels without one) followed by a
' 10-pixel gap before the text.
Imports System.Drawing.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Public NotInheritable Class IconMenuItem
    Inherits MenuItem

    Public Icon As Icon
    Public MenuFont As Font

    ''' <summary>
    ''' Stays Nothing until GetOptionInfo creates it on first read, or SetOptionInfo replaces it.
    ''' </summary>
    Private optionInfo As CLS_MenuOptionInfo

    Public Sub New(ByVal caption As String)
        MyBase.New(caption)
        ' Owner drawing makes the menu call OnMeasureItem and OnDrawItem below.
        Me.OwnerDraw = True
        Me.MenuFont = SystemInformation.MenuFont
    End Sub

    Public Sub New(ByVal caption As String, ByVal onClick As EventHandler)
        MyBase.New(caption, onClick)
        Me.OwnerDraw = True
        Me.MenuFont = SystemInformation.MenuFont
    End Sub

    Public Function GetOptionInfo() As CLS_MenuOptionInfo
        If Me.optionInfo Is Nothing Then
            Me.optionInfo = New CLS_MenuOptionInfo()
        End If
        Return Me.optionInfo
    End Function

    Public Sub SetOptionInfo(ByVal info As CLS_MenuOptionInfo)
        Me.optionInfo = info
    End Sub

    Protected Overrides Sub OnMeasureItem(ByVal e As MeasureItemEventArgs)
        Dim format As StringFormat = New StringFormat()
        MyBase.OnMeasureItem(e)
        format.HotkeyPrefix = HotkeyPrefix.Show
        format.SetTabStops(50.0F, New Single(0) {})

        If Me.Icon IsNot Nothing Then
            ' For example, a 32-pixel icon with a 16-pixel font gives 40, while a 16-pixel icon
            ' with the same font gives 18.
            If Me.Icon.Height > Me.MenuFont.Height Then
                e.ItemHeight = Me.Icon.Height + 8
            Else
                e.ItemHeight = Me.MenuFont.Height + 2
            End If

            e.ItemWidth = CInt(e.Graphics.MeasureString(Me.Text, Me.MenuFont, 1000, format).Width) + Me.Icon.Width + 10
        Else
            ' Without an icon the height is fixed, and the width still reserves the 32-pixel
            ' column that OnDrawItem skips.
            e.ItemHeight = 40
            e.ItemWidth = CInt(e.Graphics.MeasureString(Me.Text, Me.MenuFont, 1000, format).Width) + 32 + 10
        End If

        format.Dispose()
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        MyBase.OnDrawItem(e)
        Dim format As StringFormat = New StringFormat()
        Dim rectangle As System.Drawing.Rectangle
        e.Graphics.FillRectangle(SystemBrushes.Control, e.Bounds)
        format.HotkeyPrefix = HotkeyPrefix.Show
        format.SetTabStops(50.0F, New Single(0) {})
        Dim brush As Brush

        ' Matches the flag names as text, so combined states such as "Selected, Focus" also count
        ' as selected.
        If InStr(e.State.ToString(), DrawItemState.Selected.ToString()) > 0 Then
            brush = New SolidBrush(SystemColors.HighlightText)
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, e.Bounds)
        Else
            brush = New SolidBrush(SystemColors.MenuText)
        End If

        If Me.Icon IsNot Nothing Then
            rectangle = e.Bounds
            e.Graphics.DrawIcon(Me.Icon, rectangle.Left + 1, rectangle.Top + 1)
        End If

        ' For vertical centering: bounds at top 0 with height 40 and text 14 high draw the text at
        ' y 13.
        Dim textSize As System.Drawing.SizeF = e.Graphics.MeasureString(Me.Text, Me.MenuFont)

        If Me.Icon IsNot Nothing Then
            rectangle = e.Bounds
            e.Graphics.DrawString(Me.Text, Me.MenuFont, brush, rectangle.Left + Me.Icon.Width + 10, CSng(rectangle.Top + (rectangle.Height / 2.0R - textSize.Height / 2.0F)), format)
        Else
            rectangle = e.Bounds
            e.Graphics.DrawString(Me.Text, Me.MenuFont, brush, rectangle.Left + 32 + 10, CSng(rectangle.Top + (rectangle.Height / 2.0R - textSize.Height / 2.0F)), format)
        End If

        brush.Dispose()
        format.Dispose()
    End Sub
End Class
