' Describes one satellite product: name, version, description, URL, executable file, icon, license
' text, and installation and expiration dates. Fieldnames gives the column behind each property.
' The class only stores values; it checks no date, path or license itself.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_ProductoSatelliteInfo


#Region "campos de la bd"
        ''' <summary>
        ''' Id maps to NUM_DOC and License to ProductLicense; every other column uses its property's
        ''' name.
        ''' </summary>
        Public Class Fieldnames

            Public Const Id As String = "NUM_DOC"
            Public Const Name As String = "Name"
            Public Const Version As String = "Version"
            Public Const Description As String = "Description"
            Public Const URL As String = "URL"
            Public Const ExeFile As String = "ExeFile"
            Public Const Icon As String = "Icon"
            Public Const ExpirationDate As String = "ExpirationDate"
            Public Const InstallationDate As String = "InstallationDate"
            Public Const License As String = "ProductLicense"

        End Class
#End Region

#Region "Variables locales"

        Private mId As Integer
        ''' <summary>
        ''' The text fields have no initializer and read as Nothing until set.
        ''' </summary>
        Private mName As String
        Private mVersion As String
        Private mDescription As String
        Private mURL As String
        Private mExeFile As String
        Private mIcon As String
        ''' <summary>
        ''' Both dates start at Date.MinValue, the value an unset Date field holds anyway; Date is a
        ''' value type and can't be Nothing, so compare with Date.MinValue to find a date that was
        ''' never set.
        ''' </summary>
        Private mExpirationDate As Date = Date.MinValue
        Private mLicense As String
        Private mInstallationDate As Date = Date.MinValue
#End Region

#Region "Propiedades"

        Public Property Id As Integer
            Get
                Return Me.mId
            End Get
            Set(ByVal value As Integer)
                Me.mId = value
            End Set
        End Property

        ''' <summary>
        ''' From here on the Set accessor comes before Get; accessor order has no effect in VB.
        ''' </summary>
        Public Property Name As String
            Set(ByVal value As String)
                Me.mName = value
            End Set
            Get
                Return Me.mName
            End Get
        End Property

        Public Property Version As String
            Set(ByVal value As String)
                Me.mVersion = value
            End Set
            Get
                Return Me.mVersion
            End Get
        End Property

        Public Property Description As String
            Set(ByVal value As String)
                Me.mDescription = value
            End Set
            Get
                Return Me.mDescription
            End Get
        End Property

        Public Property URL As String
            Set(ByVal value As String)
                Me.mURL = value
            End Set
            Get
                Return Me.mURL
            End Get
        End Property

        Public Property ExeFile As String
            Set(ByVal value As String)
                Me.mExeFile = value
            End Set
            Get
                Return Me.mExeFile
            End Get
        End Property

        Public Property Icon As String
            Set(ByVal value As String)
                Me.mIcon = value
            End Set
            Get
                Return Me.mIcon
            End Get
        End Property

        ''' <summary>
        ''' Nothing keeps ExpirationDate later than InstallationDate; any pair of dates can be
        ''' stored.
        ''' </summary>
        Public Property ExpirationDate As Date
            Set(ByVal value As Date)
                Me.mExpirationDate = value
            End Set
            Get
                Return Me.mExpirationDate
            End Get
        End Property

        Public Property License As String
            Set(ByVal value As String)
                Me.mLicense = value
            End Set
            Get
                Return Me.mLicense
            End Get
        End Property

        Public Property InstallationDate As Date
            Set(value As Date)
                Me.mInstallationDate = value
            End Set
            Get
                Return Me.mInstallationDate
            End Get
        End Property

#End Region

    End Class
End Namespace
