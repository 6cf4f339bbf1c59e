' The alert editor that the configurable-alerts screen (xEBC970010) opens to add an alert
' (AlertasConfigInfo left unset) or to change the selected one; CLS_AlertasConfigBAL.Save
' updates an alert with an Id and inserts the others.
Namespace eBook.Forms
    Public Class xEBC980010
        Inherits EntityEditorForm

        ''' <summary>The alert being edited; a new one when the caller sets none.</summary>
        Public Property AlertasConfigInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AlertasConfigInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AlertasConfigInfo

        Public Sub New()
            MyBase.New("xEBC980010")
        End Sub

        Protected Overrides ReadOnly Property Entity As Object
            Get
                Return Me.AlertasConfigInfo
            End Get
        End Property

        Protected Overrides Function SaveEntity() As Integer
            Return New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AlertasConfigBAL().Save(Me.AlertasConfigInfo)
        End Function
    End Class
End Namespace
