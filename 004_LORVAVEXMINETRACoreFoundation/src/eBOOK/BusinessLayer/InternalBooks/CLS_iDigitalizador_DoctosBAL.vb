' Business layer for the iDigitalizador_Doctos internal book. One data-access object, created in
' the constructor, receives every read, save, delete and file-download call, and the connection
' string is stored on that object rather than here. Book identity is published both as public
' constants and through the IInternalBook properties, which return the same literals.
' AlterTable_iDigitalizador changes the book's header table directly through the system
' connection. GetTemplateFieldStruct turns a fixed list of comma-separated field specs into
' positioned template fields.
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.SINF
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.SINF
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_iDigitalizador_DoctosBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Global Variables"
        ''' <summary>
        ''' These constants hold the same text that the IInternalBook properties below return as
        ''' literals, so a change to one must be repeated in the other.
        ''' </summary>
        Public Const m_BookName As String = _
                    "iDigitalizador_Doctos"
        Public Const m_BookDescription As String = _
                    "Digitalizador de archivos adjuntos durante el ciclo de firmas."
        Public Const m_Version As String = _
                    "4.0.9.5"
        Public Const SubSetName As String = _
                    "SubSet-iPasosFlujoDeTrabajo"

        ''' <summary>
        ''' The only data-access object in this class; every data method forwards to it, and
        ''' ConnectionString is read from and written to it.
        ''' </summary>
        Private WithEvents m_CLS_iDigitalizador_DoctosDAL As CLS_iDigitalizador_DoctosDAL

        Public Const m_FixedTableName As Boolean = True
#End Region

        Public Sub New()
            Me.m_CLS_iDigitalizador_DoctosDAL = _
                New CLS_iDigitalizador_DoctosDAL()
        End Sub

#Region "Public Properties"
        ''' <summary>
        ''' Nothing is cached here, so the value read back is whatever the data-access object
        ''' currently holds.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return Me.m_CLS_iDigitalizador_DoctosDAL.ConnectionString
            End Get
            Set(value As String)
                Me.m_CLS_iDigitalizador_DoctosDAL.ConnectionString = value
            End Set
        End Property
#End Region

#Region "Public Methods"
        Public Function GetEntityObject(ByVal Id As Int32) As CLS_iDigitalizador_DoctosInfo
            Try
                Return Me.m_CLS_iDigitalizador_DoctosDAL.GetEntityObject(Id)
            Catch ex As Exception
                ' Any failure is rethrown as a new Exception whose text prefixes the original
                ' message; the original exception object is not attached, so callers see only that
                ' text.
                Dim Message As String = String.Format("Can't get generic form entity object: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' This method and the pass-through methods after it have no Try block, so exceptions from
        ''' the data-access object reach the caller unchanged, unlike in GetEntityObject and Save.
        ''' </summary>
        Public Function GetDigitalDocumentsByDocId(ByVal CicloId As Int32, ByVal DocId As Int32, ByVal GrupoFirmanteId As Int32) As DataTable
            Return Me.m_CLS_iDigitalizador_DoctosDAL.GetDigitalDocumentsByDocId(CicloId, DocId, GrupoFirmanteId)
        End Function

        Public Function GetDigitalDocuments69ByDocId(ByVal BookId As Int32, ByVal DocId As Int32, ByVal GrupoFirmanteId As Int32) As DataTable
            Return Me.m_CLS_iDigitalizador_DoctosDAL.GetDigitalDocuments69ByDocId(BookId, DocId, GrupoFirmanteId)
        End Function

        ''' <summary>
        ''' An Id of 0 marks an unsaved record: it is inserted and the returned key is written back
        ''' into the entity, so a second Save on the same object becomes an update. A nonzero Id is
        ''' updated and returned as the result.
        ''' </summary>
        Public Function Save(ByVal EntityObject As CLS_iDigitalizador_DoctosInfo) As Int32
            Dim _Result As Int32 = 0
            Try
                If Not EntityObject Is Nothing Then
                    If EntityObject.Id = 0 Then
                        _Result = Me.m_CLS_iDigitalizador_DoctosDAL.Insert(EntityObject)
                        EntityObject.Id = _Result
                    Else
                        Me.m_CLS_iDigitalizador_DoctosDAL.Update(EntityObject)
                        _Result = EntityObject.Id
                    End If

                Else
                    ' This throw is caught by the handler below, so the caller receives "Cannot
                    ' save Digital Document: Null Digital Document Pointer".
                    Throw New Exception("Null Digital Document Pointer")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("Cannot save Digital Document: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return _Result
        End Function

        Public Function Delete(ByVal Id As Int32, ByVal CicloId As Int32, GrupoFirmanteId As Int32) As Int32
            Return Me.m_CLS_iDigitalizador_DoctosDAL.Delete(Id, CicloId, GrupoFirmanteId)
        End Function

        Public Function DeleteByNumDoc(ByVal Id As Int32) As Int32
            Return Me.m_CLS_iDigitalizador_DoctosDAL.DeleteByNumDoc(Id)
        End Function

        Public Function GetDocumentFileFromDb(ByVal Folio As Int32) As Byte()
            Return m_CLS_iDigitalizador_DoctosDAL.GetDocumentFileFromDb(Folio)
        End Function

        Public Function GetDeleteRule(ByVal CicloId As Int32, ByVal GrupoFirmanteId As Int32) As Boolean
            Return m_CLS_iDigitalizador_DoctosDAL.GetDeleteRule(CicloId, GrupoFirmanteId)
        End Function

        Public Function DeletedIndicatorByNumDoc(ByVal Id As Int32) As Int32
            Return Me.m_CLS_iDigitalizador_DoctosDAL.DeletedIndicatorByNumDoc(Id)
        End Function
        Public ReadOnly Property BookName() As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.BookName
            Get
                Return "iDigitalizador_Doctos"
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.BookDescription
            Get
                Return "Digitalizador de archivos adjuntos durante el ciclo de firmas."
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements eBook.BusinessLayer.InternalBooks.IInternalBook.Version
            Get
                Return "4.0.9.5"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements eBook.BusinessLayer.InternalBooks.IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Adds two VARCHAR(255) columns to the book's header table in one batch, run on the system
        ''' connection string rather than on this object's ConnectionString. Because ALTER TABLE ADD
        ''' fails on a column that already exists, running this a second time on the same table
        ''' raises an error, which is rethrown.
        ''' </summary>
        Public Sub AlterTable_iDigitalizador()
            Try
                Dim TableName As String = New CLS_MAESTRA().GetHeaderTableName("iDigitalizador_Doctos")

                'Alter Table 
                Dim SqlStatement As StringBuilder = New StringBuilder()

                ' The column is added as NULL first so existing rows are accepted, then filled,
                ' then changed to NOT NULL; adding it as NOT NULL without a default would fail on
                ' a table that already has rows.
                SqlStatement.AppendLine(String.Format("ALTER TABLE {0} ADD {1} VARCHAR(255) NULL", TableName, "iDigitalizador_Doctos_TV"))
                SqlStatement.AppendLine(" ")
                ' The UPDATE runs through EXEC because SQL Server compiles the whole batch before
                ' the ALTER runs, so a direct reference to the new column in the same batch would
                ' not resolve. The doubled quotes inside the EXEC text become a single-quoted 'O'
                ' literal.
                SqlStatement.AppendLine(String.Format("EXEC('UPDATE {0} SET {1} = ''O''')", TableName, "iDigitalizador_Doctos_TV"))
                SqlStatement.AppendLine(" ")
                SqlStatement.AppendLine(" ")

                SqlStatement.AppendLine(String.Format("ALTER TABLE {0} ALTER COLUMN {1} VARCHAR(255) NOT NULL", TableName, "iDigitalizador_Doctos_TV"))
                SqlStatement.AppendLine(" ")

                ' The second column is added and filled the same way but is left nullable.
                SqlStatement.AppendLine(String.Format("ALTER TABLE {0} ADD {1} VARCHAR(255) NULL", TableName, "iDigitalizador_Doctos_Bajas_TV"))
                SqlStatement.AppendLine(" ")
                SqlStatement.AppendLine(String.Format("EXEC('UPDATE {0} SET {1} = ''O''')", TableName, "iDigitalizador_Doctos_Bajas_TV"))
                SqlStatement.AppendLine(" ")

                SQLDisconectedSchema.ExecuteNonQuery(SqlStatement.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


#Region "Template Methods"
        ''' <summary>
        ''' Method to build this book template
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            ' Each entry has six comma-separated parts: field name, description, type code,
            ' length, base field and section code. Names must not contain commas, because the loop
            ' splits on them.
            Dim TemplateFieldList As List(Of String) = New List(Of String)

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_IdentificadorArchivo", "iDigitalizador_Doctos_IdentificadorArchivo", "L", "60", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_Estatus", "iDigitalizador_Doctos_Estatus", "L", "60", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_UsuarioRegistroId", "iDigitalizador_Doctos_UsuarioRegistroId", "Y", "0", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_UsuarioRegistroName", "iDigitalizador_Doctos_UsuarioRegistroName", "Y", "0", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_FechaRegistro", "iDigitalizador_Doctos_FechaRegistro", "L", "250", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_UsuarioBajaId", "iDigitalizador_Doctos_UsuarioBajaId", "L", "112", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_UsuarioBajaName", "iDigitalizador_Doctos_UsuarioBajaName", "Y", "0", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_FechaBaja", "iDigitalizador_Doctos_FechaBaja", "Y", "0", "0", "O"))

            TemplateFieldList.Add( _
               String.Format("{0},{1},{2},{3},{4},{5}", _
                          "iDigitalizador_Doctos_Motivo_Baja", "iDigitalizador_Doctos_Motivo_Baja", "W", "0", "0", "O"))

            Dim SectionType As String
            ' Positions advance before each field is placed, so the first field lands at Y=25 with
            ' tab index 5 and the ninth at Y=185 with tab index 45.
            Dim CurrentVerticalPosition As Double = 5
            Dim FieldPadding As Double = 20
            Dim CurrentTabIndex As Double = 0.0
            Dim TabIndexPadding As Double = 5.0
            Dim TemplateFieldColl As New CLS_Template_Field_Collection
            For Each _Field As String In TemplateFieldList
                Dim _Value As New CLS_Template_Fields

                Dim Data As String() = _Field.Split(",")
                CurrentVerticalPosition += FieldPadding
                CurrentTabIndex += TabIndexPadding

                With _Value
                    .Coord_X = 5
                    .Coord_Y = CurrentVerticalPosition
                    .TabIndex = CurrentTabIndex
                    .Hide = False
                    .isMandatory = False
                    .FieldName = Data(0)
                    .Description = Data(1)
                    SectionType = Data(2)

                    ' A code not listed here leaves FieldType at whatever default
                    ' CLS_Template_Fields gives it; YES_NO fields also clear Letter.
                    Select Case SectionType
                        Case "L"
                            .FieldType = clsEncabezado.FIELD_TYPE.LINE
                        Case "B"
                            .FieldType = clsEncabezado.FIELD_TYPE.BOX
                        Case "Y"
                            .FieldType = clsEncabezado.FIELD_TYPE.YES_NO
                            .Letter = String.Empty
                        Case "C"
                            .FieldType = clsEncabezado.FIELD_TYPE.CHECK_BOX
                        Case "Q"
                            .FieldType = clsEncabezado.FIELD_TYPE.RADIO_BTN
                        Case "W"
                            .FieldType = clsEncabezado.FIELD_TYPE.OTHER_WINDOW
                    End Select

                    ' A length or base field of "0" is skipped, which leaves that property
                    ' untouched; every entry above uses "0" for the base field.
                    If Data(3) <> "0" Then
                        .Length = Data(3)
                    End If

                    If Data(4) <> "0" Then
                        .BaseField = Data(4)
                    End If

                    ' Width is the length or 112, whichever is larger: "250" gives 250, while "60"
                    ' and "112" both give 112.
                    If CInt(Data(3)) > 112 Then
                        .Width = CInt(Data(3))
                    Else
                        .Width = 112
                    End If

                    .Read_Only = False
                    .DefaultValue = String.Empty
                    ' Section code O maps to section 'E' and D maps to 'D', and both set
                    ' ActualizaChecka; any other code leaves both unset. Every entry above uses O.
                    If Data(5) = "O" Then
                        .SectionType = "E"c
                        .ActualizaChecka = True
                    ElseIf Data(5) = "D" Then
                        .SectionType = "D"c
                        .ActualizaChecka = True
                    End If
                End With
                TemplateFieldColl.Add(_Value)
            Next

            Return TemplateFieldColl
        End Function
#End Region

    End Class
End Namespace
