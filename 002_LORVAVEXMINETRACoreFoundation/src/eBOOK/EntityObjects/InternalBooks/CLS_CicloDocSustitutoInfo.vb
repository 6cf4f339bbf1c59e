' Holds one record of a document being replaced within a cycle as a serializable entity. It
' records the signer group that asked for the change and the group that made it, the replaced and
' replacing document ids, the reason, the date and two integer markers. The nested FieldNames
' class pairs each property with the column name used for it.
Namespace eBook.EntityObjects.InternalBooks

    <Serializable()>
    Public Class CLS_CicloDocSustitutoInfo

      Property Id As Integer
      ''' <summary>
      ''' Book, cycle, group, document and step values are Double while Id is Integer, so values
      ''' moved between them need conversion.
      ''' </summary>
      Property BookId As Double
      Property IdCiclo As Double
      Property GrupoFirmanteIdSolicitud As Double
      Property InicialesSolicitante As String
    Property IdDoctoSustituido As Double
      Property MotivoSustitucion As String
      Property OrdenPasoOrigenSustitucion As Double
      Property GrupoFirmanteIdSustituyo As Double
      Property InicialesSustituyo As String
      Property IdDoctoSustituto As Double
      ''' <summary>
      ''' Date is a value type, so an unset substitution date reads as Date.MinValue rather than
      ''' Nothing.
      ''' </summary>
      Property FechaSustitucion As Date
      Property DescartaDoctoSustituido As Integer
      Property Sustituido As Integer

      '<summary>
      'Nombres de las propiedades de la tabla
      '</summary>
      Public Class FieldNames
            ''' <summary>
            ''' Id is the one property whose column name differs from its own name: it maps to
            ''' Num_Doc.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const BookId As String = "BookId"
            Public Const IdCiclo As String = "IdCiclo"
            Public Const GrupoFirmanteIdSolicitud As String = "GrupoFirmanteIdSolicitud"
            Public Const InicialesSolicitante As String = "InicialesSolicitante"
            Public Const IdDoctoSustituido As String = "IdDoctoSustituido"
            Public Const MotivoSustitucion As String = "MotivoSustitucion"
            Public Const OrdenPasoOrigenSustitucion As String = "OrdenPasoOrigenSustitucion"
            Public Const GrupoFirmanteIdSustituyo As String = "GrupoFirmanteIdSustituyo"
            Public Const InicialesSustituyo As String = "InicialesSustituyo"
            Public Const IdDoctoSustituto As String = "IdDoctoSustituto"
            Public Const FechaSustitucion As String = "FechaSustitucion"
            Public Const DescartaDoctoSustituido As String = "DescartaDoctoSustituido"
            Public Const Sustituido As String = "Sustituido"
        End Class

    End Class

End Namespace
