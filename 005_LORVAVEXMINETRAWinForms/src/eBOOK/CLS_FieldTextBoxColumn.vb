' A DataGridView text column tied to a template field, which opens a lookup help for a given
' TextBox through CLS_PERFORMHELP. ShowHelp builds a parent filter from the document header or,
' failing that, from the grid's current row, then hands it to one helper instance kept for the
' column's lifetime. BookId and DocumentUI should be set before ShowHelp so they reach the helper
' and the filter.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
Public Class CLS_FieldTextBoxColumn
    Inherits DataGridViewTextBoxColumn

    Public Sub New(ByVal Field As CLS_Template_Fields)
        Me._field = Field
    End Sub

    ''' <summary>
    ''' Created on the first ShowHelp and reused afterwards. Later calls refresh only ParentFilter
    ''' and TargetTextBox, so the help, Multiple and BookId given at creation persist.
    ''' </summary>
    Private performHelp As CLS_PERFORMHELP
    Private _field As CLS_Template_Fields
    Public Property Field As CLS_Template_Fields
        Get
            Return _field
        End Get
        Set(value As CLS_Template_Fields)
            _field = value
        End Set
    End Property

    Private m_BookId As Integer
    ''' <summary>
    ''' Read only when the helper is first built, so changing it afterwards does not reach an
    ''' existing helper.
    ''' </summary>
    Public WriteOnly Property BookId As Integer
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property

    Private m_DocumentUI As CLS_Book_Document
    Public Property DocumentUI As CLS_Book_Document
        Get
            Return m_DocumentUI
        End Get
        Set(value As CLS_Book_Document)
            m_DocumentUI = value
        End Set
    End Property

    Public Sub ShowHelp(ByVal txtField As TextBox)
        Try

            If Not _field Is Nothing Then

                With _field
                    ' Help runs only when HelpId > 0 and Help exists with Id > 0. Otherwise
                    ' ShowHelp silently does nothing.
                    If .HelpId > 0 Then

                        If Not .Help Is Nothing Then

                            If .Help.Id > 0 Then

                                Dim sFilter As String = SetParentFilter()

                                If performHelp Is Nothing Then
                                    performHelp = New CLS_PERFORMHELP(txtField, .Help, _field.Multiple, sFilter, m_BookId)
                                Else
                                    performHelp.ParentFilter = sFilter
                                End If

                                performHelp.TargetTextBox = txtField
                                performHelp.PerformHelp()

                            End If

                        End If

                    End If


                End With

            End If

        Catch ex As Exception
            ' Any failure is shown to the user rather than rethrown.
            MessageBox.Show(String.Format("Error al mostrar la Ayuda en {0}" & vbNewLine & "{1}", ex.TargetSite.Name, ex.Message), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "FilterField = value". For example, FilterField "IdPais" with a parent value of 5
    ''' gives "IdPais = 5". An empty string means no filter.
    ''' </summary>
    Private Function SetParentFilter() As String
        Dim sFilter As String = String.Empty
        If Not _field Is Nothing Then
            If Not String.IsNullOrEmpty(_field.ParentField) Then
                If Not DocumentUI Is Nothing Then
                    If DocumentUI.HeaderFields.Contains(_field.ParentField) Then
                        Dim oParentField As Object = DocumentUI.GetFieldValue(_field.ParentField)
                        If Not oParentField Is Nothing Then
                            sFilter = String.Format("{0} = {1}", _field.FilterField, oParentField)
                            Return sFilter
                        End If
                    End If
                End If
                ' Fallback when the header lacks the parent field or its value is Nothing. Null,
                ' DBNull and empty-text cells leave the filter empty.
                If Me.DataGridView.Columns.Contains(_field.ParentField) Then
                    Dim oRowValue As Object = Me.DataGridView.CurrentRow.Cells(_field.ParentField).Value
                    If Not oRowValue Is Nothing AndAlso Not IsDBNull(oRowValue) AndAlso Not String.IsNullOrEmpty(oRowValue.ToString()) Then
                        sFilter = String.Format("{0} = {1}", _field.FilterField, oRowValue)
                    End If
                End If
            End If
        End If
        Return sFilter
    End Function

End Class
End Namespace
