' The code reaches the designer's controls under other names; these join each name to its control.
Namespace eBook
    Partial Class CTRL_SELPROMPT
        ''' <summary>The answer box (designer: de).</summary>
        Public ReadOnly Property TxtPrompt As TextBox
            Get
                Return de
            End Get
        End Property
        Public ReadOnly Property txtValue As TextBox
            Get
                Return de
            End Get
        End Property
        Public ReadOnly Property TXTVALUEREPPROMPT As TextBox
            Get
                Return de
            End Get
        End Property
        ''' <summary>The question's label (designer: dd).</summary>
        Public ReadOnly Property lblCustomName As Label
            Get
                Return dd
            End Get
        End Property
    End Class

    Partial Class CTRL_REPPROMPT
        ''' <summary>The panel that holds the CTRL_SELPROMPT of each question (designer: pnlPrompt).</summary>
        Public ReadOnly Property PnlPrompts As Panel
            Get
                Return pnlPrompt
            End Get
        End Property
        Public ReadOnly Property Panel1 As Panel
            Get
                Return pnlPrompt
            End Get
        End Property
        Public ReadOnly Property CTRL_GRPBOOK As Panel
            Get
                Return pnlPrompt
            End Get
        End Property
    End Class

    Partial Class CTRL_SELFILTRO
        ''' <summary>The field of the filter row (designer: txtCampo).</summary>
        Public ReadOnly Property cboCondicion1 As TextBox
            Get
                Return txtCampo
            End Get
        End Property
        ''' <summary>The operator of the filter row (designer: cboOperador).</summary>
        Public ReadOnly Property cboCondicion2 As ComboBox
            Get
                Return cboOperador
            End Get
        End Property
    End Class

    Partial Class frmInputReportQuestions
        ''' <summary>The consult button (designer: btnGenerar).</summary>
        Public ReadOnly Property CmdConsult As Button
            Get
                Return btnGenerar
            End Get
        End Property
    End Class

    Partial Class CTRL_PNLBOOKPROMPTS
        ''' <summary>The panel that holds the CTRL_REPPROMPT of each book (designer: PaAreaTrabajo).</summary>
        Public ReadOnly Property panelTools As Panel
            Get
                Return PaAreaTrabajo
            End Get
        End Property
    End Class

    Partial Class CTRL_REPPROMPT
        Public ReadOnly Property panelPrompt As Panel
            Get
                Return pnlPrompt
            End Get
        End Property
    End Class

    Partial Class frmInputTemplateFilters
        ''' <summary>The panel the filter rows go in (designer: pnlContenedor).</summary>
        Public ReadOnly Property StaPan As Panel
            Get
                Return pnlContenedor
            End Get
        End Property
    End Class

    Partial Class frmInputRepPrompts
        Public ReadOnly Property StatusBar1 As StatusBar
            Get
                Return StatusBar
            End Get
        End Property
    End Class
End Namespace

Namespace Global.LORVAVEX.MINETRA.Idiomas
    ''' <summary>Texts of the prompt validation message.</summary>
    Public NotInheritable Class CLS_IDIOMA
        Public Const gsbMSGVALDEFIMP As String = "Capture un valor para cada pregunta."
        Public Const gsbTITULOMSGVAL As String = "Validación"
    End Class
End Namespace
