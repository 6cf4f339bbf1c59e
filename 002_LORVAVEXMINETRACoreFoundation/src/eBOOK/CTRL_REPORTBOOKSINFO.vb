' Turns a pipe-delimited report chain into a DataTable of CLS_BLOQUE entries, shows their
' descriptions, and places this control in a panel supplied by the caller. addControl fills
' m_Books from the chain: "BOOK" segments set the label and give rows flagged FirstBook, while
' "TABLE" segments list comma-separated codes whose descriptions go into the text box. A caller
' can read BOOKS, hand back an edited table through MODBOOKS, then call UpdateBooks. UpdateBooks
' replaces m_Books with a copy of that table and redraws the label and text box from each row's
' FirstBook flag.
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing
Imports LORVAVEX.MINETRA.CoreFoundation.Register

Namespace eBook
Public Class CTRL_REPORTBOOKSINFO

    Public Sub New(ByVal ReportChain As String, ByVal pnlContainer As Panel)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.m_ReportChain = ReportChain

        Me.m_pnlContainer = pnlContainer

        ' addControl and UpdateBooks read these four columns by name, so a table passed to
        ' MODBOOKS needs at least "obj" and "FirstBook".
        Me.m_Books = New DataTable

        Me.m_Books.Columns.Add("txt_idbloq", GetType(Integer))
        Me.m_Books.Columns.Add("des_bloq", GetType(String))
        Me.m_Books.Columns.Add("obj", GetType(CLS_BLOQUE))
        Me.m_Books.Columns.Add("FirstBook", GetType(Boolean))

    End Sub

#Region " Member Variables "

    Private m_ReportChain As String = String.Empty
    Private m_Books As DataTable
    Private m_ModifiedBooks As DataTable

    Private m_pnlContainer As Panel

#End Region

#Region " Properties "

    Public Property REPORTCHAIN() As String
        Get
            Return Me.m_ReportChain
        End Get
        Set(ByVal Value As String)
            Me.m_ReportChain = Value
        End Set
    End Property

    Public ReadOnly Property BOOKS() As DataTable
        Get
            Return Me.m_Books
        End Get
    End Property

    Public WriteOnly Property MODBOOKS() As DataTable
        Set(ByVal Value As DataTable)
            ' The copy keeps later edits to the caller's table out of this control until
            ' UpdateBooks runs.
            Me.m_ModifiedBooks = Value.Copy
        End Set
    End Property

#End Region

#Region " Methods "

    Public Sub addControl()

        Try

            Me.Cursor = Cursors.WaitCursor
            txtReportBooks.Text = String.Empty

            ' With an empty chain no rows are added, but the control is still placed in the panel
            ' below.
            If Me.m_ReportChain <> String.Empty Then

                Dim books() As String = Split(Me.m_ReportChain, "|", -1)

                If books.Length > 0 Then
                    For Each strBook As String In books

                        Dim strTemp As String
                        Dim intCode As Integer
                        Dim objBloque As CLS_BLOQUE
                        Dim strvalores() As String
                        Dim dr As DataRow

                        If Not strBook Is Nothing Then
                            If strBook.Trim <> String.Empty Then
                                ' The text after the first five characters is read as the ID, so
                                ' "BOOK 12" trimmed gives Mid(…, 6) = "12". Each BOOK segment
                                ' overwrites Label1, so the last one wins.
                                If InStr(strBook.Trim, "BOOK", CompareMethod.Binary) > 0 AndAlso strBook.Trim.Length > 5 AndAlso Mid(strBook.Trim, 6).Trim <> String.Empty AndAlso IsNumeric(Mid(strBook.Trim, 6)) Then
                                    Dim intIDBloque As Integer = CInt(Mid(strBook.Trim, 6))
                                    objBloque = New CLS_BLOQUE(intIDBloque)
                                    Label1.Text = objBloque.getDetailDescription()
                                    dr = Me.m_Books.NewRow()
                                    dr.Item("txt_idbloq") = intIDBloque
                                    dr.Item("obj") = objBloque
                                    dr.Item("des_bloq") = objBloque.DES_BLOQ
                                    dr.Item("FirstBook") = True
                                    Me.m_Books.Rows.Add(dr)
                                ElseIf InStr(strBook.Trim, "TABLE", CompareMethod.Binary) > 0 AndAlso strBook.Trim.Length > 5 AndAlso Mid(strBook.Trim, 6).Trim <> String.Empty Then
                                    strvalores = Split(Mid(strBook.Trim, 6), ",", -1)
                                    If strvalores.Length > 0 Then
                                        For Each strTemp In strvalores
                                            If Not strTemp Is Nothing AndAlso strTemp.Trim <> String.Empty AndAlso IsNumeric(strTemp) Then
                                                intCode = CInt(strTemp)
                                                objBloque = New CLS_BLOQUE(intCode)
                                                txtReportBooks.Text += objBloque.getDetailDescription & Chr(13) & Chr(10)
                                                dr = Me.m_Books.NewRow()
                                                dr.Item("txt_idbloq") = intCode
                                                dr.Item("obj") = objBloque
                                                dr.Item("des_bloq") = objBloque.DES_BLOQ
                                                dr.Item("FirstBook") = False
                                                Me.m_Books.Rows.Add(dr)
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If

                    Next
                End If

            End If

            ' This runs inside the Try block, so an exception while parsing leaves the control out
            ' of the panel.
            Me.m_pnlContainer.Controls.Add(Me)

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown. TargetSite names the method where the
            ' exception arose.
            MessageBox.Show("Error getting " & ex.TargetSite.Name & vbCrLf & vbCrLf & ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The cursor is restored whether or not parsing succeeded.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Public Sub UpdateBooks()

        Dim i As Integer
        Dim datRowBooks As DataRow()

        Try

            txtReportBooks.Text = String.Empty

            If Me.m_ModifiedBooks IsNot Nothing Then
                ' Copying again on each call leaves m_ModifiedBooks intact. BOOKS then returns
                ' this new table, so a reference taken earlier no longer tracks the control.
                Me.m_Books = Me.m_ModifiedBooks.Copy
            End If

            ' An empty filter and sort with CurrentRows returns the rows in table order and leaves
            ' out rows marked deleted, whose items could not be read.
            datRowBooks = Me.m_Books.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

            For i = 0 To datRowBooks.Length - 1
                If datRowBooks(i).Item("obj") IsNot Nothing AndAlso Not IsDBNull(datRowBooks(i).Item("obj")) Then
                    ' If several rows are flagged FirstBook, the last one in row order sets the
                    ' label.
                    If datRowBooks(i).Item("FirstBook") = True Then
                        Me.Label1.Text = DirectCast(datRowBooks(i).Item("obj"), CLS_BLOQUE).getDetailDescription
                    Else
                        Me.txtReportBooks.Text += DirectCast(datRowBooks(i).Item("obj"), CLS_BLOQUE).getDetailDescription & Chr(13) & Chr(10)
                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Error getting " & ex.TargetSite.Name & vbCrLf & vbCrLf & ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
End Namespace
