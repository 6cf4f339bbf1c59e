' Strongly typed access to Resources/Resource.resx (manifest resource LORVAVEX.MINETRA.WinForms.Resource.resources).
' Values are worked out from the callers; images are blank placeholders.
Namespace Global.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resource

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.MINETRA.WinForms.Resource", GetType(Resource).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Aceptar() As String
            Get
                Return ResourceManager.GetString("Aceptar")
            End Get
        End Property

        Friend ReadOnly Property Cancelar() As String
            Get
                Return ResourceManager.GetString("Cancelar")
            End Get
        End Property

        Friend ReadOnly Property CuentaContable() As String
            Get
                Return ResourceManager.GetString("CuentaContable")
            End Get
        End Property

        Friend ReadOnly Property Fechas() As String
            Get
                Return ResourceManager.GetString("Fechas")
            End Get
        End Property

        Friend ReadOnly Property Label7() As String
            Get
                Return ResourceManager.GetString("Label7")
            End Get
        End Property

        Friend ReadOnly Property ListaParametros() As String
            Get
                Return ResourceManager.GetString("ListaParametros")
            End Get
        End Property

        Friend ReadOnly Property ListaPasos2() As String
            Get
                Return ResourceManager.GetString("ListaPasos2")
            End Get
        End Property

        Friend ReadOnly Property ListaPasosPoliza() As String
            Get
                Return ResourceManager.GetString("ListaPasosPoliza")
            End Get
        End Property

        Friend ReadOnly Property MsgApartados() As String
            Get
                Return ResourceManager.GetString("MsgApartados")
            End Get
        End Property

        Friend ReadOnly Property MsgDestino() As String
            Get
                Return ResourceManager.GetString("MsgDestino")
            End Get
        End Property

        Friend ReadOnly Property MsgOrigen() As String
            Get
                Return ResourceManager.GetString("MsgOrigen")
            End Get
        End Property

        Friend ReadOnly Property MsgPaso1() As String
            Get
                Return ResourceManager.GetString("MsgPaso1")
            End Get
        End Property

        Friend ReadOnly Property MsgPaso1Acc() As String
            Get
                Return ResourceManager.GetString("MsgPaso1Acc")
            End Get
        End Property

        Friend ReadOnly Property MsgPaso1Descrip() As String
            Get
                Return ResourceManager.GetString("MsgPaso1Descrip")
            End Get
        End Property

        Friend ReadOnly Property Parametro() As String
            Get
                Return ResourceManager.GetString("Parametro")
            End Get
        End Property

        Friend ReadOnly Property ParametrosTitulo() As String
            Get
                Return ResourceManager.GetString("ParametrosTitulo")
            End Get
        End Property

        Friend ReadOnly Property PasoDescripcion() As String
            Get
                Return ResourceManager.GetString("PasoDescripcion")
            End Get
        End Property

        Friend ReadOnly Property Periodo() As String
            Get
                Return ResourceManager.GetString("Periodo")
            End Get
        End Property

        Friend ReadOnly Property PeriodoVigente() As String
            Get
                Return ResourceManager.GetString("PeriodoVigente")
            End Get
        End Property

        Friend ReadOnly Property TituloCierreIngresos() As String
            Get
                Return ResourceManager.GetString("TituloCierreIngresos")
            End Get
        End Property

        Friend ReadOnly Property Valor() As String
            Get
                Return ResourceManager.GetString("Valor")
            End Get
        End Property

    End Module

End Namespace
