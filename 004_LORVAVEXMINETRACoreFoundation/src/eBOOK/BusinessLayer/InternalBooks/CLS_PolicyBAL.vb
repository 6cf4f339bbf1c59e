' Keeps the policy-book configuration: a header record plus a list of field settings, each stored
' through its own data-access object. Save first runs ConfigurationIsValid, which throws on the
' first rule broken. Only after that does Save write the header and replace its field rows. Delete
' never removes rows; it negates the Id and updates the record. GetNextFolio_Serie_AnioMesProceso
' builds year-month-folio numbers from a counter kept by CLS_MatriculaBAL. The IInternalBook
' region describes the book and its fixed seven-field template to the host.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_PolicyBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    ''' <summary>
    ''' Header data access; it also owns the connection string that the getter below reports.
    ''' </summary>
    Private DAL As New CLS_PolicyDAL
    ''' <summary>
    ''' Field-row data access; it only gets a connection string through this class's setter.
    ''' </summary>
    Private DALFields As New CLS_PolicyFieldConfigDAL

    ''' <summary>
    ''' Public constant read by FixedHeaderTable, so the header table is reported as fixed for every
    ''' instance.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    Public Property ConnectionString As String
        Get
            Return DAL.ConnectionString
        End Get
        Set(value As String)
            ' Both data objects must share one connection. If DALFields were left unset, field
            ' reads and writes would not use the connection the header calls use.
            DAL.ConnectionString = value
            DALFields.ConnectionString = value
        End Set
    End Property

    Public Function GetAllConfigurations() As List(Of CLS_PolicyConfigInfo)
        Return DAL.GetAllConfigurations()
    End Function

    ''' <summary>
    ''' Two overloads look up one configuration, either by numeric Id or by Code. Each passes
    ''' straight to the data layer.
    ''' </summary>
    Public Function GetPolicyInfo(ConfigId As Integer) As CLS_PolicyConfigInfo
        Return DAL.GetPolicyInfo(ConfigId)
    End Function

    Public Function GetPolicyInfo(Code As String) As CLS_PolicyConfigInfo
        Return DAL.GetPolicyInfo(Code)
    End Function

    Public Function GetFieldsConfiguration(ConfigurationId As String) As List(Of CLS_PolicyFieldConfigInfo)
        Return DALFields.GetFieldsConfiguration(ConfigurationId)
    End Function

    ''' <summary>
    ''' Either returns True or throws; it never returns False. Callers such as Save therefore only
    ''' need to catch. The order of the checks decides which single message is reported.
    ''' </summary>
    Public Function ConfigurationIsValid(PolicyConfig As CLS_PolicyConfigInfo,
                                         PolicyFieldConfig As List(Of CLS_PolicyFieldConfigInfo)) As Boolean
        If PolicyConfig Is Nothing Then
            Throw New Exception("Debe asignar una configuración de política.")
        ElseIf String.IsNullOrEmpty(PolicyConfig.Code) Then
            Throw New Exception("Debe asignar un código a la configuración de política.")
        ElseIf PolicyFieldConfig Is Nothing OrElse PolicyFieldConfig.Count <= 0 Then
            Throw New Exception("No existen campos definidos para la configuración de política.")
        ElseIf GetGroupField(PolicyFieldConfig) Is Nothing Then
            Throw New Exception("No se ha asignado un campo para agrupar las cargas y los abonos.")
        ElseIf GetChargeField(PolicyFieldConfig) Is Nothing Then
            Throw New Exception("No se ha asignado un campo que determine la carga.")
        ElseIf GetCreditField(PolicyFieldConfig) Is Nothing Then
            Throw New Exception("No se ha asignado un campo que determine el abono.")
        ElseIf GetIdCapturaField(PolicyFieldConfig) Is Nothing Then
            Throw New Exception("No se ha asignado un campo que determine el Id_captura_contable.")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Scans in list order and returns the first item with IsGroup set. It returns Nothing for a
    ''' Nothing list or when no item matches, and does not throw in either case.
    ''' </summary>
    Public Function GetGroupField(PolicyFieldConfig As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
        Dim Result As CLS_PolicyFieldConfigInfo = Nothing
        Try
            If PolicyFieldConfig IsNot Nothing Then
                Dim Enumerator As List(Of CLS_PolicyFieldConfigInfo).Enumerator = PolicyFieldConfig.GetEnumerator()
                Dim Item As CLS_PolicyFieldConfigInfo

                While Enumerator.MoveNext()
                    Item = Enumerator.Current

                    ' A Nothing entry in the list fails here with a NullReferenceException, which
                    ' the catch turns into the message below.
                    If Item.IsGroup Then
                        Result = Item
                        Exit While
                    End If
                End While
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("Error al obtener el campo para agrupar cargos y abonos: {0}",
                                                  ex.Message)

            Console.WriteLine(Message)
            ' The rethrow is a plain Exception that carries only the formatted text. The original
            ' exception type is not passed on.
            Throw New Exception(Message)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Same first-match scan as GetGroupField, keyed on IsCharge.
    ''' </summary>
    Public Function GetChargeField(PolicyFieldConfig As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
        Dim Result As CLS_PolicyFieldConfigInfo = Nothing
        Try
            If PolicyFieldConfig IsNot Nothing Then
                Dim Enumerator As List(Of CLS_PolicyFieldConfigInfo).Enumerator = PolicyFieldConfig.GetEnumerator()
                Dim Item As CLS_PolicyFieldConfigInfo

                While Enumerator.MoveNext()
                    Item = Enumerator.Current

                    If Item.IsCharge Then
                        Result = Item
                        Exit While
                    End If
                End While
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("Error al obtener el campo de cargos: {0}",
                                                  ex.Message)

            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Same first-match scan, keyed on IsCredit.
    ''' </summary>
    Public Function GetCreditField(PolicyFieldConfig As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
        Dim Result As CLS_PolicyFieldConfigInfo = Nothing
        Try
            If PolicyFieldConfig IsNot Nothing Then
                Dim Enumerator As List(Of CLS_PolicyFieldConfigInfo).Enumerator = PolicyFieldConfig.GetEnumerator()
                Dim Item As CLS_PolicyFieldConfigInfo

                While Enumerator.MoveNext()
                    Item = Enumerator.Current

                    If Item.IsCredit Then
                        Result = Item
                        Exit While
                    End If
                End While
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("Error al obtener el campo de abonos: {0}",
                                                  ex.Message)

            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Same first-match scan, keyed on IsIdCaptura.
    ''' </summary>
    Public Function GetIdCapturaField(PolicyFieldConfig As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
        Dim Result As CLS_PolicyFieldConfigInfo = Nothing
        Try
            If PolicyFieldConfig IsNot Nothing Then
                Dim Enumerator As List(Of CLS_PolicyFieldConfigInfo).Enumerator = PolicyFieldConfig.GetEnumerator()
                Dim Item As CLS_PolicyFieldConfigInfo

                While Enumerator.MoveNext()
                    Item = Enumerator.Current

                    If Item.IsIdCaptura Then
                        Result = Item
                        Exit While
                    End If
                End While
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("Error al obtener el Id_Captura_Contable: {0}",
                                                  ex.Message)

            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try

        Return Result
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return DAL.GetSimpleHelpTable()
    End Function

    ''' <summary>
    ''' Builds the number from the year, the month and a counter folio. For example, with 2024,
    ''' month 3, id 7 and folio 42: the stream is "2403", the serie is "Z72403", and the result is
    ''' 240300042. m_IdCapturaContable only picks the counter; it never appears in the returned
    ''' number.
    ''' </summary>
    Public Function GetNextFolio_Serie_AnioMesProceso(AnioProceso As Integer, MesProceso As Integer, m_IdCapturaContable As Integer) As Integer
        Dim m_Result As Integer = 0
        Dim m_Serie_Factura As String
        Dim m_Stream As String
        Dim m_Mes, m_Anio As String
        Dim m_Mensaje As String
        Dim m_Serie As String
        Dim m_Folio As Integer = 0

        Try
            ' Takes the last two digits of a four-digit year: "2024" gives "24".
            m_Anio = Mid(CStr(AnioProceso), 3, 2)
            m_Mes = Mid(CStr(MesProceso), 1, 2)

            ' Pads single-digit months, so 3 becomes "03" and 12 stays "12".
            If Len(m_Mes) = 1 Then
                m_Mes = "0" + MesProceso.ToString.Trim
            End If

            m_Stream = m_Anio.ToString.Trim + m_Mes.ToString.Trim
            m_Serie = String.Format("Z{0}{1}{2}", m_IdCapturaContable, m_Anio, m_Mes)
            m_Serie_Factura = m_Serie
            Dim objMatr As CLS_MatriculaBAL
            objMatr = New CLS_MatriculaBAL
            ' The plain year-month stream is looked up first. A counter stored under it wins over
            ' the Z-prefixed serie.
            Dim m_ObjSerie As CLS_MatriculaInfo = objMatr.GetMatriculas(m_Stream)
            m_Folio = 0

            If m_ObjSerie Is Nothing Then

                'Buscamos con la Serie completa e incluyendo la Z
                m_ObjSerie = objMatr.GetMatriculas(m_Serie_Factura)

                ' Creates the counter on first use, so GetFolio below always has a record to read.
                If m_ObjSerie Is Nothing Then
                    'Insertamos con la Serie completa e incluyendo la Z
                    m_ObjSerie = New CLS_MatriculaInfo
                    m_ObjSerie.Serie = m_Serie_Factura
                    ' Splits the serie after its first character: "Z72403" gives "MATRICULA: Z
                    ' SERIE:72403".
                    m_ObjSerie.Descripcion = "MATRICULA: " & Mid(m_Serie_Factura, 1, 1) & " SERIE:" & Mid(m_Serie_Factura, 2, 10)
                    m_ObjSerie.NextFol = 1
                    objMatr.Insert(m_ObjSerie)
                End If

                ' Reads the current folio before UpdateFol advances it. Swapping these two calls
                ' would change which folio this call returns.
                m_Folio = objMatr.GetFolio(m_Serie_Factura)

                objMatr.UpdateFol(m_Serie_Factura)

            Else
                'Buscamos con el stream
                m_Folio = objMatr.GetFolio(m_Stream)
                objMatr.UpdateFol(m_Stream)
            End If

            'Rellenar ceros
            Dim m_Cadena As String = m_Folio.ToString.Trim
            ' Pads the folio to five digits, so 42 becomes "00042". A six-digit folio makes a
            ' ten-digit string such as "2403100000". That is above Int32.MaxValue, so CInt raises
            ' an OverflowException, which the catch rethrows with its message.
            Dim m_Folio_Final As String = m_Cadena.PadLeft(5, "0"c)
            m_Result = CInt(m_Stream + m_Folio_Final)

            Return m_Result

        Catch Excepcion As Exception
            m_Mensaje = String.Format("Error al obtener Serie_AnioMesProceso: {0}", Excepcion.Message)
            Console.WriteLine(m_Mensaje)
            Throw New Exception(m_Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored Id of the configuration. A new record (Id 0) gets its Id from DAL.Insert,
    ''' and that Id is written back into the caller's object.
    ''' </summary>
    Public Function Save(PolicyConfigInfo As CLS_PolicyConfigInfo,
                         Fields As List(Of CLS_PolicyFieldConfigInfo)) As Integer
        Try
            ' ConfigurationIsValid throws instead of returning False, so an invalid configuration
            ' leaves through the catch with the validation message.
            If ConfigurationIsValid(PolicyConfigInfo, Fields) Then
                If PolicyConfigInfo.Id = 0 Then
                    PolicyConfigInfo.Id = DAL.Insert(PolicyConfigInfo)
                End If
                ' The book reads a configuration by its CodSeq_t0, which Update writes and Insert does not.
                DAL.Update(PolicyConfigInfo)

                ' Validation already ensures the list has items. The field rows are replaced
                ' wholesale: every row for the Id is cleared, then each item is inserted again.
                If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                    DALFields.ClearFields(PolicyConfigInfo.Id)

                    Dim Enumerator As List(Of CLS_PolicyFieldConfigInfo).Enumerator = Fields.GetEnumerator()
                    Dim Item As CLS_PolicyFieldConfigInfo

                    While Enumerator.MoveNext()
                        Item = Enumerator.Current
                        ' Links each field to the header Id. Without this, fields of a new
                        ' configuration would keep a stale or zero ConfigurationId.
                        Item.ConfigurationId = PolicyConfigInfo.Id
                        DALFields.Insert(Item)
                    End While
                End If

                Return PolicyConfigInfo.Id
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("Error al salvar la configuración de política: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Soft delete: a positive Id such as 15 is stored as -15 through DAL.Update. The caller's
    ''' object keeps the negated Id. A negative Id is left as is and updated again.
    ''' </summary>
    Public Function Delete(PolicyConfigInfo As CLS_PolicyConfigInfo) As Boolean
        Try
            If PolicyConfigInfo IsNot Nothing AndAlso PolicyConfigInfo.Id <> 0 Then
                If PolicyConfigInfo.Id > 0 Then
                    PolicyConfigInfo.Id = PolicyConfigInfo.Id * -1
                End If

                DAL.Update(PolicyConfigInfo)

                Return True
            Else
                ' Nothing or Id 0 ends up here. The message is then wrapped once more by the catch
                ' below.
                Throw New Exception("No existe una configuración de agenda para eliminar.")
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("Error al eliminar la configuración de política: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Passes the header and field list to the data layer, which builds the grouped documents
    ''' table.
    ''' </summary>
    Public Function GetGroupHelpDocuments(PolicyConfigInfo As CLS_PolicyConfigInfo,
                                          PolicyFieldList As List(Of CLS_PolicyFieldConfigInfo)) As DataTable
        Return DAL.GetGroupHelpDocuments(PolicyConfigInfo, PolicyFieldList)
    End Function

#Region "IInternalBook"

    Public ReadOnly Property BookName As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.BookName
        Get
            Return "Catálogo de Polizas"
        End Get
    End Property

    Public ReadOnly Property BookDescription As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.BookDescription
        Get
            Return "Catalogo de Polizas"
        End Get
    End Property

    Public ReadOnly Property Version As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.Version
        Get
            Return "02.09.2010"
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements eBook.BusinessLayer.InternalBooks.IInternalBook.FixedHeaderTable
        Get
            ' Reads the class constant, which is True.
            Return CLS_PolicyBAL.m_FixedTableName
        End Get
    End Property

    ''' <summary>
    ''' Returns seven header fields, all with SectionType "E": IdConfiguracion, Serie, Documento,
    ''' Secuencia_Documento, Cuenta_Contable, Cargo and Abono. Each is mandatory and read-only.
    ''' TabIndex steps by 4 from 0, and Coord_Y steps by 20 from 5.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements eBook.BusinessLayer.InternalBooks.IInternalBook.GetTemplateFieldStruct
        Dim Result As CLS_Template_Field_Collection = Nothing

        Try
            Result = New CLS_Template_Field_Collection

            Dim Template_Field As New CLS_Template_Fields

            ' Only this first field sets BaseField and Unique. The later fields leave those
            ' properties at whatever CLS_Template_Fields sets by default.
            Template_Field.BaseField = 1
            Template_Field.Coord_X = 5
            Template_Field.Coord_Y = 5
            Template_Field.Description = "Configuración de tipo de póliza."
            Template_Field.FieldName = "IdConfiguracion"
            Template_Field.FieldType = "entero"
            Template_Field.isMandatory = True
            Template_Field.Length = 50
            Template_Field.Letter = ""
            Template_Field.Read_Only = True
            Template_Field.SectionType = "E"c
            Template_Field.TabIndex = 0
            Template_Field.Unique = True

            Result.Add(Template_Field)

            ' A fresh object is needed before each field is filled in. Reusing the added instance
            ' would overwrite the entry already in Result.
            Template_Field = New CLS_Template_Fields

            Template_Field.Coord_X = 5
            Template_Field.Coord_Y = 25
            Template_Field.Description = "Serie"
            Template_Field.FieldName = "Serie"
            Template_Field.FieldType = "di"
            Template_Field.isMandatory = True
            Template_Field.Length = 50
            Template_Field.Letter = ""
            Template_Field.Read_Only = True
            Template_Field.SectionType = "E"c
            Template_Field.TabIndex = 4

            Result.Add(Template_Field)

            Template_Field = New CLS_Template_Fields

            Template_Field.Coord_X = 5
            Template_Field.Coord_Y = 45
            Template_Field.Description = "Documento"
            Template_Field.FieldName = "Documento"
            Template_Field.FieldType = "entero"
            Template_Field.isMandatory = True
            Template_Field.Length = 50
            ' From Documento onward, fields carry the letters A through E in order. The first two
            ' fields have an empty letter.
            Template_Field.Letter = "A"
            Template_Field.Read_Only = True
            Template_Field.SectionType = "E"c
            Template_Field.TabIndex = 8

            Result.Add(Template_Field)

            Template_Field = New CLS_Template_Fields

            Template_Field.Coord_X = 5
            Template_Field.Coord_Y = 65
            Template_Field.Description = "Secuencia_Documento"
            Template_Field.FieldName = "Secuencia_Documento"
            Template_Field.FieldType = "entero"
            Template_Field.isMandatory = True
            Template_Field.Length = 50
            Template_Field.Letter = "B"
            Template_Field.Read_Only = True
            Template_Field.SectionType = "E"c
            Template_Field.TabIndex = 12

            Result.Add(Template_Field)

            Template_Field = New CLS_Template_Fields

            Template_Field.Coord_X = 5
            Template_Field.Coord_Y = 85
            Template_Field.Description = "Cuenta_Contable"
            Template_Field.FieldName = "Cuenta_Contable"
            Template_Field.FieldType = "di"
            Template_Field.isMandatory = True
            Template_Field.Length = 50
            Template_Field.Letter = "C"
            Template_Field.Read_Only = True
            Template_Field.SectionType = "E"c
            Template_Field.TabIndex = 16

            Result.Add(Template_Field)

            Template_Field = New CLS_Template_Fields

            Template_Field.Coord_X = 5
            Template_Field.Coord_Y = 105
            Template_Field.Description = "Cargo"
            Template_Field.FieldName = "Cargo"
            Template_Field.FieldType = "entero"
            Template_Field.isMandatory = True
            Template_Field.Length = 50
            Template_Field.Letter = "D"
            Template_Field.Read_Only = True
            Template_Field.SectionType = "E"c
            Template_Field.TabIndex = 20

            Result.Add(Template_Field)

            Template_Field = New CLS_Template_Fields

            Template_Field.Coord_X = 5
            Template_Field.Coord_Y = 125
            Template_Field.Description = "Abono"
            Template_Field.FieldName = "Abono"
            Template_Field.FieldType = "entero"
            Template_Field.isMandatory = True
            Template_Field.Length = 50
            Template_Field.Letter = "E"
            Template_Field.Read_Only = True
            Template_Field.SectionType = "E"c
            ' Next TabIndex after the Cargo field above.
            Template_Field.TabIndex = 24

            Result.Add(Template_Field)
        Catch ex As Exception
            Console.WriteLine("Error al retornar la plantilla de campos: " & ex.Message)
            Throw ex
        End Try

        Return Result
    End Function

#End Region

End Class
End Namespace
