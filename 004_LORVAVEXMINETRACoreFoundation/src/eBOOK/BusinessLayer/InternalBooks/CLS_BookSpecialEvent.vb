' Represents the special-event internal book. Its shared methods hand BookSpecialEventInfo objects
' to the data-layer class of the same name, and its instance members describe the book through
' IInternalBook. Save first calls validateSpecialEventInfo, which throws on a non-positive BookId,
' a negative EventTypeId or an empty xBookDelegateName. Save then inserts when Id is 0 and updates
' otherwise. Errors in Save and in validation are caught, logged to the console and rethrown as a
' new Exception whose message embeds the original text. GetTemplateFieldStruct lays out the six
' fields edited for an event.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_BookSpecialEvent
        Implements BusinessLayer.InternalBooks.IInternalBook
        ''' <summary>
        ''' FixedHeaderTable exposes this value.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Returns whatever the data layer yields for this Id.
        ''' </summary>
        Public Shared Function GetEntityObject(Id As Integer) As BookSpecialEventInfo
            Return DataLayer.InternalBooks.CLS_BookSpecialEvent.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Returns the result of the data layer's Insert or Update. When SpecialEventInfo is
        ''' Nothing, no Return runs, so the function yields 0, the Integer default.
        ''' </summary>
        Public Shared Function Save(SpecialEventInfo As BookSpecialEventInfo) As Integer

            Try
                If SpecialEventInfo IsNot Nothing Then

                    If validateSpecialEventInfo(SpecialEventInfo) = True Then
                        ' An Id of 0 marks a new record, and any other value, including a negative
                        ' one, goes to Update.
                        If SpecialEventInfo.Id = 0 Then
                            Return DataLayer.InternalBooks.CLS_BookSpecialEvent.Insert(SpecialEventInfo)
                        Else
                            Return DataLayer.InternalBooks.CLS_BookSpecialEvent.Update(SpecialEventInfo)
                        End If
                    Else
                        SpecialEventInfo = Nothing
                    End If


                End If
            Catch ex As Exception
                ' A validation failure reaches this point already wrapped by
                ' validateSpecialEventInfo, so its message carries the "Error al Guardar" prefix
                ' twice.
                Dim errorMessage As String = String.Format("Error al Guardar el evento especial del libro: {0}", ex.Message)
                Console.WriteLine(errorMessage)
                Throw New Exception(errorMessage)
            End Try
        End Function
        ''' <summary>
        ''' Returns True whenever nothing is thrown, including for Nothing input. Each failed check
        ''' throws, and the catch below rewraps the message with the save-error prefix before
        ''' rethrowing.
        ''' </summary>
        Private Shared Function validateSpecialEventInfo(SpecialEventInfo As BookSpecialEventInfo) As Boolean
            Try
                If SpecialEventInfo IsNot Nothing Then

                    If SpecialEventInfo.BookId <= 0 Then
                        Throw New Exception("No se puede encontrar el libro que contiene el evento especial")
                    End If


                    ' An EventTypeId of zero passes this check, and only negative ids are
                    ' rejected.
                    If SpecialEventInfo.EventTypeId < 0 Then
                        Throw New Exception("El evento debe ser definido antes de ser guardado")
                    End If

                    ' String.IsNullOrEmpty is used here, so a name made only of spaces passes.
                    If String.IsNullOrEmpty(SpecialEventInfo.xBookDelegateName) Then
                        Throw New Exception("El evento debe ser definido antes de ser guardado")
                    End If

                    SpecialEventInfo = Nothing
                End If

                Return True
            Catch ex As Exception
                Dim errorMessage As String = String.Format("Error al Guardar el evento especial del libro: {0}", ex.Message)
                Console.WriteLine(errorMessage)
                Throw New Exception(errorMessage)
            End Try
        End Function

        ''' <summary>
        ''' Hands the same argument to the data-layer FindBy and returns its list unchanged.
        ''' </summary>
        Public Shared Function FindBy(SpecialEventInfo As BookSpecialEventInfo) As System.Collections.Generic.List(Of BookSpecialEventInfo)
            Return DataLayer.InternalBooks.CLS_BookSpecialEvent.FindBy(SpecialEventInfo)
        End Function


        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return "Evento Especial"
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Permite definir eventos en función de campos anotados dentro del libro"
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection on every call. It has six fields in section "E" at X 5, stacked
        ''' at Y 5 through 105 in steps of 20. TabIndex runs 0, 4, 8, 12, 13, 14, so the last three
        ''' fields sit one apart. Only EventName and BookDelegateName are mandatory, and every field
        ''' is editable.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Try
                Dim TemplateFields As CLS_Template_Field_Collection = Nothing
                TemplateFields = New CLS_Template_Field_Collection
                Dim Fieldtemplate As New CLS_Template_Fields
                With Fieldtemplate
                    ' BaseField is set only here and on the description field below, and the other
                    ' four fields leave it unset.
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre del Evento"
                    .FieldName = "EventName"
                    .FieldType = "B"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "K"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 0
                    TemplateFields.Add(Fieldtemplate)
                End With

                Dim DescriptionField As New CLS_Template_Fields
                With DescriptionField
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Descripcion"
                    .FieldName = "EventDescription"
                    .FieldType = "B"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "P"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                    TemplateFields.Add(DescriptionField)
                End With

                Dim DelegateField As New CLS_Template_Fields
                With DelegateField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Delegate Interno"
                    .FieldName = "BookDelegateName"
                    .FieldType = "B"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "P"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 8
                    TemplateFields.Add(DelegateField)
                End With

                Dim ValueField As New CLS_Template_Fields
                With ValueField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Introduzca el valor del evento"
                    .FieldName = "EventValue"
                    .FieldType = "S"
                    .isMandatory = False
                    ' Lengths grow from 50 for the name, description and delegate fields to 100
                    ' for the value and 400 for the two criteria fields.
                    .Length = 100
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 12
                    TemplateFields.Add(ValueField)
                End With
                Dim AttCriteriaField As New CLS_Template_Fields
                With AttCriteriaField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Introduzca el valor del evento"
                    .FieldName = "att_criteria"
                    .FieldType = "S"
                    .isMandatory = False
                    .Length = 400
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 13
                    TemplateFields.Add(AttCriteriaField)
                End With
                Dim ProcCriteriaField As New CLS_Template_Fields
                With ProcCriteriaField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Introduzca el delegate asociado al evento"
                    .FieldName = "proc_criteria"
                    .FieldType = "S"
                    .isMandatory = False
                    .Length = 400
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 14
                    TemplateFields.Add(ProcCriteriaField)
                End With
                Return TemplateFields

            Catch ex As Exception
                ' The log uses the runtime type name, so a derived class would report its own
                ' name.
                Console.WriteLine(String.Format("{0}.GetTemplateFieldStruct : {1}", Me.GetType.Name, ex.Message))
                Throw ex
            End Try
        End Function

    End Class
End Namespace
