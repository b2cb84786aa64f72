' Adds printing of a custom official receipt, item explanations, changing the client on a line,
' the other-cash account list, line search and help windows to the cash collection form. Each
' handler reads the detail grid dgvTranDet, the check grid or the total boxes. It fills the *_pass
' members of a shared dialog before showing it modally, or reads *_return members after it closes
' with OK. Printing and the client change first require gbAdminStatus or AddRight. Help windows
' are MDI children of MDIParent1, found again by their title and brought forward instead of being
' opened twice.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranCashCollection3

    ' (as in frmTranCashCollection)
    Private Sub ButtonCustomPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCustomPrint.Click
        ' The free plan code "B" stops here with a message, before the rights check.
        If gsSubscription_Plan = "B" Then
            MsgBox("Not Available for Free Plan." & vbCrLf & "Please subscribe.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        Dim account_name As String
        Dim cash As Double
        Dim check As Double
        Dim total_amount As Double
        Dim total_amount_in_words As String
        Dim bank_name As String
        Dim bank_branch As String
        Dim check_number As String
        Dim check_date As String

        ' A receipt needs at least one line, because the client code and account name are taken
        ' from the first detail row.
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomOR.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomOR.doc_date_pass = DateTimePickerDocDate.Text
        account_name = dgvTranDet.Rows(0).Cells("account_name").Value
        fPrintingCustomOR.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value
        fPrintingCustomOR.account_name_pass = account_name

        ' Both totals must convert to Double. For example, cash 1500 and check 250 give 1750,
        ' which is spelled out in words and passed formatted with two decimals, with negatives
        ' shown in parentheses.
        cash = TextBoxTotalCash.Text
        check = TextBoxTotalCheck.Text
        total_amount = cash + check
        total_amount_in_words = SpellNumber(total_amount)
        fPrintingCustomOR.total_amount_pass = FormatNumber(total_amount, 2, True, True)
        fPrintingCustomOR.total_cash_pass = TextBoxTotalCash.Text
        fPrintingCustomOR.total_check_pass = TextBoxTotalCheck.Text
        fPrintingCustomOR.amount_in_words_pass = total_amount_in_words
        fPrintingCustomOR.explanation_pass = TextBoxExplanation.Text
        fPrintingCustomOR.idtran_pass = IDTran

        'check
        If dgvCheck.Rows.Count > 0 Then
            ' Only the first check row reaches the receipt. Appending "" turns a DBNull cell into
            ' an empty string.
            bank_name = dgvCheck.Rows(0).Cells("bankname").Value & ""
            bank_branch = dgvCheck.Rows(0).Cells("branch").Value & ""
            check_number = dgvCheck.Rows(0).Cells("check_number").Value & ""
            ' An empty check date stays empty. Any other value is parsed as a date and written as
            ' MM-dd-yyyy, so 3 May 2024 becomes 05-03-2024.
            check_date = If(dgvCheck.Rows(0).Cells("check_date").Value & "" = "", "", Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value & ""), "MM-dd-yyyy"))
            fPrintingCustomOR.bank_name_pass = bank_name
            fPrintingCustomOR.bank_branch_pass = bank_branch
            fPrintingCustomOR.check_number_pass = check_number
            fPrintingCustomOR.check_date_pass = check_date

        End If
        ' The grid control itself is passed, not a copy of its rows.
        fPrintingCustomOR.dgvTrandet_pass = dgvTranDet

        ' ShowDialog blocks until the receipt form closes. Focus then returns to the Add button.
        fPrintingCustomOR.ShowDialog()

        btnAdd.Focus()
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub TextBoxExplanation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)

    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub TextBoxExplanation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranCashCollection)
    'search data
    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged

        ' Single quotes are doubled so the text stays one literal in the DataView filter, e.g.
        ' O'Neil becomes O''Neil, and *, %, [ and ] are put in brackets to match as plain text.
        Dim search As String = Trim(TextBoxSearch.Text.ToString).Replace("'", "''")
        search = EscapeLikeValue(search)

        ' Client code and account name match anywhere in the value, but the loan document number
        ' matches only as a prefix. For example, "A1" finds "A1-005" but not "LN-A1".
        myBindingSourceTranDet.Filter = "client_code LIKE '%" & search & "%' or account_name LIKE '%" & search & "%' or doc_num_loan LIKE '" & search & "%' "

    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        ShortCutKeys()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub UpdateClient()
        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' The line must belong to a saved transaction (IDTran not 0) that is not yet posted,
            ' and the grid must have rows.
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' A line already linked to an accounts receivable or loan document keeps its client;
            ' the selection dialog is not shown for it.
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            ' Only an OK result changes the line. The new id, code and name are written straight
            ' into the current row's cells.
            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    'if update client trandet was handled by pawnshop, delete trandet_loan
                    If Not IsDBNull(.Cells("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If


                    If Not IsDBNull(.Cells("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return
                End With
                ' After the change, the current cell moves to the gl4_code column of the same row.
                dgvTranDet.CurrentCell = dgvTranDet.Item("gl4_code", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub FillData_OtherCash()
        Dim mycommand As New MySqlCommand
        Dim mydataset As New DataSet
        Dim myadapter As New MySqlDataAdapter
        Try
            mycommand.Connection = myConn
            myDataSetOtherCash.Tables.Clear()
            ' The list holds only bank-flagged level-4 accounts of the current project, ordered by
            ' code. Each entry shows its short name, or the full gl4 name when the short name is
            ' empty or NULL.
            mycommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 WHERE idproject=@idproject AND bank='1' ORDER BY gl4_code"
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataSetOtherCash.Tables.Clear()
            myAdapterOtherCash.SelectCommand = mycommand

            ' The data set is cleared first, so the table filled here is Tables(0).
            myAdapterOtherCash.Fill(myDataSetOtherCash, "othercash")
            ' With no matching accounts, the combo box keeps its earlier data source. Otherwise
            ' the first account is selected, and its idgl4 is the selected value.
            If myDataSetOtherCash.Tables(0).Rows.Count > 0 Then
                ComboBoxOtherCash.DataSource = myDataSetOtherCash.Tables(0)
                ComboBoxOtherCash.DisplayMember = "gl_name"
                ComboBoxOtherCash.ValueMember = "idgl4"
                ComboBoxOtherCash.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydataset.Dispose()
            myadapter.Dispose()
        End Try
    End Sub

    ' (as in frmTranCashCollection) the navigator's F3 - Item Explanation button
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranCashCollection)
    'item explanation 
    Private Sub Item_Explanation()
        If dgvTranDet.RowCount = 0 Then Exit Sub

        With dgvTranDet.CurrentRow


            ' The item number passed is the zero-based row index, so the first line goes as 0.
            fItemExplanation.item_number_pass = .Index
            ' Appending "" makes an empty or DBNull cell an empty string, while idtrandet is
            ' passed unchanged.
            fItemExplanation.loan_ref_pass = .Cells("doc_num_loan").Value & ""
            fItemExplanation.account_ref_pass = .Cells("doc_num_ar").Value & ""
            fItemExplanation.client_code_pass = .Cells("client_code").Value & ""
            fItemExplanation.client_name_pass = .Cells("account_name").Value & ""

            fItemExplanation.gl4_code_pass = .Cells("gl4_code").Value & ""
            fItemExplanation.gl4_name_pass = .Cells("gl4_name").Value & ""
            fItemExplanation.debit_pass = .Cells("debit").Value & ""
            fItemExplanation.credit_pass = .Cells("credit").Value & ""
            fItemExplanation.idtrandet_pass = .Cells("idtrandet").Value

            fItemExplanation.ShowDialog()

        End With
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub F1Help()
        Try
            ' A help window already open under this title is brought forward instead of a second
            ' one being created.
            For Each ChildForm As Form In MDIParent1.MdiChildren
                If ChildForm.Text = "Help - Cash Collection" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            Dim f2 As New frmHelp
            ' The manual page is loaded from a folder under the application's startup path.
            f2.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Cash Collection.html"
            f2.Text = "Help - Cash Collection"
            f2.MdiParent = MDIParent1
            f2.Show()
            f2.Focus()
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This is reached only when opening the help window failed. An already open hot-keys
        ' window is then brought forward.
        For Each ChildForm As Form In MDIParent1.MdiChildren
            If ChildForm.Text = "Collection Hot Keys" Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub dgvCheck_LostFocus(sender As Object, e As EventArgs) Handles dgvCheck.LostFocus
        ' The check total (and so the balance against cash) follows the edited checks.
        RefreshTotals()
    End Sub

    ' (as in frmTranCashCollection)
    'others
    Private Sub ShortCutKeys()
        ' As in F1Help, the window title identifies an open hot-keys window, which is reused.
        For Each ChildForm As Form In MDIParent1.MdiChildren
            If ChildForm.Text = "Collection Hot Keys" Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
        Dim f2 As New frmHelp
        f2.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        f2.Text = "Collection Hot Keys"
        f2.MdiParent = MDIParent1
        f2.Show()
        f2.Focus()
        ' Focus is moved to the window's browser control so the page answers the keyboard at once.
        f2.WebBrowser1.Focus()
    End Sub

End Class
