Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.Sinf
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Sinf

Namespace eBook.BusinessLayer.Sinf
    ''' <summary>
    ''' Reads the general configuration record through its DAL.
    ''' </summary>
    Public Class CLS_GeneralConfigBAL

#Region "Global Variables"
        Public Const BookName As String = _
                    "eConfigGral"
#End Region

        ''' <summary>
        ''' The only DAL instance, created in the constructor, to which every property and method of
        ''' this class delegates.
        ''' </summary>
        Private WithEvents m_CLS_GeneralConfigDAL As CLS_GeneralConfigDAL

        Public Sub New()
            Me.m_CLS_GeneralConfigDAL = New CLS_GeneralConfigDAL()
        End Sub

#Region "Public Properties"
        ''' <summary>
        ''' Holds no value of its own: reading and writing both go straight to the DAL's
        ''' ConnectionString.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return Me.m_CLS_GeneralConfigDAL.ConnectionString
            End Get
            Set(value As String)
                Me.m_CLS_GeneralConfigDAL.ConnectionString = value
            End Set
        End Property
#End Region

#Region "Public Methods"
        Public Function GetEntityObject() As CLS_GeneralConfigInfo
            ' Returns the DAL's result as is, with no checking or caching here, so each call
            ' reaches the DAL again.
            Return Me.m_CLS_GeneralConfigDAL.GetEntityObject()
        End Function
#End Region

#Region "Custom Methods"
        ''' <summary>
        ''' Any failure is passed on to the caller.
        ''' </summary>
        Public Function GetCtaBajaCoparmex() As String
            Try
                Return Me.m_CLS_GeneralConfigDAL.GetCtaBajaCoparmex()
            Catch
                ' A bare Throw keeps the original exception object and its stack trace rather than
                ' starting a new one.
                Throw
            End Try
        End Function
#End Region
    End Class
End Namespace
