' The help-definition editor that the help contents screen (xEBC140012) opens to add a help
' (Help left unset) or to change the selected one; CLS_HELP.Save inserts Id 0 and updates others.
Namespace eBook.Forms
    Public Class xEBA110012
        Inherits EntityEditorForm

        ''' <summary>The help being edited; a new one when the caller sets none.</summary>
        Public Property Help As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = New CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo

        Public Sub New()
            MyBase.New("xEBA110012")
        End Sub

        Protected Overrides ReadOnly Property Entity As Object
            Get
                Return Me.Help
            End Get
        End Property

        Protected Overrides Function SaveEntity() As Integer
            Return New CoreFoundation.eBook.BusinessLayer.CLS_HELP().Save(Me.Help)
        End Function
    End Class
End Namespace
