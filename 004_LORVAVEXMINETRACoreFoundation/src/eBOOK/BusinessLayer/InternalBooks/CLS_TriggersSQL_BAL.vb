
Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Business layer of the SQL triggers book ("iTriggersSQL") over CLS_TriggersSQL_DAL, written
    ''' from its callers (CLS_FirmaDelDocumentoBAL, CLS_CicloDocDevueltoBAL, 005 TriggersMinetra and
    ''' TriggersBDD).
    ''' </summary>
    Public Class CLS_TriggersSQL_BAL

        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_TriggersSQL_Info
            Return eBook.DataLayer.InternalBooks.CLS_TriggersSQL_DAL.GetEntityObjects(Id)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return eBook.DataLayer.InternalBooks.CLS_TriggersSQL_DAL.GetSimpleTableHelp()
        End Function

        Public Function GetSimpleHelpTable_TriggersBDDSQL() As DataTable
            Return eBook.DataLayer.InternalBooks.CLS_TriggersSQL_DAL.GetSimpleHelpTable_TriggersBDDSQL()
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return eBook.DataLayer.InternalBooks.CLS_TriggersSQL_DAL.Delete(Id)
        End Function

        ''' <summary>
        ''' A trigger without an id is inserted; one with an id is updated. Returns the trigger's id
        ''' (callers read the record back by it), or 0 when an update touched no row.
        ''' </summary>
        Public Function Save(ByVal Trigger As CLS_TriggersSQL_Info) As Integer
            If Trigger.Id > 0 Then
                Return If(eBook.DataLayer.InternalBooks.CLS_TriggersSQL_DAL.Update(Trigger) > 0, Trigger.Id, 0)
            End If
            Return eBook.DataLayer.InternalBooks.CLS_TriggersSQL_DAL.Insert(Trigger)
        End Function

        ''' <summary>Creates or alters the trigger in the database from its script.</summary>
        Public Function UpdateSQLBDD_Trigger(ByVal Trigger As CLS_TriggersSQL_Info) As Boolean
            Return eBook.DataLayer.InternalBooks.CLS_TriggersSQL_DAL.UpdateSQLBDD_Trigger(Trigger)
        End Function
    End Class
End Namespace
