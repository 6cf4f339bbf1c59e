Namespace DORVOVIK.Forms

    ''' <summary>
    ''' The permissions dialog as the user forms open it (xPWC100011, xPWC100012: New xPWC110011(system ID,
    ''' permissions)): it shows that system's permissions ticked as the given object holds them, and each
    ''' tick changes that object. The load handler is joined to Load.
    ''' </summary>
    Partial Public Class xPWC110011

        Public Sub New(ByVal iFuncionId As Integer, ByVal permisos As LORVAVEX.EVRERA.Classes.CLS_PERMISOS)
            MyBase.New()
            InitializeComponent()
            m_iFuncionId = iFuncionId
            m_Permisos = permisos
            AddHandler Me.Load, AddressOf Form_LoadedData
        End Sub

    End Class

End Namespace
