' Describes one special event hooked to a book and view. It says which event type fires, the
' delegate name to call, and free-form in and out parameter strings. The properties wrap protected
' fields, except the two parameter properties, which are auto-implemented. The shared
' GetAvailableEventTypesTable turns the eEventType enum into a DataTable for listing or picking
' event types. FieldName gives the column name used for each persisted property.
#Region "Imports"
Imports System
Imports System.Data
#End Region

Namespace eBook.EntityObjects.InternalBooks
    Public Class BookSpecialEventInfo

#Region "Atributos"

        ''' <summary>
        ''' The fields are protected rather than private, so derived classes can change state
        ''' without going through the property setters.
        ''' </summary>
        Protected m_Id As Long
        Protected m_BookId As Integer
        Protected m_ViewId As Integer
        Protected m_EventTypeId As eEventType
        Protected m_xBookDelegateName As String
#End Region

#Region "Propiedades"

        Public Property OutParameters As String
        Public Property InParameters As String

        Public Property Id() As Long
            Get
                Return m_Id
            End Get
            Set(ByVal value As Long)
                m_Id = value
            End Set
        End Property

        Public Property BookId() As Integer
            Get
                Return m_BookId
            End Get
            Set(ByVal value As Integer)
                m_BookId = value
            End Set
        End Property

        Public Property ViewId() As Integer
            Get
                Return m_ViewId
            End Get
            Set(ByVal value As Integer)
                m_ViewId = value
            End Set
        End Property

        Public Property EventTypeId() As eEventType
            Get
                Return m_EventTypeId
            End Get
            Set(ByVal value As eEventType)
                m_EventTypeId = value
            End Set
        End Property

        Public Property xBookDelegateName() As String
            Get
                Return m_xBookDelegateName
            End Get
            Set(ByVal value As String)
                m_xBookDelegateName = value
            End Set
        End Property

#End Region

#Region "Funciones y Metodos"

        ''' <summary>
        ''' Builds a new table on each call, with one row per entry that Enum.GetValues returns.
        ''' Aliased members repeat a value, so that value shows up twice. The values
        ''' 0,1,1,2,2,3,3,4,5 give nine rows.
        ''' </summary>
        Public Shared Function GetAvailableEventTypesTable() As DataTable
            Try
                Dim table = New DataTable("Tipos de Eventos Espec铆ficos")
                table.Columns.Add("Id", GetType(Long))
                ' AutoIncrement starts at 0 and steps by 1 by default. Id is therefore a row
                ' position and not the enum's number: row 8 holds PreDelete, whose value is 5.
                table.Columns(0).AutoIncrement = True
                table.Columns.Add("Descripcion", GetType(String))
                For Each eventType As eEventType In [Enum].GetValues(GetType(eEventType))
                    Dim newRow = table.NewRow
                    ' For a value shared by two names, ToString returns only one of them, so an
                    ' aliased pair produces two rows with the same description.
                    newRow("Descripcion") = eventType.ToString()
                    table.Rows.Add(newRow)
                Next
                Return table
            Catch ex As Exception
                Dim msg = String.Format("Ocurrio un error al obtener los tipos de eventos para eventos espec铆ficos del libro.{0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region "Enums"

        ''' <summary>
        ''' A stored EventTypeId cannot tell aliases apart. A value of 1 means both
        ''' AlCrearDocumentoNuevo and PostDelete, 2 is also PostLoad, and 3 is also CheckIntegrity.
        ''' Only PreDelete adds a new value, 5.
        ''' </summary>
        Public Enum eEventType
            Ninguno = 0
            AlCrearDocumentoNuevo = 1
            AlSeleccionarDocumentoExistente = 2
            AlIntentarGuardarDocumento = 3
            DespuesDeGuardarDocumento = 4
            PostLoad = AlSeleccionarDocumentoExistente
            CheckIntegrity = AlIntentarGuardarDocumento
            PostDelete = AlCrearDocumentoNuevo
            PreDelete = 5
        End Enum

#End Region

#Region "Campos de la Base de Datos"
        ''' <summary>
        ''' No constant is listed for Id, so these names cover only the event's settings and
        ''' parameters.
        ''' </summary>
        Public Class FieldName
            Public Const BookId As String = "BookId"
            Public Const ViewId As String = "ViewId"
            Public Const EventTypeId As String = "EventTypeId"
            Public Const xBookDelegateName As String = "xBookDelegateName"
            Public Const InParameters As String = "InParameters"
            Public Const OutParameters As String = "OutParameters"
        End Class
#End Region

    End Class
End Namespace
