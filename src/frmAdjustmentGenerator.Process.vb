' Fills the bound savings table with each member's month-end balance and the share they give. The
' Process button calls ProcessDamayan, which checks the amount and the chosen GL and asks for
' confirmation. It then disables the input groups, clears the totals and runs one query through
' myConn. The query is scoped by ProjectID and by Client_ID as the recipient. Rows are copied into
' myDataSetSavings.Tables(0), and RefreshTotals runs last so the totals match the new rows.
Imports MySql.Data.MySqlClient

' The computation of the Damayan screen: what each member gives, read by PostInterest (the
' "average" column is debited to the member's account, the total credited to the chosen account).
Partial Public Class frmAdjustmentGenerator

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ProcessDamayan()
    End Sub

    ''' <summary>
    ''' Lists the open accounts of the chosen savings GL (damayan members only when checked, the
    ''' recipient left out) with their balance at the month end, and the amount each gives: the
    ''' amount to withdraw; a balance below it gives only what it has when "transfer minimum" is
    ''' checked and nothing otherwise, unless "debit" is checked (the full amount is then taken).
    ''' </summary>
    Private Sub ProcessDamayan()
        Try
            ' Commas are stripped before Val, so "1,500.50" reads as 1500.5. Text that is not a
            ' number gives 0, which the check below rejects.
            Dim amount As Double = Val(TextBoxAmountWithdraw.Text.Replace(",", ""))
            If amount <= 0 Then
                MsgBox("Enter the amount to withdraw from each member.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            If cboAccountRegister.SelectedValue Is Nothing Then
                MsgBox("Select the savings account to withdraw from.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
            If MsgBox("Continue processing the Damayan computation?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then Exit Sub

            DisableButtons()
            ResetValues()
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor and the disabled groups repaint before the query
            ' blocks the UI thread.
            Application.DoEvents()

            ' Any day of the picked month maps to that month's last day. For example, a day in
            ' February of a leap year becomes the 29th.
            Dim month_end As Date = New Date(dtMonthEndDate.Value.Year, dtMonthEndDate.Value.Month, 1).AddMonths(1).AddDays(-1)
            ' The balance subquery is credit minus debit over posted, uncancelled lines for this
            ' account and its gl4, dated up to month end. IFNULL turns an account with no lines
            ' into 0.
            Dim cmd As New MySqlCommand("SELECT a.idaccount_register, d.doc_num, c.idclient, c.client_code, c.account_name, " & _
                "IF(g.short_name='' OR ISNULL(g.short_name), g.gl4_name, g.short_name) AS gl4_name, a.idgl4, " & _
                "(SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) FROM trandet td JOIN trandet_account ta ON ta.idtrandet = td.idtrandet " & _
                " JOIN tran t ON t.idtran = td.idtran WHERE ta.idaccount_register = a.idaccount_register AND td.idgl4 = a.idgl4 " & _
                " AND t.posted = '1' AND t.cancelled = '0' AND t.doc_date <= @month_end) AS balance " & _
                "FROM account_register a JOIN client c ON c.idclient = a.idclient " & _
                "LEFT JOIN gl4 g ON g.idgl4 = a.idgl4 LEFT JOIN doc_num d ON d.iddoc_num = a.iddoc_num " & _
                "WHERE a.posted = '1' AND a.closed = '0' AND a.idproject = @idproject AND a.idgl4 = @idgl4 AND c.closed = '0' " & _
                If(CheckBoxDamayanOnly.Checked, "AND c.damayan_member = 1 ", "") & _
                "AND c.idclient <> @recipient " & _
                "ORDER BY c.client_code", myConn)
            cmd.Parameters.AddWithValue("@month_end", month_end)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idgl4", cboAccountRegister.SelectedValue & "")
            ' An empty Client_ID is bound as "0" rather than as an empty string.
            cmd.Parameters.AddWithValue("@recipient", If((Client_ID & "") = "", "0", Client_ID))
            Dim dt As New DataTable
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            cmd.Dispose()

            ' The bound table is cleared first, so running the process again replaces rows instead
            ' of appending them.
            myDataSetSavings.Tables(0).Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim src As DataRow = dt.Rows(i)
                Dim balance As Double = Math.Round(If(IsDBNull(src("balance")), 0, CDbl(src("balance"))), 2)
                Dim gives As Double = 0
                ' With an amount of 100 and a balance of 40, Debit gives 100. Transfer minimum
                ' alone gives 40, and neither gives 0. A zero or negative balance gives 0 unless
                ' Debit is checked.
                If CheckBoxDebit.Checked OrElse balance >= amount Then
                    gives = amount
                ElseIf CheckBoxTransferMinimum.Checked AndAlso balance > 0 Then
                    gives = balance
                End If
                Dim r As DataRow = myDataSetSavings.Tables(0).NewRow()
                r("idaccount_register") = src("idaccount_register") & ""
                r("doc_num") = src("doc_num") & ""
                r("idclient") = src("idclient") & ""
                r("client_code") = src("client_code") & ""
                r("account_name") = src("account_name") & ""
                r("gl4_name") = src("gl4_name") & ""
                r("idgl4") = src("idgl4") & ""
                r("current_balance") = balance
                r("average") = gives
                ' Only current_balance and average carry values here, so the interest columns are
                ' zeroed and dormant is False.
                r("lowest") = 0
                r("interest_avg") = 0
                r("interest_lowest") = 0
                r("dormant") = False
                myDataSetSavings.Tables(0).Rows.Add(r)
                ' Row 3 of 4 sets the bar to 75. The loop body runs only when rows exist, so the
                ' count is never 0 here.
                ProgressBar1.Value = CInt(((i + 1) / dt.Rows.Count) * 100)
                lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True)
            Next
            dt.Dispose()
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' This also runs after the early Exit Sub checks, so the groups are re-enabled even
            ' when they were never disabled.
            Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub

End Class
