' Represents one link between an integrator and a subset, and carries the subset's name for
' display. Plain auto-properties hold the data. ComponentModel attributes shape how a property
' grid or binding shows them, and the nested FieldName constants name the properties for binding,
' filtering and sorting.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_SubConjuntosIntegradorInfo
#Region "Class members declaration"
    ''' <Summary>
    ''' Provides properties names for binding, filtering and sorting.
    ''' </Summary>
    Public Class FieldName
        ''' <summary>
        ''' This is lowercase num_doc, whereas the semaphore configuration's FieldName.Id is
        ''' uppercase NUM_DOC; both differ from the property name Id.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const IntegradorId As String = "IntegradorId"
        Public Const SubconjuntoId As String = "SubconjuntoId"
        Public Const SubconjuntoName As String = "SubconjuntoName"
    End Class

#End Region

    ''' <summary>
    ''' ReadOnly(True) only blocks editing in designers and property grids, so the setter stays
    ''' public; Browsable(False) hides this key from the grid.
    ''' </summary>
    <System.ComponentModel.Category("Datos")> _
    <System.ComponentModel.Description("Indica el...")> _
    <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignOnly(False)> _
    Public Property Id As Integer

    <System.ComponentModel.Category("Datos")> _
    <System.ComponentModel.Description("Indica el...")> _
    <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignOnly(False)> _
    Public Property IntegradorId As Integer

    <System.ComponentModel.Category("Datos")> _
   <System.ComponentModel.Description("Indica el...")> _
   <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.ReadOnly(True)> _
   <System.ComponentModel.Browsable(False)> _
   <System.ComponentModel.DesignOnly(False)> _
    Public Property SubconjuntoId As Integer

    ''' <summary>
    ''' DisplayName makes a grid label this property SubConjunto instead of SubconjuntoName.
    ''' </summary>
    <System.ComponentModel.Category("Datos")> _
    <System.ComponentModel.Description("Indica el...")> _
        <System.ComponentModel.Bindable(True)> _
    <System.ComponentModel.DisplayName("SubConjunto")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignOnly(False)> _
    Public Property SubconjuntoName As String

End Class
End Namespace
