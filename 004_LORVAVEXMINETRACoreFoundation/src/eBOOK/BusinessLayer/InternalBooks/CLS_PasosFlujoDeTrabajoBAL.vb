' Business-layer wrapper for workflow step records. Every read, save and lookup is handed to a
' CLS_PasosFlujoDeTrabajoDAL object: either the instance held in a field or a new one created for
' that call. The Get loaders and Save catch any failure, write a formatted message to the console,
' and rethrow it as a plain Exception. Delete and the lookup methods pass results and exceptions
' straight through. The IInternalBook members describe the book and build an on-screen template
' layout from a fixed list of comma-separated field descriptors.
Imports System
Imports System.Collections.Generic
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports System.Data.SqlClient
Imports System.Data


Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_PasosFlujoDeTrabajoBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    Public Const m_BookName As String = "iPasosFlujoDeTrabajo"
    Public Const m_BookDescription As String = "Configuración de los Pasos del Flujo de Trabajo."
    Public Const m_Version As String = "4.0.9.9"
    Public Const SubSetName As String = "SubSet-iPasosFlujoDeTrabajo"
    ''' <summary>
    ''' Shared data-access instance used by ConnectionString, GetEntityObject_dr, Save, Delete and
    ''' all lookup methods. The Get loaders build their own instance instead, so their connection
    ''' depends on how the DAL initializes itself rather than on this field.
    ''' </summary>
    Dim m_PasosFlujoDeTrabajoDAL As New CLS_PasosFlujoDeTrabajoDAL

    Public Const m_FixedTableName As Boolean = True


    ''' <summary>
    ''' Reads and writes the connection string on the shared DAL instance only; nothing is stored in
    ''' this class.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_PasosFlujoDeTrabajoDAL.ConnectionString
        End Get
        Set(ByVal value As String)
            m_PasosFlujoDeTrabajoDAL.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the DAL's table for one Id through a new DAL instance.
    ''' </summary>
    Public Function GetEntityObject_dt(ByVal Id As Integer) As Data.DataTable
        Try
            Dim __PasosFlujoDeTrabajo As DataTable = (New CLS_PasosFlujoDeTrabajoDAL).GetEntityObject_dt(Id)
            Return __PasosFlujoDeTrabajo
        Catch ex As Exception
            ' Only the original message text survives. The caller gets a new plain Exception with
            ' no inner exception, so the original type and stack trace are lost from here up.
            Dim msg As String = String.Format(Section.PrivoRia_BusinessLayer_The_Book_Cannot_be_Loaded_Reason_0, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function GetEntityObject_dt() As Data.DataTable
        Try
            Dim __PasosFlujoDeTrabajo As DataTable = (New CLS_PasosFlujoDeTrabajoDAL).GetEntityObject_dt
            Return __PasosFlujoDeTrabajo
        Catch ex As Exception
            Dim msg As String = String.Format(Section.PrivoRia_BusinessLayer_The_Book_Cannot_be_Loaded_Reason_0, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Despite the parameter name, the value is forwarded unchanged to the DAL's single-argument
    ''' GetEntityObject; the DAL decides which column it matches.
    ''' </summary>
    Public Function GetEntityObject(ByVal IdCiclo As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim __PasosFlujoDeTrabajo As CLS_PasosFlujoDeTrabajoInfo = (New CLS_PasosFlujoDeTrabajoDAL).GetEntityObject(IdCiclo)
            Return __PasosFlujoDeTrabajo
        Catch ex As Exception
            Dim msg As String = String.Format(Section.PrivoRia_BusinessLayer_The_Book_Cannot_be_Loaded_Reason_0, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function GetEntityObjectByNumDoc(ByVal Id As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim __PasosFlujoDeTrabajo As CLS_PasosFlujoDeTrabajoInfo = (New CLS_PasosFlujoDeTrabajoDAL).GetEntityObjectByNumDoc(Id)
            Return __PasosFlujoDeTrabajo
        Catch ex As Exception
            Dim msg As String = String.Format(Section.PrivoRia_BusinessLayer_The_Book_Cannot_be_Loaded_Reason_0, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Looks up one step by its order number within a cycle. For example, (2, 7) asks the DAL for
    ''' step order 2 of cycle 7.
    ''' </summary>
    Public Function GetEntityObjectByOrdenPaso(ByVal Paso As Integer, ByVal IdCiclo As Integer) As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim __PasosFlujoDeTrabajo As CLS_PasosFlujoDeTrabajoInfo = (New CLS_PasosFlujoDeTrabajoDAL).GetEntityObjectByOrdenPaso(Paso, IdCiclo)
            Return __PasosFlujoDeTrabajo
        Catch ex As Exception
            Dim msg As String = String.Format(Section.PrivoRia_BusinessLayer_The_Book_Cannot_be_Loaded_Reason_0, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function GetEntityObject() As CLS_PasosFlujoDeTrabajoInfo
        Try
            Dim __PasosFlujoDeTrabajo As CLS_PasosFlujoDeTrabajoInfo = (New CLS_PasosFlujoDeTrabajoDAL).GetEntityObject
            Return __PasosFlujoDeTrabajo
        Catch ex As Exception
            Dim msg As String = String.Format(Section.PrivoRia_BusinessLayer_The_Book_Cannot_be_Loaded_Reason_0, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Maps an already-loaded DataRow into an entity through the shared instance. There is no Try
    ''' here, so DAL exceptions reach the caller unwrapped.
    ''' </summary>
    Public Function GetEntityObject_dr(row As Data.DataRow) As CLS_PasosFlujoDeTrabajoInfo
        Return m_PasosFlujoDeTrabajoDAL.GetEntityObject_dr(row)
    End Function


    ''' <summary>
    ''' Id decides between insert and update. With Id = 0, the value returned by Insert is passed
    ''' back as the new key. With Id = 17, Update runs and 17 is returned.
    ''' </summary>
    Public Function Save(ByVal EntityObject As CLS_PasosFlujoDeTrabajoInfo) As Integer
        Try
            If EntityObject IsNot Nothing Then
                Dim PasosFlujoDeTrabajoInfo As CLS_PasosFlujoDeTrabajoInfo = EntityObject
                Dim NewId As Integer = 0
                If EntityObject.Id = 0 Then
                    NewId = m_PasosFlujoDeTrabajoDAL.Insert(EntityObject)
                Else
                    m_PasosFlujoDeTrabajoDAL.Update(EntityObject)
                    NewId = PasosFlujoDeTrabajoInfo.Id
                End If
                Return NewId
            Else
                ' Thrown inside the Try, so a Nothing argument ends up re-wrapped by the catch
                ' below as a "cannot be saved" message embedding this text.
                Throw New Exception(Section.PrivoRia_BusinessLayer_EntityObject_cannot_be_empty)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format(Section.PrivoRia_BusinessLayer_The_Book_Cannot_be_Saved_Reason_0, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns whatever integer the DAL's Delete reports, without any wrapping or validation.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Return m_PasosFlujoDeTrabajoDAL.Delete(Id)
    End Function


    Public Function GetSimpleHelpTable(ByVal CicloId As Integer) As Data.DataTable
        Return m_PasosFlujoDeTrabajoDAL.GetSimpleHelpTable(CicloId)
    End Function

    Public Function GetFilterSimpleHelpTable(ByVal CicloId As Integer) As Data.DataTable
        Return m_PasosFlujoDeTrabajoDAL.GetFilterSimpleHelpTable(CicloId)
    End Function

    Public Function GetFilterById(ByVal CicloId As Integer, ByVal FilterId As Integer) As Data.DataTable
        Return m_PasosFlujoDeTrabajoDAL.GetFilterByID(CicloId, FilterId)
    End Function

    ''' <summary>
    ''' The whole signer-group entity is passed down; which of its properties the DAL uses is
    ''' decided there.
    ''' </summary>
    Public Function GetOrdenPasoById(ByVal GrupoFirmante As CLS_GruposFirmantesInfo) As Data.DataTable
        Return m_PasosFlujoDeTrabajoDAL.GetOrdenPasoById(GrupoFirmante)
    End Function

    Public Function GetWorkFlowStep(ByVal Iniciales As String, ByVal CicloId As Integer) As Data.DataTable
        Return m_PasosFlujoDeTrabajoDAL.GetWorkFlowStep(Iniciales, CicloId)
    End Function
    Public Function GetGruposUsuario(ByVal Iniciales As String, CicloId As Integer) As Data.DataTable
        Return m_PasosFlujoDeTrabajoDAL.GetGruposUsuario(Iniciales, CicloId)
    End Function

    ''' <summary>
    ''' Does not touch the data layer; the returned text comes straight from the ResourceStrings
    ''' class.
    ''' </summary>
    Public Function GetResourceDoctosPorFirmar() As String
        Return ResourceStrings.GetStringK()
    End Function

    ''' <summary>
    ''' These Boolean checks are answered entirely by the DAL for the given cycle and group (and, in
    ''' ValidateDigitGrupoUsuario, a document id).
    ''' </summary>
    Public Function GetDigitalizadorActive(IdCiclo As Integer, IdGrupo As Integer) As Boolean
        Return m_PasosFlujoDeTrabajoDAL.GetDigitalizadorActive(IdCiclo, IdGrupo)
    End Function
    Public Function ValidateDigitGrupoUsuario(IdCiclo As Integer, IdGrupo As Integer, IdDoc As Integer) As Boolean
        Return m_PasosFlujoDeTrabajoDAL.ValidateDigitGruposUsuario(IdCiclo, IdGrupo, IdDoc)
    End Function
    Public Function GetPermisoFirmaDigit(IdCiclo As Integer, IdGrupo As Integer) As Boolean
        Return m_PasosFlujoDeTrabajoDAL.GetPermisoFirmaDigit(IdCiclo, IdGrupo)
    End Function


#Region "IEntity"

    ''' <summary>
    ''' Reports the table name declared on the entity class, not the m_BookName constant above.
    ''' </summary>
    Public ReadOnly Property BookName As String Implements IInternalBook.BookName
        Get
            Return CLS_PasosFlujoDeTrabajoInfo.TABLE_NAME
        End Get
    End Property

    Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
        Get
            Return CLS_PasosFlujoDeTrabajoInfo.TABLE_DESC
        End Get
    End Property

    ''' <summary>
    ''' Returns a literal independent of the m_Version constant.
    ''' </summary>
    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return "1.0.0.0"
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Builds one template field per descriptor. Each descriptor is
    ''' "FieldName,Description,Type,Length,BaseField,Section", and its slots are read by position
    ''' after splitting on commas.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

        Dim fields As New List(Of String)
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.Id, CLS_PasosFlujoDeTrabajoInfo.Fields.Id, "Int32", "10", "String", Section.Encabezado))
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.IdCiclo, CLS_PasosFlujoDeTrabajoInfo.Fields.IdCiclo, "Int32", "10", "String", Section.Encabezado))
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.OrdenPaso, CLS_PasosFlujoDeTrabajoInfo.Fields.OrdenPaso, "String", "50", "String", Section.Encabezado))
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.Letra, CLS_PasosFlujoDeTrabajoInfo.Fields.Letra, "String", "50", "String", Section.Encabezado))
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.IdPasoRemitente, CLS_PasosFlujoDeTrabajoInfo.Fields.IdPasoRemitente, "Char", "String", "String", Section.Encabezado))
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.IdGrupoFirmante, CLS_PasosFlujoDeTrabajoInfo.Fields.IdGrupoFirmante, "Char", "String", "String", Section.Encabezado))
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.DigtalizarFirmaDigital, CLS_PasosFlujoDeTrabajoInfo.Fields.DigtalizarFirmaDigital, "Char", "String", "String", Section.Encabezado))
        fields.Add(String.Format("{0},{1},{2},{3},{4},{5}", CLS_PasosFlujoDeTrabajoInfo.Fields.PermisoPaso, CLS_PasosFlujoDeTrabajoInfo.Fields.PermisoPaso, "String", "50", "String", Section.Encabezado))

        Dim __Struct As New CLS_Template_Field_Collection

        ' Y starts at 5 and X at 0, and both grow before each field is placed. The first field
        ' lands at Y=25 with TabIndex 5, the second at Y=45 with TabIndex 10, and the eighth at
        ' Y=165 with TabIndex 40.
        Dim __ypos As Double = 5
        Dim __yinc As Double = 20

        Dim __xpos As Double = 0
        Dim __xinc As Double = 5

        For Each __field As String In fields
            Dim __fields() As String
            Dim __CLS_Template_Fields As New CLS_Template_Fields
            __fields = __field.Split(",")
            __ypos += __yinc
            __xpos += __xinc

            ' Every field is stacked in one column at X=5; only the vertical position changes.
            __CLS_Template_Fields.Coord_X = 5
            __CLS_Template_Fields.Coord_Y = CInt(__ypos)
            __CLS_Template_Fields.TabIndex = CInt(__xpos)
            __CLS_Template_Fields.Hide = False
            __CLS_Template_Fields.isMandatory = False

            __CLS_Template_Fields.FieldName = __fields(0)
            __CLS_Template_Fields.Description = __fields(1)
            Dim __type As String = __fields(2)

            ' A type name outside these cases leaves FieldType at whatever the template class
            ' defaults to. In the list above, "String" becomes a Memo box and "Char" a CharBox.
            Select Case __type
                Case "String"
                    __CLS_Template_Fields.FieldType = "Memo"
                Case "DateTime"
                    __CLS_Template_Fields.FieldType = "DateTime"

                Case "Char"
                    __CLS_Template_Fields.FieldType = "CharBox"
                    ' CharBox fields get an empty Letter, so no letter is preset for them.
                    __CLS_Template_Fields.Letter = String.Empty
                Case "Decimal"
                    __CLS_Template_Fields.FieldType = "Decimal"
                Case "Boolean"
                    __CLS_Template_Fields.FieldType = "Boolean"
                Case "Int32"
                    __CLS_Template_Fields.FieldType = "Int32"
            End Select

            ' In the list above, only the Int32 and String rows carry a numeric length. Every
            ' descriptor has "String" in the base field slot, so BaseField is never set from it.
            If __fields(3) <> "String" Then
                ' CInt throws if this slot holds anything other than a number or the word
                ' "String". For example, "10" gives length 10 and "50" gives length 50.
                __CLS_Template_Fields.Length = CInt(__fields(3))
            End If
            If __fields(4) <> "String" Then
                __CLS_Template_Fields.BaseField = CInt(__fields(4))
            End If

            ' Width, read-only flag and default value are the same for every generated field.
            __CLS_Template_Fields.Width = 112
            __CLS_Template_Fields.Read_Only = False
            __CLS_Template_Fields.DefaultValue = String.Empty

            ' Every descriptor above uses Section.Encabezado, so each field gets section 'E'. A
            ' value matching neither section leaves SectionType and ActualizaChecka unset.
            If __fields(5) = Section.Encabezado Then
                __CLS_Template_Fields.SectionType = CType("E", Char)
                __CLS_Template_Fields.ActualizaChecka = True
            ElseIf __fields(5) = Section.Detalle Then
                __CLS_Template_Fields.SectionType = CType("D", Char)
                __CLS_Template_Fields.ActualizaChecka = True
            End If


            __Struct.Add(__CLS_Template_Fields)

        Next

        ' The collection keeps descriptor order, so fields come out as Id, IdCiclo, OrdenPaso,
        ' Letra, IdPasoRemitente, IdGrupoFirmante, DigtalizarFirmaDigital, PermisoPaso.
        Return __Struct

    End Function

#End Region

End Class
End Namespace
