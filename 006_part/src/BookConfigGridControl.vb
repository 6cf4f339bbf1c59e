''' <summary>
''' Shows one grid control in a stack of such controls inside a host panel, tied to a page number
''' given at construction. ShowInParentPanel places the control just below the ones of this type
''' already in the panel and stretches it to the panel's width. It then builds one Boolean checkbox
''' column per configuration entry for that page number, and only after that adds itself to the
''' panel. AddBookRow fills the table with book rows whose Boolean values start as False. Errors in
''' each step are shown in a message box instead of being thrown.
''' </summary>
Public NotInheritable Class BookConfigGridControl

    ''' <summary>
    ''' Zero means no configuration columns are built, because SetConfigurationtable only looks up
    ''' configuration for values above zero.
    ''' </summary>
    Private pageNumber As Integer = 0
    Private Panel_Controller As Panel


#Region "Constructors"
    'Constructores...
    Public Sub New(ByVal ID_Evaluation As Integer, ByVal ctlPanel As Panel)
        InitializeComponent()
        ' The evaluation id is kept as the page number that SetConfigurationtable passes to the
        ' configuration lookup.
        Me.pageNumber = ID_Evaluation
        Me.Panel_Controller = ctlPanel
    End Sub

#End Region

#Region "Methods"
    Public Function GetPageNumber() As Integer
        Return Me.pageNumber
    End Function

    Public Sub SetPageNumber(ByVal ID_Template As Integer)
        Me.pageNumber = ID_Template
    End Sub

    Public Sub ShowInParentPanel()
        Try
            ' The count is taken before this control is added, so it does not count itself. With
            ' two controls already present and a height of 120, this one goes at y = 240.
            Me.Location = New System.Drawing.Point(0, getCount() * Me.Height)
            Me.Width = Me.Panel_Controller.Width

            ' The columns must exist before the control joins the panel, so that the grid first
            ' appears with them.
            Me.SetConfigurationtable()
            Me.Panel_Controller.Controls.Add(Me)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name & ControlChars.NewLine & "-> " & ex.Message, MSGBOXCAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub AddBookRow(ByVal ar_Row As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo)
        Try
            If ar_Row IsNot Nothing Then
                Dim ar_NewRow As DataRow = Me.ConfigTable.NewRow
                'Asignar el ID de la presentación generada.
                ar_NewRow("ID_Field") = ar_Row.Id
                ar_NewRow("Name_Field") = ar_Row.Name
                ar_NewRow("Text_Field") = String.Empty
                ' New rows start unchecked, just as every configuration column defaults to False.
                ar_NewRow("State_Field") = False
                Me.ConfigTable.Rows.Add(ar_NewRow)
            Else
                System.Windows.Forms.MessageBox.Show("Se esperaba una tipo de dato DataRow.", NameApp, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name & ControlChars.NewLine & "-> " & ex.Message, MSGBOXCAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function getCount() As Integer
        Try
            Dim result As Integer = 0
            For Each lobj_control As BookConfigGridControl In Me.Panel_Controller.Controls
                result += 1
            Next
            Return result
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name & ControlChars.NewLine & "-> " & ex.Message, MSGBOXCAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub SetConfigurationtable()
        Dim indice As Integer = 1
        Try
            If pageNumber > 0 Then
                Dim llTable_ConfigImportExcel As DataTable = LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_CONFIGIMPORTEXCEL.getConfigTable2(Me.GetPageNumber())
                If Not llTable_ConfigImportExcel Is Nothing Then
                    If llTable_ConfigImportExcel.Rows.Count > 0 Then

                        For Each lrRowConfig As DataRow In llTable_ConfigImportExcel.Rows
                            ' Each configuration Id gives a column name; for example, Id 7 gives
                            ' "Key_ConfigImportExcel7". The same name is the MappingName below
                            ' that links the checkbox style to this column.
                            Me.ConfigTable.Columns.Add("Key_ConfigImportExcel" & lrRowConfig("Id") _
                                                            , GetType(System.Boolean))
                            Me.ConfigTable.Columns("Key_ConfigImportExcel" & lrRowConfig("Id")).DefaultValue = False

                            Dim ldcFields As New DataGridBoolColumn()
                            ' With AllowNull False the checkbox has only two states, which matches
                            ' the False default set on the column.
                            ldcFields.AllowNull = False

                            ldcFields.HeaderText = lrRowConfig("Prompt").ToString.Trim
                            ldcFields.MappingName = "Key_ConfigImportExcel" & lrRowConfig("Id")
                            Me.GridTableStyle.GridColumnStyles.Add(ldcFields)
                            indice += 1
                        Next

                    End If
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name & ControlChars.NewLine & "-> " & ex.Message, MSGBOXCAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
