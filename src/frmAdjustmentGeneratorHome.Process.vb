' Builds and posts a homeowner billing in two steps. ProcessBilling reads the open accounts of the
' chosen GL, each with its posted balance up to the end of the chosen month, and decides what each
' account gives. It fills the first table of myDataSetSavings, with that amount in the "average"
' column. PostInterest then reads the "average" cell of each dgvData row and, in one transaction,
' writes one debit detail per giving account and one credit detail for the total shown. It then
' adds an explanation and marks the selected voucher (id) as posted. Processing has to run first,
' and a voucher must be selected before posting.
Imports MySql.Data.MySqlClient

' The billing of the homeowners works as the Damayan Computation screen (frmAdjustmentGenerator) does:
' the amount is taken from each member's account in the chosen GL and the total is credited to
' the chosen account; processing and posting work as on that screen.
Partial Public Class frmAdjustmentGeneratorHome

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ProcessBilling()
    End Sub

    ''' <summary>
    ''' Lists the open accounts of the chosen savings GL (damayan members only when checked, the
    ''' recipient left out) with their balance at the month end, and the amount each gives: the
    ''' amount to withdraw; a balance below it gives only what it has when "transfer minimum" is
    ''' checked and nothing otherwise, unless "debit" is checked (the full amount is then taken).
    ''' </summary>
    Private Sub ProcessBilling()
        Try
            ' Commas are stripped before Val, so "1,250.50" gives 1250.5; Val reads only the
            ' leading digits, so text that does not start with a number gives 0 and is rejected
            ' below.
            Dim amount As Double = Val(TextBoxAmountWithdraw.Text.Replace(",", ""))
            If amount <= 0 Then
                MsgBox("Enter the amount to withdraw from each member.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            ' Its SelectedValue is the idgl4 that filters the query, so nothing can be selected
            ' without it.
            If cboAccountRegister.SelectedValue Is Nothing Then
                MsgBox("Select the savings account to withdraw from.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
            If MsgBox("Continue processing the billing?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then Exit Sub

            DisableButtons()
            ' ResetValues runs before the query, so totals from an earlier run are not shown
            ' beside the new rows.
            ResetValues()
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Moves to the 1st of the picked month, adds a month and steps back a day, so any day
            ' picked in February of a leap year gives the 29th.
            Dim month_end As Date = New Date(dtMonthEndDate.Value.Year, dtMonthEndDate.Value.Month, 1).AddMonths(1).AddDays(-1)
            ' The balance subquery takes credits minus debits from posted, uncancelled
            ' transactions on this register and GL, dated on or before month_end; IFNULL makes an
            ' account with no entries 0. The recipient client is left out so it is never billed
            ' toward its own credit.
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
            ' An empty Client_ID is sent as "0" rather than as an empty string.
            cmd.Parameters.AddWithValue("@recipient", If((Client_ID & "") = "", "0", Client_ID))
            Dim dt As New DataTable
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            cmd.Dispose()

            ' Cleared before filling, so each run replaces the earlier list instead of adding to
            ' it.
            myDataSetSavings.Tables(0).Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim src As DataRow = dt.Rows(i)
                ' Rounded to cents so the comparison with the amount is not thrown off by
                ' fractions.
                Dim balance As Double = Math.Round(If(IsDBNull(src("balance")), 0, CDbl(src("balance"))), 2)
                Dim gives As Double = 0
                ' With amount 100: balance 150 gives 100; balance 60 gives 100 if debit is
                ' checked, otherwise 60 if transfer minimum is checked, otherwise 0; a balance of
                ' 0 or below gives 0 unless debit is checked.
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
                ' The amount given goes into "average", the column that PostInterest turns into
                ' each member's debit.
                r("average") = gives
                ' The table's other interest columns are zeroed and dormant is set to False, so
                ' every new row has a value in them.
                r("lowest") = 0
                r("interest_avg") = 0
                r("interest_lowest") = 0
                r("dormant") = False
                myDataSetSavings.Tables(0).Rows.Add(r)
                ' Uses i + 1, so the bar reads 100 at the last row; with no rows the loop does not
                ' run and nothing is divided.
                ProgressBar1.Value = CInt(((i + 1) / dt.Rows.Count) * 100)
                lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True)
            Next
            dt.Dispose()
            ' Totals are recomputed from the rows just added.
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub


    Private Sub btnPostInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostInterest.Click
        PostInterest()
    End Sub

    Private Sub PostInterest()
        ' Nothing is posted for an empty grid; id is the voucher the detail rows are attached to.
        If dgvData.RowCount = 0 Then Exit Sub
        If id = "" Then
            MsgBox("Please select a JV Number", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim trans As MySqlTransaction = Nothing
        Try
            If MsgBox("Continue posting the billing?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then Exit Sub
            Dim interest_compute As Double = 0
            Dim idaccount_register As String
            Dim idgl4 As String
            Dim idclient As String
            Dim tmpIDtrandet As String
            Dim count As Integer = 0

            DisableButtons()
            ' Every row below is committed together at the end, so a failure part way leaves
            ' the voucher without entries.
            trans = myConn.BeginTransaction()

            Dim explanation As String
            Dim id_explanation As String

            With dgvData
                Dim i As Integer = 0
                Dim total_rows As Integer = .Rows.Count
                lblMode.Visible = True
                lblMode.Text = "Posting billing..."
                Cursor = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()

                'For loop for posting(insert)
                For count = 0 To .RowCount - 1
                    ' Rows that give 0 are skipped, so accounts below the amount, with neither
                    ' checkbox ticked, get no detail line.
                    interest_compute = Math.Round(.Rows(count).Cells("average").Value, 2)

                    If interest_compute > 0 Then
                        idclient = .Rows(count).Cells("idclient").Value & ""
                        idgl4 = .Rows(count).Cells("idgl4").Value & ""
                        idaccount_register = .Rows(count).Cells("idaccount_register").Value & ""

                        myCommand.Parameters.Clear()
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                        myCommand.Parameters.AddWithValue("@idclient", idclient)
                        myCommand.Parameters.AddWithValue("@debit", interest_compute)
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) VALUES(@idtran, @idgl4, @idclient, @debit, '0')"
                        ' Member side: the amount is debited from the member's account in its GL.
                        myCommand.ExecuteNonQuery()

                        ' The id is read right after this insert and before the next one, so it is
                        ' the id of the detail row that the account link needs.
                        tmpIDtrandet = GetLastID()
                        ' The link row ties the debit to the member's register, which is what the
                        ' balance query in ProcessBilling sums on.
                        If idaccount_register <> "" Then
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@idtrandet", tmpIDtrandet)
                            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                            myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) VALUES(@idtrandet, @idaccount_register)"
                            myCommand.ExecuteNonQuery()
                        End If
                    End If

                    i = i + 1
                    ProgressBar1.Value = ((i / total_rows) * 100)
                    lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True)
                    System.Windows.Forms.Application.DoEvents()
                Next count

                Dim cross_balance As Double = 0
                ' The credit equals the total shown in lblTotalAverage, so the voucher balances
                ' only if that label matches the sum of the debits just written.
                cross_balance = Math.Round(CDbl(lblTotalAverage.Text), 2)

                'CREDIT PARTs
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@idgl4", cboInterestExpense.SelectedValue & "")
                myCommand.Parameters.AddWithValue("@credit", cross_balance)
                ' A single credit line to the account chosen in cboInterestExpense offsets all the
                ' member debits.
                myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, credit, debit) VALUES(@idtran, @idgl4, @credit, '0')"
                myCommand.ExecuteNonQuery()

            End With

            explanation = "BILLING - HOMEOWNER"
            id_explanation = ""
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@explanation", explanation)
            myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) values(@idtran, @explanation)"
            myCommand.ExecuteNonQuery()
            ' The new explanation's id is read right after its insert, so the link below points to
            ' this explanation.
            id_explanation = GetLastID()
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@idexplanation", id_explanation)
            myCommand.CommandText = "INSERT INTO tran_explanation(idtran, idexplanation) values(@idtran, @idexplanation)"
            myCommand.ExecuteNonQuery()

            ' Any exception above skips this line, so the voucher stays unposted, and the detail
            ' and explanation rows inserted before the failure are rolled back.
            myDataSetTran.Tables(0).Rows(0).Item("posted") = True
            myBindingSourceTran.EndEdit()
            ' The voucher's posted flag is saved through its adapter before the commit, so it is
            ' saved in the same step as the detail rows.
            myAdapterTran.Update(myDataSetTran.Tables(0))
            trans.Commit()
            lblMode.Text = "Posting successful"

        Catch ex As Exception

            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' Disposing a transaction that was not committed rolls it back.
            If trans IsNot Nothing Then trans.Dispose()
            Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub

End Class
