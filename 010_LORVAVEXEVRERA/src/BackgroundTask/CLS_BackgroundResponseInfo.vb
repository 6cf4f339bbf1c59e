' Carries one progress or result report from background work: status flag, message texts, typed
' slots for common scalar values and a table, the SQL step being run, and generic object or
' key-value holders. The constructor sets the message and string value fields to empty and creates
' an empty table, so readers can use those without null checks. StepCustom, the dictionary list
' and the object holders start as Nothing and must be created by whoever fills them.
Imports System.Collections.Generic
Namespace BackgroundTask

    Public Class CLS_BackgroundResponseInfo

        Public Property IsProcessing As Boolean
        Public Property MssgGral As String
        Public Property MssgDet As String
        Public Property MssgError As String

        ''' <summary>Simple Value "String"</summary>
        Public Property StrValue As String
        ''' <summary>Simple Value "Int32"</summary>
        Public Property IntValue As Integer
        ''' <summary>Simple Value "Double"</summary>
        Public Property DoubleValue As Double
        ''' <summary>Simple Value "Decimal"</summary>
        Public Property DecimalValue As Decimal
        ''' <summary>Simple Value "Boolean"</summary>
        Public Property BoolValue As Boolean
        ''' <summary>Simple Value "DataTable"</summary>
        Public Property TableValue As DataTable

        ''' <summary>Is used to inform Step Executing Sql Command</summary>
        Public Property StepSQL As StepSQLType
        ''' <summary>Is used to inform others custom process</summary>
        Public Property StepCustom As String
        Public Property DictionaryPair As DictionaryEntry
        Public Property DictionaryList As List(Of DictionaryEntry)

        Public Property Obj As Object
        Public Property ObjList As List(Of Object)

        ''' <summary>
        ''' None is the default and means no SQL step is being reported.
        ''' </summary>
        Public Enum StepSQLType
            None = 0
            Selecting = 1
            Inserting = 2
            Updating = 3
            Deleting = 4
        End Enum

        Public Sub New()
            MyClass.IsProcessing = False
            MyClass.MssgGral = String.Empty
            MyClass.MssgDet = String.Empty
            MyClass.MssgError = String.Empty

            MyClass.StrValue = String.Empty
            MyClass.IntValue = 0
            MyClass.DoubleValue = 0
            MyClass.DecimalValue = 0
            MyClass.BoolValue = False
            MyClass.TableValue = New DataTable()

            MyClass.StepSQL = StepSQLType.None
            ' A new DictionaryEntry is a structure whose Key and Value are both Nothing.
            MyClass.DictionaryPair = New DictionaryEntry()
            MyClass.DictionaryList = Nothing

            MyClass.Obj = Nothing
            MyClass.ObjList = Nothing
        End Sub

    End Class


End Namespace
