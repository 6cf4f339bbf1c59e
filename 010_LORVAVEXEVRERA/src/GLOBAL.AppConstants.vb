''' <summary>
''' Members of GLOBAL that the part's files use and GLOBAL.vb does not hold.
''' </summary>
Partial Public Module [GLOBAL]

    ''' <summary>Caption of the part's message boxes.</summary>
    Public ReadOnly Property MESS_TITLE As String
        Get
            Return My.Resources.Application_Title
        End Get
    End Property

    ''' <summary>Caption of Funciones' error messages.</summary>
    Public ReadOnly Property AplicationName As String
        Get
            Return My.Resources.Application_Title
        End Get
    End Property

    ''' <summary>
    ''' End-of-message marker of the TCP messages; CLS_Client splits on the same hidden string.
    ''' </summary>
    Friend ReadOnly Property ClientSeparator As String
        Get
            Return p.a(155815213)
        End Get
    End Property

    ''' <summary>Default parent-field name of a book tree (CLS_BookTreeStructCfgInfo.ParentFieldName).</summary>
    Public Const ParentId As String = "ParentId"

    Public NotInheritable Class APP_CONSTANT
        ''' <summary>
        ''' Base name of the programs' settings file: New CLS_Config99(INI_FILENAME, folder) opens
        ''' folder\Config.xml, the file the parameterless CLS_Config99 also uses.
        ''' </summary>
        Public Const INI_FILENAME As String = "Config"
    End Class

End Module
