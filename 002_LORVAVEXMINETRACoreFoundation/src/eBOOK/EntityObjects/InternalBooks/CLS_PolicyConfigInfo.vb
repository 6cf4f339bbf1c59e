' Holds one policy configuration as a plain data object: its id, code, name, status, the book and
' template it uses, a running folio and an accounting system id. The nested FieldName class gives
' the column name behind each property, and the eStatus enum types the Status value. Properties
' only store and return their backing fields, with no validation or change notification, so
' whatever fills the object must set each property itself. Most properties carry
' System.ComponentModel attributes that shape how a property grid or a binding presents them.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_PolicyConfigInfo

#Region "campos de la bd"
        ''' <summary>
        ''' Column names for each property; several differ from the property name (Id is stored as
        ''' Num_doc, TemplateId as Plantilla, ActualFolio as FolioAct_Grupo), so map columns through
        ''' these constants rather than through property names.
        ''' </summary>
        Public Class FieldName

            Public Const Id As String = "Num_doc"
            Public Const Code As String = "Code"
            Public Const Name As String = "Nombre"
            Public Const Status As String = "Estatus"
            Public Const BookId As String = "Book"
            Public Const TemplateId As String = "Plantilla"
            Public Const ActualFolio As String = "FolioAct_Grupo"
            Public Const AccountingSystemId As String = "AccountingSystemId"
        End Class

#End Region

#Region "Enumeraciones"

        ''' <summary>
        ''' Declared inside the class without a modifier, this enum is Public, as nested types are
        ''' in VB; Inactivo is 0 and Activo is 1.
        ''' </summary>
        Enum eStatus
            Inactivo = 0
            ''' <summary>
            ''' Published below shares this value, so Status = Published and Status = Activo are the
            ''' same test, and turning 1 back into a name with Enum.ToString may give either name.
            ''' </summary>
            Activo = 1
            ''' <summary>A policy whose status reads PUBLICADO (CLS_PolicyDAL): an active one.</summary>
            Published = Activo
        End Enum

#End Region

#Region "Variables locales"

        Private mId As Integer
        ''' <summary>
        ''' Code and Name start as empty strings, so a new instance never returns Nothing for them.
        ''' </summary>
        Private mCode As String = String.Empty
        Private mName As String = String.Empty
        ''' <summary>
        ''' Left unassigned, Status is Inactivo, the enum's zero value.
        ''' </summary>
        Private mStatus As eStatus
        Private mBookId As Integer
        Private mTemplateId As Integer
        ''' <summary>
        ''' A Long rather than an Integer, so the folio can pass 2,147,483,647 without overflow.
        ''' </summary>
        Private mActualFolio As Long
        Private mAccountingSystemId As Integer

#End Region

#Region "Propiedades"


        ''' <summary>
        ''' These attributes, and the same set on the following properties, affect designer and grid
        ''' display only: ReadOnly(True) stops a PropertyGrid from editing the value, but the Set
        ''' accessor still runs for code and for data binding.
        ''' </summary>
        <Description("Indica el id de la configuración.")>
        <Category("Datos")>
        <Browsable(True)>
        <DesignOnly(False)>
        <Bindable(True)>
        <[ReadOnly](True)>
        Public Property Id As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property


        <Bindable(True)>
        <Category("Datos")>
        <Browsable(True)>
        <[ReadOnly](True)>
        <DesignOnly(False)>
        <Description("Indica la clave de la configuración.")>
        Public Property Code As String
            Get
                Return mCode
            End Get
            Set(ByVal value As String)
                mCode = value
            End Set
        End Property


        <DisplayName("Nombre")>
        <Description("Indica el id de la configuración.")>
        <Category("Datos")>
        <Browsable(True)>
        <[ReadOnly](True)>
        <Bindable(True)>
        <DesignOnly(False)>
        Public Property Name As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
            End Set
        End Property

        <Description("Indica el estatus de la configuración.")>
        <DisplayName("Estatus")>
        <Category("Datos")>
        <Browsable(True)>
        <[ReadOnly](True)>
        <Bindable(True)>
        <DesignOnly(False)>
        Public Property Status As eStatus
            Get
                Return mStatus
            End Get
            Set(ByVal value As eStatus)
                mStatus = value
            End Set
        End Property


        <Description("Indica el id del book que se captura en esta configuración.")>
        <DisplayName("IdBook")>
        <Category("Datos")>
        <Browsable(True)>
        <[ReadOnly](True)>
        <Bindable(True)>
        <DesignOnly(False)>
        Public Property BookId As Integer
            Get
                Return mBookId
            End Get
            Set(ByVal value As Integer)
                mBookId = value
            End Set
        End Property

        <Description("Indica el id de la plantilla que usa esta configuración.")>
        <DisplayName("IdPlantilla")>
        <Category("Datos")>
        <Browsable(True)>
        <[ReadOnly](True)>
        <Bindable(True)>
        <DesignOnly(False)>
        Public Property TemplateId As Integer
            Get
                Return mTemplateId
            End Get
            Set(ByVal value As Integer)
                mTemplateId = value
            End Set
        End Property

        <Description("Indica el folio actual que lleva la configuracion.")>
        <DisplayName("SiguienteFolio")>
        <Category("Datos")>
        <Browsable(True)>
        <[ReadOnly](True)>
        <Bindable(True)>
        <DesignOnly(False)>
        Public Property ActualFolio As Long
            Get
                Return mActualFolio
            End Get
            Set(ByVal value As Long)
                mActualFolio = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other properties this one has no ComponentModel attributes, so a PropertyGrid
        ''' lists it under its default category, editable and without a description.
        ''' </summary>
        Public Property AccountingSystemId As Integer
            Get
                Return mAccountingSystemId
            End Get
            Set(value As Integer)
                mAccountingSystemId = value
            End Set
        End Property

#End Region

    End Class
End Namespace
