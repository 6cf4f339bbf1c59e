' Business-layer wrappers for two internal books: project variables keyed by program, section and
' variable name, and the agenda's activity-type catalog. Each class owns one data-access object
' created in its constructor and forwards ConnectionString and lookups to it. Each also adds
' validation that throws on missing values before Save picks insert (Id 0) or update. Both classes
' implement IInternalBook by returning fixed names, a version string and a field template that
' lays out edit controls by coordinates and tab order. CLS_ProjectVariableBAL also seeds an
' accounting project's process month and year, and CLS_ScheduleActivityTypes seeds five default
' activity types into an empty catalog.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

''' <summary>
''' Project-variable book: every public data member delegates to one CLS_ProjectVariableDAL, while
''' validation and the insert-or-update choice are made here in Save.
''' </summary>
Public Class CLS_ProjectVariableBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region " Propiedades y Variables "

    ''' <summary>
    ''' Created once in the constructor and never replaced, so the connection string set through
    ''' ConnectionString stays on this one DAL instance for the object's lifetime.
    ''' </summary>
    Private _BookProjectVariables As CLS_ProjectVariableDAL
    ''' <summary>
    ''' Returned by FixedHeaderTable; as a Public Const it can also be read without an instance.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

#End Region

#Region " Propiedades de Solo Lectura "

    Sub New()
        _BookProjectVariables = New CLS_ProjectVariableDAL()
    End Sub

    ''' <summary>
    ''' Holds no value of its own; reads and writes pass straight through to the DAL instance used
    ''' by every data call below.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _BookProjectVariables.ConnectionString
        End Get
        Set(ByVal value As String)
            _BookProjectVariables.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Lookup by numeric key; the overload further down looks up by program, section and variable
    ''' name instead.
    ''' </summary>
    Public Function GetProjectVariable(ByVal Id As Integer) As CLS_ProjectVariableInfo
        Return _BookProjectVariables.GetProjectVariable(Id)
    End Function

    Public Function GetAllProjectVariables() As List(Of CLS_ProjectVariableInfo)
        Return _BookProjectVariables.GetAllProjectVariables()
    End Function

    ''' <summary>
    ''' Never returns False: each missing reference throws with a message naming what is missing, so
    ''' callers use it as a guard. The checks test only Is Nothing, so an empty string passes. They
    ''' run in order, so a value missing both ProgramName and SectionName reports only the Programa
    ''' error.
    ''' </summary>
    Public Function ConfigurationIsValid(ByVal ProjectVariableInfo As CLS_ProjectVariableInfo) As Boolean
        If ProjectVariableInfo Is Nothing Then
            Throw New Exception("Error: La referencia a Variable de Proyecto es inválida(Nulo)")
        End If
        If ProjectVariableInfo.ProgramName Is Nothing Then
            Throw New Exception("Error: La referencia a Variable de Proyecto es inválida(Programa)")
        End If
        If ProjectVariableInfo.SectionName Is Nothing Then
            Throw New Exception("Error: La referencia a Variable de Proyecto es inválida(Sección)")
        End If
        If ProjectVariableInfo.VariableType Is Nothing Then
            Throw New Exception("Error: El Tipo de la Variable de Proyecto es obligatorio")
        End If
        If ProjectVariableInfo.VariableName Is Nothing Then
            Throw New Exception("Error: El Nombre de la Variable de Proyecto es obligatorio")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the key of the saved row, or -1 when an update touches no row. Id 0 means new, and
    ''' the DAL's Insert result is returned as is. Otherwise Update's result decides: for Id 42 and
    ''' a result of 1 the method returns 42; for a result of 0 it returns -1.
    ''' </summary>
    Public Function Save(ByVal ProjectVariableInfo As CLS_ProjectVariableInfo) As Short
        Try

            If ConfigurationIsValid(ProjectVariableInfo) = True Then
                If ProjectVariableInfo.Id = 0 Then
                    Return _BookProjectVariables.Insert(ProjectVariableInfo)
                Else
                    ' The Update result is converted to Short; a value outside the Short range
                    ' throws and lands in the catch below.
                    Dim Result As Short = CType(_BookProjectVariables.Update(ProjectVariableInfo), Short)
                    If Result > 0 Then
                        ' Id is narrowed to Short, so if Id is wider than Short a value above
                        ' 32767 throws here and is rewrapped by the catch.
                        Return CType(ProjectVariableInfo.Id, Short)
                    Else
                        Return -1S
                    End If
                End If
            End If
            Return -1S
        Catch ex As Exception
            ' Every failure, validation ones included, reaches the caller as a new plain Exception
            ' whose message is this prefix plus the original message; the original exception is
            ' not kept as the inner exception.
            Throw New Exception(String.Format("Error al procesar la Variable de Proyecto. Descripción Tec:{0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Takes a Short key, narrower than the Integer used by GetProjectVariable, and returns the
    ''' DAL's delete result narrowed to Short.
    ''' </summary>
    Public Function Delete(Id As Short) As Short
        Return CType(_BookProjectVariables.DeleteProjectVariable(Id), Short)
    End Function

    ''' <summary>
    ''' Composite-key lookup on the three names that identify a variable; ConfigurationIsValid
    ''' requires all three to be non-Nothing before a save.
    ''' </summary>
    Public Function GetProjectVariable(ByVal ProgramName As String, ByVal SectionName As String, ByVal VariableName As String) As CLS_ProjectVariableInfo
        Return _BookProjectVariables.GetProjectVariable(ProgramName, SectionName, VariableName)
    End Function

    ''' <summary>
    ''' Seeds an accounting project: two variables are saved in section Code under program
    ''' Accounting, then CLS_AlertasConfigBAL is asked to update the process month for the project
    ''' label.
    ''' </summary>
    Public Function CreateNewAccountingProjectVariables(ByVal Code As String) As Integer
        Try
            Dim ProjectVariableInfo As New CLS_ProjectVariableInfo()
            Dim Fecha As DateTime
            ProjectVariableInfo.ProgramName = "Accounting"
            ProjectVariableInfo.SectionName = Code
            ProjectVariableInfo.VariableName = "Mes_Proceso"
            ' Now.Date reads the local clock; a call in March stores 3 as Mes_Proceso.
            Fecha = Now.Date
            ProjectVariableInfo.NumeroValue = Fecha.Month
            ' Goes through Save, so the ConfigurationIsValid checks apply, and Save inserts only
            ' if the new object's Id is 0; the returned key is not used.
            Save(ProjectVariableInfo)

            ' A fresh object keeps the second Save from reusing the first variable's fields or
            ' key.
            ProjectVariableInfo = New CLS_ProjectVariableInfo()
            ProjectVariableInfo.ProgramName = "Accounting"
            ProjectVariableInfo.SectionName = Code
            ProjectVariableInfo.VariableName = "Anio_Proceso"
            ' The clock is read again rather than reusing Fecha, so the month and year come from
            ' two separate reads.
            Fecha = Now.Date
            ProjectVariableInfo.NumeroValue = Fecha.Year
            Save(ProjectVariableInfo)

            Dim Proceso As New CLS_AlertasConfigBAL
            ' The first argument is built from Code, e.g. Code "P01" gives "Proyecto P01".
            Proceso.UpdateProcessMonth(String.Format("Proyecto {0}", Code), "Accounting", Code)
        Catch ex As Exception
            ' Rethrown as a new Exception carrying only the message, so the original type and
            ' stack trace do not reach the caller.
            Throw New Exception(ex.Message)
        End Try
    End Function

#End Region

#Region " Implementaciones de Interfaces "

    ''' <summary>
    ''' Fixed string reported through IInternalBook; CLS_ScheduleActivityTypes reports the same
    ''' value.
    ''' </summary>
    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return "5.2.3.3"
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property

    ''' <summary>
    ''' Book identifier reported through IInternalBook; BookDescription below is the display text.
    ''' </summary>
    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return "Parametros_Proyecto"
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return "Parametros de Proyecto"
        End Get
    End Property

    ''' <summary>
    ''' Builds the edit template of ten fields, each with screen coordinates, tab order and flags,
    ''' added in the order shown. Most fields sit in one column at Coord_X 5, with Coord_Y stepping
    ''' by 20 from 25 to 165. SectionName shares the first row at Coord_X 150. TabIndex steps by 4
    ''' after the first two fields.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim FieldItem As CLS_Template_Fields
        Dim [Structure] As CLS_Template_Field_Collection = Nothing

        Try
            [Structure] = New CLS_Template_Field_Collection
            FieldItem = New CLS_Template_Fields

            With FieldItem
                ' Set on this first field only; no other field assigns BaseField.
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Programa"
                .FieldName = "ProgramName"
                .FieldType = "System.String"
                .isMandatory = True
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 100
            End With

            [Structure].Add(FieldItem)

            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 150
                .Coord_Y = 5
                .Description = "Sección"
                .FieldName = "SectionName"
                .FieldType = "System.String"
                ' Not mandatory on the template, while ConfigurationIsValid still rejects a
                ' Nothing SectionName on Save.
                .isMandatory = False
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 2
                .Width = 50
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre de la Variable"
                .FieldName = "VariableName"
                .FieldType = "System.String"
                .isMandatory = True
                .Length = 100
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4
                .Width = 100
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Tipo de la Variable"
                .FieldName = "VariableType"
                .FieldType = "System.String"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                ' Read-only on the template, yet ConfigurationIsValid requires VariableType to be
                ' non-Nothing for Save.
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 8
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Valor Numérico"
                .FieldName = "NumeroValue"
                ' Declared as System.String on the template; CreateNewAccountingProjectVariables
                ' writes month and year numbers to NumeroValue.
                .FieldType = "System.String"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 12
                .Width = 112
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Valor Alfanumérico"
                .FieldName = "StringValue"
                .FieldType = "System.String"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16
                .Width = 112
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Valor Memo"
                .FieldName = "TextoValor"
                .FieldType = "System.String"
                .isMandatory = False
                .Length = 1000
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 20
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Valor Lógico"
                .FieldName = "LogicValue"
                .FieldType = "System.Boolean"
                .isMandatory = False
                .Length = 50
                ' The only field in this template with a non-empty Letter.
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 24
                .Width = 112
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Valor de Fecha"
                .FieldName = "FechaValue"
                .FieldType = "System.DateTime"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 28
                .Width = 200
            End With

            [Structure].Add(FieldItem)
            FieldItem = New CLS_Template_Fields

            With FieldItem
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Campo Alfanumérico Calculado"
                .FieldName = "CalculatedAlphabeticField"
                .FieldType = "System.String"
                .isMandatory = False
                .Length = 255
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 32
                .Width = 112
            End With

            [Structure].Add(FieldItem)

            ' Assigning to the function name sets the return value.
            GetTemplateFieldStruct = [Structure]
        Catch ex As Exception
            ' Logs the message to the console, then rethrows the same exception object.
            Console.WriteLine(String.Format("Error al obtener estructura de la plantilla(supervisor): {0}", CStr(ex.Message)))
            Throw ex
        End Try

    End Function

#End Region

End Class

''' <summary>
''' Activity-type catalog book for the agenda: a thin wrapper over one CLS_ScheduleActivityTypeDAL
''' that validates names, seeds defaults into an empty catalog and describes a one-field template.
''' </summary>
Public Class CLS_ScheduleActivityTypes
    Inherits CLS_InternalBook
    Implements IInternalBook

    ''' <summary>
    ''' Same text that BookName returns; m_BookDescription differs from what BookDescription
    ''' returns.
    ''' </summary>
    Public Const m_BookName As String = "TiposAct_Sistema"
    Public Const m_BookDescription As String = "Tipos de Actividades de la Agenda"

#Region " Propiedades y Variables "

    ''' <summary>
    ''' Created in the constructor; ConnectionString and every data call go to this instance.
    ''' </summary>
    Private _BookDAL As CLS_ScheduleActivityTypeDAL
    Public Const m_FixedTableName As Boolean = True

#End Region

#Region " Propiedades de Solo Lectura "

    Sub New()
        _BookDAL = New CLS_ScheduleActivityTypeDAL()
    End Sub

    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return "TiposAct_Sistema"
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return "Helps administrables para Tipos de Actividad de la Agenda"
        End Get
    End Property

    Public Property ConnectionString() As String
        Get
            Return _BookDAL.ConnectionString
        End Get
        Set(ByVal value As String)
            _BookDAL.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Seeds five default activity types only when the help table comes back Nothing or with no
    ''' rows; any existing row skips seeding entirely. Each name is then inserted only if FindBy on
    ''' that name returns Nothing or an empty list, so a rerun does not duplicate entries.
    ''' </summary>
    Function CreateInitialCatalog() As Integer
        Try
            Dim ActivityTypeInfo As CLS_ScheduleActivityTypeInfo
            Dim ActivityTypeInfos As List(Of CLS_ScheduleActivityTypeInfo)
            Dim HelpTable As DataTable

            HelpTable = _BookDAL.GetSimpleHelpTable()
            ' OrElse short-circuits, so Rows is not read when the table is Nothing.
            If HelpTable Is Nothing OrElse HelpTable.Rows.Count <= 0 Then
                ActivityTypeInfo = New CLS_ScheduleActivityTypeInfo()
                ActivityTypeInfo.Name = "Pendiente"
                ' FindBy filters with an info object that has only Name set; the same object is
                ' inserted when nothing matches.
                ActivityTypeInfos = _BookDAL.FindBy(ActivityTypeInfo)
                If ActivityTypeInfos Is Nothing Then
                    _BookDAL.Insert(ActivityTypeInfo)
                ElseIf ActivityTypeInfos.Count = 0 Then
                    _BookDAL.Insert(ActivityTypeInfo)
                End If

                ActivityTypeInfo = New CLS_ScheduleActivityTypeInfo()
                ActivityTypeInfo.Name = "Llamada Telefónica"
                ActivityTypeInfos = _BookDAL.FindBy(ActivityTypeInfo)
                If ActivityTypeInfos Is Nothing Then
                    _BookDAL.Insert(ActivityTypeInfo)
                ElseIf ActivityTypeInfos.Count = 0 Then
                    _BookDAL.Insert(ActivityTypeInfo)
                End If

                ActivityTypeInfo = New CLS_ScheduleActivityTypeInfo()
                ActivityTypeInfo.Name = "Reunión"
                ActivityTypeInfos = _BookDAL.FindBy(ActivityTypeInfo)
                If ActivityTypeInfos Is Nothing Then
                    _BookDAL.Insert(ActivityTypeInfo)
                ElseIf ActivityTypeInfos.Count = 0 Then
                    _BookDAL.Insert(ActivityTypeInfo)
                End If

                ActivityTypeInfo = New CLS_ScheduleActivityTypeInfo()
                ActivityTypeInfo.Name = "Llamada al Cliente"
                ActivityTypeInfos = _BookDAL.FindBy(ActivityTypeInfo)
                If ActivityTypeInfos Is Nothing Then
                    _BookDAL.Insert(ActivityTypeInfo)
                ElseIf ActivityTypeInfos.Count = 0 Then
                    _BookDAL.Insert(ActivityTypeInfo)
                End If

                ActivityTypeInfo = New CLS_ScheduleActivityTypeInfo()
                ActivityTypeInfo.Name = "Correo Electrónico"
                ActivityTypeInfos = _BookDAL.FindBy(ActivityTypeInfo)
                If ActivityTypeInfos Is Nothing Then
                    _BookDAL.Insert(ActivityTypeInfo)
                ElseIf ActivityTypeInfos.Count = 0 Then
                    _BookDAL.Insert(ActivityTypeInfo)
                End If
            End If
        Catch ex As Exception
            ' Logged to the console and rethrown as is; inserts done before the failure are not
            ' rolled back here.
            Console.WriteLine("Error al crear el catalogo de tipificacion de notas: " & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return _BookDAL.GetSimpleHelpTable()
    End Function

    Public Function GetActivityType(ByVal Id As Integer) As CLS_ScheduleActivityTypeInfo
        Return _BookDAL.GetActivityType(Id)
    End Function

    Public Function FindBy(ByVal ActivityTypeInfo As CLS_ScheduleActivityTypeInfo) As List(Of CLS_ScheduleActivityTypeInfo)
        Return _BookDAL.FindBy(ActivityTypeInfo)
    End Function

    ''' <summary>
    ''' Returns the new key from Insert when Id is 0; otherwise it updates and returns the existing
    ''' Id without checking Update's result. Unlike the project-variable Save there is no catch, so
    ''' validation and DAL exceptions reach the caller unchanged.
    ''' </summary>
    Public Function Save(ByVal ActivityTypeInfo As CLS_ScheduleActivityTypeInfo) As Integer
        If ConfigurationIsValid(ActivityTypeInfo) = True Then
            If ActivityTypeInfo.Id = 0 Then
                Save = _BookDAL.Insert(ActivityTypeInfo)
            Else
                _BookDAL.Update(ActivityTypeInfo)
                Save = ActivityTypeInfo.Id
            End If
        End If
    End Function

    ''' <summary>
    ''' Throws instead of returning False. IsNullOrEmpty also rejects an empty name, a stricter
    ''' check than the Is Nothing tests on project variables.
    ''' </summary>
    Public Function ConfigurationIsValid(ByVal ActivityTypeInfo As CLS_ScheduleActivityTypeInfo) As Boolean
        If ActivityTypeInfo Is Nothing Then
            Throw New Exception("Error: La referencia al Tipo de Actividad es inválida(Nulo)")
        End If
        If String.IsNullOrEmpty(ActivityTypeInfo.Name) = True Then
            Throw New Exception("Error: El Nombre del Tipo de Actividad es obligatorio")
        End If

        Return True
    End Function

#End Region

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return "5.2.3.3"
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property

#Region " Implementaciones de Interfaces "

    ''' <summary>
    ''' Template of a single field, Name, which is mandatory and read-only, with length 1000 and no
    ''' width set.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim FieldItem As CLS_Template_Fields
        Dim [Structure] As CLS_Template_Field_Collection = Nothing
        Try
            [Structure] = New CLS_Template_Field_Collection
            FieldItem = New CLS_Template_Fields
            'Nombre
            With FieldItem
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Nombre"
                .FieldName = "Name"
                .FieldType = "System.String"
                .isMandatory = True
                .Length = 1000
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 0
            End With
            [Structure].Add(FieldItem)
            GetTemplateFieldStruct = [Structure]
        Catch ex As Exception
            Console.WriteLine("Error al obtener estructura de la plantilla(supervisor): " & CStr(ex.Message))
            Throw ex
        End Try
    End Function

#End Region

End Class

End Namespace
