' Maps one column definition of a virtual book between the data-layer record CLS_FileVirtualConf,
' which holds its values as text codes, and typed properties. The constructors fill the properties
' through LoadFrom, which also keeps the record in _fileConf. Save copies the properties back into
' that record, or into a new one, and then inserts or updates it depending on Id. FindBy turns an
' instance into a search record that holds only the fields differing from a fresh instance, and
' wraps each matching record in a new instance. Every method logs a failure to the console and
' rethrows it with its method name as a prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer
    Public Class CLS_VirtualBookField

#Region "Properties"
        ''' <summary>
        ''' Gets or sets the value for Id.
        ''' </summary>
        ''' <value>Id new value</value>
        Property Id As Integer
            Get
                Return _id
            End Get
            Set(value As Integer)
                _id = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for VirtualBookId.
        ''' </summary>
        ''' <value>VirtualBookId new value</value>
        Property VirtualBookId As Integer
            Get
                Return _virtualBookId
            End Get
            Set(value As Integer)
                _virtualBookId = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for TemplateId.
        ''' </summary>
        ''' <value>TemplateId new value</value>
        Property TemplateId As Integer
            Get
                Return _templateId
            End Get
            Set(value As Integer)
                _templateId = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for WorkSheet.
        ''' </summary>
        ''' <value>WorkSheet new value</value>
        Property WorkSheet As String
            Get
                Return _workSheet
            End Get
            Set(value As String)
                _workSheet = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for BookDescription.
        ''' </summary>
        ''' <value>BookDescription new value</value>
        Property BookDescription As String
            Get
                Return _bookDescription
            End Get
            Set(value As String)
                _bookDescription = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for LastImportDate.
        ''' </summary>
        ''' <value>LastImportDate new value</value>
        Property LastImportDate As DateTime
            Get
                Return _lastImportDate
            End Get
            Set(value As DateTime)
                _lastImportDate = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for LastFileName.
        ''' </summary>
        ''' <value>LastFileName new value</value>
        Property LastFileName As String
            Get
                Return _lastFileName
            End Get
            Set(value As String)
                _lastFileName = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for IncludeColumn.
        ''' </summary>
        ''' <value>IncludeColumn new value</value>
        Property IncludeColumn As Boolean
            Get
                Return _includeColumn
            End Get
            Set(value As Boolean)
                _includeColumn = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for ColumnName.
        ''' </summary>
        ''' <value>ColumnName new value</value>
        Property ColumnName As String
            Get
                Return _columnName
            End Get
            Set(value As String)
                _columnName = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for ColumnType.
        ''' </summary>
        ''' <value>ColumnType new value</value>
        Property ColumnType As CLS_Template_Fields.eFieldTypes
            Get
                Return _columnType
            End Get
            Set(value As CLS_Template_Fields.eFieldTypes)
                _columnType = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for IsKeyColumn.
        ''' </summary>
        ''' <value>IsKeyColumn new value</value>
        Property IsKeyColumn As String
            Get
                ' Held as text rather than Boolean. LoadFrom assigns True here, which is stored as
                ' its text form. Save reads it back with CBool, and an empty value means the
                ' column is not a key.
                Return _isKeyColumn
            End Get
            Set(value As String)
                _isKeyColumn = value
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets the value for OriginalColumn.
        ''' </summary>
        ''' <value>OriginalColumn new value</value>
        Property OriginalColumn As String
            Get
                Return _originalColumn
            End Get
            Set(value As String)
                _originalColumn = value
            End Set
        End Property

#End Region
#Region "Ctor"
        ''' <summary>
        ''' Leaves every property at its field default. FindBy uses such an instance as the baseline
        ''' for what counts as an unset criterion.
        ''' </summary>
        Public Sub New()
            ' at the moment, nothing to do 
        End Sub
        ''' <summary>
        ''' Builds the data-layer record from the given Id, then copies its values in through
        ''' LoadFrom.
        ''' </summary>
        Public Sub New(Id As Integer)
            Dim tmpCfg As New CLS_FileVirtualConf(Id)
            Me.LoadFrom(tmpCfg)
        End Sub
        ''' <summary>
        ''' Wraps an existing record, as FindBy does for each match. A Nothing record leaves all
        ''' defaults in place.
        ''' </summary>
        Public Sub New(VirtualBookColumn As CLS_FileVirtualConf)
            Me.LoadFrom(VirtualBookColumn)
        End Sub
#End Region
#Region "METHODS"
        ''' <summary>
        ''' Copies every column of the record into the properties and keeps the record, so a later
        ''' Save updates that same object. Text codes are matched after Trim and ToUpper, so " texto
        ''' " and "Texto" both give Texto.
        ''' </summary>
        Private Sub LoadFrom(conf As CLS_FileVirtualConf)
            Try
                If Not conf Is Nothing Then
                    With Me
                        ._fileConf = conf
                        .BookDescription = conf.Des_Bloq
                        .ColumnName = conf.Nom_Col
                        ' A type text outside the four known codes matches no case and leaves
                        ' ColumnType at its default.
                        Select Case conf.Tip_Col.Trim.ToUpper
                            Case "TEXTO"
                                .ColumnType = CLS_Template_Fields.eFieldTypes.Texto
                            Case "FECHA"
                                .ColumnType = CLS_Template_Fields.eFieldTypes.Fecha
                            Case "CLAVE"
                                .ColumnType = CLS_Template_Fields.eFieldTypes.Clave
                            Case "NUMERO"
                                .ColumnType = CLS_Template_Fields.eFieldTypes.Numero
                        End Select
                        .Id = conf.Id
                        ' Any value other than NO marks the column as included, for example "Si"
                        ' or an empty string. "no" also counts as NO after ToUpper, and then
                        ' IncludeColumn stays at its default False.
                        If Not conf.Inc_Col.Trim.ToUpper = "NO" Then .IncludeColumn = True
                        ' Only SI sets the key flag, which is stored as the text of True. Any
                        ' other value leaves IsKeyColumn empty, and Save later writes that as No.
                        If conf.Key_Col.Trim.ToUpper = "SI" Then .IsKeyColumn = True
                        .LastFileName = conf.Ult_Archivo
                        .LastImportDate = conf.Ult_Import
                        .OriginalColumn = conf.Org_Col
                        .TemplateId = conf.Id_Doc
                        .VirtualBookId = conf.Cve_Bloq
                        .WorkSheet = conf.Hoja_Trabajo
                    End With
                End If
            Catch ex As Exception
                ' The original exception is reduced to its message. Callers receive a plain
                ' Exception with the method name as a prefix.
                Dim msg As String = "CLS_VirtualBookField.LoadFrom::Error -> " & ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub
        ''' <summary>
        ''' Writes the properties into the kept record, or into a fresh record when the object was
        ''' built without one. It returns whatever Insert or Update returns.
        ''' </summary>
        Public Function Save() As Integer
            Dim itm As Integer = 0
            Try
                If _fileConf Is Nothing Then _fileConf = New CLS_FileVirtualConf
                With _fileConf
                    .Cve_Bloq = Me.VirtualBookId
                    .Des_Bloq = Me.BookDescription
                    .Hoja_Trabajo = Me.WorkSheet
                    .Id = Me.Id
                    .Id_Doc = Me.TemplateId
                    ' Flags are written back in the mixed-case form Si/No. LoadFrom compares them
                    ' case-insensitively, so a round trip keeps their meaning.
                    If Me.IncludeColumn Then
                        .Inc_Col = "Si"
                    Else
                        .Inc_Col = "No"
                    End If
                    ' The empty check comes first because CBool of an empty string throws. A value
                    ' like "True" gives Si, while text that CBool cannot read raises an error and
                    ' ends in the Catch below.
                    If Not String.IsNullOrEmpty(Me.IsKeyColumn) AndAlso CBool(Me.IsKeyColumn) Then
                        .Key_Col = "Si"
                    Else
                        .Key_Col = "No"
                    End If
                    .Nom_Col = Me.ColumnName
                    .Org_Col = Me.OriginalColumn
                    ' Mirrors the mapping in LoadFrom. A ColumnType outside the four cases leaves
                    ' Tip_Col as it already was in the record.
                    Select Case Me.ColumnType
                        Case CLS_Template_Fields.eFieldTypes.Clave
                            .Tip_Col = "CLAVE"
                        Case CLS_Template_Fields.eFieldTypes.Fecha
                            .Tip_Col = "FECHA"
                        Case CLS_Template_Fields.eFieldTypes.Numero
                            .Tip_Col = "NUMERO"
                        Case CLS_Template_Fields.eFieldTypes.Texto
                            .Tip_Col = "TEXTO"
                    End Select
                    .Ult_Archivo = Me.LastFileName
                    .Ult_Import = Me.LastImportDate
                    ' Id 0 is taken as not yet stored and is inserted; any other Id updates. The
                    ' returned value is passed back as is, and this object's Id is left unchanged.
                    If Me.Id = 0 Then
                        itm = .Insert
                    Else
                        itm = .Update
                    End If
                End With
            Catch ex As Exception
                Dim Msg As String = "CLS_VirtualBookField.Save::Error -> " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return itm
        End Function

        ''' <summary>
        ''' Demanda los campos almacenados que coincidan con los criterios de búsqueda
        ''' </summary>
        ''' <param name="ColumnCfg">Objeto con los criterios de búsqueda</param>
        Shared Function FindBy(ColumnCfg As CLS_VirtualBookField) As List(Of CLS_VirtualBookField)
            ' Stays Nothing unless at least one record matches. Callers therefore get Nothing, not
            ' an empty list, when no criteria object is given or nothing is found.
            Dim itm As List(Of CLS_VirtualBookField) = Nothing
            Try
                If Not ColumnCfg Is Nothing Then
                    ' _Col is a fresh instance whose defaults mark a field as unset, and only
                    ' fields that differ from it become criteria. Example: BookDescription "
                    ' Ventas " differs from the empty default and is sent as "Ventas". Id 0 or
                    ' IncludeColumn False equal the defaults, so they add no criterion and cannot
                    ' be searched for.
                    Dim _Col As New CLS_VirtualBookField
                    Dim ColCfg As New CLS_FileVirtualConf
                    With ColumnCfg
                        ' Text fields are compared after Trim and ToUpper, so a value made only of
                        ' spaces counts as unset.
                        If Not .BookDescription.Trim.ToUpper = _Col.BookDescription.Trim.ToUpper Then
                            ColCfg.Des_Bloq = .BookDescription.Trim
                        End If
                        If Not .ColumnName.Trim.ToUpper = _Col.ColumnName.Trim.ToUpper Then
                            ColCfg.Nom_Col = .ColumnName.Trim
                        End If
                        If Not .ColumnType = _Col.ColumnType Then
                            Select Case .ColumnType
                                Case CLS_Template_Fields.eFieldTypes.Clave
                                    ColCfg.Tip_Col = "CLAVE"
                                Case CLS_Template_Fields.eFieldTypes.Fecha
                                    ColCfg.Tip_Col = "FECHA"
                                Case CLS_Template_Fields.eFieldTypes.Numero
                                    ColCfg.Tip_Col = "NUMERO"
                                Case CLS_Template_Fields.eFieldTypes.Texto
                                    ColCfg.Tip_Col = "TEXTO"
                            End Select
                        End If
                        If Not .Id = _Col.Id Then ColCfg.Id = .Id
                        If Not .IncludeColumn = _Col.IncludeColumn Then
                            If .IncludeColumn Then
                                ColCfg.Inc_Col = "Si"
                            Else
                                ColCfg.Inc_Col = "No"
                            End If
                        End If
                        ' IsKeyColumn is compared as text against the empty default and then read
                        ' as a Boolean, so "True" filters on Si and "False" on No.
                        If Not .IsKeyColumn = _Col.IsKeyColumn Then
                            If .IsKeyColumn Then
                                ColCfg.Key_Col = "Si"
                            Else
                                ColCfg.Key_Col = "No"
                            End If
                        End If
                        If Not .LastFileName.Trim.ToUpper = _Col.LastFileName.Trim.ToUpper Then
                            ColCfg.Ult_Archivo = .LastFileName.Trim
                        End If
                        If Not .OriginalColumn.Trim.ToUpper = _Col.OriginalColumn.Trim.ToUpper Then
                            ' Unlike the other text criteria, OriginalColumn is sent uppercased as
                            ' well as trimmed.
                            ColCfg.Org_Col = .OriginalColumn.Trim.ToUpper
                        End If
                        If Not .TemplateId = _Col.TemplateId Then
                            ColCfg.Id_Doc = .TemplateId
                        End If
                        If Not .VirtualBookId = _Col.VirtualBookId Then
                            ColCfg.Cve_Bloq = .VirtualBookId
                        End If
                        If Not .WorkSheet.Trim.ToUpper = _Col.WorkSheet.Trim.ToUpper Then
                            ColCfg.Hoja_Trabajo = .WorkSheet.Trim
                        End If
                    End With
                    ' LastImportDate is never used as a criterion. The filled search record goes
                    ' to the data layer, and each non-null result is wrapped through the record
                    ' constructor, which runs LoadFrom on it.
                    Dim Tmp As List(Of CLS_FileVirtualConf) = CLS_FileVirtualConf.FindBy(ColCfg)
                    If Not Tmp Is Nothing AndAlso Tmp.Count > 0 Then
                        itm = New List(Of CLS_VirtualBookField)
                        For Each r As CLS_FileVirtualConf In Tmp
                            If Not r Is Nothing Then itm.Add(New CLS_VirtualBookField(r))
                        Next
                    End If
                End If
            Catch ex As Exception
                Dim Msg As String = "CLS_VirtualBookField.FindBy::Error -> " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return itm
        End Function
#End Region
#Region "Variables y Estructuras"
        ''' <summary>
        ''' The record last loaded, or the one created by Save. Save reuses it, so an update goes
        ''' through the same data-layer object that LoadFrom read.
        ''' </summary>
        Dim _fileConf As CLS_FileVirtualConf
        Dim _id As Integer
        Dim _virtualBookId As Integer
        Dim _templateId As Integer
        Dim _workSheet As String = String.Empty
        Dim _bookDescription As String = String.Empty
        ''' <summary>
        ''' A new instance starts with the current time as its import date. A Save without setting
        ''' LastImportDate therefore writes the construction time.
        ''' </summary>
        Dim _lastImportDate As DateTime = Now
        Dim _lastFileName As String = String.Empty
        Dim _includeColumn As Boolean
        Dim _columnName As String = String.Empty
        Dim _columnType As CLS_Template_Fields.eFieldTypes
        Dim _isKeyColumn As String = String.Empty
        Dim _originalColumn As String = String.Empty
#End Region
    End Class
End Namespace
