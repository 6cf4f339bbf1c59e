''' <summary>
''' Declares a class that defines no fields, properties or methods here.
''' </summary>
Public Class Form1

End Class
