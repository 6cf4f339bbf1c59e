' Strongly typed access to My/Resources/eBookResources.resx (manifest resource LORVAVEX.MINETRA.WinForms.eBookResources.resources):
' texts of the eBook screens that read eBookResources (the bill-of-materials preview xEBR130010, the
' preliminary-analysis wizard xAsisCheckBiblio). Values are worked out from the callers.
Namespace eBookResources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.eBookResources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property FormText_eBook() As String
            Get
                Return ResourceManager.GetString("FormText_eBook")
            End Get
        End Property

        Friend ReadOnly Property STR_BuildingReport() As String
            Get
                Return ResourceManager.GetString("STR_BuildingReport")
            End Get
        End Property

    End Module

End Namespace
