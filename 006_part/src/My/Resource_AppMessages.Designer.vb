Option Strict On
Option Explicit On

Namespace My.Resources

    Friend Module Resource_AppMessages

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BO_EBOOK.Resource_AppMessages", GetType(Resource_AppMessages).Assembly)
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

        Friend ReadOnly Property MESSAGE_ERROR_METODO() As String
            Get
                Return ResourceManager.GetString("MESSAGE_ERROR_METODO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_DETAIL() As String
            Get
                Return ResourceManager.GetString("MESSAGE_DETAIL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_EXCEPTION() As String
            Get
                Return ResourceManager.GetString("MESSAGE_EXCEPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_TITLE_ERROR() As String
            Get
                Return ResourceManager.GetString("MESSAGE_TITLE_ERROR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_TITLE_INFORMACION() As String
            Get
                Return ResourceManager.GetString("MESSAGE_TITLE_INFORMACION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_TITLE_WARNING() As String
            Get
                Return ResourceManager.GetString("MESSAGE_TITLE_WARNING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_NO_INFORMATION_IN_GRID() As String
            Get
                Return ResourceManager.GetString("MESSAGE_NO_INFORMATION_IN_GRID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_ERROR_TO_CREATE_EXCEL_REPORTS() As String
            Get
                Return ResourceManager.GetString("MESSAGE_ERROR_TO_CREATE_EXCEL_REPORTS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_IMAGES_IS_LOADING() As String
            Get
                Return ResourceManager.GetString("MESSAGE_IMAGES_IS_LOADING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_TEMPLATE() As String
            Get
                Return ResourceManager.GetString("MESSAGE_TEMPLATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MESSAGE_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString("MESSAGE_NOT_FOUND", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
