Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranBilling2

    ' (as in frmTranCashCollection2)
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            ' The binding position is used as an index into the table's rows. The two agree only
            ' while the view has no sort or filter and no deleted rows are waiting to be saved.
            ' Deletions in this form are written to the database at once, which keeps them
            ' aligned.
            Dim ROW_ As DataRow = myDataSetTranDet.Tables(0).Rows.Item(myBindingSourceTranDet.Position)
            Select Case Me.dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"
                    ' A line carries either a debit or a credit, never both. Entering a nonzero
                    ' amount in one column zeroes the other.
                    If ROW_("debit") <> 0 Then
                        '//reset credit
                        ROW_("credit") = 0
                    End If
                Case "credit"
                    If ROW_("credit") <> 0 Then
                        '//reset debit
                        ROW_("debit") = 0
                    End If
                Case Else
            End Select

            ' For a line linked to a check, a positive credit keeps the link and updates the
            ' check. A zero or negative credit unlinks it, clearing idcheck and check_in on the
            ' line.
            If IsDBNull(ROW_("idcheck")) = False Then
                Dim strIDcheck As String = Nothing
                strIDcheck = ROW_("idcheck")
                If strIDcheck IsNot Nothing Then
                    Dim dblCredit As Double = ROW_("credit")
                    If dblCredit > 0 Then
                        '/// update linked cr to checks
                        Call UpdateChecksSearch(strIDcheck)
                    Else
                        '//delink
                        Call UpdateChecksSearch(strIDcheck)
                        ROW_("idcheck") = DBNull.Value
                        ROW_("check_in") = DBNull.Value
                    End If
                End If
            Else
                '///---do this if nothing to update on the check.
                Call RefreshTotals()
            End If

            ROW_ = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranCashCollection2)
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim DataGridViewcell1 As DataGridViewCell = Me.dgvTranDet(e.ColumnIndex, e.RowIndex)
            Dim strItem As String
            ' Only a cell that is actually being edited is checked. An empty debit or credit
            ' cancels validation, so the user stays in the cell and must type a number, even 0.
            If DataGridViewcell1.IsInEditMode = True Then
                Dim Row_index As Integer = 0
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) = False Then Row_index = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                strItem = Trim(DataGridViewcell1.EditedFormattedValue)

                Select Case Me.dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If strItem = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If strItem = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection2)
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim DGV_ActiveRow As DataGridViewRow = Me.dgvTranDet.CurrentRow
            ' The column of the selected cell decides which picker opens. Client code and account
            ' name share one picker, as do GL code and GL name.
            If DGV_ActiveRow.Cells("doc_num_ar").Selected = True Then
                Call UpdateAccountReference()
            ElseIf DGV_ActiveRow.Cells("doc_num_loan").Selected = True Then
                Call UpdateLoanReference()
            ElseIf DGV_ActiveRow.Cells("client_code").Selected = True Then
                Call UpdateClient()
            ElseIf DGV_ActiveRow.Cells("account_name").Selected = True Then
                Call UpdateClient()
            ElseIf DGV_ActiveRow.Cells("gl4_code").Selected = True Then
                Call UpdateGL()
            ElseIf DGV_ActiveRow.Cells("gl4_name").Selected = True Then
                Call UpdateGL()
            ElseIf DGV_ActiveRow.Cells("check_in").Selected = True Then
                Call UpdateChecks()
            End If
            DGV_ActiveRow = Nothing
        End If
    End Sub

    ' (as in frmTranCashCollection2)
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox
            With dgvTranDet
                tb = CType(e.Control, TextBox)
                ' While a debit or credit cell is being edited, only decimal-number keystrokes are
                ' accepted.
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf Module1.TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If

    End Sub

    ' (as in frmTranCashCollection2)
    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Dim iResult As Integer
        Select Case e.KeyCode
            Case Keys.Enter
                Dim DGV_ActiveRow As DataGridViewRow = Me.dgvTranDet.CurrentRow
                If DGV_ActiveRow.Cells("doc_num_ar").Selected = True Then
                    Call UpdateAccountReference()
                ElseIf DGV_ActiveRow.Cells("doc_num_loan").Selected = True Then
                    Call UpdateLoanReference()
                ElseIf DGV_ActiveRow.Cells("client_code").Selected = True Then
                    Call UpdateClient()
                ElseIf DGV_ActiveRow.Cells("account_name").Selected = True Then
                    Call UpdateClient()
                ElseIf DGV_ActiveRow.Cells("gl4_code").Selected = True Then
                    Call UpdateGL()
                ElseIf DGV_ActiveRow.Cells("gl4_name").Selected = True Then
                    Call UpdateGL()
                ElseIf DGV_ActiveRow.Cells("check_in").Selected = True Then
                    Call UpdateChecks()
                End If
                DGV_ActiveRow = Nothing
                ' Suppressing Enter keeps the grid on the current row after the picker is opened.
                e.SuppressKeyPress = True
            Case Keys.Add
                Call AddTrandetItem()
                e.SuppressKeyPress = True
            Case Keys.Down
                ' Pressing Down on the last line appends a new detail line.
                If myBindingSourceTranDet.Count = myBindingSourceTranDet.Position + 1 Then
                    Call AddTrandetItem()
                End If
            Case Keys.Up
                If dgvTranDet.RowCount > 0 Then
                    iResult = myDataSetTranDet.Tables(0).Rows.Count - 1
                    ' Up on the last line removes it only if it has no idtrandet, meaning it was
                    ' never saved. This withdraws a blank line added by Down without touching
                    ' stored lines.
                    If iResult = myBindingSourceTranDet.Position Then
                        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) = True Then
                            myBindingSourceTranDet.RemoveCurrent()
                            e.SuppressKeyPress = True
                            dgvTranDet.Refresh()
                        End If
                    End If
                End If
            ' F10 opens the loan reference picker whatever cell is selected.
            Case Keys.F10
                Call UpdateLoanReference()

        End Select

    End Sub

    ' (as in frmTranCashCollection2)
    ''' <summary>
    ''' A detail row with no idtrandet has never been saved, so leaving the grid drops it. Find
    ''' returns only the first match, so at most one such row goes per Leave.
    ''' </summary>
    Private Sub dgvTranDet_Leave(sender As Object, e As System.EventArgs) Handles dgvTranDet.Leave
        Dim idx As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If idx >= 0 Then
            myBindingSourceTranDet.Position = idx
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub TextBoxExplanation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub TextBoxExplanation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub

End Class
