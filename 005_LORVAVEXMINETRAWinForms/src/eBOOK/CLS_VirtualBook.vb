' Starts creating a virtual book from a chosen source kind; only MS_Access opens a modal form.
Namespace eBook
#Region "VirtualBook"
Public Class CLS_VirtualBook
  Public Enum eSourceType
    SQL
    Excel
    DBF
    MS_Access
    VirtualBook
  End Enum

  ''' <summary>
  ''' Returns -1 after an error; otherwise it returns the Integer default 0, because no success path
  ''' has a Return.
  ''' </summary>
  Public Shared Function CreateVirtualBook(ByVal SourceType As eSourceType) As Integer
    Try
      Select Case SourceType
        Case eSourceType.SQL
        Case eSourceType.Excel
        Case eSourceType.DBF
        Case eSourceType.MS_Access
          Using frm As New EC290030
            frm.ShowDialog()
          End Using
      End Select
    Catch ex As Exception
      MessageBox.Show("Function createVirtualBook" & vbLf & ex.Message)
      Return -1
    End Try
  End Function
End Class
#End Region
End Namespace
