' Holds one row of eb_Project_Variable. The row records the program, section and variable it
' belongs to, two type strings, and separate slots for a key, a text, a number, a date and a file
' value. DBFieldName supplies the matching column names, so code that reads or writes the table
' can use constants instead of literals.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_ProjectVariableInfo


#Region " Leer informacion de la base "

        ''' <summary>
        ''' Stored under the column Num_doc rather than Id, as DBFieldName.Id shows.
        ''' </summary>
        Public Property Id As Integer
        Public Property ProgramName As String = String.Empty
        Public Property SectionName As String = String.Empty
        Public Property VariableName As String = String.Empty
        Public Property VariableType As String = String.Empty
        Public Property ValueType As String = String.Empty
        Public Property ClaveValue As String = String.Empty
        Public Property TextoValue As String = String.Empty
        Public Property NumeroValue As Double
        ''' <summary>
        ''' Public backing field for FechaValue, so writing either one changes the same value. Until
        ''' it is set, it holds DateTime.MinValue.
        ''' </summary>
        Public m_FechaValue As DateTime

        Public Property FechaValue As DateTime
            Get
                Return m_FechaValue
            End Get
            Set(ByVal value As DateTime)
                m_FechaValue = value
            End Set
        End Property

        ''' <summary>
        ''' Has no initializer, so FileValue is Nothing until set, while the other string slots
        ''' start as String.Empty.
        ''' </summary>
        Public m_FileValue As String

        Public Property FileValue As String
            Get
                Return m_FileValue
            End Get
            Set(ByVal value As String)
                m_FileValue = value
            End Set
        End Property

#End Region

#Region " Nombre de campos en la tabla eb_Project_Variable"
        Public Class DBFieldName
            Public Const Id As String = "Num_doc"
            Public Const ProgramName As String = "ProgramName"
            Public Const SectionName As String = "SectionName"
            Public Const VariableName As String = "VariableName"
            Public Const VariableType As String = "VariableType"
            Public Const ValueType As String = "ValueType"
            Public Const ClaveValue As String = "ClaveValue"
            Public Const TextoValue As String = "TextoValue"
            Public Const NumeroValue As String = "NumeroValue"
            Public Const FechaValue As String = "FechaValue"
            Public Const FileValue As String = "FileValue"
        End Class
#End Region

    End Class

End Namespace
