Namespace Front.EntityObjects

    ''' <summary>
    ''' Holds the identifiers of the data books the front end uses, stored in the book named by
    ''' BookName. Each id stays 0 until it is assigned.
    ''' </summary>
    Public Class CLS_GeneralConfigInfo

        ''' <summary>
        ''' Nombre del libro
        ''' </summary>
        Public Const BookName As String = "iFrontGeneralConfig"

        ''' <summary>
        ''' Lista de campos del libro
        ''' </summary>
        Public Const Field_Id As String = "num_doc"
        ''' <summary>
        ''' From here on, each field name equals its property name, so renaming a property also
        ''' means renaming its constant.
        ''' </summary>
        Public Const Field_Tab_EstBookId As String = "Tab_EstBookId"
        Public Const Field_Tabcia73BookId As String = "Tabcia73BookId"
        Public Const Field_Db_DatosBookId As String = "Db_DatosBookId"
        Public Const Field_Db_CapctBookId As String = "Db_CapctBookId"
        Public Const Field_Tab_tcBookId As String = "Tab_tcBookId"
        Public Const Field_Tab_htBookId As String = "Tab_htBookId"
        Public Const Field_TabConfBookId As String = "TabConfBookId"
        Public Const Field_FR240010BookId As String = "FR240010BookId"
        ''' <summary>
        ''' The column of the clients book (Tabcia73BookId) that holds a client's hotel id, as
        ''' CLS_HotelCompanyDAL joins the hotel relations on it.
        ''' </summary>
        Public Const CtInd73 As String = "CtInd73"


        ''' <summary>
        ''' Stored under the num_doc field, not under its property name.
        ''' </summary>
        Public Property Id As Int32
        Public Property Tab_EstBookId As Int32
        Public Property Tabcia73BookId As Int32
        Public Property Db_DatosBookId As Int32
        Public Property Db_CapctBookId As Int32
        Public Property Tab_tcBookId As Int32
        Public Property Tab_htBookId As Int32
        Public Property TabConfBookId As Int32
        Public Property FR240010BookId As Int32

    End Class

End Namespace
