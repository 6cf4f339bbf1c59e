Namespace CRM.BusinessLayer

    ''' <summary>The book iCRM_GeneralConfig of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_GeneralConfigBAL
        Public Const BookName As String = "iCRM_GeneralConfig"

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Configuración general del CRM", {New String() {EntityObjects.CLS_GeneralConfigInfo.Field_AllowFrontReplication, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_ClientNextCode, "TX"}})
        End Function
    End Class

    ''' <summary>The book iCRM_ReplicationReport of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_ReplicationReportBAL
        Public Const BookName As String = DataLayer.CLS_ReplicationReportDAL.BookName

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Bitácora de réplicas de los hoteles", {New String() {EntityObjects.CLS_ReplicationReportInfo.Field_ProcessDate, "DATETIME"}, New String() {EntityObjects.CLS_ReplicationReportInfo.Field_HotelId, "Numero"}, New String() {EntityObjects.CLS_ReplicationReportInfo.Field_Comment, "TX"}, New String() {EntityObjects.CLS_ReplicationReportInfo.Field_HasError, "Numero"}})
        End Function
    End Class

    ''' <summary>The book CoreBusiness of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_CoreBusiness_BAL
        Public Const BookName As String = eBook.ModFunciones.comBOOKCOREBUSINESS

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Giros de negocio", {New String() {EntityObjects.CLS_CoreBusiness_Info.Field_CoreBusiness, "TX"}})
        End Function
    End Class

    ''' <summary>The book MarketSegment of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_MarketSegmentBAL
        Public Const BookName As String = eBook.ModFunciones.comBOOKSEGMENTOMERCADO

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Segmentos de mercado", {New String() {EntityObjects.CLS_MarketSegmentInfo.FieldName.Code, "TX"}, New String() {EntityObjects.CLS_MarketSegmentInfo.FieldName.Name, "TX"}, New String() {EntityObjects.CLS_MarketSegmentInfo.FieldName.Description, "TX"}})
        End Function
    End Class

    ''' <summary>The book Status of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_StatusBAL
        Public Const BookName As String = eBook.ModFunciones.comBOOKTIPOSTAT

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Estados de los clientes", {New String() {EntityObjects.CLS_StatusInfo.FieldName.Code, "TX"}, New String() {EntityObjects.CLS_StatusInfo.FieldName.Name, "TX"}, New String() {EntityObjects.CLS_StatusInfo.FieldName.Description, "TX"}, New String() {eBOOK.DataLayer.DefaultBooks.Status.IsActiveField, "Numero"}})
        End Function
    End Class

    ''' <summary>The book eSalesOffice of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_SalesOfficeBAL
        Public Const BookName As String = "eSalesOffice"

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Oficinas de ventas", {New String() {EntityObjects.CLS_SalesOfficeInfo.FieldName.Name, "TX"}, New String() {EntityObjects.CLS_SalesOfficeInfo.FieldName.Description, "TX"}})
        End Function
    End Class

    ''' <summary>The book eSalesOfficeExecutive of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_SalesOfficeExecutiveBAL
        Public Const BookName As String = "eSalesOfficeExecutive"

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Ejecutivos de las oficinas de ventas", {New String() {EntityObjects.CLS_SalesOffice_ExecutiveInfo.FieldName.SalesOfficeId, "Numero"}, New String() {EntityObjects.CLS_SalesOffice_ExecutiveInfo.FieldName.ExecutiveId, "Numero"}})
        End Function
    End Class

    ''' <summary>The book eCampain of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_CampainBAL
        Public Const BookName As String = "eCampain"

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Campañas", {New String() {EntityObjects.CLS_CampainInfo.FieldName.Name, "TX"}, New String() {EntityObjects.CLS_CampainInfo.FieldName.Description, "TX"}})
        End Function
    End Class

    ''' <summary>The book CampainDetail of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_CampainDetailBAL
        Public Const BookName As String = eBook.ModFunciones.comBOOKCENDIST

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Empresas de cada campaña", {New String() {EntityObjects.CLS_CampainDetailInfo.FieldName.Campain, "Numero"}, New String() {EntityObjects.CLS_CampainDetailInfo.FieldName.Company, "Numero"}})
        End Function
    End Class

    ''' <summary>The book CustomerAdditional of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_CustomerAdditionalBAL
        Public Const BookName As String = DataLayer.CLS_CustomerAdditionalDAL.BookName

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Páginas adicionales de los clientes", {New String() {EntityObjects.CLS_CustomerAdditionalInfo.FieldName.BookId, "Numero"}, New String() {EntityObjects.CLS_CustomerAdditionalInfo.FieldName.PageName, "TX"}, New String() {EntityObjects.CLS_CustomerAdditionalInfo.FieldName.PageDescription, "TX"}, New String() {EntityObjects.CLS_CustomerAdditionalInfo.FieldName.RelationType, "Numero"}, New String() {EntityObjects.CLS_CustomerAdditionalInfo.FieldName.RelationFieldName, "TX"}, New String() {EntityObjects.CLS_CustomerAdditionalInfo.FieldName.ViewId, "Numero"}})
        End Function
    End Class

    ''' <summary>The book ClientSubset of the CRM extension: its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_ClientSubsetBAL
        Public Const BookName As String = DataLayer.CLS_ClientSubsetDAL.BookName

        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, BookName, "Vistas de clientes", {New String() {EntityObjects.CLS_ClientSubsetInfo.FieldName.Nombre, "TX"}, New String() {EntityObjects.CLS_ClientSubsetInfo.FieldName.Descripcion, "TX"}, New String() {EntityObjects.CLS_ClientSubsetInfo.FieldName.Sentencia, "TX"}})
        End Function

        ''' <summary>Adds the default view of the clients (named DefaultViewName) when the book holds none by that name.</summary>
        Public Const DefaultViewName As String = "Vista predeterminada de clientes"

        Public Shared Function CreateDefaultView() As Integer
            Dim Found = DataLayer.CLS_ClientSubsetDAL.FindBy(New EntityObjects.CLS_ClientSubsetInfo With {.Nombre = DefaultViewName})
            If Found IsNot Nothing AndAlso Found.Count > 0 Then Return Found(0).Id
            Return DataLayer.CLS_ClientSubsetDAL.Insert(New EntityObjects.CLS_ClientSubsetInfo With {.Nombre = DefaultViewName, .Descripcion = DefaultViewName,
                                                                                                 .Sentencia = New DataLayer.CLS_ClientSubsetDAL().GetDefaultViewQuery()})
        End Function
    End Class

    ''' <summary>The CRM's schedule: the default agenda of the schedule configuration book.</summary>
    Public Class CLS_ScheduleBAL
        Public Function VerifyDefaultSchedule() As Integer
            Return New eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL().GetOrInstallDefaultSchedule()
        End Function
    End Class

End Namespace

Namespace Front.BusinessLayer
    ''' <summary>The front office's general configuration book (iFrontGeneralConfig): its structure, as CLS_CRM installs it.</summary>
    Public Class CLS_GeneralConfigBAL
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Return eBOOK.BusinessLayer.DefaultBooks.DefaultBookStructures.Build(AssemblyName, EntityObjects.CLS_GeneralConfigInfo.BookName, "Configuración general del front", {New String() {EntityObjects.CLS_GeneralConfigInfo.Field_Tab_EstBookId, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_Tabcia73BookId, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_Db_DatosBookId, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_Db_CapctBookId, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_Tab_tcBookId, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_Tab_htBookId, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_TabConfBookId, "Numero"}, New String() {EntityObjects.CLS_GeneralConfigInfo.Field_FR240010BookId, "Numero"}})
        End Function
    End Class
End Namespace
