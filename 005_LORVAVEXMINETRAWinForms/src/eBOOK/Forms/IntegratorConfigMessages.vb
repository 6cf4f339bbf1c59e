' The texts of the integrator configuration editor xEBC870011 (its load, save and checks) and of the integrator list
' xEBC820010 (its caption and print message), each worded after its name.
Namespace eBook.Forms

    Friend NotInheritable Class Mensajes
        Public Const Message_GettingData As String = "Obteniendo datos..."
        Public Const ErrorConfigSheet As String = "Error al configurar la hoja: {0}"
        Public Const MSG000610230_01_ As String = "Capture la clave de la configuración."
        Public Const MSG000610230_02_ As String = "Capture el nombre de la configuración."
        Public Const Alert As String = "Alerta"
        Public Const SelectBookName As String = "Seleccione un libro."
    End Class

    Friend NotInheritable Class eBookStringConstants
        Public Shared ReadOnly Property APP_NAME As String
            Get
                Return Windows.Forms.Application.ProductName
            End Get
        End Property
        Public Const LOAD_ADITIONAL_INFO As String = "Cargando la información adicional..."
        Public Const SAVING_COMPLETE_TRANSACTION As String = "Guardando la transacción completa..."
    End Class

    Friend NotInheritable Class eBookErrorLoadConstants
        Public Const ERROR_LOADDATA As String = "Error al cargar los datos: {0}"
    End Class

    Friend Module ModIntegratorList
        ''' <summary>The caption of the integrator list: the name of the program it runs in.</summary>
        Friend Function GetModuleName() As String
            Return Windows.Forms.Application.ProductName
        End Function
        Friend Const MSG_PER002 As String = "Preparando la vista previa de impresión..."
    End Module

    Friend NotInheritable Class eBookErrorSaveConstants
        Public Const ERROR_SAVEDATA As String = "Error al guardar los datos: {0}"
    End Class

End Namespace
