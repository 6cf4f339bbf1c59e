''' <summary>
''' Text column that greys out a cell and blocks editing it when either Editable is False or a
''' My_CheckCellEnabled handler clears EnableValue.
''' </summary>
Public Class CLS_GridColumnEnable
    Inherits DataGridTextBoxColumn
    Protected m_col As Integer

    Public Sub New(ByVal column As Integer)
        MyBase.New()
        m_col = column
    End Sub

    Public Event My_CheckCellEnabled As EnableCellEventHandler
    ' must declare a delegate - or define it, but code looks cleaner this way...
    Public Delegate Sub EnableCellEventHandler(ByVal sender As Object, _
        ByVal e As DataGridEnableEventArgs)

    Private m_Editable As Boolean = False
    ' need to expose this property so bound columns in different grids
    ' can display their enable status (IE when nav'ing between parent/child
    ' in a form)
    Private m_Row As Integer
    ''' <summary>
    ''' Editable starts False, so every cell is grey and locked until it is set to True.
    ''' </summary>
    Public Property Editable() As Boolean
        Get
            Return m_Editable
        End Get
        Set(ByVal Value As Boolean)
            m_Editable = Value
        End Set
    End Property

    Public ReadOnly Property CurrentRowNumber() As Integer
        Get
            Return m_Row
        End Get
    End Property

    Private WithEvents _cmSource As CurrencyManager
    Public ReadOnly Property cmSource() As CurrencyManager
        Get
            Return _cmSource
        End Get
    End Property

    ' need this here so can mix/match Edit and Paint methods
    ' if not, then grid won't draw cell as "enabled" ever.
    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        Try
            ' if this cell is enabled, then just use the base columnar painting code
            ' if it isn't enabled, paint the cell in a non-selected state (so it looks
            ' grayed out) and then return.
            Dim e As New DataGridEnableEventArgs(rowNum, m_col, True)
            ' The event args start with EnableValue True, so with no handler attached only
            ' m_Editable decides.
            RaiseEvent My_CheckCellEnabled(Me, e)


            ' Paint and Edit must test the same two conditions, or a cell drawn grey could
            ' still open for editing, or the other way round.
            If e.EnableValue = False OrElse m_Editable = False Then
                ' Only the background changes, so the base painter still draws the value and a
                ' disabled cell stays readable.
                backBrush = Brushes.LightGray
            End If
            MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)

        Catch ex As Exception
            ' A failure shows a message instead of rethrowing, and the cell is then left
            ' undrawn.
            MessageBox.Show(My.Resources.Messages.MSG_ERROR_CREANDO_CELDA_GRID & ex.Message, My.Resources.Messages.MSG_INFORMACION, MessageBoxButtons.OK)
        End Try
    End Sub

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        Try
            ' see Paint() above - need to check enable value so we don't enable a disabled cell
            ' if we did this code wouldn't even be necessary so remember to make the
            ' same checks in both Paint and Edit functions.  You've been warned!
            Dim e As New DataGridEnableEventArgs(rowNum, m_col, True)
            RaiseEvent My_CheckCellEnabled(Me, e)

            ' When the check fails, base Edit is never called, so no edit box appears for the
            ' cell.
            If e.EnableValue AndAlso m_Editable Then
                MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                ' These record only the last cell actually opened for edit; a refused edit
                ' keeps the previous row and source.
                m_Row = rowNum
                _cmSource = source
            End If

        Catch ex As Exception
            MessageBox.Show(My.Resources.Messages.MSG_ERROR_EDITANDO_CELDA & ex.Message, My.Resources.Messages.MSG_INFORMACION, MessageBoxButtons.OK)
        End Try

    End Sub
End Class
