Namespace eBook.EntityObjects.InternalBooks
  ''' <summary>Clase que almacena la represetacion de un elemento de la clase CLS_ComplementaryTemplateControlRelation</summary>
  <Serializable()> _
  Public Class CLS_ComplementaryTemplateControlRelationInfo

    Public Property BookSourceField() As String

    Public Property TargetPrompt() As String

    ''' <summary>
    ''' There is no parameterless constructor, so every instance gets both values from the
    ''' arguments.
    ''' </summary>
    Public Sub New(pBookSourceField As String, pTargetPrompt As String)
      BookSourceField = pBookSourceField
      TargetPrompt = pTargetPrompt
    End Sub

  End Class
End Namespace
