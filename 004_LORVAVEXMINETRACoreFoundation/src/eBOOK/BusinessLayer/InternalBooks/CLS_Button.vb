' Exposes button configuration, stored under the internal book name iProcess, through calls on
' CLS_ButtonInfo objects that pass through to the data-layer type CLS_Button. Save validates the
' entity first and picks insert or update by whether Id is 0. Icon images follow a separate path
' as file attachments. Both icon methods look up this book's id from BookName through CLS_Book.
' They address the attachment by book id, header section, process id and the field name "Icono".
' Copy duplicates an entity through CLS_Reflection, and GetTemplateFieldStruct describes the
' header fields a form lays out for a button.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_Button
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' BookName returns this value, and the icon methods pass it to CLS_Book.GetId. Changing it
        ''' therefore changes which book the icon attachments are filed under.
        ''' </summary>
        Public Shadows Const m_BookName As String = "iProcess"
        Public Shadows Const m_BookDescription As String = "Configuracion de Procesos"
        ''' <summary>
        ''' FixedHeaderTable reports this value; Shadows makes references through CLS_Button resolve
        ''' here.
        ''' </summary>
        Public Shadows Const m_FixedTableName As Boolean = True

        '****************************************
        '*** Interface implementations
        '****************************************
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        '***********************************
        '*** Custom business rules
        '***********************************
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_ButtonInfo
            ' Instance wrapper over the shared data-layer lookup by primary id; the id is not
            ' range-checked here.
            Return eBOOK.DataLayer.InternalBooks.CLS_Button.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Looks up a button by program, section and prompt, the same three values CheckEntity
        ''' requires to be non-empty before a save.
        ''' </summary>
        Public Function GetEntityObject(ByVal ProgramName As String,
                                        ByVal SectionName As String,
                                        Prompt As String) As CLS_ButtonInfo
            Return eBOOK.DataLayer.InternalBooks.CLS_Button.GetEntityObject(ProgramName, SectionName, Prompt)
        End Function


        ''' <summary>
        ''' Returns the id from Insert when Id is 0, and the caller's own Id after an update.
        ''' Returns 0 when ProcessInfo is Nothing, since Result keeps its default. For example, Id =
        ''' 0 with Insert yielding 17 returns 17, and a later save of Id = 17 updates and returns 17
        ''' again.
        ''' </summary>
        Public Function Save(ByVal ProcessInfo As CLS_ButtonInfo) As Integer
            Dim Result As Integer
            Try
                If Not ProcessInfo Is Nothing Then
                    With ProcessInfo
                        If CheckEntity(ProcessInfo) Then
                            If .Id = 0 Then
                                'Insert

                                Dim out_id As Integer = eBOOK.DataLayer.InternalBooks.CLS_Button.Insert(ProcessInfo)
                                Result = out_id
                            Else
                                ' Update's return value is not read, so an update always reports
                                ' the Id that was passed in.
                                eBOOK.DataLayer.InternalBooks.CLS_Button.Update(ProcessInfo)
                                Result = ProcessInfo.Id
                                'Update
                            End If
                        Else
                            ' Nothing converts to 0 for an Integer return.
                            Return Nothing
                        End If

                    End With
                End If
            Catch ex As Exception
                ' The error is logged to the console and rethrown with only its message, which for
                ' validation failures already carries CheckEntity's prefix.
                Dim msg = String.Format("{0}",
                                       ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Result

        End Function

        ''' <summary>
        ''' The data-layer Delete is called on an instance, unlike the other data-layer calls, so a
        ''' new data-layer object is created for each call.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Boolean
            Dim idel As New DataLayer.InternalBooks.CLS_Button
            Return idel.Delete(Id)
        End Function

        ''' <summary>
        ''' Stores the file at IconPath as the "Icono" attachment of header record ProcessId. If
        ''' ProcessId is 0 or below, or the file does not exist, the function ends without an
        ''' explicit Return and so yields False. A missing internal book raises an exception
        ''' instead.
        ''' </summary>
        Public Function UploadIconImageFile(ByVal ProcessId As Integer, ByVal IconPath As String, ByVal UserInitials As String) As Boolean
            If ProcessId > 0 Then
                If System.IO.File.Exists(IconPath) Then
                    Dim mBook As New CLS_Book
                    ' The book id is looked up by name on every call. A result of 0 or below means
                    ' no book is registered under BookName.
                    Dim BookId As Integer = mBook.GetId(BookName)
                    If BookId <= 0 Then Throw New Exception(String.Format("No se encontro el libro interno {0}", BookName))
                    Dim clsFileHandling As New CLS_FileFieldAttachmentBAL
                    ' Upload and download must pass the same book id, section type, record id and
                    ' field name "Icono", or they will address different attachments.
                    Return clsFileHandling.UploadFile(BookId, eBOOK.Constants.D_Section_Types.D_Enc, ProcessId, "Icono", UserInitials, IconPath)
                End If
            End If
        End Function

        ''' <summary>
        ''' Reads back the bytes that UploadIconImageFile stored for ProcessId. Unlike the upload,
        ''' ProcessId is not range-checked and is passed to GetFileData as given.
        ''' </summary>
        Public Function DownloadIconImageFile(ByVal ProcessId As Integer) As Byte()
            Dim mBook As New CLS_Book
            Dim BookId As Integer = mBook.GetId(BookName)
            If BookId <= 0 Then Throw New Exception(String.Format("No se encontro el libro interno {0}", BookName))
            Dim clsFileHandling As New CLS_FileFieldAttachmentBAL
            Return clsFileHandling.GetFileData(BookId, eBOOK.Constants.D_Section_Types.D_Enc, ProcessId, "Icono")
        End Function

        ''' <summary>
        ''' Throws on the first blank value among ProgramName, ProgramSectionName and Prompt, in
        ''' that order, and returns True otherwise. A Nothing entity skips the checks and also
        ''' returns True.
        ''' </summary>
        Private Function CheckEntity(ByVal ProcessInfo As EntityObjects.InternalBooks.CLS_ButtonInfo) As Boolean
            Try
                If Not ProcessInfo Is Nothing Then
                    With ProcessInfo
                        'Validate business rules
                        If String.IsNullOrEmpty(.ProgramName) Then Throw New Exception("El Nombre del programa es invalido")
                        ' A section name is required here, and this validation does not look at
                        ' the isMandatory flags set in GetTemplateFieldStruct.
                        If String.IsNullOrEmpty(.ProgramSectionName) Then Throw New Exception("El Nombre de la Seccion es invalido")
                        If String.IsNullOrEmpty(.Prompt) Then Throw New Exception("La descripcion del botón es invalido")

                    End With
                End If
                Return True
            Catch ex As Exception
                ' Each rule's message is wrapped in a common prefix; Save then logs and rethrows
                ' it again with the message text only.
                Dim msg = String.Format("Error al validar los datos de la configuracion del botón - detalles: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' The sample object is forwarded unchanged to the data layer's FindBy, and its list is
        ''' returned as is.
        ''' </summary>
        Public Function FindBy(ByVal ProcessInfo As CLS_ButtonInfo) As List(Of CLS_ButtonInfo)
            Return eBOOK.DataLayer.InternalBooks.CLS_Button.FindBy(ProcessInfo)
        End Function

        ''' <summary>
        ''' Returns Nothing when ProcessInfo is Nothing. Otherwise returns the object
        ''' CLS_Reflection.CopyPropertyValues builds from ProcessInfo's property values. Errors are
        ''' logged and rethrown with the message only.
        ''' </summary>
        Public Function Copy(ByVal ProcessInfo As CLS_ButtonInfo) As CLS_ButtonInfo
            Dim p As CLS_ButtonInfo = Nothing
            Try

                If Not ProcessInfo Is Nothing Then
                    p = CLS_Reflection.CopyPropertyValues(ProcessInfo)
                End If

            Catch ex As Exception
                Dim msg = String.Format("{0}",
                                       ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return p
        End Function


        ''' <summary>
        ''' Resolves a button code to its id through the data layer; Exists builds on this result.
        ''' </summary>
        Public Shared Function GetId(ByVal Code As String) As Integer
            Return eBOOK.DataLayer.InternalBooks.CLS_Button.GetId(Code)
        End Function
        Public Shared Function Exists(ByVal Code As String) As Boolean
            ' True only for a positive id, so a returned 0 or a negative value counts as not
            ' found.
            Return GetId(Code) > 0
        End Function
        Public Shared Function FindId(ProcessInfo As CLS_ButtonInfo)
            ' No return type is declared on FindId, so the data layer's result is returned typed
            ' as Object.
            Return eBOOK.DataLayer.InternalBooks.CLS_Button.FindId(ProcessInfo)
        End Function


        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return CLS_Button.m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Code and Color share the first row at Y 5, at X 5 and X 150. The remaining fields stack
        ''' at X 5 from Y 25 in steps of 20 up to 285, then at 306 and 327. Tab indexes start 0, 2,
        ''' 4 and then rise by 4 up to 44, followed by 46, 48, 54 and 60.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Try
                Dim FieldCollection As New CLS_Template_Field_Collection
                Dim fld As New CLS_Template_Fields

                With fld
                    ' Code is the only field in this template that sets BaseField.
                    .BaseField = eBOOK.Constants.Sections.D_ET
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Codigo del Boton"
                    .FieldName = "Code"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = True
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 0
                    .Width = 100
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    ' Color sits on the same row as Code and is offset to X 150, clear of Code's
                    ' width of 100.
                    .Coord_X = 150
                    .Coord_Y = 5
                    .Description = "Color"
                    .FieldName = "Color"
                    .FieldType = D_Field_Header_Type.D_Int
                    .isMandatory = False
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 2
                    .Width = 50
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre"
                    .FieldName = "Prompt"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = True
                    .Length = 100
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 4
                    .Width = 100
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Nombre del Programa"
                    .FieldName = "ProgramName"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = True
                    .Length = 50
                    .Letter = "M"
                    ' ProgramName is shown read-only even though CheckEntity requires it to be
                    ' filled before a save.
                    .Read_Only = True
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 8
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Seccion del Programa"
                    .FieldName = "ProgramSectionName"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = False
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 12
                    .Width = 300
                    FieldCollection.Add(fld)
                End With

                ' Mensaje 
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Mensaje"
                    .FieldName = "MessageBox"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = False
                    .Length = 500
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 16
                    .Width = 500
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "CheckBox"
                    .FieldName = "CheckVal"
                    .FieldType = D_Field_Header_Type.D_Int
                    .isMandatory = False
                    .Length = 50
                    .Letter = "M"
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 20
                    FieldCollection.Add(fld)
                End With

                ' Track string(500)
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Track"
                    .FieldName = "FieldTrack"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = False
                    .Length = 500
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 24
                    .Width = 500
                    FieldCollection.Add(fld)
                End With

                ' ServerCommand string (500)
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Server Command"
                    .FieldName = "ServerCommand"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = False
                    .Length = 500
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 28
                    .Width = 200
                    FieldCollection.Add(fld)
                End With

                ' Connection string (500)
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Conexion"
                    .FieldName = "Connection"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = False
                    .Length = 500
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 32
                    .Width = 500
                    FieldCollection.Add(fld)
                End With

                ' Venta string(500)
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "Ventana"
                    .FieldName = "FormName"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = False
                    .Length = 500
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 36
                    .Width = 300
                    FieldCollection.Add(fld)
                End With


                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 205
                    .Description = "Comando Local"
                    ' LocalCommand is the only field that sets Documentation, here to the field's
                    ' own name.
                    .Documentation = "LocalCommand"
                    .FieldName = "LocalCommand"
                    .FieldType = D_Field_Header_Type.D_Int
                    .isMandatory = False
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 40
                    .Width = 50
                    FieldCollection.Add(fld)
                End With

                ' RequireSave
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 225
                    .Description = "Requiere Grabar"
                    .FieldName = "RequireSave"
                    .FieldType = D_Field_Header_Type.D_Int
                    .isMandatory = False
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 44
                    .Width = 50
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 245
                    .Description = "Autor"
                    .FieldName = "iProcess_CreatedBy"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = False
                    .Length = 500
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 46
                    .Width = 300
                    FieldCollection.Add(fld)
                End With


                ' IconUri and ImageUri set neither isMandatory nor Read_Only, and the last two
                ' fields also leave Length and Letter unset. Those properties keep whatever values
                ' CLS_Template_Fields starts with.
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 265
                    .Description = "Ruta Icono"
                    .FieldName = "IconUri"
                    .FieldType = D_Field_Header_Type.D_Int
                    .Length = 50
                    .Letter = String.Empty
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 48
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 285
                    .Description = "Ruta Original"
                    .FieldName = "ImageUri"
                    .FieldType = D_Field_Header_Type.D_Int
                    .Length = 50
                    .Letter = String.Empty
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 54
                    FieldCollection.Add(fld)
                End With

                ' ButtonImage is declared as a string field, separate from the "Icono" attachment
                ' that the upload and download methods handle.
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 306
                    .Description = "Foto del Boton"
                    .FieldName = "ButtonImage"
                    .FieldType = D_Field_Header_Type.D_String
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 60
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 327
                    .Description = "Actualizado por"
                    .FieldName = "iProcess_Modified"
                    .FieldType = D_Field_Header_Type.D_String
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 60
                    FieldCollection.Add(fld)
                End With

                Return FieldCollection
            Catch ex As Exception
                ' The error is logged to the console, and the same exception object is then
                ' rethrown to the caller.
                Console.WriteLine(String.Format("Error en funcion GetTemplateFieldStruct - Detalle: {0}", ex.Message))
                Throw ex
            End Try
        End Function

    End Class
End Namespace
