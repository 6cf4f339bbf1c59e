' Business layer for stored procedures registered as an internal book. Most data methods hand off
' to one CLS_ProceduresDbDAL instance owned by this object, and its ConnectionString passes
' straight through this class. Save chooses insert or update from the entity Id, and Delete
' removes the procedure's program parameters before the procedure row. ExecuteProcedureDb rejects
' any procedure that has program parameters, then runs the named procedure through SqlHelper with
' no arguments. The class also supplies the IInternalBook metadata and a six-field editable
' capture template.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_ProceduresDbBAL
        Inherits CLS_InternalBook
        Implements IInternalBook          '' Implementa la intrefaz comun de los libros

        ''' <summary>
        ''' These constants repeat the literals returned by BookName, BookDescription and Version
        ''' below. The properties do not read the constants, so any change must be made in both
        ''' places.
        ''' </summary>
        Public Const m_BookName As String = "ProceduresDb"
        Public Const m_BookDescription As String = "Procedimientos Almacenados"
        Public Const m_Version As String = "4.2.8.2"

        ''' <summary>
        ''' Each BAL instance creates its own DAL, so a connection string set on one instance does
        ''' not carry over to another.
        ''' </summary>
        Private Property ProceduresDAL As New CLS_ProceduresDbDAL
        Private Property StatusText As String

        ''' <summary>
        ''' Reads and writes go directly to the DAL's ConnectionString; this class keeps no copy of
        ''' its own.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return ProceduresDAL.ConnectionString
            End Get
            Set(value As String)
                ProceduresDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' The GetEntityObjects overloads differ only in their argument: a row, a numeric Id, a
        ''' code string, or nothing to get all records. Each one passes through to the DAL method of
        ''' the same shape.
        ''' </summary>
        Public Function GetEntityObjects(Row As DataRow) As CLS_ProceduresDbInfo
            Return ProceduresDAL.GetEntityObjects(Row)
        End Function

        Public Function GetEntityObjects(Id As Integer) As CLS_ProceduresDbInfo
            Return ProceduresDAL.GetEntityObjects(Id)
        End Function

        Public Function GetEntityObjects(Code As String) As CLS_ProceduresDbInfo
            Return ProceduresDAL.GetEntityObjects(Code)
        End Function

        Public Function GetEntityLists(Code As String) As List(Of CLS_ProceduresDbInfo)
            Return ProceduresDAL.GetEntityLists(Code)
        End Function

        Public Function GetEntityObjects() As List(Of CLS_ProceduresDbInfo)
            Return ProceduresDAL.GetEntityObjects()
        End Function

        Public Function Save(ProceduresDbInfo As CLS_ProceduresDbInfo) As Integer
            ' An Id of 0 marks an unsaved record, which is inserted, and the DAL's Insert result
            ' is returned. Any other Id is updated in place and returned as given; for example, Id
            ' 7 is updated and 7 comes back.
            If ProceduresDbInfo.Id = 0 Then
                Return ProceduresDAL.Insert(ProceduresDbInfo)
            Else
                ProceduresDAL.Update(ProceduresDbInfo)
                Return ProceduresDbInfo.Id
            End If
        End Function

        Public Function Delete(Id As Integer) As Integer
            Dim o_ParametersBAL As New CLS_ProgramParametersBAL
            ' Program parameters stored under the same Id are deleted first, then the procedure
            ' itself. The return value comes only from the procedure delete.
            o_ParametersBAL.Delete(Id)
            Return ProceduresDAL.Delete(Id)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return ProceduresDAL.GetSimpleTableHelp()
        End Function

        Public Function IsValidForInsert(ProceduresInfo As CLS_ProceduresDbInfo) As Boolean
            Return False
        End Function

        Public Function UpdateBaseStoredProcedure(ProcedureInfo As CLS_ProceduresDbInfo) As Boolean
            ' Passed to the DAL with no checks here, so the Boolean is whatever the DAL reports.
            Return ProceduresDAL.UpdateBaseStoredProcedure(ProcedureInfo)
        End Function

        ''' <summary>
        ''' Returns False only when ProcedureInfo is Nothing. Otherwise it either returns True after
        ''' running the procedure or throws.
        ''' </summary>
        Public Function ExecuteProcedureDb(ProcedureInfo As CLS_ProceduresDbInfo) As Boolean
            Try
                If ProcedureInfo IsNot Nothing Then
                    Dim o_ParametersBAL As New CLS_ProgramParametersBAL
                    Dim o_ParametersInfo As New CLS_ProgramParametersInfo
                    o_ParametersInfo = o_ParametersBAL.GetEntityObjects(ProcedureInfo.Id)
                    ' A non-Nothing result means the procedure has program parameters. The call
                    ' below passes no parameter table, so such procedures are rejected instead of
                    ' being run.
                    If o_ParametersInfo IsNot Nothing Then
                        Throw New Exception("El procedimiento tiene parámetros de programa configurados")
                    End If
                    ' The procedure is looked up by name before it runs, so a missing procedure
                    ' ends with the "no existe" message thrown below.
                    If SqlHelper.StoreProcedureExists(ProcedureInfo.Name) Then
                        ' Runs with a Nothing Hashtable, meaning no arguments, on this instance's
                        ' ConnectionString.
                        SqlHelper.ExecuteStoredProcedure(ProcedureInfo.Name, CType(Nothing, Hashtable), ConnectionString)
                        Return True
                    End If
                    Throw New Exception("El procedimiento " & ProcedureInfo.Name & " no existe")
                End If
            Catch ex As Exception
                ' Every failure, including the two exceptions thrown above, reaches the caller as
                ' a plain Exception that carries only the original message.
                Throw New Exception(ex.Message)
            End Try
            Return False
        End Function

        Public Function GetEntityObjectsByName(Name As String) As CLS_ProceduresDbInfo
            Return ProceduresDAL.GetEntityObjectsByName(Name)
        End Function

#Region "CLS_InternalBook"

        'Declara que las tablas de captura del libro tiene un nombre fijo
        Public Const m_FixedTableName As Boolean = True

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return "ProceduresDb"
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Procedimientos Almacenados"
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return "4.2.8.2"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds six editable fields (Read_Only False) at X 5. Y steps by 20 from 5 and TabIndex
        ''' steps by 5 from 0, so USER_UPDATE, the sixth field, sits at Y 105 with TabIndex 25. This
        ''' method has no Try block, unlike the other books, so exceptions reach the caller without
        ''' being written to the console.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements eBOOK.BusinessLayer.InternalBooks.IInternalBook.GetTemplateFieldStruct

            'Crea el arrego de campos que formara el formulario base de captura

            Dim a_fields As New BusinessLayer.CLS_Template_Field_Collection
            Dim o_fields As New BusinessLayer.CLS_Template_Fields

            '' NAME
            o_fields.BaseField = 1
            o_fields.Coord_X = 5
            o_fields.Coord_Y = 5
            o_fields.Description = "NAME"
            o_fields.FieldName = "NAME"
            o_fields.FieldType = BusinessLayer.CLS_Template_Fields.Type_Ninguno
            ' NAME is the only mandatory field in this template.
            o_fields.isMandatory = True
            o_fields.Letter = ""
            o_fields.Read_Only = False
            o_fields.SectionType = "E"c
            o_fields.TabIndex = 0
            a_fields.Add(o_fields)

            '' DATE_INSERT
            o_fields = New BusinessLayer.CLS_Template_Fields
            o_fields.BaseField = 2
            o_fields.Coord_X = 5
            o_fields.Coord_Y = 25
            o_fields.Description = "DATE_INSERT"
            o_fields.FieldName = "DATE_INSERT"
            o_fields.FieldType = BusinessLayer.CLS_Template_Fields.Type_Ninguno
            o_fields.isMandatory = False
            o_fields.Letter = ""
            ' Lengths differ per column: 200 for DATE_INSERT, 50 for USER_INSERT, 4000 for
            ' DESCRIPTION, 20 for DATE_UPDATE and 500 for USER_UPDATE.
            o_fields.Length = 200
            o_fields.Read_Only = False
            o_fields.SectionType = "E"c
            o_fields.TabIndex = 5
            a_fields.Add(o_fields)

            '' USER_INSERT
            o_fields = New BusinessLayer.CLS_Template_Fields
            o_fields.BaseField = 3
            o_fields.Coord_X = 5
            o_fields.Coord_Y = 45
            o_fields.Description = "USER_INSERT"
            o_fields.FieldName = "USER_INSERT"
            o_fields.FieldType = BusinessLayer.CLS_Template_Fields.Type_Ninguno
            o_fields.isMandatory = False
            o_fields.Letter = ""
            o_fields.Length = 50
            o_fields.Read_Only = False
            o_fields.SectionType = "E"c
            o_fields.TabIndex = 10
            a_fields.Add(o_fields)

            '' DESCRIPTION
            o_fields = New BusinessLayer.CLS_Template_Fields
            o_fields.BaseField = 3
            o_fields.Coord_X = 5
            o_fields.Coord_Y = 65
            o_fields.Description = "DESCRIPTION"
            o_fields.FieldName = "DESCRIPTION"
            o_fields.FieldType = BusinessLayer.CLS_Template_Fields.Type_Ninguno
            o_fields.isMandatory = False
            o_fields.Letter = ""
            o_fields.Length = 4000
            o_fields.Read_Only = False
            o_fields.SectionType = "E"c
            o_fields.TabIndex = 15
            a_fields.Add(o_fields)

            '' DATE_UPDATE
            o_fields = New BusinessLayer.CLS_Template_Fields
            o_fields.BaseField = 3
            o_fields.Coord_X = 5
            o_fields.Coord_Y = 85
            o_fields.Description = "DATE_UPDATE"
            o_fields.FieldName = "DATE_UPDATE"
            o_fields.FieldType = BusinessLayer.CLS_Template_Fields.Type_Ninguno
            o_fields.isMandatory = False
            o_fields.Letter = ""
            o_fields.Length = 20
            o_fields.Read_Only = False
            o_fields.SectionType = "E"c
            o_fields.TabIndex = 20
            a_fields.Add(o_fields)

            '' USER_UPDATE
            o_fields = New BusinessLayer.CLS_Template_Fields
            o_fields.BaseField = 3
            o_fields.Coord_X = 5
            o_fields.Coord_Y = 105
            o_fields.Description = "USER_UPDATE"
            o_fields.FieldName = "USER_UPDATE"
            o_fields.FieldType = BusinessLayer.CLS_Template_Fields.Type_Ninguno
            o_fields.isMandatory = False
            o_fields.Letter = ""
            o_fields.Length = 500
            o_fields.Read_Only = False
            o_fields.SectionType = "E"c
            o_fields.TabIndex = 25
            a_fields.Add(o_fields)

            '' Resultado
            Return a_fields


        End Function

#End Region

    End Class

End Namespace
