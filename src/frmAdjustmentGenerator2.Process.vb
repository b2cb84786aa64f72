Imports MySql.Data.MySqlClient

' The computation of the Adjustment Generator (excess amount transfer), read by PostInterest: the
' "average" column (the amount typed) is debited to the member's account in the "from" GL and
' credited to the member's account in the chosen GL (idaccount_register_savings).
Partial Public Class frmAdjustmentGenerator2

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ProcessExcess()
    End Sub

    ''' <summary>
    ''' Lists the open accounts of the "from" GL (cboAccountRegister) whose balance at the month end
    ''' covers the amount to withdraw (TextBoxAmountWithdraw), as Adjustment Generator does (damayan
    ''' members only when checked, the recipient left out), each with that amount to transfer, and
    ''' the member's account in the "to" GL (cboInterestExpense) that receives it. Members without
    ''' such an account are listed with no receiving account (PostInterest skips them).
    ''' </summary>
    Private Sub ProcessExcess()
        Try
            If cboAccountRegister.SelectedValue Is Nothing OrElse cboInterestExpense.SelectedValue Is Nothing Then
                MsgBox("Select the account to transfer from and the account to transfer to.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            Dim from_gl As String = cboAccountRegister.SelectedValue & ""
            Dim to_gl As String = cboInterestExpense.SelectedValue & ""
            Dim amount As Double = Val(TextBoxAmountWithdraw.Text.Replace(",", ""))
            If from_gl = to_gl Then
                MsgBox("The two accounts must differ.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If
            If MsgBox("Continue processing the excess amounts?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

            DisableButtons()
            ResetValues()
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim month_end As Date = New Date(dtMonthEndDate.Value.Year, dtMonthEndDate.Value.Month, 1).AddMonths(1).AddDays(-1)
            Dim order As String = If(RadioButtonName.Checked, "c.account_name", "c.client_code")
            Dim cmd As New MySqlCommand("SELECT a.idaccount_register, d.doc_num, c.idclient, c.client_code, c.account_name, " & _
                "IF(g.short_name='' OR ISNULL(g.short_name), g.gl4_name, g.short_name) AS gl4_name, a.idgl4, " & _
                "(SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) FROM trandet td JOIN trandet_account ta ON ta.idtrandet = td.idtrandet " & _
                " JOIN tran t ON t.idtran = td.idtran WHERE ta.idaccount_register = a.idaccount_register AND td.idgl4 = a.idgl4 " & _
                " AND t.posted = '1' AND t.cancelled = '0' AND t.doc_date <= @month_end) AS balance " & _
                "FROM account_register a JOIN client c ON c.idclient = a.idclient " & _
                "LEFT JOIN gl4 g ON g.idgl4 = a.idgl4 LEFT JOIN doc_num d ON d.iddoc_num = a.iddoc_num " & _
                "WHERE a.posted = '1' AND a.closed = '0' AND a.idproject = @idproject AND a.idgl4 = @idgl4 " & _
                "ORDER BY " & order, myConn)
            cmd.Parameters.AddWithValue("@month_end", month_end)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idgl4", from_gl)
            Dim dt As New DataTable
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            cmd.Dispose()

            myDataSetSavings.Tables(0).Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim src As DataRow = dt.Rows(i)
                Dim balance As Double = Math.Round(If(IsDBNull(src("balance")), 0, CDbl(src("balance"))), 2)
                If balance <= 0 OrElse balance < amount OrElse (src("idclient") & "") = (Client_ID & "") Then Continue For
                If CheckBoxDamayanOnly.Checked AndAlso Not CheckIfDamayanMember(src("idclient")) Then Continue For
                Dim target As ACCOUNT_REGISTER_ITEMS = Get_AccountRegister(src("idclient") & "", to_gl)
                Dim r As DataRow = myDataSetSavings.Tables(0).NewRow()
                r("idaccount_register") = src("idaccount_register") & ""
                r("idaccount_register_savings") = target.idaccount_register & ""
                r("transfer_reference") = target.doc_num & ""
                r("transfer_account") = cboInterestExpense.Text
                r("doc_num") = src("doc_num") & ""
                r("idclient") = src("idclient") & ""
                r("client_code") = src("client_code") & ""
                r("account_name") = src("account_name") & ""
                r("gl4_name") = src("gl4_name") & ""
                r("idgl4") = src("idgl4") & ""
                r("current_balance") = balance
                r("average") = amount
                r("lowest") = 0
                r("interest_avg") = 0
                r("interest_lowest") = 0
                r("dormant") = False
                myDataSetSavings.Tables(0).Rows.Add(r)
                ProgressBar1.Value = CInt(((i + 1) / dt.Rows.Count) * 100)
            Next
            dt.Dispose()
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub

End Class
