' Groups a list of books into one BookConfigGridControl per positive TemplateId inside PnlBottom,
' built once on first activation. Each book becomes a row in the control for its template. The
' caller supplies the list through the constructor or SetBooks before showing the form. After the
' form closes, the caller reads GetCloseRequested to learn whether BtnGuardar closed it.
Imports LORVAVEX.EVRERA.Forms.Generic
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Runtime.Remoting
Imports LORVAVEX.MINETRA.Data.CommunicationManager.Constants

Public NotInheritable Class BookListForm
    Inherits FRM_EBook_Grl1

#Region "Private"

    ''' <summary>
    ''' Makes the grids get built on the first activation only, not each time the form regains
    ''' focus.
    ''' </summary>
    Private bPrimeraVez As Boolean = True
    Private infos As List(Of CLS_BookInfo)
    ''' <summary>
    ''' Set to True only by the BtnGuardar handler. It stays False when the form is closed any other
    ''' way.
    ''' </summary>
    Private bisOK As Boolean = False
#End Region

#Region "Constructor"

    Public Sub New(ByVal infs As List(Of CLS_BookInfo))
        InitializeComponent()
        infos = infs
    End Sub

#End Region

#Region "Properties"

    Public Sub SetBooks(ByVal inf As List(Of CLS_BookInfo))
        infos = inf
    End Sub

    Public Function GetBooks() As List(Of CLS_BookInfo)
        Return infos
    End Function

    Public Function GetCloseRequested() As Boolean
        Return bisOK

    End Function

#End Region

#Region "Control Events"

    Private Sub FRM_EBook_Infos_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        Try
            If bPrimeraVez = True Then


                bPrimeraVez = False
                Cursor = Cursors.WaitCursor
                If Not infos Is Nothing AndAlso infos.Count > 0 Then
                    For i As Integer = 0 To infos.Count - 1

                        ' Books whose TemplateId is zero or negative get no row. Example:
                        ' TemplateIds 3, 3, 0, 5 give two controls, and the one for 3 holds two
                        ' rows.
                        If infos(i).TemplateId > 0 Then
                            Dim tmp As BookConfigGridControl = GetCurrentTpl(infos(i).TemplateId)
                            If tmp Is Nothing Then
                                ' Later books with this TemplateId reach this control through
                                ' GetCurrentTpl, which searches PnlBottom.Controls and compares
                                ' GetPageNumber to the TemplateId.
                                tmp = New BookConfigGridControl(infos(i).TemplateId, PnlBottom)
                                tmp.ShowInParentPanel()
                                tmp.AddBookRow(infos(i))
                            Else
                                tmp.AddBookRow(infos(i))
                            End If
                        End If


                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en método: " & ex.TargetSite.Name & ", " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub btnClick(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        Try
            Cursor = Cursors.WaitCursor
            bisOK = True
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error en método: " & ex.TargetSite.Name & ", " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Performs the same search as GetCurrentTpl but returns only whether a match exists. If the
    ''' loop throws, the error is shown and the function returns the default False.
    ''' </summary>
    Private Function Exist(tplID As Int32) As Boolean
        Try
            For Each c As BookConfigGridControl In PnlBottom.Controls
                If c.GetPageNumber() = tplID Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            MessageBox.Show("Error en método: " & ex.TargetSite.Name & ", " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    Private Function GetCurrentTpl(tplID As Int32) As BookConfigGridControl
        Dim tpl As BookConfigGridControl
        Dim toRet As BookConfigGridControl = Nothing
        Try
            ' For Each casts every child of PnlBottom to BookConfigGridControl, so a child of
            ' another type throws here. The error is reported and the method returns Nothing.
            For Each c As BookConfigGridControl In PnlBottom.Controls
                tpl = c
                If tpl.GetPageNumber() = tplID Then
                    toRet = tpl
                    Exit For
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Error en método: " & ex.TargetSite.Name & ", " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return toRet
    End Function


#End Region

End Class
