Namespace Forms
    ''' <summary>
    ''' The topic and answer fields that Preguntar copies into Comment before showing it
    ''' (btn_insertar); Comment itself shows its own fields.
    ''' </summary>
    Partial Class Comment
        Friend lbl_tema_conf As New Label
        Friend txt_tema_conf As New TextBox
        Friend txt_comentario As New TextBox
        Friend lbl_tema_conf2 As New Label
        Friend txt_tema_conf2 As New TextBox
        Friend txt_respuesta As New TextBox
    End Class
End Namespace
