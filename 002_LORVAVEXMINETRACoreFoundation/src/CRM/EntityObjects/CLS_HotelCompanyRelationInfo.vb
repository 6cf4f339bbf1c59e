' Links a company to a hotel through plain get/set properties: a Long Id and CompanyId, an Integer
' HotelId and a CompanyCode string, none of them checked or normalised on assignment.
Namespace CRM.EntityObjects

    Public Class CLS_HotelCompanyRelationInfo

#Region "  Atributos Privados  "

        Private _Id As Long
        Private _CompanyId As Long
        Private _HotelId As Integer
        ''' <summary>
        ''' Has no initializer, so CompanyCode returns Nothing until set, unlike the empty-string
        ''' defaults in the other entity classes here.
        ''' </summary>
        Private _CompanyCode As String


#End Region

#Region "  Propiedades  "


#Region "  Mapping=""1""  "

        Public Property Id() As Long
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Long)
                Me._Id = value
            End Set
        End Property

        Public Property CompanyId() As Long
            Get
                Return Me._CompanyId
            End Get
            Set(ByVal value As Long)
                Me._CompanyId = value
            End Set
        End Property

        ''' <summary>
        ''' HotelId is Integer while the other keys are Long, so a Long above Integer.MaxValue
        ''' cannot be stored here without a narrowing conversion.
        ''' </summary>
        Public Property HotelId() As Integer
            Get
                Return Me._HotelId
            End Get
            Set(ByVal value As Integer)
                Me._HotelId = value
            End Set
        End Property

        Public Property CompanyCode() As String
            Get
                Return Me._CompanyCode
            End Get
            Set(ByVal value As String)
                Me._CompanyCode = value
            End Set
        End Property


#End Region

#End Region

    End Class

End Namespace
