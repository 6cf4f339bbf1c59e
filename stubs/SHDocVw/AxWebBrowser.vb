' Stand-in for the Internet Explorer WebBrowser ActiveX wrapper (AxSHDocVw.AxWebBrowser): there is no COM here, so
' the control is WinForms' own WebBrowser as Mono has it, with the ActiveX members the suite's code sets.
' OcxState (the ActiveX's saved state) is kept and not used.

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits WebBrowser
        Implements System.ComponentModel.ISupportInitialize

        <System.ComponentModel.Browsable(False)>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
