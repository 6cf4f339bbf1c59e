' Turns a virtual book's connection settings and field list into data-layer configuration objects,
' and runs refresh and MS Access lookups for such books. Loading by id goes through the data-layer
' CLS_BookVirtual held in _BookVirtual, which Save, GetSimpleHelpTable and UpdateVirtualBook also
' use. Save rebuilds the key-column and field records from the public properties and
' FieldConfigurations, and asks the data layer to create the book only when its Id is 0.
' UpdateVirtualBook loads a book, then takes a stored-procedure path or a file path depending on
' the first key column's UseFile flag. The MS Access helpers check their arguments, pass the work
' to MSAccess, and rewrap any error in a new Exception with a Spanish message that is also written
' to the console.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess

Namespace eBook.BusinessLayer
    Public Class CLS_BookVirtual


#Region "--ATRIBUTES--"
        ''' <summary>
        ''' Data-layer object behind every operation; it stays Nothing after the parameterless
        ''' constructor until Save or GetSimpleHelpTable creates an empty one.
        ''' </summary>
        Private _BookVirtual As eBOOK.DataLayer.CLS_BookVirtual
        Private _FieldConfigurations As List(Of CLS_VirtualBookField)
#End Region

#Region "--PROPERTIES--"
        Public Property BookId As Integer
        Public Property BookName As String = String.Empty
        Public Property Server As String = String.Empty
        Public Property UserName As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property Database As String = String.Empty
        Public Property TableSchema As String = String.Empty
        Public Property TableName As String = String.Empty
        Public Property IsFileBased As Boolean
        Public Property FileName As String = String.Empty
        Public Property WorkSheetName As String = String.Empty

        ''' <summary>
        ''' Creates an empty list on first read, so callers can Add fields at once; assigning
        ''' Nothing makes the next read start a fresh empty list.
        ''' </summary>
        Public Property FieldConfigurations As List(Of CLS_VirtualBookField)
            Get
                If _FieldConfigurations Is Nothing Then
                    _FieldConfigurations = New List(Of CLS_VirtualBookField)
                End If
                Return _FieldConfigurations
            End Get
            Set(ByVal value As List(Of CLS_VirtualBookField))
                _FieldConfigurations = value
            End Set
        End Property

#End Region

#Region "--CONSTRUCTOR--"

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Only _BookVirtual is filled from the loaded data; the public properties such as BookName
        ''' keep their defaults.
        ''' </summary>
        Public Sub New(ByVal BookId As Integer)
            LoadVirtualBook(BookId)
        End Sub

#End Region

        Private Sub LoadVirtualBook(ByVal BookId As Integer)
            Try
                _BookVirtual = New eBOOK.DataLayer.CLS_BookVirtual(BookId)

                ' A book counts as found only if it has a positive Id and at least one key column;
                ' a Nothing Book or KeyCols would also throw here and be rewrapped in the same way
                ' by the Catch.
                If _BookVirtual.Book.Id <= 0 OrElse _BookVirtual.KeyCols.Length <= 0 Then
                    Throw New Exception("No se encontró el libro especificado")
                End If

            Catch ex As Exception
                ' The rethrown Exception carries only the message text, so callers cannot see the
                ' original exception type.
                Dim e As String = String.Format("Error al Crear Libro Electrónico [{0}]", ex.Message)
                Console.WriteLine(e)
                Throw New Exception(e)
            End Try
        End Sub

#Region "--PUBLIC FUNCTIONS--"

        ''' <summary>
        ''' Returns the result of CreateVirtualBook for a new book; when the loaded Book already has
        ''' a non-zero Id it returns 0 and makes no data-layer write call.
        ''' </summary>
        Public Function Save() As Integer
            Dim FielConf As eBOOK.DataLayer.CLS_FileVirtualConf
            Dim i As Integer 'Contador
            Dim lvValor As Integer 'Retorno del método
            Try
                'CREAR OBJETO DE ACCESO A DATOS SI NO EXISTE
                If _BookVirtual Is Nothing Then
                    _BookVirtual = New eBOOK.DataLayer.CLS_BookVirtual
                End If

                Dim GeneralConf As eBOOK.DataLayer.CLS_BookVirtual = _BookVirtual

                'SI EL LIBRO NO EXISTE
                If GeneralConf.Book Is Nothing Then
                    GeneralConf.Book = New eBOOK.EntityObjects.CLS_BookInfo
                    GeneralConf.Book.Name = BookName
                End If

                ' ReDim to -1 leaves an empty array, so key columns are rebuilt from the current
                ' FieldConfigurations on each save instead of being added to the loaded ones.
                ReDim GeneralConf.KeyCols(-1)

                ' Replaces any field records loaded from the data layer, for the same reason as
                ' KeyCols above.
                GeneralConf.FieldConfigurations = New List(Of eBOOK.DataLayer.CLS_FileVirtualConf)


                ' Only fields typed Clave, Numero, Fecha or Texto are carried over; fields of any
                ' other type are skipped without error.
                For i = 0 To FieldConfigurations.Count - 1 Step 1
                    Select Case FieldConfigurations(i).ColumnType
                        Case CLS_Template_Fields.eFieldTypes.Clave, CLS_Template_Fields.eFieldTypes.Numero, CLS_Template_Fields.eFieldTypes.Fecha, CLS_Template_Fields.eFieldTypes.Texto
                            If FieldConfigurations(i).IsKeyColumn Then
                                ' Grows the array by one slot: with 2 key columns already present,
                                ' ReDim Preserve (2) gives 3 elements and the new one goes at
                                ' index 2. Each key column gets its own full copy of the
                                ' connection settings.
                                ReDim Preserve GeneralConf.KeyCols(GeneralConf.KeyCols.Length)
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1) = New eBOOK.DataLayer.CLS_Conf_TransfVirtual

                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).FileName = FileName
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UCve_bloq = BookId
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UDatabase = Database
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UKeyCol = FieldConfigurations(i).ColumnName
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UPassword = Password

                                ' UseFile is set only for file-based books; UpdateVirtualBook
                                ' later compares the first key column's UseFile with 1 to choose
                                ' between the file path and the stored-procedure path.
                                If IsFileBased Then
                                    GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UseFile = 1
                                End If

                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UServidor = Server
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UTable = TableName
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UTableSchema = TableSchema
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).UUsuario = UserName
                                GeneralConf.KeyCols(GeneralConf.KeyCols.Length - 1).WorkSheet = WorkSheetName
                            End If

                            FielConf = New eBOOK.DataLayer.CLS_FileVirtualConf
                            FielConf.Cve_Bloq = BookId
                            FielConf.Des_Bloq = BookName
                            FielConf.Hoja_Trabajo = WorkSheetName
                            FielConf.Id_Doc = FieldConfigurations(i).TemplateId
                            ' Include and key flags are stored as the strings "1" and "0", not as
                            ' Booleans.
                            If FieldConfigurations(i).IncludeColumn Then
                                FielConf.Inc_Col = "1"
                            Else
                                FielConf.Inc_Col = "0"
                            End If

                            If FieldConfigurations(i).IsKeyColumn Then
                                FielConf.Key_Col = "1"
                            Else
                                FielConf.Key_Col = "0"
                            End If

                            FielConf.Nom_Col = FieldConfigurations(i).ColumnName
                            FielConf.Org_Col = FieldConfigurations(i).OriginalColumn


                            ' Clave and Fecha are stored by name, while Numero and Texto are both
                            ' stored as "0", so the two cannot be told apart in Tip_Col.
                            Select Case FieldConfigurations(i).ColumnType
                                Case CLS_Template_Fields.eFieldTypes.Clave
                                    FielConf.Tip_Col = "Clave"
                                Case CLS_Template_Fields.eFieldTypes.Fecha
                                    FielConf.Tip_Col = "Fecha"
                                Case CLS_Template_Fields.eFieldTypes.Numero
                                    FielConf.Tip_Col = "0"
                                Case CLS_Template_Fields.eFieldTypes.Texto
                                    FielConf.Tip_Col = "0"
                            End Select


                            FielConf.Ult_Archivo = FieldConfigurations(i).LastFileName
                            FielConf.Ult_Import = FieldConfigurations(i).LastImportDate

                            GeneralConf.FieldConfigurations.Add(FielConf)
                    End Select
                Next

                'SI EL LIBRO NO EXISTE, LO CREA
                If _BookVirtual.Book.Id = 0 Then
                    lvValor = _BookVirtual.CreateVirtualBook()
                Else
                    GeneralConf = Nothing
                End If

            Catch ex As Exception
                Dim e As String = "Error al Guardar Configuración de Libro " & ex.Message
                Console.WriteLine(e)
                Throw New Exception(e)
            End Try

            Return lvValor
        End Function

        ''' <summary>
        ''' Creates an empty data-layer object if needed, so the help table can be read from a new
        ''' instance without loading a book.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            If _BookVirtual Is Nothing Then
                _BookVirtual = New eBOOK.DataLayer.CLS_BookVirtual
            End If

            Return _BookVirtual.GetSimpleHelpTable()
        End Function

#End Region

#Region "--PUBLIC SHARED FUNCTIONS--"

        ''' <summary>
        ''' Loading through the constructor already throws for a missing book or one with no key
        ''' columns; the checks below add the IsVirtualBook test. Both paths pass the book's
        ''' ActualFolio to the data layer.
        ''' </summary>
        Public Shared Function UpdateVirtualBook(ByVal BookId As Integer) As Integer
            Dim _Book As eBOOK.DataLayer.CLS_BookVirtual
            Try
                _Book = New CLS_BookVirtual(BookId)._BookVirtual

                If Not _Book.Book.IsVirtualBook Then
                    Throw New Exception("El Libro no ha sido cargado correctamente")
                End If
                If _Book.KeyCols.Length > 0 Then
                    ' Any UseFile value other than 1 takes the database path: a new stored
                    ' procedure is generated first, and its name is read from the first key
                    ' column.
                    If _Book.KeyCols(0).UseFile <> 1 Then
                        ' A negative result from GenerateStoredProcedure is treated as failure; 0
                        ' or more lets the update go ahead.
                        If _Book.GenerateStoredProcedure() < 0 Then
                            Throw New Exception("No se pudo generar la siguiente versión del Procedimiento Almacendo")
                        End If

                        Return eBOOK.DataLayer.CLS_BookVirtual.UpdateBookVirtual(BookId, _Book.Book.ActualFolio, _Book.KeyCols(0).UStoredProcedure)
                    Else
                        ' The file path passes every key column and the column configuration, not
                        ' just the first key column.
                        Return eBOOK.DataLayer.CLS_BookVirtual.UpdateFileVirtualBook(BookId, _Book.Book.ActualFolio, _Book.KeyCols, _Book.ColConf)
                    End If
                Else
                    Throw New Exception("No se pudo cargar la configuración del libro")
                End If
            Catch ex As Exception
                ' The message names the method that threw, taken from TargetSite, followed by the
                ' original message.
                Throw New Exception("Error al ejecutar el método " & ex.TargetSite.Name & " [" & ex.Message)
            End Try
        End Function

        Public Shared Function TestMSAccessConnection(ByVal MdbFile As String, ByVal Password As String) As Boolean
            Try
                ' The path must be non-blank and point to an existing file before MSAccess is
                ' called; otherwise the not-selected error is raised and then rewrapped by the
                ' Catch.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim() <> String.Empty AndAlso IO.File.Exists(MdbFile) Then
                    Return MSAccess.TestConnection(MdbFile, Password)
                Else
                    Throw New Exception("No se ha seleccionado el archivo MDB a verificar. Por favor intente nuevamente.")
                End If
            Catch ex As Exception
                Dim e = "Error al Verificar Conexión a MSAccess: " & ex.Message
                Console.WriteLine(e)
                Throw New Exception(e)
            End Try
        End Function

        Public Shared Function GetMSAccessTableCatalog(ByVal MdbFile As String, ByVal Password As String) As List(Of String)
            Try
                ' Uses the same file checks as TestMSAccessConnection, then returns the table
                ' names that MSAccess reports.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim() <> String.Empty AndAlso IO.File.Exists(MdbFile) Then
                    Return MSAccess.GetTableCatalog(MdbFile, Password)
                Else
                    Throw New Exception("No se ha seleccionado el archivo MDB a verificar. Por favor intente nuevamente.")
                End If
            Catch ex As Exception
                Dim e = "Error al Obtener Catálogo de Tablas de MSAccess: " & ex.Message
                Console.WriteLine(e)
                Throw New Exception(e)
            End Try
        End Function

        Public Shared Function GetMsAccessTop100PreviewDatatable(ByVal MdbFile As String, ByVal Password As String, ByVal TableName As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Dim lvValor As DataTable = Nothing

            Try
                ' Unlike the two methods above, this does not check that the file exists, but it
                ' does require a non-blank table name. The ByRef progress values are passed
                ' straight to MSAccess, which may update them for the caller.
                If MdbFile IsNot Nothing AndAlso MdbFile.Trim() <> String.Empty AndAlso TableName IsNot Nothing AndAlso TableName.Trim() <> String.Empty Then
                    Return MSAccess.GetTop100DataTable(MdbFile, Password, TableName, ProgressMaximum, ProgressValue)
                Else
                    Throw New Exception("No se ha seleccionado el archivo MDB a verificar. Por favor intente nuevamente.")
                End If

            Catch ex As Exception
                Console.WriteLine("Error al Recuperar Vista Previa: " & ex.Message)
                Throw New Exception("Error al Recuperar Vista Previa: " & ex.Message)
            End Try

            Return lvValor
        End Function


#End Region



    End Class
End Namespace
