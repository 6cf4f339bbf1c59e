' Handles the business logic for the tree-structure configuration of a master accounting book.
' Most calls go straight to the data-layer class of the same name, held in FBT, which also holds
' the connection string. Save runs these steps in order: validate the configuration, make sure the
' parent field exists as a hidden header field on the book's template (finding or creating a help
' table for it), insert or update the configuration record, then replace its child field rows.
' GetTemplateFieldStruct and the IInternalBook properties describe this book's own fixed header
' layout to the rest of the eBook framework.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports System.Data.SqlClient

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_BookTreeStructCfg
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Data-layer object that every database call in this class goes through. The constructor
        ''' assigns a fresh instance, and ConnectionString reads and writes that instance, so the
        ''' connection string must be set after construction and before any data call.
        ''' </summary>
        Dim FBT As New Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructCfg
        ''' <summary>
        ''' Constant returned by FixedHeaderTable, so this book always reports a fixed header table.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        Public Sub New()
            FBT = New Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructCfg
        End Sub

        ''' <summary>
        ''' Fixed identifier and description that IInternalBook exposes for this book type.
        ''' </summary>
        ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return "CfgTreeStruct"
            End Get
        End Property

        ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Configuracion TreeStruct"
            End Get
        End Property

        ''' <summary>
        ''' No value is kept in this class; both accessors read and write the property on FBT.
        ''' </summary>
        Property ConnectionString As String
            Get
                Return FBT.ConnectionString
            End Get
            Set(value As String)
                FBT.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Passes the Id to the data layer unchanged; the result comes straight from
        ''' FBT.GetEntityObject.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As CLS_BookTreeStructCfgInfo
            Return FBT.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Returns the Id of the saved configuration. If TreeCfg is Nothing, none of the If block
        ''' runs and the function ends with the Integer default of 0.
        ''' </summary>
        Public Function Save(TreeCfg As CLS_BookTreeStructCfgInfo) As Integer
            ' Every exception raised in this block, validation messages included, is caught below
            ' and rethrown as a new exception with a longer message.
            Try
                If Not TreeCfg Is Nothing Then
                    With TreeCfg
                        ' ValidateTreeCfg reports a missing value by throwing rather than by
                        ' returning False, so a bad configuration reaches the Catch below.
                        If Not ValidateTreeCfg(TreeCfg) Then
                            Return Nothing
                        End If
                        Dim TmpBook As New CLS_Book
                        ' The master book is loaded only to get its TemplateId, which the parent
                        ' field record below needs.
                        Dim BookDesc = TmpBook.GetBook(.BookId)

                        '=============================================================================================
                        'Cuando se guarda la configuracion del Arbol del Estados Financieros, se debe Crear en la tabla de Datos _TmpTemplateFields
                        'los definidos por la tabla Padre y los Hijos definidios en el arbol, sino seran Ignorados para Consultas Programadas y Reportes generados a Codigo
                        Dim FieldsTable As New CLS_Template_Fields
                        ' The same object is first a search filter and then, if nothing matches,
                        ' the record that gets saved. TemplateId, FieldName, SectionType and
                        ' FieldType are the search criteria, so the parent field is created once
                        ' per template and parent field name. Later saves find it and skip the
                        ' block.
                        With FieldsTable
                            .TemplateId = BookDesc.TemplateId
                            .FieldName = TreeCfg.ParentFieldName
                            .SectionType = "E"c
                            .FieldType = "String"
                            Dim Field_Collection = CLS_Template_Fields.FindBy(FieldsTable)
                            If Field_Collection Is Nothing OrElse Field_Collection.Count = 0 Then
                                ' Together with Hide = True, this coordinate keeps the field off
                                ' the visible form while it still exists in the template's data
                                ' fields.
                                .Coord_X = 505 'Fuera de Rango
                                .Coord_Y = 5
                                .DefaultValue = ""
                                .Description = "Exclusivo para Generar XML del Arbol de Cuentas"
                                ' Finds or creates the help table for the parent field. This
                                ' cannot hit GetHelpTable's no-fields exception here, because
                                ' validation has already required at least one FieldCfg entry.
                                .HelpId = GetHelpTable(TreeCfg)
                                .Hide = True
                                .isMandatory = False
                                .Letter = "A"
                                .Read_Only = False
                                .TabIndex = 0
                                .Save()
                                ' The template is reloaded by Id and CheckRelatedBookStruct is
                                ' called only when the parent field has just been created.
                                Dim TmpTpl As New CLS_Template(.TemplateId)
                                TmpTpl.CheckRelatedBookStruct()
                            End If
                        End With
                        '=============================================================================================

                        If .Id = 0 Then
                            ' An Id of 0 marks a new record. The Id returned by Insert is written
                            ' back onto TreeCfg, so the child rows below and the caller's object
                            ' both carry it.
                            .Id = FBT.Insert(TreeCfg)
                        Else
                            FBT.Update(TreeCfg)
                        End If

                        ' Child rows are replaced, not merged. All previous rows for this Id are
                        ' cleared, then each entry in FieldCfg is saved again, so removing an
                        ' entry from the list removes it from storage.
                        CLS_BookTreeStructFields.ClearPreviousFields(.Id)
                        If .FieldCfg IsNot Nothing AndAlso .FieldCfg.Count > 0 Then
                            For Each f In .FieldCfg
                                ' Each child is stamped with the parent Id before saving. For a
                                ' new configuration, that Id only exists after the Insert above.
                                f.TreeCfgId = .Id
                                Call CLS_BookTreeStructField.Save(f)
                            Next
                        End If
                        Return .Id
                    End With
                End If
            Catch ex As Exception
                ' Messages get nested prefixes. For example, a missing Code gives "Error
                ' Inesperado al Salvar la Configuracion del Tree Struct - Error en La
                ' Configuracion TreeStruct - No ha Indicado el Codigo de Identificacion de la
                ' Estructura". The new exception carries only this text.
                Dim e = String.Format("Error Inesperado al Salvar la Configuracion del Tree Struct - {0}", ex.Message)
                Console.WriteLine(e)
                Throw New Exception(e)
            End Try
        End Function

        ''' <summary>
        ''' Passes the Id to FBT.Delete and returns its result.
        ''' </summary>
        Public Function Delete(Id As Integer) As Boolean
            Return FBT.Delete(Id)
        End Function

        ''' <summary>
        ''' Returns the Id of the help table for this book's tree. An existing table is reused when
        ''' both its description and its code match. Otherwise a new one is inserted, built from the
        ''' first child fields. The method throws when TreeCfg is Nothing or has no child fields.
        ''' </summary>
        Private Function GetHelpTable(TreeCfg As CLS_BookTreeStructCfgInfo) As Integer
            If Not TreeCfg Is Nothing AndAlso TreeCfg.FieldCfg IsNot Nothing AndAlso TreeCfg.FieldCfg.Count > 0 Then

                Dim TmpBook As New CLS_Book
                Dim BookDesc = TmpBook.GetBook(TreeCfg.BookId)
                ' Only the first 20 characters of the book name are kept, so books whose names
                ' share those characters get the same description; a table is reused only when
                ' its code also belongs to this book.
                ' Example: "Balance General Consolidado" gives "TreeStruct-Balance General Cons".
                Dim Description = String.Format("TreeStruct-{0}", Mid(BookDesc.Name, 1, 20))
                Dim Help As New CLS_HELP
                Dim Filter As New CLS_TabEstInfo
                Filter.Description = Description
                ' The code ties the table to the book. For example, BookId 12 gives "TM12".
                Filter.Code = String.Format("TM{0}", TreeCfg.BookId)
                Dim LstHelps = Help.FindBy(Filter)
                If Not LstHelps Is Nothing Then
                    If LstHelps.Count > 0 Then
                        ' Takes the first match when several exist.
                        Return LstHelps(0).Id
                    End If
                End If

                ' Filter is reused as the new record, so Description and Code are already set. The
                ' inserted table will therefore match the lookup above on the next save.
                Filter.Field1 = TreeCfg.FieldCfg(0).FieldName
                Filter.Header1 = TreeCfg.FieldCfg(0).FieldDescription
                ' Only the first three child fields fill Field/Header pairs. With five entries in
                ' FieldCfg, the fourth and fifth are not placed in the help table.
                If TreeCfg.FieldCfg.Count > 1 Then
                    Filter.Field2 = TreeCfg.FieldCfg(1).FieldName
                    Filter.Header2 = TreeCfg.FieldCfg(1).FieldDescription
                End If

                If TreeCfg.FieldCfg.Count > 2 Then
                    Filter.Field3 = TreeCfg.FieldCfg(2).FieldName
                    Filter.Header3 = TreeCfg.FieldCfg(2).FieldDescription
                End If

                Filter.Status = CLS_TabEstInfo.eStatus.Active
                ' The help table reads from the master book's header table.
                Filter.TableName = BookDesc.HeaderTableName
                ' Returns the Id produced by the insert.
                Return Help.Insert(Filter)
            Else
                ' When called from Save, this message is wrapped again by Save's Catch.
                Throw New Exception("No es Posible Crear la Tabla de Datos sin al menos un Campo a Estudiar")
            End If
        End Function

        ''' <summary>
        ''' Checks Code, Title, BookId, ParentFieldName and FieldCfg in that order and stops at the
        ''' first failure. A BookId of 0 or below counts as missing. A Nothing argument skips every
        ''' check and returns True, since Save tests for Nothing first.
        ''' </summary>
        Private Function ValidateTreeCfg(TreeCfg As CLS_BookTreeStructCfgInfo) As Boolean
            Try
                If Not TreeCfg Is Nothing Then
                    With TreeCfg
                        If String.IsNullOrEmpty(.Code) Then Throw New Exception("No ha Indicado el Codigo de Identificacion de la Estructura")
                        If String.IsNullOrEmpty(.Title) Then Throw New Exception("No ha Indicado el Titulo de la Representacion Arborea")
                        If .BookId <= 0 Then Throw New Exception("No ha Seleccionado el Libro Contable Maestro del Cual se Obtendra la Propiedad Arborea")
                        If String.IsNullOrEmpty(.ParentFieldName) Then Throw New Exception("No ha Indicado el Campo Padre de la Propiedad Parental para la Presentacion")
                        If .FieldCfg Is Nothing OrElse .FieldCfg.Count = 0 Then Throw New Exception("No ha Indicado al menos un Campo para la Estructura Arborea Hija")
                    End With
                End If
                ' Reached only when every check passed, so the function never returns False.
                Return True
            Catch ex As Exception
                ' The validation message is prefixed here and then prefixed again by Save's Catch.
                Dim e = String.Format("Error en La Configuracion TreeStruct - {0}", ex.Message)
                Console.WriteLine(e)
                Throw New Exception(e)
            End Try
        End Function

        Public Function FindBy(TreeCfgInfo As CLS_BookTreeStructCfgInfo) As System.Collections.Generic.List(Of CLS_BookTreeStructCfgInfo)
            ' Searches through the data layer, using the properties set on TreeCfgInfo as the
            ' filter.
            Return FBT.FindBy(TreeCfgInfo)
        End Function

        ''' <summary>
        ''' Builds the tree view through the data layer from the book, its parent field and the
        ''' child field list; no checks are done here.
        ''' </summary>
        Public Function GetSimpleTreeView(BookId As Integer, ParentFieldName As String, FieldCfg As List(Of CLS_BookTreeStructFieldInfo)) As DataTable
            Return FBT.GetSimpleTreeView(BookId, ParentFieldName, FieldCfg)
        End Function

        ''' <summary>
        ''' Hands the edited rows to the data layer, which applies the new parent links to the
        ''' book's data.
        ''' </summary>
        Public Function UpdateTreeHierarchy(BookId As Integer, ParentFieldName As String, Rows() As DataRow) As Boolean
            Return FBT.UpdateTreeHierarchy(BookId, ParentFieldName, Rows)
        End Function

        ''' <summary>
        ''' Both report and help-table data come straight from the data layer with no arguments.
        ''' </summary>
        Public Function GetSimpleReport() As DataTable
            Return FBT.GetSimpleReport()
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return FBT.GetSimpleHelpTable
        End Function

        ''' <summary>
        ''' Fixed version string that IInternalBook reports for this book type.
        ''' </summary>
        ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "20211026"
            End Get
        End Property

        ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds the fixed layout of this book's header: thirteen String fields in section "E",
        ''' all mandatory and stacked at X = 5. Y starts at 5 and steps by 20 to 245, and TabIndex
        ''' grows in the same order. Only Code is editable and has no Length set; every other field
        ''' is read-only with Length 50.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim FieldsCollection As CLS_Template_Field_Collection = Nothing
            Try
                FieldsCollection = New CLS_Template_Field_Collection
                Dim Fields As New CLS_Template_Fields
                With Fields
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Codigo de Identificacion del TreeStruct"
                    ' The only field created with Read_Only = False, so it is the one value
                    ' entered directly on this form.
                    .FieldName = "Code"
                    .FieldType = "String"
                    .isMandatory = True
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    FieldsCollection.Add(Fields)
                End With

                Dim Fields2 As New CLS_Template_Fields
                With Fields2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Titulo del TreeStruct"
                    .FieldName = "Title"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 4
                    FieldsCollection.Add(Fields2)
                End With

                Dim Fields3 As New CLS_Template_Fields
                With Fields3
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Descripción del TreeStruct"
                    .FieldName = "Description"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 8
                    FieldsCollection.Add(Fields3)
                End With

                Dim Fields4 As New CLS_Template_Fields
                With Fields4
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Libro Contable Maestro del Cual se obtendrán los Valores"
                    .FieldName = "BookName"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 12
                    FieldsCollection.Add(Fields4)
                End With

                Dim Fields5 As New CLS_Template_Fields
                With Fields5
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Nombre del Campo Padre para Establecer Relaciones Jerarquicas"
                    .FieldName = "ParentFieldName"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 16
                    FieldsCollection.Add(Fields5)
                End With

                Dim Fields6 As New CLS_Template_Fields
                With Fields6
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Codigo Padre de la Estructura Relacional"
                    .FieldName = "ParentCode"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "H"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 20
                    FieldsCollection.Add(Fields6)
                End With

                Dim Fields7 As New CLS_Template_Fields
                With Fields7
                    .Coord_X = 5
                    .Coord_Y = 125
                    ' From this field on, each description names a FieldCfg property and each
                    ' FieldName ends in "_Prefix".
                    .Description = "FieldCfg.FieldName"
                    .FieldName = "FieldName_Prefix"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "E"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 24
                    FieldsCollection.Add(Fields7)
                End With

                Dim Fields8 As New CLS_Template_Fields
                With Fields8
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "FieldCfg.FieldDescription"
                    .FieldName = "FieldDescription_Prefix"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 28
                    FieldsCollection.Add(Fields8)
                End With

                Dim Fields9 As New CLS_Template_Fields
                With Fields9
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "FieldCfg.ValueExp"
                    .FieldName = "ValueExp_Prefix"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "F"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 32
                    FieldsCollection.Add(Fields9)
                End With

                Dim Fields10 As New CLS_Template_Fields
                With Fields10
                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "FieldCfg.HideInBase"
                    .FieldName = "HideInBase_Prefix"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "G"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 34
                    FieldsCollection.Add(Fields10)
                End With

                Dim Fields11 As New CLS_Template_Fields
                With Fields11
                    .Coord_X = 5
                    .Coord_Y = 205
                    .Description = "FieldCfg.CodeGenerator"
                    .FieldName = "CodeGenerator_Prefix"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 36
                    FieldsCollection.Add(Fields11)
                End With

                Dim Fields12 As New CLS_Template_Fields
                With Fields12
                    .Coord_X = 5
                    .Coord_Y = 225
                    .Description = "FieldCfg.PropertyID_A"
                    .FieldName = "PropertyID_A_Prefix"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "M"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 37
                    FieldsCollection.Add(Fields12)
                End With

                Dim Fields13 As New CLS_Template_Fields
                With Fields13
                    .Coord_X = 5
                    .Coord_Y = 245
                    .Description = "FieldCfg.Lenght"
                    ' The only field in this layout that is given a default value.
                    .DefaultValue = 10
                    .FieldName = "Lenght_Prefix"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "N"
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 40
                    FieldsCollection.Add(Fields13)
                End With
                ' Fields are returned in the order they were added, which matches their increasing
                ' Y and TabIndex values.
                Return FieldsCollection
            Catch ex As Exception
                ' The error is written to the console and then rethrown to the caller.
                Console.WriteLine(String.Format("GetTemplateFieldStruct - Error Inesperado: {0}", ex.Message))
                Throw ex
            End Try
        End Function
    End Class
End Namespace
