Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranBilling3

    ' (as in frmTranCashCollection)
    ''' <summary>
    ''' Debit and credit are kept mutually exclusive. For example, a line with debit 0 and credit
    ''' 250 that gets debit 100 ends as debit 100, credit 0. Entering zero leaves the other side
    ''' untouched.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try

            ' Rows(Position) assumes the binding source is neither sorted nor filtered, so its
            ' position equals the table row index. The same holds wherever this pattern appears
            ' below.
            Dim ROW As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

            Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"
                    If Not ROW("debit") = 0 Then
                        ROW("credit") = 0
                    End If
                Case "credit"
                    If Not ROW("credit") = 0 Then
                        ROW("debit") = 0
                    End If
            End Select

            ' A line tied to a check keeps the link only while its credit is positive. A zero or
            ' negative credit clears idcheck and check_in. Totals are recalculated here only for
            ' lines without a check.
            If Not IsDBNull(ROW("idcheck")) Then

                Dim checkid As String = Nothing
                checkid = ROW("idcheck")

                If Not checkid Is Nothing Then

                    Dim credit As Double = ROW("credit")

                    If credit > 0 Then
                        UpdateChecksSearch(checkid)
                    Else
                        UpdateChecksSearch(checkid)

                        ROW("idcheck") = DBNull.Value
                        ROW("check_in") = DBNull.Value
                    End If

                End If

            Else

                RefreshTotals()

            End If


            ROW = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    ''' <summary>
    ''' Only cells in edit mode are checked. Cancelling keeps focus in the cell until a value is
    ''' entered; "0" passes.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try

            Dim DGVCELL As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)

            If DGVCELL.IsInEditMode Then
                Dim idtrandet As Integer = 0
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    idtrandet = CInt((myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")))
                End If

                Dim current_value As String = Trim(DGVCELL.EditedFormattedValue)

                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If current_value = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If

                    Case "credit"
                        If current_value = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                End Select

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub dgvTranDet_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim ROW As DataGridViewRow = dgvTranDet.CurrentRow

        ' Double-click and Enter dispatch the same cells to the same pickers, so keep both lists
        ' in sync. Client code and name both open the client picker, and GL code and name both
        ' open the GL picker.
        If ROW.Cells("doc_num_ar").Selected = True Then
            UpdateAccountReference()
        ElseIf ROW.Cells("doc_num_loan").Selected = True Then
            UpdateLoanReference()
        ElseIf ROW.Cells("client_code").Selected = True Then
            UpdateClient()
        ElseIf ROW.Cells("account_name").Selected = True Then
            UpdateClient()
        ElseIf ROW.Cells("gl4_code").Selected = True Then
            UpdateGL()
        ElseIf ROW.Cells("gl4_name").Selected = True Then
            UpdateGL()
        ElseIf ROW.Cells("check_in").Selected = True Then
            UpdateChecks()
        End If

        ROW = Nothing
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox = CType(e.Control, TextBox)

                'add handler for keypress for decimal numbers
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim ROW As DataGridViewRow = dgvTranDet.CurrentRow
                If ROW.Cells("doc_num_ar").Selected = True Then
                    UpdateAccountReference()
                ElseIf ROW.Cells("doc_num_loan").Selected = True Then
                    UpdateLoanReference()
                ElseIf ROW.Cells("client_code").Selected = True Then
                    UpdateClient()
                ElseIf ROW.Cells("account_name").Selected = True Then
                    UpdateClient()
                ElseIf ROW.Cells("gl4_code").Selected = True Then
                    UpdateGL()
                ElseIf ROW.Cells("gl4_name").Selected = True Then
                    UpdateGL()
                ElseIf ROW.Cells("check_in").Selected = True Then
                    UpdateChecks()
                End If
                ROW = Nothing
                ' Stops the grid from moving to the next row after Enter opens a picker.
                e.SuppressKeyPress = True

            Case Keys.Add

            Case Keys.Down
                ' Down on the last line appends a new detail line.
                If myBindingSourceTranDet.Count = (myBindingSourceTranDet.Position + 1) Then
                    AddTrandetItem()
                End If

            Case Keys.Up
                If dgvTranDet.RowCount <= 0 Then Exit Sub

                ' Up on the last line removes it if it was never saved (no idtrandet yet), undoing
                ' a blank line added with Down.
                Dim rowidx As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                If rowidx = myBindingSourceTranDet.Position Then
                    If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                        myBindingSourceTranDet.RemoveCurrent()
                        e.SuppressKeyPress = True
                        dgvTranDet.Refresh()
                    End If
                End If

            ' F10 opens the loan reference picker whatever cell is selected.
            Case Keys.F10
                UpdateLoanReference()
        End Select
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub dgvTranDet_Leave(sender As Object, e As EventArgs) Handles dgvTranDet.Leave
        ' Find returns only the first match, so each Leave drops at most one unsaved line, the one
        ' with a null idtrandet.
        Dim iRowIndex As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If iRowIndex >= 0 Then
            myBindingSourceTranDet.Position = iRowIndex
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
