' xEBC580013, the subset editor: the Subset that xEBC590011 hands it (frmSubset.Subset = the focused row) while
' xEBC580013.vb, which holds it, stays out of the build with xEBC580013.MasterDetailEvents.vb, .SourceCatalogHelps.vb and .ParentChildRelations.vb: they rest on a process
' editor that no part holds (the ucSubsetProcesses control; GetSubsetValue, SetSubsetSource, popGrvProcessList,
' GetProcessesOLAP, AddProcessEdit, DeleteProcessEdit, btnEditSubset and the other helpers its handlers call).
' Bringing xEBC580013.vb in takes this property out of here.
Namespace eBook.Forms
Partial Public Class xEBC580013

    Private mSubset As CLS_SubsetInfo
    Public Property Subset As CLS_SubsetInfo
        Get
            Return mSubset
        End Get
        Set(value As CLS_SubsetInfo)
            mSubset = value
        End Set
    End Property

End Class
End Namespace
