' Posts a journal voucher (JV) for excess amounts taken from the savings grid, refreshes summary
' totals from the savings dataset, and picks a recipient client after checking a membership flag.
' PostInterest runs all of its inserts on the shared myCommand inside one transaction. It writes a
' debit and credit trandet pair for each qualifying grid row, links them to account registers, and
' adds an explanation record. It then flags the loaded transaction row as posted before
' committing. The id field must already hold the selected JV, and BeginTransaction needs
' myCommand's connection open. SelectClient relies on CheckIfDamayanMember, which queries through
' myConn with its own command.
Imports MySql.Data.MySqlClient

Partial Public Class frmAdjustmentGenerator2
    Inherits System.Windows.Forms.Form

    Private Sub PostInterest()
        ' Compute returns DBNull when the table has no rows or every average is null, so the check
        ' avoids converting DBNull and leaves ave at 0.0, which stops the posting below.
        Dim ave = 0.0
        If IsDBNull(myDataSetSavings.Tables(0).Compute("sum(average)", "")) = False Then
            ave = myDataSetSavings.Tables(0).Compute("sum(average)", "")
        End If

        ' The guard reads the dataset total, while the loop below reads the grid rows; only an
        ' exact zero total blocks posting.
        If ave = 0.0 Then
            MsgBox("Nothing to Post. Operation will not proceed.")
            Exit Sub
        End If

        If id = "" Then
            MsgBox("Please select a JV Number", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim trans As MySqlTransaction = Nothing
        Try
            ' The prompt defaults to No; exiting here still runs Finally, which calls
            ' EnableButtons even though DisableButtons has not run yet.
            If MsgBox("Continue posting the Excess Amount Transfer?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            Label11.Text = "Posting Excess Amounts to JV..."
            Application.DoEvents()
            DisableButtons()
            ' Assigning the transaction to myCommand makes every ExecuteNonQuery below part of it,
            ' so the Catch can roll back all rows written so far if any step throws.
            trans = myCommand.Connection.BeginTransaction()
            myCommand.Transaction = trans
            Dim amount = 0.0
            Dim amount_orig = 0.0
            Dim counter As Integer = 0
            Dim gl4Entry As String
            Dim id_tran As String
            Dim id_tran_det As String
            Dim expense_gl4 As String
            Dim counterProgress = 0
            Dim numberOfItems = 0
            expense_gl4 = cboInterestExpense.SelectedValue
            With dgvData
                Dim count = 0
                numberOfItems = .Rows.Count
                lblMode.Visible = True
                lblMode.Text = "Posting Excess Amount to JV..."
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                counter = .RowCount
                Dim firstRow = 0
                Dim lastRow = counter - 1
                For counterTotal = firstRow To lastRow
                    ' Rounds to two decimals, e.g. 152.4567 becomes 152.46; a DBNull average
                    ' cannot convert, throws, and rolls back the whole posting.
                    amount = Math.Round(.Rows(counterTotal).Cells("average").Value, 2)
                    ' Appending "" turns DBNull or Nothing into an empty string so the emptiness
                    ' tests work on text.
                    Dim savingsInterestID As String = .Rows(counterTotal).Cells("idaccount_register_savings").Value & ""
                    ' Rows with a zero or negative amount, or with no savings register id, post
                    ' nothing but still advance the progress bar.
                    If amount > 0 And savingsInterestID <> "" Then
                        id_tran = .Rows(counterTotal).Cells("idclient").Value & ""
                        gl4Entry = .Rows(counterTotal).Cells("idgl4").Value & ""

                        id_tran_det = .Rows(counterTotal).Cells("idaccount_register").Value & ""

                        myCommand.Parameters.Clear()
                        ' Debit leg: the row's own idgl4 account is debited for the amount under
                        ' the selected JV, tagged with the row's client.
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) VALUES(@idtran, @idgl4, @idclient, @amount, '0')"
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", gl4Entry)
                        myCommand.Parameters.AddWithValue("@idclient", id_tran)
                        myCommand.Parameters.AddWithValue("@amount", amount)
                        myCommand.ExecuteNonQuery()
                        ' GetLastID must run right after the trandet insert and before any other
                        ' insert so the link row points at this debit line.
                        Dim lastId As String = GetLastID()

                        ' The debit line is linked to an account register only when the row
                        ' carries idaccount_register.
                        If id_tran_det <> "" Then
                            myCommand.Parameters.Clear()
                            myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) VALUES(@idtrandet, @idaccount_register)"
                            myCommand.Parameters.AddWithValue("@idtrandet", lastId)
                            myCommand.Parameters.AddWithValue("@idaccount_register", id_tran_det)
                            myCommand.ExecuteNonQuery()
                        End If

                        myCommand.Parameters.Clear()
                        ' Credit leg to the account chosen in cboInterestExpense for the same
                        ' amount, so each row stays balanced; e.g. 150.00 debits the row's GL
                        ' 150.00 and credits the selected GL 150.00.
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) VALUES(@idtran, @idgl4, @idclient, '0', @amount)"
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", expense_gl4)
                        myCommand.Parameters.AddWithValue("@idclient", id_tran)
                        myCommand.Parameters.AddWithValue("@amount", amount)
                        myCommand.ExecuteNonQuery()
                        lastId = GetLastID()

                        ' The outer condition already requires savingsInterestID, so every
                        ' qualifying row gets this link tying its credit line to the savings
                        ' register.
                        If savingsInterestID <> "" Then
                            myCommand.Parameters.Clear()
                            myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) VALUES(@idtrandet, @idaccount_register)"
                            myCommand.Parameters.AddWithValue("@idtrandet", lastId)
                            myCommand.Parameters.AddWithValue("@idaccount_register", savingsInterestID)
                            myCommand.ExecuteNonQuery()
                        End If
                    End If

                    counterProgress = counterProgress + 1
                    ' The percentage is assigned to an Integer property and rounded, e.g. 3 of 8
                    ' rows gives 37.5, which becomes 38, and the label then shows 38%.
                    ProgressBar1.Value = (counterProgress / numberOfItems) * 100
                    lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True)
                    Application.DoEvents()
                Next

            End With

            ' One explanation is written per posting, not per row, and attached to the JV through
            ' tran_explanation.
            Dim explanation As String = "IN EXCESS AMOUNT TRANSFER"

            Dim explanation_id As String = ""

            myCommand.Parameters.Clear()
            myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) values(@idtran, @explanation)"
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@explanation", explanation)
            myCommand.ExecuteNonQuery()
            explanation_id = GetLastID()

            myCommand.Parameters.Clear()
            myCommand.CommandText = "INSERT INTO tran_explanation(idtran, idexplanation) values(@idtran, @idexplanation)"
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@idexplanation", explanation_id)
            myCommand.ExecuteNonQuery()
            myCommand.Parameters.Clear()

            ' Commit comes only after the adapter update, so a failure while saving the posted
            ' flag also rolls back the inserted lines.
            myDataSetTran.Tables(0).Rows(0)("posted") = True
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            trans.Commit()
            ' Clearing trans keeps the Catch from calling Rollback on an already committed
            ' transaction if a later UI statement throws.
            trans = Nothing

            Label11.Text = "Posting Done."
            Application.DoEvents()
            lblMode.Text = "Posting successful"
        Catch ex As Exception
            ' trans is still Nothing when the failure happens before BeginTransaction, so there is
            ' nothing to roll back.
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The shared command is detached from the finished transaction so later commands on it
            ' are not bound to it.
            myCommand.Transaction = Nothing
            Me.Cursor = Cursors.Default
            EnableButtons()
        End Try

    End Sub


    ''' <summary>
    ''' Sums and counts columns of myDataSetSavings table 0 into the summary labels; with an empty
    ''' table every label shows zero.
    ''' </summary>
    Private Sub RefreshTotals()
        Try
            Dim lowest_interest, avg_interest, lowest, avg, curr_bal As Double
            lowest_interest = 0.0
            avg_interest = 0.0
            lowest = 0.0
            avg = 0.0
            curr_bal = 0.0

            Dim total_count As Integer = 0
            Dim total_count_dormant As Integer = 0
            Dim total_count_ADB As Integer = 0
            Dim total_count_lowest As Integer = 0

            If myDataSetSavings.Tables(0).Rows.Count > 0 Then
                If IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")) = False Then
                    lowest_interest = myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")
                End If
                If IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")) = False Then
                    avg_interest = myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")
                End If

                If IsDBNull(myDataSetSavings.Tables(0).Compute("sum(lowest)", "")) = False Then
                    lowest = myDataSetSavings.Tables(0).Compute("sum(lowest)", "")
                End If
                If IsDBNull(myDataSetSavings.Tables(0).Compute("sum(average)", "")) = False Then
                    avg = myDataSetSavings.Tables(0).Compute("sum(average)", "")
                End If
                If IsDBNull(myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")) = False Then
                    curr_bal = myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")
                End If

                ' Counts only rows with positive lowest-balance interest, e.g. values 5, 0 and 2
                ' give 2.
                If IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")) = False Then
                    total_count_lowest = myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")
                End If

                ' Counts the rows whose dormant flag is true.
                If IsDBNull(myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")) = False Then
                    total_count_dormant = myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")
                End If
                If IsDBNull(myDataSetSavings.Tables(0).Compute("count(client_code)", "")) = False Then
                    total_count = myDataSetSavings.Tables(0).Compute("count(client_code)", "")
                End If
                ' Counts the rows with a positive average; these are the rows PostInterest can
                ' post, provided they also carry a savings register id.
                If IsDBNull(myDataSetSavings.Tables(0).Compute("count(average)", "average > 0")) = False Then
                    total_count_ADB = myDataSetSavings.Tables(0).Compute("count(average)", "average > 0")
                End If
            End If

            ' The FormatNumber arguments give two decimals, a leading zero, and parentheses for
            ' negatives, so -1234.5 shows in parentheses with two decimals.
            lblTotalLowestInterest.Text = FormatNumber(lowest_interest, 2, True, True, TriState.UseDefault)
            lblTotalInterestAverage.Text = FormatNumber(avg_interest, 2, True, True, TriState.UseDefault)
            lblTotalLowest.Text = FormatNumber(lowest, 2, True, True, TriState.UseDefault)
            lblTotalAverage.Text = FormatNumber(avg, 2, True, True, TriState.UseDefault)
            lblTotalSavingsCurrentBalance.Text = FormatNumber(curr_bal, 2, True, True, TriState.UseDefault)
            lblADBItems.Text = FormatNumber(total_count_ADB, 0, True, True, TriState.UseDefault)
            lblLowestItems.Text = FormatNumber(total_count_lowest, 0, True, True, TriState.UseDefault)
            lblDormantItems.Text = FormatNumber(total_count_dormant, 0, True, True, TriState.UseDefault)
            lblNumberItems.Text = FormatNumber(total_count, 0, True, True, TriState.UseDefault)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' OK with a member fills the name and Client_ID; OK with a non-member keeps the previous
    ''' selection; cancel clears both.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If fSelectClient.ShowDialog() = DialogResult.OK Then
                If CheckIfDamayanMember(fSelectClient.Idclient_return) = True Then
                    TextBoxRecipientMember.Text = fSelectClient.client_name_return
                    Client_ID = fSelectClient.Idclient_return
                Else
                    MsgBox("Not a Damayan member.", MsgBoxStyle.Information, Me.Text)
                End If
            Else
                TextBoxRecipientMember.Text = ""
                Client_ID = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonRecipientMember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecipientMember.Click
        SelectClient()
    End Sub

    Private Sub TextBoxAmountWithdraw_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAmountWithdraw.KeyPress
        'allows only entries of numbers, decimals, and controls such as backspace
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = Chr(46) Then ' Chr(46) = "." character
            ' Covers the empty-box case: with an empty box "." is refused, so "12." is accepted
            ' while a second "." afterwards is refused by the next branch.
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = Chr(46) Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = Chr(46)) Then
            ' Any other non-digit, non-control key is dropped, so letters and signs never reach
            ' the box by typing.
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Returns the client's damayan_member flag; returns False when no row matches or the query
    ''' fails, after showing the error.
    ''' </summary>
    Private Function CheckIfDamayanMember(ByVal idclient As Object) As Boolean
        Dim result As Boolean = False
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT damayan_member FROM client WHERE idclient=@idclient"
            cmd.Parameters.AddWithValue("@idclient", idclient)
            dt.Clear()
            da.SelectCommand = cmd
            da.Fill(dt)
            With dt
                If .Rows.Count > 0 Then
                    ' The late-bound conversion to Boolean throws on a DBNull flag; the Catch
                    ' reports it and result stays False.
                    result = .Rows(0).Item("damayan_member")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The table, adapter and command are created per call and disposed here; the
            ' connection myConn is left as it was.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return result
    End Function
End Class
