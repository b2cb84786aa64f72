' Posts savings interest as one balanced journal entry inside a single database transaction. Each
' grid row with positive interest becomes a credit detail linked to the member's account register,
' and a single debit to the interest expense account matches their sum. An explanation is then
' added, the header is flagged posted and the change is committed. The posting writes an audit
' entry after commit. RefreshTotals summarizes the savings table into labels. The shared myCommand
' carries the transaction during posting and has it detached in Finally.
Imports MySql.Data.MySqlClient
Partial Public Class frmSavingsInterestNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every detail row references id as its idtran, so nothing is posted without a header id or
    ''' grid rows. A failure anywhere before commit rolls back all inserts.
    ''' </summary>
    Private Sub PostInterest()

        If dgvData.RowCount = 0 Then Exit Sub
        If id = "" Then Exit Sub

        Dim trans As MySqlTransaction = Nothing
        Try

            ' Check with the user define to proceed
            If MsgBox("Continue posting the Savings Interest?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                ' Exit Sub inside Try still runs Finally, so the buttons are re-enabled even
                ' though they were never disabled.
                Exit Sub
            End If

            DisableButtons()
            ' Every insert and the header update go through myCommand, so attaching the
            ' transaction here makes them commit or roll back as one unit.
            trans = myCommand.Connection.BeginTransaction()
            myCommand.Transaction = trans

            Dim cnt As Integer
            Dim item_count As Integer
            Dim total_interest_current As Double
            Dim totalRows As Integer

            Dim idgl4 As String
            Dim amount As Double

            Dim x As Integer
            Dim total_rows As Integer
            Dim idclient As String
            Dim idaccount_register As String
            Dim idtrandet As String
            Dim idexplanation As String
            Dim explanation As String

            total_interest_current = 0
            item_count = 0
            x = 0
            totalRows = 0

            With dgvData
                cnt = 0
                total_rows = .Rows.Count
                lblMode.Visible = True
                lblMode.Text = "Posting Savings Interest..."

                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                totalRows = .RowCount

                For x = 0 To totalRows - 1

                    ' AVERAGE DAILY BALANCE
                    If rbAverageDailyBalance.Checked Then
                        ' The radio choice picks which precomputed interest column is posted.
                        ' Rounding happens before the positive check, so for example 0.004 becomes
                        ' 0 and that row is skipped.
                        amount = Math.Round(.Rows(x).Cells("interest_avg").Value, 2)
                        ' LOWEST BALANCE
                    Else
                        amount = Math.Round(.Rows(x).Cells("interest_lowest").Value, 2)
                    End If

                    ' Rows with zero or negative interest add no detail but still advance the
                    ' progress bar.
                    If amount > 0 Then

                        ' Appending "" turns a DBNull or Nothing cell into an empty string.
                        idclient = .Rows(x).Cells("idclient").Value & ""
                        idgl4 = .Rows(x).Cells("idgl4").Value & ""
                        idaccount_register = .Rows(x).Cells("idaccount_register").Value & ""
                        ' Savings Interest - Transfer credits the member's account in the credit account.
                        If .Rows(x).Cells("idaccount_register_savings").Value & "" <> "" Then idaccount_register = .Rows(x).Cells("idaccount_register_savings").Value & ""

                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) VALUES(@idtran,@idgl4,@idclient,'0',@credit)"
                        myCommand.Parameters.Clear()
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                        myCommand.Parameters.AddWithValue("@idclient", idclient)
                        myCommand.Parameters.AddWithValue("@credit", amount)
                        myCommand.ExecuteNonQuery()
                        total_interest_current += amount

                        ' Get the ID of the inserted detail
                        idtrandet = GetLastID()

                        ' Rows without any register id keep their credit line but get no account
                        ' link.
                        If idaccount_register <> "" Then
                            myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) VALUES(@idtrandet,@idaccount_register)"
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@idtrandet", idtrandet)
                            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                            myCommand.ExecuteNonQuery()
                        End If


                    End If

                    cnt += 1
                    ' The percentage is assigned to an Integer value. For example, row 3 of 4
                    ' gives 3/4*100 = 75 and the label shows 75%, while 1 of 3 gives 33.33, stored
                    ' as 33. DoEvents lets the form repaint during the loop.
                    ProgressBar1.Value = (cnt / total_rows) * 100
                    lblProgress.Text = FormatPercent((ProgressBar1.Value / 100), 0, TriState.True)
                    Application.DoEvents()

                Next

                ' INTEREST EXPENSE
                Dim interest_expense_amount As Double = 0

                ' The debit is the sum of the credits posted above, so the entry balances.
                interest_expense_amount = Math.Round(total_interest_current, 2)

                ' The balancing debit has no client and goes to the selected interest expense
                ' account. For example, credits of 10.25 and 5.10 give a debit of 15.35.
                myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, debit, credit) VALUES(@idtran,@idgl4,@debit," & _
                "'0')"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@idgl4", cboInterestExpense.SelectedValue)
                myCommand.Parameters.AddWithValue("@debit", interest_expense_amount)
                myCommand.ExecuteNonQuery()

            End With

            ' EXPLANATION
            explanation = "SAVINGS INTEREST"
            idexplanation = ""
            ' The explanation row is inserted first, and its new id is then linked to the
            ' transaction through tran_explanation.
            myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) values(@idtran,@explanation)"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@explanation", explanation)
            myCommand.ExecuteNonQuery()
            idexplanation = GetLastID()
            myCommand.CommandText = "INSERT INTO tran_explanation(idtran, idexplanation) values(@idtran,@idexplanation)"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@idexplanation", idexplanation)
            myCommand.ExecuteNonQuery()

            ' Mark the transaction as posted
            myDataSetTran.Tables(0).Rows(0)("posted") = True
            ' EndEdit pushes any pending bound edit into the row before Update writes the posted
            ' flag. Committing after the update means a failure there also undoes the detail
            ' inserts.
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            trans.Commit()
            ' Clearing trans stops the Catch block from trying to roll back an already committed
            ' transaction if the audit step throws.
            trans = Nothing


            ' The audit entry is written after commit, so a failure here shows an error but leaves
            ' the posting in place.
            audit_doc_date = Format(dtPostingDate.Value, "yyyy-MM-dd")
            audit_reference = "#" & lblDocNumber.Text

            audit_activity = "POSTED"
            audit_str = audit_reference & " / " & audit_doc_date
            Add_Audit_Trail(audit_activity, "IN", audit_str)

            lblMode.Text = "Posting successful"


        Catch ex As Exception

            If trans IsNot Nothing Then
                Try
                    ' A rollback failure is ignored so that the original error is the one shown to
                    ' the user.
                    trans.Rollback()
                Catch
                End Try
            End If
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        Finally
            ' The transaction is detached so later uses of the shared myCommand do not carry a
            ' finished transaction.
            myCommand.Transaction = Nothing

            Me.Cursor = Cursors.Default

            EnableButtons()

        End Try

    End Sub


    ''' <summary>
    ''' Recomputes the summary labels from the savings table. Every total stays 0 when the table is
    ''' empty.
    ''' </summary>
    Protected Sub RefreshTotals()

        Try

            Dim totalLowestInterest As Double = 0
            Dim totalAverageInterest As Double = 0
            Dim totalAverageBalance As Double = 0
            Dim totalLowestBalance As Double = 0

            Dim totalSavingsCurrentBalance As Double = 0
            Dim total_rows As Integer = 0
            Dim adb As Integer = 0
            Dim dormant As Integer = 0
            Dim lowest As Integer = 0

            If myDataSetSavings.Tables(0).Rows.Count > 0 Then

                ' Compute returns DBNull when no non-null values exist, and the check keeps the
                ' zero default in that case. Each aggregate is evaluated twice, once for the test
                ' and once for the value.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")) Then totalLowestInterest = myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")) Then totalAverageInterest = myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(lowest)", "")) Then totalLowestBalance = myDataSetSavings.Tables(0).Compute("sum(lowest)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(average)", "")) Then totalAverageBalance = myDataSetSavings.Tables(0).Compute("sum(average)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")) Then totalSavingsCurrentBalance = myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")

                ' These counts show how many rows would post interest under each method, plus how
                ' many rows are dormant.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")) Then adb = myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")) Then lowest = myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")) Then dormant = myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")

                ' This counts rows with a non-null client_code, not every row.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(client_code)", "")) Then total_rows = myDataSetSavings.Tables(0).Compute("count(client_code)", "")
            End If

            ' Two decimals with group separators.
            lblTotalLowestInterest.Text = FormatNumber(totalLowestInterest, 2, TriState.True, TriState.True)
            lblTotalInterestAverage.Text = FormatNumber(totalAverageInterest, 2, TriState.True, TriState.True)

            lblTotalLowest.Text = FormatNumber(totalLowestBalance, 2, TriState.True, TriState.True)
            lblTotalAverage.Text = FormatNumber(totalAverageBalance, 2, TriState.True, TriState.True)

            lblTotalSavingsCurrentBalance.Text = FormatNumber(totalSavingsCurrentBalance, 2, TriState.True, TriState.True)

            ' Counts are shown with no decimals but with group separators.
            lblADBItems.Text = FormatNumber(adb, 0, TriState.True, TriState.True)
            lblLowestItems.Text = FormatNumber(lowest, 0, TriState.True, TriState.True)
            lblDormantItems.Text = FormatNumber(dormant, 0, TriState.True, TriState.True)
            lblNumberItems.Text = FormatNumber(total_rows, 0, TriState.True, TriState.True)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the first account_register id for the client and GL account pair, or an empty string
    ''' when there is no match, the value is empty, or an error occurs. It replaces myCommand's text
    ''' and parameters and the contents of myDataFunction, so it must not run between the setup and
    ''' execution of another command.
    ''' </summary>
    Private Function GetAccountID(ByVal idclient As Object, idgl4 As Object) As String

        Dim account_id As String = ""

        Dim dt_val As String
        Try

            myCommand.CommandText = "SELECT idaccount_register FROM account_register WHERE idclient=@idclient " & _
            "AND idgl4=@idgl4"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idclient", idclient)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)

            ' Fill appends rows, so the table is cleared first to keep earlier lookups from
            ' answering this one.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    dt_val = .Rows(0)("idaccount_register").ToString() & ""
                    If dt_val <> "" Then account_id = dt_val
                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

        Return account_id
    End Function

    Private Sub ButtonClear1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear1.Click
        ' Each clear button sets its combo's SelectedValue to 0. The interest expense combo
        ' cleared this way supplies the debit account used in posting.
        cboAccountRegister.SelectedValue = 0
    End Sub

    Private Sub ButtonClear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear2.Click
        cboInterestExpense.SelectedValue = 0
    End Sub

    Private Sub ButtonClear3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear3.Click
        ComboBoxSavingsDeposit.SelectedValue = 0
    End Sub

End Class
