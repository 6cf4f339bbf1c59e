' A DevExpress bar button item that adds only an empty component container, created when
' constructed.
Imports System.ComponentModel

Namespace Welravia.Controls
Public Class Ctrl_MenuItem
    Inherits DevExpress.XtraBars.BarButtonItem

    Private components As IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()

        'ninguna.
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

End Class

End Namespace
