Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Clase de acceso al negocio de las relaciones entre esquemas de empresas de hospedaje y las tablas del destino remoto
    ''' </summary>
    Public Class CLS_HotelCompanyRelationBAL

        ''' <summary>
        '''  Guarda una relación entre una tabla de una empresa y una empresa remota
        ''' </summary>
        Public Shared Function Save(ByVal Relation As CLS_HotelCompanyRelationInfo) As Integer
            Try
                If Relation IsNot Nothing Then
                    ' An Id of 0 marks a new relation, which is inserted. Any other Id, negatives
                    ' included, updates the existing row. The data layer's result is returned
                    ' unchanged.
                    If Relation.Id = 0 Then
                        Return CLS_HotelCompanyRelationDAL.Insert(Relation)
                    Else
                        Return CLS_HotelCompanyRelationDAL.Update(Relation)
                    End If
                Else
                    ' This is caught below and rethrown, so the caller sees the wrapping prefix
                    ' ahead of this text.
                    Throw New Exception("No se proporciono la relación a guardar")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al tratar de guardar la relación entre empresas --> {0}", ex.Message))
                Throw New Exception(String.Format("Error al tratar de guardar la relación entre empresas --> {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Busca una relación entre empresa y destino remoto
        ''' </summary>
        Public Shared Function FindBy(ByVal Relation As CLS_HotelCompanyRelationInfo) As List(Of CLS_HotelCompanyRelationInfo)
            ' This passes straight through, with no null check or error wrapping.
            Return CLS_HotelCompanyRelationDAL.FindBy(Relation)
        End Function

    End Class

End Namespace
