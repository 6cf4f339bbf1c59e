' Uses reflection to make a shallow copy of an object and to list the public constants a type
' declares or inherits, either as FieldInfo entries or as string values. CopyPropertyValues gets
' its new instance from CreateObject, and GetConstantValueStringCollection reads the fields
' returned by GetConstantFieldInfoArray. Failures are logged to the console and rethrown as new
' exceptions carrying the original message.
Imports System.Reflection
Imports System.Collections.Specialized

Namespace BusinessLayer
Public Class CLS_Reflection

#Region "REFLECTION-FUNCTIONS"
    ''' <summary>
    ''' Activator.CreateInstance needs a public parameterless constructor on the type; a type
    ''' without one makes it throw.
    ''' </summary>
    Public Shared Function CreateObject(iType As Type) As Object
        Return System.Activator.CreateInstance(iType)
    End Function

    ''' <summary>
    ''' Creates an instance of the source's runtime type and copies every public property that has a
    ''' setter. Values are assigned as they are, so reference-type members end up shared by both
    ''' objects.
    ''' </summary>
    Public Shared Function CopyPropertyValues(SourceObject As Object) As Object
        Dim SourceObjectProperties As PropertyInfo()
        Dim TargetObject As Object
        Dim TargetObjectProperty As PropertyInfo

        Try
            If SourceObject Is Nothing Then Throw New Exception("No se puede copiar la información de un objeto nulo.")

            TargetObject = CLS_Reflection.CreateObject(SourceObject.GetType)
            SourceObjectProperties = SourceObject.GetType.GetProperties()

            If Not SourceObjectProperties Is Nothing Then
                If SourceObjectProperties.Length > 0 Then
                    For I As Integer = 0 To SourceObjectProperties.Length - 1
                        TargetObjectProperty = SourceObjectProperties(I)

                        If TargetObjectProperty.CanWrite Then
                            ' Index arguments are passed as Nothing, so a property with
                            ' parameters, such as an indexer, makes the call throw and the whole
                            ' copy fails.
                            TargetObjectProperty.SetValue(TargetObject, TargetObjectProperty.GetValue(SourceObject, Nothing), Nothing)
                        End If
                    Next
                End If
            End If

            Return TargetObject
        Catch ex As Exception
            Dim ErrMessage As String = String.Format("Error al copiar los valores de propiedades de un objeto a otro. Mensaje: [{0}]", ex.Message)
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try
    End Function

    Public Shared Function GetConstantFieldInfoArray(TargetType As Type) As FieldInfo()
        Try
            ' FlattenHierarchy adds the public static fields declared in base types to those of
            ' TargetType itself.
            Dim ArrFields As FieldInfo() = TargetType.GetFields(BindingFlags.FlattenHierarchy Or BindingFlags.Public Or BindingFlags.Static)
            Dim ArrConstantFields As ArrayList = New ArrayList()
            Dim ConstantFieldInfoArray As FieldInfo()
            Dim CurrentFieldInfo As FieldInfo
            Dim I As Integer = 0

            For I = 0 To ArrFields.Length - 1
                CurrentFieldInfo = ArrFields(I)
                ' Only Const fields (IsLiteral) are kept, while Shared ReadOnly and plain Shared
                ' fields are left out. The result is an empty array, not Nothing, when the type
                ' has no constants.
                If Not CurrentFieldInfo.IsInitOnly Then
                    If CurrentFieldInfo.IsLiteral Then
                        ArrConstantFields.Add(CurrentFieldInfo)
                    End If
                End If
            Next

            ConstantFieldInfoArray = CType(ArrConstantFields.ToArray(GetType(FieldInfo)), FieldInfo())

            Return ConstantFieldInfoArray
        Catch ex As Exception
            Dim ErrMessage As String = String.Format("Error al obtener la lista de constantes. Mensaje: [{0}]", ex.Message)
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try
    End Function

    Public Shared Function GetConstantValueStringCollection(TargeType As Type, ConvertToLowerCase As Boolean, TrimWhiteSpace As Boolean) As StringCollection
        Try
            Dim ArrConstantFields As FieldInfo() = CLS_Reflection.GetConstantFieldInfoArray(TargeType)
            Dim CurrentStrValue As String
            Dim CurrentValue As [Object]
            Dim StringCollectionResult As StringCollection = New StringCollection()

            For I As Integer = 0 To ArrConstantFields.Length - 1
                Dim ConstantFieldInfo As FieldInfo = ArrConstantFields(I)
                CurrentValue = Nothing
                CurrentStrValue = String.Empty

                ' Constants are static, so no instance is passed. A String constant set to Nothing
                ' makes ToString throw, which fails the whole call. Entries keep the order
                ' GetFields returns, and duplicates are not removed.
                CurrentValue = ConstantFieldInfo.GetValue(Nothing)
                If ConvertToLowerCase Then
                    ' ToLower follows the casing rules of the current culture.
                    CurrentStrValue = CurrentValue.ToString().ToLower()
                Else
                    CurrentStrValue = CurrentValue.ToString()
                End If
                If TrimWhiteSpace Then CurrentStrValue = CurrentStrValue.Trim()
                StringCollectionResult.Add(CurrentStrValue)
            Next

            Return StringCollectionResult
        Catch ex As Exception
            Dim ErrMessage As String = String.Format("Error al obtener los valores de las constantes. Mensaje: [{0}]", ex.Message)
            System.Console.WriteLine(ErrMessage)
            Throw New Exception(ErrMessage)
        End Try

    End Function
#End Region

    End Class
End Namespace
