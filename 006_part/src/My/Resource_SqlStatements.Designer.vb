Option Strict On
Option Explicit On

Namespace My.Resources

    Friend Module Resource_SqlStatements

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BO_EBOOK.Resource_SqlStatements", GetType(Resource_SqlStatements).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property SQL_MOD_COMMON_SELECT_CONST() As String
            Get
                Return ResourceManager.GetString("SQL_MOD_COMMON_SELECT_CONST", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQL_MOD_COMMON_SELECT_CONST_2() As String
            Get
                Return ResourceManager.GetString("SQL_MOD_COMMON_SELECT_CONST_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQL_MOD_COMMON_SELECT() As String
            Get
                Return ResourceManager.GetString("SQL_MOD_COMMON_SELECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQL_MOD_COMMON_SELECT_DATA() As String
            Get
                Return ResourceManager.GetString("SQL_MOD_COMMON_SELECT_DATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQL_MOD_COMMON_WORD() As String
            Get
                Return ResourceManager.GetString("SQL_MOD_COMMON_WORD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQL_MOD_COMMON_MATH() As String
            Get
                Return ResourceManager.GetString("SQL_MOD_COMMON_MATH", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
