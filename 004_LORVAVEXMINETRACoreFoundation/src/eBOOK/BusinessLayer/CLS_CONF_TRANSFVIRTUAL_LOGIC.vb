' Keeps an editable copy of one transfer configuration: server and login details, database,
' schema, table, key column, equivalence table, stored procedure, an optional spreadsheet file and
' worksheet, protocol, port, service name and provider code. Each constructor gets a
' CLS_Conf_TransfVirtual instance, either a new one or the one returned for a book id. It then
' calls LoadObjectfrmDataLayer to copy that instance's values into the private fields. The
' properties only read and write those fields, so changes made through them stay in this object
' and are not passed back to the instance they came from.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer

    Public Class CLS_CONF_TRANSFVIRTUAL_LOGIC
#Region "|   Data Members   |"

        Dim _UId As Int32
        Dim _UCve_bloq As Int32
        ''' <summary>
        ''' The string members start as String.Empty, but that value lasts only until the
        ''' constructor's load step replaces it with the data-layer value.
        ''' </summary>
        Dim _UServidor As String = String.Empty
        Dim _UUsuario As String = String.Empty
        Dim _UPassword As String = String.Empty
        Dim _UDatabase As String = String.Empty
        Dim _UTableSchema As String = String.Empty
        Dim _UTable As String = String.Empty
        Dim _UKeyCol As String = String.Empty

        Dim _UTabEquiv As String = String.Empty

        Dim _UStoredProcedure As String = String.Empty

        Dim _UAvanceAct As Int32

        ''' <summary>
        ''' The file-related members below have no initializer, so the strings and the KeyColNames
        ''' array are Nothing until LoadObjectfrmDataLayer assigns them.
        ''' </summary>
        Dim _UseFile As Int32
        Dim _FileName As String
        Dim _WorkSheet As String
        Dim _KeyColNames As String()
        Dim _Protocolo As String
        Dim _Puerto As Int32
        Dim _Service_Name As String
        Dim _ProveedorBD As Int32

#End Region

        Private ii As CLS_Conf_TransfVirtual

#Region "|   Constructor   |"

        ''' <summary>
        ''' Copies the values of a freshly created data-layer object. The fields therefore end up
        ''' with whatever that type starts with, not the initializers above.
        ''' </summary>
        Public Sub New()
            ii = New CLS_Conf_TransfVirtual

            Call LoadObjectfrmDataLayer()

        End Sub
        ''' <summary>
        ''' Looks up the configuration with CLS_Conf_TransfVirtual.getObjectFromBookId and copies it
        ''' once. Later changes to the stored configuration are not seen by this instance unless a
        ''' new one is built.
        ''' </summary>
        Public Sub New(ByVal bookId As Integer)

            ii = CLS_Conf_TransfVirtual.getObjectFromBookId(bookId)
            Call LoadObjectfrmDataLayer()

        End Sub

#End Region

#Region "|   Data Properties   |"
        ''' <summary>
        ''' Setters only change this object's private copy. Nothing in this class writes them back
        ''' to the data-layer object.
        ''' </summary>
        Public Property UId() As Int32
            Get
                Return _UId
            End Get
            Set(ByVal value As Int32)
                _UId = value
            End Set
        End Property

        Public Property UseFile() As Int32
            Get
                Return _UseFile
            End Get
            Set(ByVal value As Int32)
                _UseFile = value
            End Set
        End Property

        Public Property UCve_bloq() As Int32
            Get
                Return _UCve_bloq
            End Get
            Set(ByVal value As Int32)
                _UCve_bloq = value
            End Set
        End Property

        Public Property UServidor() As String
            Get
                Return _UServidor
            End Get
            Set(ByVal value As String)
                _UServidor = value
            End Set
        End Property

        Public Property UUsuario() As String
            Get
                Return _UUsuario
            End Get
            Set(ByVal value As String)
                _UUsuario = value
            End Set
        End Property

        Public Property UPassword() As String
            Get
                Return _UPassword
            End Get
            Set(ByVal value As String)
                _UPassword = value
            End Set
        End Property

        Public Property UDatabase() As String
            Get
                Return _UDatabase
            End Get
            Set(ByVal value As String)
                _UDatabase = value
            End Set
        End Property

        Public Property UTableSchema() As String
            Get
                Return _UTableSchema
            End Get
            Set(ByVal value As String)
                _UTableSchema = value
            End Set
        End Property

        Public Property UTable() As String
            Get
                Return _UTable
            End Get
            Set(ByVal value As String)
                _UTable = value
            End Set
        End Property

        Public Property UKeyCol() As String
            Get
                Return _UKeyCol
            End Get
            Set(ByVal value As String)
                _UKeyCol = value
            End Set
        End Property

        Public Property UTabEquiv() As String
            Get
                Return _UTabEquiv
            End Get
            Set(ByVal value As String)
                _UTabEquiv = value
            End Set
        End Property

        Public Property UStoredProcedure() As String
            Get
                Return _UStoredProcedure
            End Get
            Set(ByVal value As String)
                _UStoredProcedure = value
            End Set
        End Property

        Public Property UAvanceAct() As Int32
            Get
                Return _UAvanceAct
            End Get
            Set(ByVal value As Int32)
                _UAvanceAct = value
            End Set
        End Property

        Public Property FileName() As String
            Get
                Return _FileName
            End Get
            Set(ByVal value As String)
                _FileName = value
            End Set
        End Property

        Public Property WorkSheet() As String
            Get
                Return _WorkSheet
            End Get
            Set(ByVal value As String)
                _WorkSheet = value
            End Set
        End Property

        ''' <summary>
        ''' Returns and stores the array reference itself. A caller that edits the elements changes
        ''' the same array this object holds.
        ''' </summary>
        Public Property KeyColNames() As String()
            Get
                Return _KeyColNames
            End Get
            Set(ByVal value As String())
                _KeyColNames = value
            End Set
        End Property

        Public Property Protocolo() As String
            Get
                Return _Protocolo
            End Get
            Set(ByVal value As String)
                _Protocolo = value
            End Set
        End Property

        Public Property Puerto() As Int32
            Get
                Return _Puerto
            End Get
            Set(ByVal value As Int32)
                _Puerto = value
            End Set
        End Property

        Public Property Service_Name() As String
            Get
                Return _Service_Name
            End Get
            Set(ByVal value As String)
                _Service_Name = value
            End Set
        End Property

        ''' <summary>
        ''' The provider code is stored as a plain Int32. This class neither checks its range nor
        ''' maps it to anything.
        ''' </summary>
        Public Property ProveedorBD() As Int32
            Get
                Return _ProveedorBD
            End Get
            Set(ByVal value As Int32)
                _ProveedorBD = value
            End Set
        End Property
#End Region

#Region "|   Member Functions   |"
        ''' <summary>
        ''' Copies each of the twenty data-layer values into its matching private field, one
        ''' assignment per field. A field added to this class needs its own line here, or it keeps
        ''' its initializer or Nothing. KeyColNames is an array, so the field receives the same
        ''' reference, not a copy of its elements.
        ''' </summary>
        Private Sub LoadObjectfrmDataLayer()

            Me._UId = ii.UId
            Me._FileName = ii.FileName
            Me._UAvanceAct = ii.UAvanceAct
            Me._UCve_bloq = ii.UCve_bloq
            Me._UDatabase = ii.UDatabase
            Me._UKeyCol = ii.UKeyCol
            Me._UPassword = ii.UPassword
            Me._UseFile = ii.UseFile
            Me._UServidor = ii.UServidor
            Me._UStoredProcedure = ii.UStoredProcedure
            Me._UTabEquiv = ii.UTabEquiv
            Me._UTable = ii.UTable
            Me._UTableSchema = ii.UTableSchema
            Me._UUsuario = ii.UUsuario
            Me._WorkSheet = ii.WorkSheet
            Me._KeyColNames = ii.KeyColNames
            Me._Protocolo = ii.Protocolo
            Me._Puerto = ii.Puerto
            Me._Service_Name = ii.Service_Name
            Me._ProveedorBD = ii.ProveedorBD

        End Sub
#End Region

    End Class

End Namespace
