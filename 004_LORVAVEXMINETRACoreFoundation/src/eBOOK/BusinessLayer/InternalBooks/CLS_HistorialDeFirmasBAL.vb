' Business-layer entry point for a signature-history internal book: each instance holds its own
' data-access object and forwards reads, saves and deletes to it, so its ConnectionString
' configures every query made through the instance. The IInternalBook members report the book's
' fixed name, description, version and table mode, and build the field template that describes the
' book's columns. Save picks insert or update from the record's Id. The three Create/Update
' helpers only build CLS_HistorialDeFirmasInfo records from loose arguments; nothing is stored
' until a caller passes the record to Save.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Data.SqlClient
Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Combines the shared internal-book base with the IInternalBook contract; all persistence is
    ''' delegated, so behaviour here is limited to choosing between DAL calls and filling entity
    ''' fields.
    ''' </summary>
    Public Class CLS_HistorialDeFirmasBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region " Properties and Variables "
        ''' <summary>
        ''' Name of the book (Must be unique).
        ''' </summary>
        Public Const m_BookName As String = "iHistorialDeFirmas"
        ''' <summary>
        ''' Description of the book.
        ''' </summary>
        Public Const m_BookDescription As String = "Historial de firmas del documento."
        ''' <summary>
        ''' Version of the book.
        ''' </summary>
        Public Const m_Version As String = "4.4.6.1"
        ''' <summary>
        ''' Local variable to allow access to CLS_HistorialDeFirmasDAL methods.
        ''' </summary>
        Private m_DAL As New CLS_HistorialDeFirmasDAL
        ''' <summary>
        ''' Specifies if the table name used be the Book is fixed or may variate (ex: i123HistorialDeFirmas)
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_FixedTableName As Boolean = True
#End Region

#Region " Methods & Functions "
        ''' <summary>
        ''' Connection string to the database.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                ' Nothing is cached in this class; the getter reads back whatever the data-access
                ' object currently holds.
                Return m_DAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                ' The value is stored only on m_DAL, so it must be assigned before any query or
                ' save made through this instance.
                m_DAL.ConnectionString = Value
            End Set
        End Property
        ''' <summary>
        ''' Gets the register of the internal book.
        ''' </summary>
        ''' <param name="Row">Register to be "translated".</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function GetEntityObject(ByVal Row As DataRow) As CLS_HistorialDeFirmasInfo
            ' Maps an already-fetched row to an entity without a new database round trip on this
            ' side; the row must come from a query on this book's table for the mapping to line
            ' up.
            Return m_DAL.GetEntityObject(Row)
        End Function
        ''' <summary>
        ''' Unlike the other overloads, this one takes no key and returns the DataTable from the
        ''' data-access object rather than a single entity.
        ''' </summary>
        Public Overloads Function GetEntityObject() As DataTable
            ' The rows are passed back unchanged, so callers can turn single rows into entities
            ' with the DataRow overload.
            Return m_DAL.GetEntityObject()
        End Function
        ''' <summary>
        ''' Gets the register of the internal book.
        ''' </summary>
        ''' <param name="Id">Id to be "translated".</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function GetEntityObject(ByVal Id As Integer) As CLS_HistorialDeFirmasInfo
            ' Looks up one record by its numeric key; the result depends entirely on what the
            ' data-access object returns for an Id it cannot find.
            Return m_DAL.GetEntityObject(Id)
        End Function
        ''' <summary>
        ''' Gets the register of the internal book.
        ''' </summary>
        ''' <param name="Code">Code to be "translated".</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function GetEntityObject(ByVal Code As String) As CLS_HistorialDeFirmasInfo
            ' Same lookup as the Id overload but keyed by a string code; VB overload resolution
            ' selects it whenever the argument is a String.
            Return m_DAL.GetEntityObject(Code)
        End Function
        ''' <summary>
        ''' Saves (INSERT or UPDATE) register related with Historial de firmas.
        ''' </summary>
        ''' <param name="HistorialDeFirmasINFO">CLS_HistorialDeFirmasInfo to be updated or inserted.</param>
        ''' <returns>CLS_HistorialDeFirmasInfo.Id as integer.</returns>
        ''' <remarks>This method controls if the register should be updated or inserted.</remarks>
        Public Function Save( _
                ByVal HistorialDeFirmasINFO As _
                    CLS_HistorialDeFirmasInfo) As Integer
            ' An Id of 0 marks a record that has never been stored, e.g. one built by CreateFirma
            ' with id 0, and the insert's return value becomes the result; a Nothing argument
            ' skips this branch and reaches Update.
            If Not HistorialDeFirmasINFO Is Nothing AndAlso HistorialDeFirmasINFO.Id = 0 Then
                Return m_DAL.Insert(HistorialDeFirmasINFO)
            Else
                ' Any non-zero Id is treated as an existing row, so a caller inventing an Id does
                ' not get an insert.
                m_DAL.Update(HistorialDeFirmasINFO)
                ' On update the caller's own Id is echoed back, so both branches give the caller
                ' the key of the affected row.
                Return HistorialDeFirmasINFO.Id
            End If
        End Function
        ''' <summary>
        ''' Returns whatever the data-access delete returns, unchanged.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return m_DAL.Delete(Id)
        End Function
        ''' <summary>
        ''' The parameter named code is passed as the group key to the data-access group lookup.
        ''' </summary>
        Public Overloads Function GetEntityObjectByGroup(ByVal code As Integer) As DataTable
            Return m_DAL.GetEntityObjectByGrupo(code)
        End Function
        ''' <summary>
        ''' Narrows the history to one cycle, document, initials and group at once; all four values
        ''' go straight to the data-access query.
        ''' </summary>
        Public Overloads Function GetEntityObjectByCicloDocumento(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal Iniciales As String, ByVal IdGrupo As Integer) As DataTable
            Return m_DAL.getEntityObjectByCicloDocumentoDataTable(CicloId, DocId, Iniciales, IdGrupo)
        End Function

        ''' <summary>
        ''' Returns every history row for a cycle and group pair, across documents and initials.
        ''' </summary>
        Public Function GetEntityObjectByCicloGrupo(ByVal CicloId As Integer, ByVal GrupoId As Integer) As DataTable
            Return m_DAL.getEntityObjectsbyCicloGrupo(CicloId, GrupoId)
        End Function

#End Region

#Region " IInternalBook "

        ''' <summary>
        ''' Name of the book (Must be unique).
        ''' </summary>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                ' Returns the shared constant, so the name is the same for every instance.
                Return m_BookName
            End Get
        End Property
        ''' <summary>
        ''' Gets the template field/structure.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As _
            CLS_Template_Field_Collection _
            Implements IInternalBook.GetTemplateFieldStruct

            ' A new collection is built on every call, so a caller may change the returned
            ' template without affecting later calls.
            Dim TemplateField As New CLS_Template_Fields
            Dim TemplateFieldCollection As New _
                CLS_Template_Field_Collection

            With TemplateField
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "*Grupo"
                .FieldName = "Grupo"
                .FieldType = "VarChar"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "*Iniciales"
                .FieldName = "Iniciales"
                .FieldType = "Text"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .isMandatory = True
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 4
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "FirmaEncriptada"
                .FieldName = "FirmaEncriptada"
                .FieldType = "Text"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "*DocId"
                .FieldName = "DocId"
                .FieldType = "Text"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .isMandatory = True
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 5
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "*Ciclo"
                .FieldName = "Ciclo"
                .FieldType = "Text"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Leer Revision"
                .FieldName = "LeerRevision"
                .FieldType = "Integer"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 1000
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "FechaVisto"
                .FieldName = "FechaVisto"
                .FieldType = "Smalldatetime"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 10
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 30

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Fecha Firma"
                .FieldName = "FechaFirma"
                .FieldType = "VarChar"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 35

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "*Fecha Creacion"
                .FieldName = "FechaCreacion"
                .FieldType = "Text"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 205
                .Description = "FechaCancelacion"
                .FieldName = "FechaCancelacion"
                .FieldType = "Text"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 45

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 225
                .Description = "Cancelada"
                .FieldName = "Cancelada"
                .FieldType = "Text"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 50

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 250
                .Description = "WF_DocumentoBookId"
                .FieldName = "WF_DocumentoBookId"
                .FieldType = "Integer"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 55

                TemplateFieldCollection.Add(TemplateField)


            End With

            ' The collection is returned to the IInternalBook caller.
            Return TemplateFieldCollection
        End Function
        ''' <summary>
        ''' Version of the internal book.
        ''' </summary>
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                ' Reported straight from the m_Version constant.
                Return m_Version
            End Get
        End Property
        ''' <summary>
        ''' Description of the book.
        ''' </summary>
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                ' Reported straight from the m_BookDescription constant.
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Specifies if the table name used be the Book is fixed or may variate (ex: i123HistorialDeFirmas)
        ''' </summary>
        ''' <remarks></remarks>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns the literal True rather than reading m_FixedTableName, so editing that
                ' constant alone does not change what this property reports.
                Return True
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Builds an unsaved signature record; passing id 0 makes Save insert it, while a non-zero
        ''' id makes Save update that row, and fields not set here keep the entity's defaults.
        ''' </summary>
        Public Function CreateFirma(ByVal idCiclo As Integer, ByVal idGrupo As Integer, ByVal idDoc As Integer,
                               ByVal iniciales As String, ByVal cancelar As Integer, ByVal id As Integer) As CLS_HistorialDeFirmasInfo
            Dim registro As New CLS_HistorialDeFirmasInfo
            With registro
                .Id = id
                .DocId = idDoc
                .GrupoFirmante = idGrupo
                .Iniciales = iniciales
                .Ciclo = idCiclo
                .Cancelada = cancelar
                ' Only a value of exactly 1 stamps the cancellation time; with 0 or any other
                ' value FechaCancelacion keeps its default while Cancelada still stores the value
                ' given.
                If cancelar = 1 Then
                    .FechaCancelacion = Date.Now
                End If
            End With
            Return registro
        End Function

        ''' <summary>
        ''' Builds a workflow signature record that, beyond CreateFirma, also carries the group's
        ''' order and the owning document-book key.
        ''' </summary>
        Public Function CreateRegistroHistorialFirmasWF(ByVal idCiclo As Integer, ByVal idGrupo As Integer, ByVal idDoc As Integer,
                               ByVal iniciales As String, ByVal cancelar As Integer, ByVal id As Integer, ByVal OrdenGrupo As Integer, ByVal DocumentoBookId As Integer, Optional IsFake As Boolean = False) As CLS_HistorialDeFirmasInfo
            Dim registro As New CLS_HistorialDeFirmasInfo
            With registro
                .Id = id
                .DocId = idDoc
                ' Stamps the time the record is built as the viewing time, using the local clock
                ' from Date.Now.
                .FechaVisto = Date.Now
                If IsFake Then
                    .FechaVisto = Date.Now
                End If
                .GrupoFirmante = idGrupo
                .Iniciales = iniciales
                .Ciclo = idCiclo
                .Cancelada = cancelar
                ' Same cancellation rule as CreateFirma: only 1 records the current time as
                ' FechaCancelacion.
                If cancelar = 1 Then
                    .FechaCancelacion = Date.Now
                End If
                ' Order within the group and the document-book key are copied as given, with no
                ' check that they match idGrupo or idDoc.
                .GrupoOrden = OrdenGrupo
                .DocumentoBookId = DocumentoBookId

            End With
            Return registro
        End Function


        ''' <summary>
        ''' Builds the record that replaces an existing workflow row: the caller supplies the
        ''' earlier FechaVisto so the original viewing time survives, and a fresh encrypted
        ''' signature is computed.
        ''' </summary>
        Public Function UpdateRegistroHistorialFirmasWF(ByVal idCiclo As Integer, ByVal idGrupo As Integer, ByVal idDoc As Integer,
                               ByVal iniciales As String, ByVal cancelar As Integer, ByVal id As Integer, ByVal OrdenGrupo As Integer, ByVal DocumentoBookId As Integer, ByVal FechaVisto As Date) As CLS_HistorialDeFirmasInfo
            Dim registro As New CLS_HistorialDeFirmasInfo
            With registro
                .Id = id
                .DocId = idDoc
                ' The viewing time comes from the argument, unlike
                ' CreateRegistroHistorialFirmasWF, which stamps Date.Now.
                .FechaVisto = FechaVisto
                .GrupoFirmante = idGrupo
                .Iniciales = iniciales
                .Ciclo = idCiclo
                ' The plain text joins DocId, Iniciales, Ciclo and the current minute with plus
                ' signs, e.g. DocId 12, Iniciales AB, Ciclo 3 give 12+AB+3+ followed by a
                ' day-month-year_hour:minute stamp; it reads the record's own fields, so DocId,
                ' Iniciales and Ciclo must be assigned before this line.
                .FirmaEncriptada = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(String.Format("{0}+{1}+{2}+{3}", .DocId, .Iniciales, .Ciclo, Date.Now.ToString("dd-MM-yyyy_HH:mm")))
                ' Stores the argument first; the branch below may overwrite it.
                .Cancelada = cancelar
                ' A value of 1 records the cancellation time; any other value, e.g. 2, is stored
                ' as 0 and any earlier cancellation date is replaced by Date.MinValue, so updating
                ' through this method can undo a cancel.
                If cancelar = 1 Then
                    .FechaCancelacion = Date.Now

                Else
                    .Cancelada = 0
                    ' Date.MinValue is how this method marks the absence of a cancellation date.
                    .FechaCancelacion = Date.MinValue
                End If

                ' Group order and document-book key are copied as given, as in the create method.
                .GrupoOrden = OrdenGrupo
                .DocumentoBookId = DocumentoBookId

            End With
            ' The record is still unsaved; because its Id is normally non-zero, passing it to Save
            ' performs an update.
            Return registro
        End Function


    End Class
End Namespace
