' Validates user edits to partial-volume rows of a document grid and returns True to accept a row
' or False to reject it. Both functions receive the grid in e and read cells from its current row.
' ValidateDocumentRow2 first loads the book for the row's work id. It checks the completed value
' and fills in the executed and remaining cells only when that book's closing data belongs to the
' same work. ValidateCellAmount checks only the partial quantity cell. In both, errors are shown
' with MsgBox and end in False.
#Region " Imports "

Imports System.Math
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

#End Region

Partial Public Class xBook


#Region " Eventos Relatorio eBOOK "

#Region " Encerramento "

#Region "Calculo do % Previsto - Scurva"

#End Region

    ''' <summary>
    ''' Calculo da % concluido e realizado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Shared Function ValidateDocumentRow2(ByVal sender As Object, ByVal e As Object) As Boolean

        Dim _dgDocto As DataGridView

        ' If e cannot be converted to DataGridView, the row is accepted without any check.
        Try

            Dim _obj As DataGridView = e
            _dgDocto = _obj

        Catch ex As Exception

            Return True

        End Try

        Try

            'Valida os valores inseridos na coluna '% de realização'
            Dim _dt As New DataTable
            Dim _dtBook As New DataTable
            ' The work id is read late-bound from sender's current row, so sender must expose
            ' CurrentRow; a failure here is caught below and returns False.
            Dim _Obra As String = Convert.ToString(sender.CurrentRow.Cells(_COLUMN_OBR_ID).Value).Trim
            Dim _dc As New CLS_Book_Document(New CLS_Book().GetBook(_Obra))

            _dc.SetNumDocto(1)

            If (Not _dc.dtEnc Is Nothing) Then

                If _dc.dtEnc.Rows.Count > 0 Then

                    ' Checks apply only when the first closing row of the loaded book refers to
                    ' this same work; otherwise the row is accepted unchanged.
                    If _dc.dtEnc.Rows(0).Item(_COLUMN_ENC_ID) = _Obra Then

                        If _dgDocto.Columns(_COLUMN_VOL_PERCCOMP).Visible = True Then

                            ' Both the completed value and the partial quantity must be non-blank;
                            ' a blank in either one accepts the row unchanged.
                            If Not String.IsNullOrEmpty(Convert.ToString(_dgDocto.CurrentRow.Cells(_COLUMN_VOL_PERCCOMP).Value)) Then

                                If _dgDocto.CurrentRow.Cells(_COLUMN_VOL_PERCCOMP).Value.ToString().Trim <> String.Empty Then

                                    If Not String.IsNullOrEmpty(Convert.ToString(_dgDocto.CurrentRow.Cells(_COLUMN_PARC_QTD).Value)) Then

                                        If _dgDocto.CurrentRow.Cells(_COLUMN_PARC_QTD).Value.ToString().Trim <> String.Empty Then

                                            Dim _qtd As Double = 0

                                            Dim _percComp As Double = 0
                                            Dim _qtdTotal As Double = 0

                                            _percComp = _dgDocto.CurrentRow.Cells(_COLUMN_VOL_PERCCOMP).Value
                                            If _percComp < 0 Then
                                                MsgBox("O '% Concluído' do Volume parcial não pode ser menor que 0 (zero).")
                                                Return False
                                            End If

                                            _qtd = _dgDocto.CurrentRow.Cells(_COLUMN_PARC_QTD).Value 'Quantidade para o parcial
                                            _qtdTotal = _dgDocto.CurrentRow.Cells(_COLUMN_VOL_QTD).Value

                                            ' The completed value is compared with the volume's
                                            ' total quantity, not the partial one. Example:
                                            ' partial 10, total 20, completed 4 gives executed 4
                                            ' and remaining 6. Completed 25 is rejected, and its
                                            ' cell is set back to the partial quantity, 10.
                                            If _percComp > _qtdTotal Then
                                                MsgBox("O '% Concluído' não pode ser maior que a Quantidade total do volume.")
                                                _dgDocto.CurrentRow.Cells(_COLUMN_VOL_PERCCOMP).Value = _qtd
                                                Return False
                                            Else
                                                _dgDocto.CurrentRow.Cells(_COLUMN_PARC_PERCEXEC).Value = _percComp
                                                _dgDocto.CurrentRow.Cells(_COLUMN_PARC_PERCEREST).Value = _qtd - _percComp
                                            End If

                                        End If

                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

            End If

            Return True

        Catch ex As Exception
            MsgBox($"Erro ao validar o '% Realização' do ED. Erro: {ex.Message}")
        End Try

        ' Reached only after an exception was caught and shown.
        Return False

    End Function


    ''' <summary>
    ''' Verifica se o valor do registro é maior que zero.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function ValidateCellAmount(ByVal sender As Object, ByVal e As Object) As Boolean

        Dim _dgDocto As DataGridView

        Try

            Dim _obj As DataGridView = e
            _dgDocto = _obj

        Catch ex As Exception

            ' As in ValidateDocumentRow2, an e that is not a grid skips validation and returns
            ' True.
            Return True

        End Try

        Try

            If Not String.IsNullOrEmpty(Convert.ToString(_dgDocto.CurrentRow.Cells(_COLUMN_PARC_QTD).Value)) Then

                ' Zero is rejected as well as negative values, and the cell is set to 0. Example:
                ' -3 returns False. Non-numeric text makes CDbl throw, so the catch returns False
                ' and the cell keeps its text.
                If _dgDocto.CurrentRow.Cells(_COLUMN_PARC_QTD).Value.ToString().Trim() <> String.Empty AndAlso
                    CDbl(_dgDocto.CurrentRow.Cells(_COLUMN_PARC_QTD).Value) <= 0 Then

                    MsgBox("O '% Concluído' do Volume parcial não pode ser menor que 0 (zero).")
                    _dgDocto.CurrentRow.Cells(_COLUMN_PARC_QTD).Value = 0

                    Return False

                End If

            End If

            Return True

        Catch ex As Exception
            MsgBox($"Erro ao validar o '% Realização' do ED. Erro: {ex.Message}")
        End Try

        Return False
    End Function


#End Region

#Region " Evento Relatório RE "

#End Region

#End Region

End Class
