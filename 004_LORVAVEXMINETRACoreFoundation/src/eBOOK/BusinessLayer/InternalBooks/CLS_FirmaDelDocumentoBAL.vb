' Business layer for the book of document signatures. It owns one data-access object and passes
' reads, deletes and the connection string through to it, adding logic of its own in only a few
' places. Save first looks for an existing record with the same cycle, document and group order;
' if one is found, it takes that record's id, encrypted signature and signing date, so the call
' becomes an update instead of an insert. CreateFirma and CreateFirmaWF build unsaved signature
' entities, and CreateDefaultTrigger_A registers an insert or update trigger when none is
' configured yet.
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Also implements IInternalBook, so the book's name, description, version, fixed-table flag
    ''' and template fields can be read through that interface.
    ''' </summary>
    Public Class CLS_FirmaDelDocumentoBAL
        Inherits CLS_InternalBook
        Implements BusinessLayer.InternalBooks.IInternalBook

        ''' <summary>
        ''' These public constants are not used by the IInternalBook properties further down, which
        ''' return their own literals or a resource lookup.
        ''' </summary>
        Public Const m_BookName As String = "iFirmaDelDocumento"
        Public Const m_BookDescription As String = "Firmas del documento."
        Public Const m_Version As String = "4.4.6.3"

        ''' <summary>
        ''' Each instance of this class creates and owns its own data-access object, and every data
        ''' method below goes through it.
        ''' </summary>
        Private m_CoreServiceDAL As New DataLayer.InternalBooks.CLS_FirmaDelDocumentoDAL

        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Stores nothing of its own. It reads and writes the data-access object's value, so
        ''' whatever is set here is the connection string behind every data call this instance
        ''' makes.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_CoreServiceDAL.ConnectionString
            End Get
            Set(value As String)
                m_CoreServiceDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Maps a single DataRow to a signature entity. The mapping is done entirely by the data
        ''' layer.
        ''' </summary>
        Public Function GetEntityObject(Row As DataRow) As EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
            Return m_CoreServiceDAL.GetEntityObject(Row)
        End Function

        Public Function GetEntityObject() As DataTable
            Return m_CoreServiceDAL.GetEntityObject
        End Function

        ''' <summary>
        ''' Looks up one signature entity by its numeric id.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
            Return m_CoreServiceDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Code must be numeric text. CInt converts it, so "15" loads id 15, while text such as
        ''' "A1" throws InvalidCastException before the data layer is called.
        ''' </summary>
        Public Function GetEntityObject(Code As String) As EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
            Return m_CoreServiceDAL.GetEntityObject(CInt(Code))
        End Function

        ''' <summary>
        ''' Returns the id of the stored record. On an insert this is whatever the data layer's
        ''' Insert returns; on an update it is the entity's own Id.
        ''' </summary>
        Public Function Save(FirmaDelDocumentoInfo As EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo) As Integer

            'Verificamos que no esté cancelado para busacar el id del ciclo
            Dim firmaCiclo As EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo = m_CoreServiceDAL.getEntityObjectByCicloDocumentoCancelar(FirmaDelDocumentoInfo.Ciclo, FirmaDelDocumentoInfo.DocId, FirmaDelDocumentoInfo.GrupoOrden)
            ' Example: the caller passes Id 0, and a record with Id 42 exists for the same cycle,
            ' document and group order. The entity then takes Id 42 and that record's signature
            ' and date, so the branch below updates record 42 and returns 42 instead of inserting
            ' a duplicate.
            If Not firmaCiclo Is Nothing Then
                FirmaDelDocumentoInfo.Id = firmaCiclo.Id
                FirmaDelDocumentoInfo.FirmaEncriptada = firmaCiclo.FirmaEncriptada
                FirmaDelDocumentoInfo.FechaFirmado = firmaCiclo.FechaFirmado
            End If
            ' With no matching record, the caller's Id decides the outcome: 0 inserts a new row,
            ' and any other value updates that row.
            If FirmaDelDocumentoInfo IsNot Nothing AndAlso FirmaDelDocumentoInfo.Id = 0 Then
                Return m_CoreServiceDAL.Insert(FirmaDelDocumentoInfo)
            Else
                m_CoreServiceDAL.Update(FirmaDelDocumentoInfo)
                Return FirmaDelDocumentoInfo.Id
            End If
        End Function

        ''' <summary>
        ''' Passes the id straight to the data layer and returns its result unchanged.
        ''' </summary>
        Public Function Delete(Id As Integer) As Integer
            Return m_CoreServiceDAL.Delete(Id)
        End Function

        ''' <summary>
        ''' The parameter is named code, but it is handed on as the signing group to filter by.
        ''' </summary>
        Public Function GetEntityObjectByGroup(code As Integer) As DataTable
            Return m_CoreServiceDAL.GetEntityObjectByGrupo(code)
        End Function

        Public Function GetEntityObjectByCicloDocumento(CicloId As Integer, DocId As Integer) As DataTable
            Return m_CoreServiceDAL.getEntityObjectByCicloDocumentoDataTable(CicloId, DocId)
        End Function

        Public Function GetEntityObjectByCicloGrupo(CicloId As Integer, GrupoId As Integer) As DataTable
            Return m_CoreServiceDAL.getEntityObjectsbyCicloGrupo(CicloId, GrupoId)
        End Function
        ''' <summary>
        ''' Cancelado is passed through as an integer filter, alongside the cycle and document ids.
        ''' </summary>
        Public Function GetEntityObjectByIdDoc(CicloId As Integer, IdDoc As Integer, Cancelado As Integer) As DataTable
            Return m_CoreServiceDAL.getEntityObjectByIdDoc(CicloId, IdDoc, Cancelado)
        End Function

        ''' <summary>
        ''' trigger selects the kind of trigger: 0 builds the insert trigger, and any other value
        ''' builds the update trigger. The method returns the id saved by the triggers business
        ''' layer, or 0 when a default trigger is already configured.
        ''' </summary>
        Public Function CreateDefaultTrigger_A(trigger As Integer) As Integer

            Try

                ' If this configuration check finds an existing default, nothing is created and
                ' execution falls through to the final Return 0.
                If Not m_CoreServiceDAL.ExistsDefaultTrigger_Config(trigger) Then

                    Dim m_TriggersBAL As New CLS_TriggersSQL_BAL
                    Dim TriggerInfo As EntityObjects.InternalBooks.CLS_TriggersSQL_Info = New EntityObjects.InternalBooks.CLS_TriggersSQL_Info
                    Dim ret As Integer
                    ' Read once and used twice: first to choose where the script comes from, and
                    ' again after saving to decide whether UpdateSQLBDD_Trigger runs.
                    Dim ExistsBookTriggers As Boolean = m_CoreServiceDAL.ExistsBookTrigger(trigger)

                    With TriggerInfo
                        ' The name is read from string resources by a key that depends on trigger.
                        ' The same key is used again below when an existing trigger's script is
                        ' fetched.
                        .Name = If(trigger = 0, ResourceStrings2.Lookup(889419135), ResourceStrings2.Lookup(889419107))
                        .Description = If(trigger = 0, "Trigger de inserción del libro Firmas del documento.", "Trigger de actualización del libro Firmas del documento.")
                        .Code = String.Format("Trigger de {0} de libro para Firmas del documento [{1}]", If(trigger = 0, "inserción", "actualización"), .Name)
                        ' If the book already has this trigger, its current script is read back
                        ' through the data layer. Otherwise the script comes from the resource
                        ' methods GetStringT (insert) or GetStringU (update).
                        .TriggerScript = If(ExistsBookTriggers, Me.m_CoreServiceDAL.getTriggerData(If(trigger = 0, ResourceStrings2.Lookup(889419135), ResourceStrings2.Lookup(889419107))), If(trigger = 0, ResourceStrings.GetStringT(), ResourceStrings.GetStringU()))
                        .BookNameTrigger = ResourceStrings2.Lookup(889411414)
                        ' Trace: trigger 0 gives flags 1/0 and trigger 1 gives flags 0/1. A value
                        ' such as 2 gets the update name and script but both flags set to 0, and
                        ' the delete flag is always 0.
                        .IsTriggerInserted = If(trigger = 0, 1, 0)
                        .IsTriggerUpdated = If(trigger = 1, 1, 0)
                        .IsTriggerDeleted = 0
                    End With

                    ret = m_TriggersBAL.Save(TriggerInfo)

                    ' A non-positive result is returned as is, without reloading the entity or
                    ' calling UpdateSQLBDD_Trigger.
                    If ret > 0 Then
                        TriggerInfo = m_TriggersBAL.GetEntityObjects(ret)
                        ' The reloaded entity goes to UpdateSQLBDD_Trigger only when the book had
                        ' no trigger of this kind beforehand. A trigger that already existed is
                        ' recorded but not pushed again.
                        If Not ExistsBookTriggers Then
                            m_TriggersBAL.UpdateSQLBDD_Trigger(TriggerInfo)
                        End If
                    End If

                    Return ret

                End If

            Catch ex As Exception
                ' Any failure is passed on to the caller, so it is not confused with the 0
                ' returned for "already configured".
                Throw
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' The book name comes from the same resource key that is used for BookNameTrigger when a
        ''' trigger is created.
        ''' </summary>
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return ResourceStrings2.Lookup(889411414)
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Libro de firmas"
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "4.4.6.3"
            End Get
        End Property

        ''' <summary>
        ''' Always True, matching the m_FixedTableName constant.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds the field layout anew on each call. There are twelve fields, all in section "E"
        ''' at X = 5, and each step adds 20 to Y and 5 to TabIndex. For example, the twelfth field,
        ''' GRUPOORDEN, gets Y = 5 + 11 × 20 = 225 and TabIndex = 11 × 5 = 55.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim m_Template_Field_Collection As BusinessLayer.CLS_Template_Field_Collection
            Dim FieldInfo As BusinessLayer.CLS_Template_Fields

            m_Template_Field_Collection = New BusinessLayer.CLS_Template_Field_Collection
            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                ' Only the first, second, third and fifth fields get non-zero BaseField values (1,
                ' 2, 3, 4). Every other field uses 0.
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Código de la firma del documento."
                .FieldName = "CFIRMADOCUMENTO"
                .FieldType = "s"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Identificador del ciclo"
                .FieldName = "CFDD_HID_CICLO"
                .FieldType = "n"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .isMandatory = True
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "GRUPOFIRMANTE"
                .FieldName = "GRUPOFIRMANTE"
                .FieldType = "I"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Identificador del documento al que pertence la firma."
                .FieldName = "CFDD_DOCUMENTO_ID"
                .FieldType = "n"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .isMandatory = True
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 4
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Identificador del usuario que firmó."
                .FieldName = "CFDD_USUARIO_ID"
                .FieldType = "n"
                .isMandatory = True
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Codigo de la firma del documento."
                .FieldName = "FIRMA_ENCRIPTADA"
                .FieldType = "t"
                .isMandatory = True
                .Letter = String.Empty
                ' This is the longest field, at 1000 characters, since it holds the output of
                ' CLS_Encryption.Encrypt set by CreateFirma and CreateFirmaWF.
                .Length = 1000
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 25
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "iniciales"
                .FieldName = "iniciales"
                .FieldType = "c"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 10
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 30
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Fecha de cancelación de la firma o su reemplazo."
                .FieldName = "FECHACANCELACION"
                .FieldType = "s"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 35
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Indicador de la firma cancelada o reemplazada."
                .FieldName = "cancelada"
                .FieldType = "n"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "firmacancela"
                .FieldName = "firmacancela"
                .FieldType = "n"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 45
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 205
                .Description = "FIRMALIBROSOPORTE"
                .FieldName = "FIRMALIBROSOPORTE"
                .FieldType = "c"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 10
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 50
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            FieldInfo = New BusinessLayer.CLS_Template_Fields
            With FieldInfo
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 225
                .Description = "Orden del grupo firmante en el ciclo"
                .FieldName = "GRUPOORDEN"
                .FieldType = "s"
                .isMandatory = False
                .Letter = String.Empty
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 55
            End With
            m_Template_Field_Collection.Add(FieldInfo)

            Return m_Template_Field_Collection

        End Function

        ''' <summary>
        ''' Builds a signature entity in memory only. Nothing here writes to storage, and id is
        ''' copied as given, so passing the result to Save with id 0 inserts unless Save finds a
        ''' match by cycle, document and group order.
        ''' </summary>
        Public Function CreateFirma(idCiclo As Integer, idGrupo As Integer, idDoc As Integer, iniciales As String, cancelar As Integer, id As Integer) As EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
            Dim firma As New EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
            With firma
                .Id = id
                .DocId = idDoc
                ' FechaFirmado is set before the encrypted text is built, so the timestamp inside
                ' the encrypted text is the same value that is stored in FechaFirmado.
                .FechaFirmado = Date.Now

                .GrupoFirmante = idGrupo
                .Iniciales = iniciales
                .Ciclo = idCiclo
                ' The plain text combines document id, initials, cycle and signing time. For
                ' example, document 7, initials "AB" and cycle 3 give
                ' "SUMARIO[7],INICIALES[AB],CICLO[3],FECHA[...]" before encryption.
                .FirmaEncriptada = CLS_Encryption.Encrypt(String.Format("SUMARIO[{0}],INICIALES[{1}],CICLO[{2}],FECHA[{3}]", .DocId, .Iniciales, .Ciclo, .FechaFirmado.ToString("dd/MM/yyyy hh:mm:ss")))
                .Cancelada = cancelar

                ' Only a value of exactly 1 sets FechaCancelacion. Any other value still goes into
                ' Cancelada but leaves the cancellation date unset.
                If cancelar = 1 Then
                    .FechaCancelacion = Date.Now
                End If

            End With

            Return firma
        End Function


        ''' <summary>
        ''' Builds the same entity as CreateFirma, with the same encrypted text and cancellation
        ''' rule, and additionally sets the group order and the document book id.
        ''' </summary>
        Public Function CreateFirmaWF(idCiclo As Integer, idGrupo As Integer, idDoc As Integer, iniciales As String, cancelar As Integer, id As Integer, OrdenGrupo As Integer, DocumentoBookId As Integer) As EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
            Dim firma As New EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
            With firma
                .Id = id
                .DocId = idDoc
                .FechaFirmado = Date.Now

                .GrupoFirmante = idGrupo
                .Iniciales = iniciales
                .Ciclo = idCiclo
                .FirmaEncriptada = CLS_Encryption.Encrypt(String.Format("SUMARIO[{0}],INICIALES[{1}],CICLO[{2}],FECHA[{3}]", .DocId, .Iniciales, .Ciclo, .FechaFirmado.ToString("dd/MM/yyyy hh:mm:ss")))
                .Cancelada = cancelar

                If cancelar = 1 Then
                    .FechaCancelacion = Date.Now
                End If

            End With

            ' GrupoOrden is one of the three keys Save uses to find an existing record, so this
            ' value decides whether a later Save updates an existing record or inserts a new one.
            firma.GrupoOrden = OrdenGrupo
            firma.DocumentoBookId = DocumentoBookId

            Return firma
        End Function

    End Class

End Namespace
