Namespace eBook
    ''' <summary>
    ''' The handler type of the control's My_Message event (declared in BookHeaderDetail_CapturaControl.vb,
    ''' handled by xEBC790010 with (sender, CLS_MessageEventArgs)).
    ''' </summary>
    Public Delegate Sub My_MessageEventHandler(ByVal sender As Object, ByVal e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs)
End Namespace
