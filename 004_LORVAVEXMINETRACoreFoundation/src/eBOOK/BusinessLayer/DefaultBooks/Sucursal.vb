' Keeps one Sucursal record in memory and describes the entry template that goes with it. A
' data-layer Sucursal object reaches GetData through a constructor, and GetData copies its values
' into the properties. Save writes the properties back into that same object, which is held in
' SucursalCfg, and then calls Insert or Update on it. The shared SucursalFieldCollection lists the
' template's field descriptors, and GetSucursalBookStructure wraps them in a book structure. Each
' method that catches errors writes a prefixed message to the console and throws a new Exception
' that carries only that message.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Template
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Business-layer copy of a Sucursal record. Every property is a plain getter and setter over a
    ''' protected field, so derived books can also read and write the fields directly.
    ''' </summary>
    Public Class Sucursal
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' Public constant with the value "eSucurOrders". The Book_Name override returns "Sucursal"
        ''' instead, so callers that want the book's name through the base class get a different
        ''' string from this one.
        ''' </summary>
        Public Const BookName As String = "eSucurOrders"

        ''' <summary>
        ''' Data-layer object that both GetData and Save use. GetData stores the object it was
        ''' given, and Save later pushes values into that same instance. If nothing was loaded, Save
        ''' creates a new one on first use.
        ''' </summary>
        Protected SucursalCfg As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal
        ''' <summary>
        ''' Zero means the record has no stored id yet. Save reads it to choose Insert over Update,
        ''' then stores the id that Insert returns.
        ''' </summary>
        Protected m_Id As Int32
        ''' <summary>
        ''' The string fields start as String.Empty, so a Sucursal built with the parameterless
        ''' constructor returns empty strings, not Nothing, until values are set or loaded.
        ''' </summary>
        Protected m_RFC As String = System.String.Empty
        Protected m_Nombre As String = System.String.Empty
        Protected m_Calle As String = System.String.Empty
        Protected m_NoExterior As String = System.String.Empty
        Protected m_NoInterior As String = System.String.Empty
        Protected m_Referencia As String = System.String.Empty
        Protected m_Colonia As String = System.String.Empty
        Protected m_Localidad As String = System.String.Empty
        Protected m_Municipio As String = System.String.Empty
        ''' <summary>
        ''' Numeric state key kept next to the text state name in m_Estado. GetData and Save copy
        ''' both values, and neither method checks that one matches the other.
        ''' </summary>
        Protected m_IdEstado As Int32
        Protected m_Estado As String = System.String.Empty
        Protected m_Pais As String = System.String.Empty
        Protected m_Telefono As String = System.String.Empty
        Protected m_Telefono2 As String = System.String.Empty
        Protected m_Fax As String = System.String.Empty
        Protected m_Email As String = System.String.Empty

        ''' <summary>
        ''' GetSucursalBookStructure does not read this constant. It sets the template and book
        ''' version from a local string of its own.
        ''' </summary>
        Public Const TemplateVersion As String = "3.6.6.8"
        ''' <summary>
        ''' Leaves every field at its default, with m_Id at zero and SucursalCfg at Nothing, so the
        ''' first Save inserts a new record.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Builds a data-layer Sucursal from the id and passes it to GetData, which copies that
        ''' object's values into the properties. Any exception from the data-layer constructor
        ''' escapes directly to the caller, because it happens before GetData's own Try block.
        ''' </summary>
        Public Sub New(ByVal Id As Int32)
            MyBase.New()
            GetData(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal(Id))
        End Sub
        ''' <summary>
        ''' Loads from a data-layer object the caller already has. Passing Nothing makes GetData
        ''' throw, and the exception reaches the caller with the "Sucursal-GetData -&gt; " prefix.
        ''' </summary>
        Public Sub New(ByVal Sucursal As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal)
            MyBase.New()
            GetData(Sucursal)
        End Sub

        ''' <summary>
        ''' Setting Id to zero before calling Save makes the next save an insert. A non-zero Id
        ''' makes it an update.
        ''' </summary>
        Public Property Id() As Int32
            Get
                Return Me.m_Id
            End Get
            Set(ByVal value As Int32)
                Me.m_Id = value
            End Set
        End Property
        Public Property RFC() As System.String
            Get
                Return Me.m_RFC
            End Get

            Set(ByVal Value As System.String)
                Me.m_RFC = Value
            End Set
        End Property
        Public Property Nombre() As System.String
            Get
                Return Me.m_Nombre
            End Get

            Set(ByVal Value As System.String)
                Me.m_Nombre = Value
            End Set
        End Property
        Public Property Calle() As System.String
            Get
                Return Me.m_Calle
            End Get

            Set(ByVal Value As System.String)
                Me.m_Calle = Value
            End Set
        End Property
        Public Property NoExterior() As System.String
            Get
                Return Me.m_NoExterior
            End Get

            Set(ByVal Value As System.String)
                Me.m_NoExterior = Value
            End Set
        End Property
        Public Property NoInterior() As System.String
            Get
                Return Me.m_NoInterior
            End Get

            Set(ByVal Value As System.String)
                Me.m_NoInterior = Value
            End Set
        End Property
        Public Property Referencia() As System.String
            Get
                Return Me.m_Referencia
            End Get

            Set(ByVal Value As System.String)
                Me.m_Referencia = Value
            End Set
        End Property
        Public Property Colonia() As System.String
            Get
                Return Me.m_Colonia
            End Get

            Set(ByVal Value As System.String)
                Me.m_Colonia = Value
            End Set
        End Property
        Public Property Localidad() As System.String
            Get
                Return Me.m_Localidad
            End Get

            Set(ByVal Value As System.String)
                Me.m_Localidad = Value
            End Set
        End Property
        Public Property Municipio() As System.String
            Get
                Return Me.m_Municipio
            End Get

            Set(ByVal Value As System.String)
                Me.m_Municipio = Value
            End Set
        End Property
        ''' <summary>
        ''' Plain integer with no range check. It is copied as is to and from the data layer.
        ''' </summary>
        Public Property IdEstado() As System.Int32
            Get
                Return Me.m_IdEstado
            End Get

            Set(ByVal Value As System.Int32)
                Me.m_IdEstado = Value
            End Set
        End Property
        Public Property Estado() As System.String
            Get
                Return Me.m_Estado
            End Get

            Set(ByVal Value As System.String)
                Me.m_Estado = Value
            End Set
        End Property
        Public Property Pais() As System.String
            Get
                Return Me.m_Pais
            End Get

            Set(ByVal Value As System.String)
                Me.m_Pais = Value
            End Set
        End Property
        Public Property Telefono() As System.String
            Get
                Return Me.m_Telefono
            End Get

            Set(ByVal Value As System.String)
                Me.m_Telefono = Value
            End Set
        End Property
        Public Property Telefono2() As System.String
            Get
                Return Me.m_Telefono2
            End Get

            Set(ByVal Value As System.String)
                Me.m_Telefono2 = Value
            End Set
        End Property
        Public Property Fax() As System.String
            Get
                Return Me.m_Fax
            End Get

            Set(ByVal Value As System.String)
                Me.m_Fax = Value
            End Set
        End Property

        Public Property Email() As System.String
            Get
                Return Me.m_Email
            End Get

            Set(ByVal Value As System.String)
                Me.m_Email = Value
            End Set
        End Property
        ''' <summary>
        ''' Copies every field from the given data-layer object into this instance and keeps the
        ''' object in SucursalCfg for later saves. Being overridable, a derived book can copy extra
        ''' fields, and both parameterized constructors call it while they run.
        ''' </summary>
        Protected Overridable Sub GetData(ByVal Sucursal As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal)
            Try
                ' Only a non-null object is accepted. Nothing leads to the Throw in the Else
                ' branch, which the Catch below then wraps.
                If Not Sucursal Is Nothing Then
                    ' SucursalCfg is assigned before any value is copied, so if a property read
                    ' throws partway through, SucursalCfg already points to the new object while
                    ' some properties still hold their earlier values.
                    Me.SucursalCfg = Sucursal
                    With Me.SucursalCfg
                        Me.Calle = .Calle
                        Me.Colonia = .Colonia
                        Me.Email = .Email
                        Me.Estado = .Estado
                        Me.Fax = .Fax
                        ' Id is copied along with the other values, so a loaded record keeps its
                        ' stored id. A later Save will therefore update it rather than insert it.
                        Me.Id = .Id
                        Me.IdEstado = .IdEstado
                        Me.Localidad = .Localidad
                        Me.Municipio = .Municipio
                        Me.NoExterior = .NoExterior
                        Me.NoInterior = .NoInterior
                        Me.Nombre = .Nombre
                        Me.Pais = .Pais
                        Me.Referencia = .Referencia
                        Me.RFC = .RFC
                        Me.Telefono = .Telefono
                        Me.Telefono2 = .Telefono2
                    End With
                Else
                    ' This exception is raised inside the Try, so the Catch below also handles it
                    ' and prefixes its message like any other failure.
                    Throw New System.Exception("The Dunmore Book object is empty")
                End If

            Catch ex As System.Exception
                ' The prefix names the class and method. Nested calls pile up prefixes, for
                ' example "Sucursal-GetData -> " in front of a message that already carries a
                ' prefix from the data layer.
                Dim msgError As String = "Sucursal-GetData -> " & ex.Message
                Console.WriteLine(msgError)
                ' Only the message text moves on. The original exception type, inner exception and
                ' stack trace are not attached to the new Exception.
                Throw New System.Exception(msgError)
            End Try
        End Sub
        ''' <summary>
        ''' Pushes all properties into SucursalCfg and then inserts or updates. It returns whatever
        ''' Insert or Update returns. After an insert, m_Id takes the value that Insert returns.
        ''' </summary>
        Public Overridable Function Save() As Integer
            ' Holds what Insert or Update returns. It is only returned when no exception occurs,
            ' because the Catch always throws again.
            Dim ItemId As Integer
            Try
                ' A Sucursal that was never loaded gets a new, empty data-layer object here. From
                ' then on that object is reused by every later Save.
                If Me.SucursalCfg Is Nothing Then Me.SucursalCfg = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal
                With Me.SucursalCfg
                    .Calle = Me.Calle
                    .Colonia = Me.Colonia
                    .Email = Me.Email
                    .Estado = Me.Estado
                    .Fax = Me.Fax
                    ' Id is pushed with the other values. An update therefore targets the id
                    ' currently held by this instance, which may have been changed through the Id
                    ' property.
                    .Id = Me.Id
                    .IdEstado = Me.IdEstado
                    .Localidad = Me.Localidad
                    .Municipio = Me.Municipio
                    .NoExterior = Me.NoExterior
                    .NoInterior = Me.NoInterior
                    .Nombre = Me.Nombre
                    .Pais = Me.Pais
                    .Referencia = Me.Referencia
                    .RFC = Me.RFC
                    .Telefono = Me.Telefono
                    .Telefono2 = Me.Telefono2
                    ' Insert versus update depends only on whether Id is zero. Example: a new
                    ' Sucursal has Id 0, and Insert returns 17, so Id becomes 17 and the next Save
                    ' calls Update.
                    If Me.Id = 0 Then
                        ItemId = .Insert
                        ' The id is set only after Insert returns. If Insert throws, Id stays zero
                        ' and the next Save tries to insert again.
                        Me.Id = ItemId
                    Else
                        ' On update, Id is not changed, whatever Update returns.
                        ItemId = .Update
                    End If
                End With
            Catch ex As System.Exception
                Dim msgerror As String = "Sucursal-Save -> " & ex.Message
                Console.WriteLine(msgerror)
                Throw New System.Exception(msgerror)
            End Try
            ' A successful save returns the data layer's result as is. No check is made here for a
            ' zero or negative value.
            Return ItemId
        End Function

        ''' <summary>
        ''' Shared, so it needs no instance. It builds a new collection of field descriptors on
        ''' every call, and GetSucursalBookStructure uses that collection as its template fields.
        ''' </summary>
        Public Shared Function SucursalFieldCollection() As CLS_Template_Field_Collection
            Dim xlstFields As CLS_Template_Field_Collection
            Try
                xlstFields = New CLS_Template_Field_Collection
                ' A single variable holds each descriptor in turn. It is given a new instance
                ' before each field is configured, so each descriptor added to the list is a
                ' separate object rather than the previous one altered.
                Dim xField As CLS_Template_Fields = New CLS_Template_Fields

                '0
                With xField
                    ' Coordinates put the fields on a grid. X is 5, 205 or 405 for the first,
                    ' second or third column, and Y moves down one row with each step of 20 after
                    ' the first row at 25.
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Sucursal"
                    .Documentation = "Sucursal"
                    ' Field names come from constants on the data-layer Sucursal, trimmed, so they
                    ' follow any rename there. The state-name field further down uses a literal
                    ' name instead.
                    .FieldName = DataLayer.DefaultBooks.Sucursal.NameField.ToString.Trim
                    .FieldType = "System.String"
                    ' isMandatory, Length and Read_Only are only stored on the descriptor here.
                    ' Nothing in this class enforces them when Save runs.
                    .isMandatory = True
                    .Length = 200
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    ' TabIndex values rise through the list, mostly in steps of 4, so tab order
                    ' follows the order in which fields are added.
                    .TabIndex = 4
                    .Width = 400
                    xlstFields.Add(xField)
                End With
                '1
                xField = New CLS_Template_Fields
                ' Example of the grid: this street field sits at (5, 65), and the two number
                ' fields after it use X 205 and 405 on the same row of 65.
                With xField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Calle"
                    .Documentation = "es el nombre de la calle donde hará entrega del pedido"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.StreetField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = True
                    .Length = 200
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 12
                    xlstFields.Add(xField)
                End With
                '3
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 205
                    .Coord_Y = 65
                    .Description = "NoExt"
                    .Documentation = "es el número preferentemente exterior"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.OutsideNumField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 20
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                    xlstFields.Add(xField)
                End With
                '4
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 405
                    .Coord_Y = 65
                    .Description = "NoInterior"
                    .Documentation = "es el número interior o departamento"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.InsideNumField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 20
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 20
                    xlstFields.Add(xField)
                End With
                '7
                xField = New CLS_Template_Fields
                With xField
                    ' Colonia and Localidad fill the second and third columns of the row at Y 85.
                    ' The first column of that row is left without a field.
                    .Coord_X = 205
                    .Coord_Y = 85
                    .Description = "Colonia"
                    .Documentation = "es la colonia dentro de la Ciudad"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.DistrictField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = True
                    .Length = 100
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 28
                    xlstFields.Add(xField)
                End With
                '8
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 405
                    .Coord_Y = 85
                    .Description = "Localidad"
                    .Documentation = "es la localidad donde hara entrega del producto"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.LocalityField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 200
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 32
                    xlstFields.Add(xField)
                End With
                '9
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Municipio"
                    .Documentation = "Es el municipio"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.CityField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = True
                    .Length = 200
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 36
                    xlstFields.Add(xField)
                End With
                '10
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Telefono"
                    .Documentation = "Es el teléfono principal"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.Phone1Field.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 48
                    xlstFields.Add(xField)
                End With
                '11
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 205
                    .Coord_Y = 125
                    .Description = "Teléfono 2"
                    .Documentation = "Es el teléfono secundario"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.Phone2Field.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 52
                    xlstFields.Add(xField)
                End With
                '12
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 405
                    .Coord_Y = 125
                    .Description = "Fax"
                    .Documentation = "Es el numero de fax"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.FaxField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 56
                    xlstFields.Add(xField)
                End With
                '13
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Email"
                    .Documentation = "Es la dirección de correo electrónico"
                    .FieldName = DataLayer.DefaultBooks.Sucursal.EmailField.ToString.Trim
                    .FieldType = "System.String"
                    .isMandatory = False
                    .Length = 200
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 60
                    xlstFields.Add(xField)
                End With
                '14
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Estado"
                    .Documentation = "es el estado"
                    ' This is a literal name, not one of the data-layer constants used by the
                    ' other fields.
                    .FieldName = "Estado"
                    ' The last three fields use the type "Virtual" with Length 0 and a Letter
                    ' value, rather than "System.String" with a length limit like the fields
                    ' above.
                    .FieldType = "Virtual"
                    .isMandatory = True
                    .Length = 0
                    ' Both state fields share the Letter value "State", while the postal code
                    ' field uses "SelectableText".
                    .Letter = "State"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 62
                    xlstFields.Add(xField)
                End With
                '15
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Clave del Estado"
                    .Documentation = "es la clave del estado correspondiente"
                    ' The state key field reuses the data-layer name constant, so it lines up with
                    ' the IdEstado value that GetData and Save copy.
                    .FieldName = DataLayer.DefaultBooks.Sucursal.StateIdField.ToString.Trim
                    .FieldType = "Virtual"
                    .isMandatory = True
                    .Length = 0
                    .Letter = "State"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 64
                    xlstFields.Add(xField)
                End With
                '16
                xField = New CLS_Template_Fields
                With xField
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Código Postal"
                    .Documentation = "Código Postal"
                    ' There is no postal code property on this class, so GetData and Save do not
                    ' carry this field's value.
                    .FieldName = DataLayer.DefaultBooks.Sucursal.PostalCodeField.ToString.Trim
                    .FieldType = "Virtual"
                    .isMandatory = False
                    .Length = 0
                    .Letter = "SelectableText"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 68
                    xlstFields.Add(xField)
                End With
            Catch ex As System.Exception
                ' If creating or adding any descriptor throws, no partial collection is returned.
                ' The caller only gets the prefixed exception.
                Dim msgError As String = "Exception Sucursal Fields -> " & ex.Message
                Console.WriteLine(msgError)
                Throw New System.Exception(msgError)
            End Try
            Return xlstFields
        End Function
        ''' <summary>
        ''' Builds the book definition: book info with folios starting at 1, plus one template that
        ''' holds the fields from SucursalFieldCollection. AssemblyName goes unchanged to the
        ''' CLS_BookStructure constructor, and no instance field is read.
        ''' </summary>
        Public Function GetSucursalBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim xBookStructure As CLS_BookStructure
            Dim xBookInfo As CLS_BookInfo
            Dim xTemplate As CLS_Template
            Try
                ' The template and the book structure both use this local version string, not the
                ' TemplateVersion constant.
                Dim book_Version As String = "3.6.6.6"
                xBookInfo = New CLS_BookInfo()
                ' Both the initial and the current folio start at 1, so a book built from this
                ' structure starts numbering at 1.
                xBookInfo.ActualFolio = 1
                xBookInfo.InitialFolio = 1
                ' LastUser is read from gUsuario.Login. That global has to be set before this
                ' method runs, or reading it throws and the Catch below wraps the error.
                xBookInfo.LastUser = gUsuario.Login
                xBookInfo.Name = "Sucursal"
                xBookInfo.Description = "Sucursales"
                xBookInfo.Status = CLS_BookInfo.eStatus.Active

                xTemplate = New CLS_Template()
                xTemplate.Description = "Sucursal"
                ' The collection comes from a fresh call to the shared method, so each book
                ' structure gets its own list of descriptors.
                xTemplate.Fields = SucursalFieldCollection()
                xTemplate.Version = book_Version

                xBookStructure = New CLS_BookStructure(AssemblyName, xBookInfo, book_Version, xTemplate)

            Catch ex As System.Exception
                ' The prefix uses the BookName value rather than the class name that the other
                ' methods use.
                Dim msgError As String = String.Format("eSucurOrders-GetBookStructure -> {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New System.Exception(msgError)
            End Try
            ' A successful call returns the structure built above. Any failure has already been
            ' thrown again by the Catch.
            Return xBookStructure
        End Function
        ''' <summary>
        ''' Returns "Sucursal", which matches the name given to the book info, not the BookName
        ''' constant.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return "Sucursal"
            End Get
        End Property
        ''' <summary>
        ''' This override has an empty body.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()

        End Sub
    End Class
End Namespace
