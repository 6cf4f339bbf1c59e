' Wraps JavaScriptSerializer so an object can be turned into a JSON string and back into an
' instance of a Type chosen at runtime, with a new serializer on each call.
Imports System.Web.Script.Serialization

Namespace BusinessLayer

Public Class CLS_Json
    Public Shared Function SerializeObject(Obj As Object) As String
        Dim Serializer As JavaScriptSerializer = New JavaScriptSerializer()
        Return Serializer.Serialize(Obj)
    End Function

    Public Shared Function DeserializeObject(Json As String, TargetType As Type) As Object
        Dim Serializer As JavaScriptSerializer = New JavaScriptSerializer()
        Return Serializer.Deserialize(Json, TargetType)
    End Function
End Class


End Namespace
