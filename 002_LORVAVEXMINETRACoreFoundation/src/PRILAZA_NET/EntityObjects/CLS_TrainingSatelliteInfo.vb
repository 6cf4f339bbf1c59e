' Holds a program's training details; CreationDate is a String here, unlike the Date type used in
' CLS_SatelliteSerialKeyInfo.
Namespace Prilaza_Net.EntityObjects
Public Class CLS_TrainingSatelliteInfo
    Public Property ProgramCode As String
    Public Property Description As String
    Public Property CreationDate As String
    Public Property TrainingProject As Integer
    Public Property TrainingProjectVersion As String
    Public Property UrlTrainingVideo As String
End Class
End Namespace
