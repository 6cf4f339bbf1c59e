' Uses reflection to copy the public properties of any object to and from a single DataRow, and
' keeps one object as a one-row table in an XML file. FillEntityObject and GetEntityRow both
' resolve each column name through FindFieldMapped and fall back to the property name. Both store
' a Color as its ARGB integer and a TimeSpan as text. The nested EntityXml resolves its file in
' CheckFiles. Load then fills the object from the first row of the named table, or writes the
' object out when the file or the table is absent, and Save rewrites the file from the object.
Imports System.Reflection

Namespace BusinessLayer
''' <summary>
''' Clase que permite cargar un objeto entidad con la informacion un xml expuesto por la clase EntityXml
''' </summary>
Public Class CLS_EntityObject

    ''' <summary>
    ''' Permite agregar un mapeo de campos entre las propiedades del objeto a lo que trae el datarow
    ''' </summary>
    ''' <value>Diccionario con el nombre del campo real como llave y el nombre del alias como valor</value>
    ''' <returns>Recupera el diccionario Actual</returns>
    Public Property FieldMapping As Collections.Hashtable
    ''' <summary>
    ''' Permite cargar las propiedades del objeto entidad con la informacion del datarow
    ''' </summary>
    ''' <param name="EntityObject"></param>
    ''' <param name="Row"></param>
    Public Sub FillEntityObject(ByRef EntityObject As Object, ByVal Row As DataRow)
        ' Any failure, including a failed type conversion, is rethrown below as a plain Exception
        ' that carries only the inner message.
        Try


            ' A public property whose column is missing from the row keeps its current value.
            For Each p As PropertyInfo In EntityObject.GetType.GetProperties

                Dim FieldName As String = Me.FindFieldMapped(p.Name)

                ' With FieldMapping {"Nombre" -> "NOM"}, property Nombre reads column NOM, while
                ' an unmapped property Edad reads column Edad.
                If FieldName Is Nothing Then FieldName = p.Name

                ' When Row is Nothing, the object is left unchanged instead of causing an error.
                If Row IsNot Nothing AndAlso Row.Table.Columns.Contains(FieldName) Then


                    ' The cell is first converted to the stored form, an Integer for Color and a
                    ' String for TimeSpan, and is turned into the property type afterwards.
                    Dim oType As Type = p.PropertyType
                    Select Case p.PropertyType

                        Case GetType(System.Drawing.Color)
                            oType = GetType(Integer)

                        Case GetType(System.TimeSpan)
                            oType = GetType(String)

                    End Select

                    Dim dValue = Row.Item(FieldName)

                    ' A null cell becomes an empty string only for text targets. Null cells of any
                    ' other type reach CTypeDynamic as Nothing and take the type's default value.
                    If IsDBNull(dValue) AndAlso oType = GetType(String) Then
                        dValue = String.Empty
                    ElseIf IsDBNull(dValue) Then
                        dValue = Nothing
                    End If

                    ' A Nullable target with a value is converted to its underlying type, so "5"
                    ' becomes Integer 5 for an Integer? property. A null cell keeps the Nullable
                    ' type and so yields Nothing rather than 0.
                    Dim Value = CTypeDynamic(dValue, If(dValue Is Nothing, oType, If(Nullable.GetUnderlyingType(oType), oType)))

                    Select Case p.PropertyType

                        Case GetType(String)
                            If Value Is Nothing OrElse IsDBNull(Value) OrElse String.IsNullOrEmpty(Value) Then Value = String.Empty

                        Case GetType(Boolean)
                            If Value Is Nothing OrElse IsDBNull(Value) OrElse String.IsNullOrEmpty(Value) Then Value = False

                        Case GetType(System.Drawing.Color)
                            ' A null cell arrives here as 0, so the property gets
                            ' Color.FromArgb(0), whose four ARGB channels are all zero.
                            Value = System.Drawing.Color.FromArgb(CInt(Value))

                        Case GetType(System.TimeSpan)
                            ' This reads text such as "01:30:00". A null cell has become an empty
                            ' string by now, which Parse rejects, so that failure is rethrown.
                            Value = TimeSpan.Parse(Value.ToString)

                    End Select

                    ' A property with no setter is skipped even when a matching column exists.
                    If p.CanWrite Then p.SetValue(EntityObject, Value, Nothing)
                End If
            Next
        Catch ex As Exception
            ' The original exception type and stack are replaced by this message.
            Throw New Exception(String.Format("Error al cargar entidad del objeto:{0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Permite convertir las propiedades del objeto en Un DataRow
    ''' </summary>
    ''' <param name="EntityObject"></param>
    ''' <returns></returns>
    Public Function GetEntityRow(ByVal EntityObject As Object) As DataRow
        Try


            ' Each call builds a new unnamed table. It gains one column per distinct field name
            ' while the properties are visited, and the row stays detached until WriteEnityObject
            ' adds it.
            Dim Row As DataRow = New DataTable().NewRow

            For Each p As PropertyInfo In EntityObject.GetType.GetProperties

                Dim FieldName As String = Me.FindFieldMapped(p.Name)

                If FieldName Is Nothing Then FieldName = p.Name

                Dim oType As Type = p.PropertyType
                Select Case p.PropertyType

                    Case GetType(System.Drawing.Color)
                        oType = GetType(Integer)

                    Case GetType(System.TimeSpan)
                        oType = GetType(String)

                End Select

                If Not Row.Table.Columns.Contains(FieldName) Then
                    ' DataColumn does not accept Nullable(Of T), so an Integer? property gets an
                    ' Integer column.
                    Row.Table.Columns.Add(FieldName, If(Nullable.GetUnderlyingType(oType), oType))
                End If

                Dim Value = p.GetValue(EntityObject, Nothing)

                Select Case p.PropertyType

                    Case GetType(String)
                        ' A null string is stored as an empty string, not as DBNull.
                        If Value Is Nothing OrElse IsDBNull(Value) OrElse String.IsNullOrEmpty(Value) Then Value = String.Empty

                    Case GetType(System.Drawing.Color)
                        ' Late-bound ToArgb stores the colour as a signed integer; opaque red
                        ' becomes -65536.
                        Value = Value.ToArgb

                    Case GetType(System.TimeSpan)
                        ' A TimeSpan of 1 h 30 min is stored as "01:30:00", which TimeSpan.Parse
                        ' in FillEntityObject reads back.
                        Value = Value.ToString

                End Select

                ' Nothing, such as an empty Nullable or a null object reference, is written as
                ' DBNull.
                Row.Item(FieldName) = If(Value, DBNull.Value)
            Next


            Return Row
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener Row de entidad:{0}", ex.Message))
        End Try

    End Function
    ''' <summary>
    ''' Returns the alias only when FieldMapping is set, the key is non-blank and present, and the
    ''' alias is non-blank. Otherwise it returns Nothing, and callers then use the property name.
    ''' </summary>
    Public Function FindFieldMapped(ByVal FieldName As String) As String
        Try

            If Me.FieldMapping IsNot Nothing AndAlso FieldName IsNot Nothing AndAlso Not String.IsNullOrEmpty(FieldName.Trim) AndAlso Me.FieldMapping.ContainsKey(FieldName) Then

                Dim newFieldName As String = Me.FieldMapping.Item(FieldName)

                If newFieldName IsNot Nothing AndAlso Not String.IsNullOrEmpty(newFieldName.Trim) Then
                    Return newFieldName
                End If

            End If

            Return Nothing

        Catch ex As Exception
            Throw New Exception(String.Format("Error al buscar el campo mapeado: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Each instance owns its own CLS_EntityObject, which holds the field mapping used by both Load
    ''' and Save.
    ''' </summary>
    Public Class EntityXml

        Private mEntityObject As CLS_EntityObject

        Private mFilePath As String
        Public ReadOnly Property FilePath As String
            Get
                Return Me.mFilePath
            End Get
        End Property

        Private mFileName As String
        Public ReadOnly Property FileName As String
            Get
                Return Me.mFileName
            End Get
        End Property
        Private mTableName As String
        Public ReadOnly Property TableName As String
            Get
                Return Me.mTableName
            End Get
        End Property
        Private mDatasetName As String
        Public ReadOnly Property DataSetName As String
            Get
                Return Me.mDatasetName
            End Get
        End Property
        Private mFullFileName As String
        Public ReadOnly Property FullFileName As String
            Get
                Return Me.mFullFileName
            End Get
        End Property

        Private mEntityDataSet As DataSet
        Public ReadOnly Property EntityDataSet As DataSet
            Get
                Return Me.mEntityDataSet
            End Get
        End Property

        ''' <summary>
        ''' The value is passed through to the inner mapper, so a mapping set here changes the
        ''' column names in both reading and writing.
        ''' </summary>
        Public Property FieldMapping As Collections.Hashtable
            Get
                Return Me.mEntityObject.FieldMapping
            End Get
            Set(value As Collections.Hashtable)
                Me.mEntityObject.FieldMapping = value
            End Set
        End Property
        ''' <summary>
        ''' CheckFiles fills in the defaults, so this instance uses objetoEntidad.xml in the current
        ''' directory and creates that directory if needed.
        ''' </summary>
        Public Sub New()
            Me.mEntityObject = New CLS_EntityObject
            CheckFiles()
        End Sub
        ''' <summary>
        ''' Blank arguments are resolved right away by CheckFiles for the path and file name, and on
        ''' first use for the data set and table names.
        ''' </summary>
        Public Sub New(ByVal FileName As String, ByVal FilePath As String, ByVal DataSetName As String, ByVal TableName As String)
            Me.mFileName = FileName
            Me.mFilePath = FilePath
            Me.mTableName = TableName
            Me.mDatasetName = DataSetName
            Me.mEntityObject = New CLS_EntityObject

            CheckFiles()


        End Sub
        ''' <summary>
        ''' Permite cargar un objeto entidad con los datos de un XML
        ''' </summary>
        ''' <param name="EntityObject"></param>
        Public Sub Load(ByRef EntityObject As Object)


            Dim oDataSet As DataSet

            ' The data set name becomes the root element of the written XML, and a blank name
            ' takes the file name.
            If Me.mDatasetName Is Nothing OrElse String.IsNullOrEmpty(Me.mDatasetName.Trim) Then Me.mDatasetName = Me.mFileName

            oDataSet = New DataSet(Me.mDatasetName)

            Try


                ' When the file does not exist yet, the object's current values become its initial
                ' content, and the object itself is not changed.
                If Not CheckFiles() Then
                    WriteEnityObject(EntityObject, oDataSet)
                Else


                    'Se carga fisicamete el xml
                    oDataSet.ReadXml(Me.mFullFileName)

                    ''Si no esta definifico el nombre de la tabla se trae el nombre de la entidad  (La Entidad sirve como identificador del xml)
                    If Me.mTableName Is Nothing OrElse String.IsNullOrEmpty(Me.mTableName) Then Me.mTableName = EntityObject.GetType.Name

                    If oDataSet IsNot Nothing Then

                        ' Only the first row is read. When the table is absent, the object's row
                        ' is added beside the tables just read, so the rewritten file keeps them.
                        If oDataSet.Tables.Count > 0 AndAlso oDataSet.Tables.Contains(Me.mTableName) AndAlso oDataSet.Tables.Item(Me.mTableName).Rows.Count > 0 Then


                            'Se vacian los datos al objeto

                            Me.mEntityObject.FillEntityObject(EntityObject, oDataSet.Tables(Me.mTableName).Rows(0))


                        Else

                            WriteEnityObject(EntityObject, oDataSet)

                        End If
                    Else
                        Throw New Exception("El DataTable se encuentra vacio")
                    End If

                End If

            Catch ex As Exception

                Throw New Exception(String.Format("Error al cargar el objeto entidad [{0}]", ex.Message))
            Finally
                ' This runs on failure as well. EntityDataSet ends up referring to this call's
                ' data set after Dispose has been called on it and on the one it replaces.
                If Me.mEntityDataSet IsNot Nothing Then Me.mEntityDataSet.Dispose()
                Me.mEntityDataSet = oDataSet
                oDataSet.Dispose()
            End Try
        End Sub
        ''' <summary>
        ''' Guarda las prpiedades del objeto en un XML
        ''' </summary>
        ''' <param name="EntityObject"></param>
        Public Sub Save(ByVal EntityObject As Object)
            Dim oDataSet As DataSet

            ' Uses the same name fallback as Load, so both write the same root element.
            If Me.mDatasetName Is Nothing OrElse String.IsNullOrEmpty(Me.mDatasetName.Trim) Then Me.mDatasetName = Me.mFileName

            oDataSet = New DataSet(Me.mDatasetName)

            Try
                ' The return value is not used here, because Save writes whether or not the file
                ' already exists.
                CheckFiles()
                WriteEnityObject(EntityObject, oDataSet)

            Catch ex As Exception
                Throw New Exception(String.Format("Error al cargar el objeto entidad:{0}", ex.Message))
            Finally
                If Me.mEntityDataSet IsNot Nothing Then Me.mEntityDataSet.Dispose()
                Me.mEntityDataSet = oDataSet
                oDataSet.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' WriteXml here writes no schema, so a later ReadXml infers text columns, which is why
        ''' FillEntityObject converts every cell. DBNull values are left out of the XML, so such a
        ''' column can be absent on reading, and its property then keeps its value.
        ''' </summary>
        Private Sub WriteEnityObject(ByVal EntityObject As Object, ByRef oDataSet As DataSet)
            Dim oRow As DataRow

            Try


                ' The class name is the default table name; a Configuracion object is stored under
                ' a Configuracion element.
                If Me.mTableName Is Nothing OrElse String.IsNullOrEmpty(Me.mTableName) Then Me.mTableName = EntityObject.GetType.Name


                oRow = Me.mEntityObject.GetEntityRow(EntityObject)

                ' The table name must be set before the table joins the data set, because Load
                ' looks up the element by this name.
                oRow.Table.TableName = Me.mTableName
                ' The row was created detached, so it has to be added to its own table to appear
                ' in the XML.
                oRow.Table.Rows.Add(oRow)
                'Se agrega la informacion la XML
                oDataSet.Tables.Add(oRow.Table)


                'Chequeamos si existe o no

                If Not IO.File.Exists(Me.mFullFileName) Then
                    'No existe

                    IO.File.Create(Me.mFullFileName).Close()

                End If

                'Se guarda informacion del dataset
                oDataSet.WriteXml(Me.mFullFileName)


            Catch ex As Exception
                Throw New Exception(String.Format("Error al cargar el objeto entidad:{0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Fills in the defaults, builds FullFileName, creates the directory, and reports whether
        ''' the XML file exists.
        ''' </summary>
        Private Function CheckFiles() As Boolean
            Try


                ' The current directory is read at each call, so a later directory change affects
                ' only blank paths resolved afterwards.
                If Me.mFilePath Is Nothing OrElse String.IsNullOrEmpty(Me.mFilePath) Then
                    'Si no indica el directorio toma el actual directorio
                    Me.mFilePath = Environment.CurrentDirectory

                End If


                If Me.mFileName Is Nothing OrElse String.IsNullOrEmpty(Me.mFileName) Then
                    'SI no indican nombre, lo creamos con el "objetoEntidad"

                    Me.mFileName = "objetoEntidad"

                End If


                ' The extension is always forced to .xml; FileName "config.dat" under path "Datos"
                ' gives Datos\config.xml.
                Me.mFullFileName = IO.Path.Combine(Me.mFilePath, String.Format("{0}.xml", IO.Path.GetFileNameWithoutExtension(Me.mFileName)))

                ' The directory is created even when the caller is only checking for the file, so
                ' that the later write does not fail.
                If Not IO.Directory.Exists(Me.mFilePath) Then
                    IO.Directory.CreateDirectory(Me.mFilePath)
                End If

                Return IO.File.Exists(Me.mFullFileName)
            Catch ex As Exception
                Throw New Exception(String.Format("Error al chequear archivo de configuracion:{0}", ex.Message))

            End Try
        End Function
    End Class
End Class
End Namespace
