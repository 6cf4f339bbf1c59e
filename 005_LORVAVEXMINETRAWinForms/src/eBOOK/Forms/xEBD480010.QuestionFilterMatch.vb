' Holds one reference question and tests other questions for an equal filter name, so it can serve
' as a match predicate.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.Forms
Partial Class xEBD480010
	Inherits eBookGeneralRibbonForm

	Partial Friend NotInheritable Class er
		''' <summary>
		''' Must be assigned before bba runs, since bba reads its FilterName.
		''' </summary>
		Public a As CLS_ReportQuestionInfo
		Friend Function bba(ByVal question As CLS_ReportQuestionInfo) As Boolean
			' True only when both filter names compare equal.
			Return question.FilterName = Me.a.FilterName
		End Function
	End Class
End Class

End Namespace
