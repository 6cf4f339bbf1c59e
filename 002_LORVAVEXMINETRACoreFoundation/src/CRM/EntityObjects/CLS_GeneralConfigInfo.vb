' Holds the general configuration record: its number, the next client code as text and a flag for
' front replication, with column-name constants for mapping them; each property is a plain get/set
' with no checks.
Namespace CRM.EntityObjects

    Public Class CLS_GeneralConfigInfo

#Region "  Constantes  "
        ''' <summary>
        ''' The id column is num_doc, the same name CLS_CustomerAdditionalInfo uses for its Id.
        ''' </summary>
        Public Const Field_Id As String = "num_doc"
        Public Const Field_AllowFrontReplication As String = "FrontReplication"
        Public Const Field_ClientNextCode As String = "ClientNextCode"
        ' The names CLS_GeneralConfigDAL reads the two columns by.
        Public Const ClientNextCodeField As String = Field_ClientNextCode
        Public Const AllowFrontReplicationField As String = Field_AllowFrontReplication
#End Region

#Region "  Atributos Privados  "

        Private _Id As Integer
        ''' <summary>
        ''' Starts as String.Empty; the setter stores any value as given, with no format or length
        ''' check, so Nothing can replace it.
        ''' </summary>
        Private _ClientNextCode As String = String.Empty
        ''' <summary>
        ''' Stays False until the record is loaded or a caller sets it.
        ''' </summary>
        Private _AllowFrontReplication As Boolean

#End Region

#Region "  Propiedades  "


#Region "  Mapping=""1""  "

        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
            End Set
        End Property

        Public Property ClientNextCode() As String
            Get
                Return Me._ClientNextCode
            End Get
            Set(ByVal value As String)
                Me._ClientNextCode = value
            End Set
        End Property


        Public Property AllowFrontReplication() As Boolean
            Get
                Return Me._AllowFrontReplication
            End Get
            Set(ByVal value As Boolean)
                Me._AllowFrontReplication = value
            End Set
        End Property


#End Region

#End Region

    End Class

End Namespace
