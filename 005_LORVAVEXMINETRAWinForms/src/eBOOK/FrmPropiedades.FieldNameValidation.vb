' Checks the field name typed for a control or grid column before this properties form closes, and
' filters keystrokes for numeric and name input. EsperaTarea takes the control context when it is
' set and otherwise the column context. It then branches on the field type and runs three name
' checks in a fixed order. When every check returns False, it calls a type-specific menu handler
' with False and disposes the form. A busy flag and the wait cursor keep the routine from
' re-entering while it runs, and the two key filters return the key code to accept a key or zero
' to reject it.
Imports LORVAVEX.MINETRA.WinForms.Componentes

Namespace eBook
    Partial Public Class FrmPropiedades
        Inherits System.Windows.Forms.Form

        Private LayoutItemCampo As DevExpress.XtraLayout.LayoutControlItem
        ''' <summary>
        ''' This flag must be True for EsperaTarea to do anything. That routine clears it on entry
        ''' and always sets it back to True in its Finally block.
        ''' </summary>
        Private TareaDisponible As Boolean
        ''' <summary>
        ''' When this is set, EsperaTarea validates against it and ignores Contexto_Columna.
        ''' </summary>
        Private Contexto_Control As CLS_Controles
        ''' <summary>
        ''' EsperaTarea reads this only when Contexto_Control is Nothing, so one of the two contexts
        ''' must be set. If both are Nothing, the null access is caught and its message is shown.
        ''' </summary>
        Private Contexto_Columna As CLS_TextBoxColumn

        ''' <summary>
        ''' Event handler with a standard sender/EventArgs signature. The form is disposed only when
        ''' the chosen type branch finds no check returning True.
        ''' </summary>
        Private Sub EsperaTarea(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim Cerrar As Boolean
            ' Guards against re-entry: a second event raised while validation is running falls
            ' through and does nothing.
            If TareaDisponible Then
                TareaDisponible = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Try
                        ' Cerrar starts True. A TipoCampo that matches no case and is not
                        ' "Currency" therefore runs no checks and closes the form directly.
                        Cerrar = True
                        If Me.Contexto_Control IsNot Nothing Then
                            ' "String", "Decimal", "Double", "Boolean" and "Integer" must match
                            ' exactly, including case. Only "Currency" is compared without regard
                            ' to case.
                            Select Case Me.Contexto_Control.TipoCampo
                                Case "String"
                                    ' Checks run in this order, and ElseIf stops at the first one
                                    ' that returns True. For example, a name that fails
                                    ' NewValidaTipoCampoIf is never passed to
                                    ' Valida_inicionumerico. Each check calls NombreCampoTexto()
                                    ' again rather than reusing one value.
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Control, True, NombreCampoTexto()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoTexto()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoTexto()) = True Then
                                        Cerrar = False
                                    Else
                                        ' Reached only when all three checks returned False. The
                                        ' type-specific handler runs with False before the form is
                                        ' disposed below.
                                        Me.mostrarlistaEstaticaToolStripMenuItem_CheckedChanged(False)
                                    End If
                                ' Decimal and Double share one branch and one name source,
                                ' NombreCampoDecimal().
                                Case "Decimal", "Double"
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Control, True, NombreCampoDecimal()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoDecimal()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoDecimal()) = True Then
                                        Cerrar = False
                                    Else
                                        Me.MostrarEstrictaFormToolStripMenuItem_CheckedChanged(False)
                                    End If
                                Case "Boolean"
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Control, True, NombreCampoBooleano()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoBooleano()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoBooleano()) = True Then
                                        Cerrar = False
                                    Else
                                        Me.MostrarImagenEstandarToolStripMenuItem_CheckedChanged(False)
                                    End If
                                Case "Integer"
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Control, True, NombreCampoEntero()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoEntero()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoEntero()) = True Then
                                        Cerrar = False
                                    Else
                                        Me.MostrarListaVTMToolStripMenuItem_CheckedChanged(False)
                                    End If
                                Case Else
                                    ' A compare flag of True ignores case, so "currency" and
                                    ' "CURRENCY" both take this branch.
                                    If String.Compare(Me.Contexto_Control.TipoCampo, "Currency", True) = 0 Then
                                        If Me.NewValidaTipoCampoIf(Me.Contexto_Control, True, NombreCampoMoneda()) = True Then
                                            Cerrar = False
                                        ElseIf Me.Valida_inicionumerico(NombreCampoMoneda()) = True Then
                                            Cerrar = False
                                        ElseIf ValidaNombresReservados(NombreCampoMoneda()) = True Then
                                            Cerrar = False
                                        Else
                                            Me.mostrarControlFechasToolStripMenuItem_CheckedChanged(False)
                                        End If
                                    End If
                            End Select
                        Else
                            ' The column path mirrors the control path. It differs only in passing
                            ' False as the second argument of NewValidaTipoCampoIf and in calling
                            ' the "...3" menu handlers.
                            Select Case Me.Contexto_Columna.TipoCampo
                                Case "String"
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Columna, False, NombreCampoTexto()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoTexto()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoTexto()) = True Then
                                        Cerrar = False
                                    Else
                                        Me.MostrarEstrictaFormToolStripMenuItem3_CheckedChanged(False)
                                    End If
                                Case "Decimal", "Double"
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Columna, False, NombreCampoDecimal()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoDecimal()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoDecimal()) = True Then
                                        Cerrar = False
                                    Else
                                        Me.MostrarListaEstaticaToolStripMenuItem3_CheckedChanged(False)
                                    End If
                                Case "Boolean"
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Columna, False, NombreCampoBooleano()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoBooleano()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoBooleano()) = True Then
                                        Cerrar = False
                                    Else
                                        Me.MostrarImagenEstandarToolStripMenuItem3_CheckedChanged(False)
                                    End If
                                Case "Integer"
                                    If Me.NewValidaTipoCampoIf(Me.Contexto_Columna, False, NombreCampoEntero()) = True Then
                                        Cerrar = False
                                    ElseIf Me.Valida_inicionumerico(NombreCampoEntero()) = True Then
                                        Cerrar = False
                                    ElseIf ValidaNombresReservados(NombreCampoEntero()) = True Then
                                        Cerrar = False
                                    Else
                                        Me.MostrarlistaVTMToolStripMenuItem3_CheckedChanged(False)
                                    End If
                                Case Else
                                    If String.Compare(Me.Contexto_Columna.TipoCampo, "Currency", True) = 0 Then
                                        If Me.NewValidaTipoCampoIf(Me.Contexto_Columna, False, NombreCampoMoneda()) = True Then
                                            Cerrar = False
                                        ElseIf Me.Valida_inicionumerico(NombreCampoMoneda()) = True Then
                                            Cerrar = False
                                        ElseIf ValidaNombresReservados(NombreCampoMoneda()) = True Then
                                            Cerrar = False
                                        Else
                                            Me.mostrarControlFechasToolStripMenuItem3_CheckedChanged(False)
                                        End If
                                    End If
                            End Select
                        End If
                        ' Disposing closes the form. The Finally block still runs afterwards and
                        ' resets the flag and cursor on the disposed instance.
                        If Cerrar Then
                            MyBase.Dispose()
                        End If
                    Catch ex As Exception
                        ' The inner handler shows the bare exception message for any failure
                        ' during validation. The outer handler, which prefixes the text, only sees
                        ' exceptions raised outside this inner block.
                        MessageBox.Show(ex.Message)
                    End Try
                Catch ex As Exception
                    MessageBox.Show(String.Format("Ocurrio un error {0}", ex.Message))
                Finally
                    ' Runs on success, failure or close, so the form never stays locked or shows
                    ' the wait cursor after an error.
                    TareaDisponible = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

#Region "Validacion de caracteres"
        ''' <summary>
        ''' Returns Keyascii to accept the key or 0 to reject it. Digits and the dot pass the first
        ''' test, any other character is rejected, and the Select below then overrides the result.
        ''' For example, 65 ('A') gives 0, and 55 ('7') gives 55.
        ''' </summary>
        Public Function SoloNumeros(ByVal Keyascii As Short, ByVal texto As String) As Short
            If InStr("1234567890.", Chr(Keyascii)) = 0 Then
                SoloNumeros = 0
            Else
                SoloNumeros = Keyascii
            End If

            ' The overrides here come after the whitelist test, so they decide the final result
            ' for these codes.
            Select Case Keyascii
                Case 8 'Backspace
                    ' Backspace is kept so the user can still delete characters.
                    SoloNumeros = Keyascii

                Case 13 'Enter
                    SoloNumeros = Keyascii
                Case 46 'Punto
                    ' Allows only one decimal point. With texto "3.5", a new '.' (46) returns 0;
                    ' with texto "35", it returns 46.
                    If InStr(texto, ".") <> 0 Then
                        SoloNumeros = 0
                    End If
            End Select
        End Function

        ''' <summary>
        ''' Same return convention as SoloNumeros: the key code to accept, 0 to reject. The
        ''' whitelist covers space, underscore, Latin letters in both cases including ñ/Ñ, the dot
        ''' and digits. For example, '-' (45) returns 0, and '_' (95) returns 95.
        ''' </summary>
        Public Function CaracteresValidas_Nombre(ByVal Keyascii As Short, ByVal texto As String) As Short
            If InStr(" _qwertyuiopñlkjhgfdsazxcvbnmQWERTYUIOPÑLKJHGFDSAZXCVBNM.1234567890", Chr(Keyascii)) = 0 Then
                CaracteresValidas_Nombre = 0
            Else
                CaracteresValidas_Nombre = Keyascii
            End If

            ' Backspace, Enter and Esc are not in the whitelist, so they are added back here to
            ' keep editing and confirm/cancel keys working.
            Select Case Keyascii
                Case 8 'Backspace
                    CaracteresValidas_Nombre = Keyascii
                Case 13 'Enter
                    CaracteresValidas_Nombre = Keyascii
                Case 27 'ESC
                    CaracteresValidas_Nombre = Keyascii
            End Select
        End Function
#End Region

    End Class
End Namespace
