' Posts savings interest for the clients listed in the grid as one balanced journal entry, and
' supports it with an account lookup and summary totals. FillData_Expense loads the project's
' debit-side GL accounts into cboInterestExpense, and PostInterest uses that combo's selected
' value as the debit account. PostInterest walks dgvData and writes one credit line per client
' with positive interest, then one summed debit line, an explanation, and the posted flag, all
' inside one transaction on the shared myCommand. RefreshTotals summarises myDataSetSavings into
' labels, and GetAccountID finds a client's account register for a GL account.
Imports MySql.Data.MySqlClient
Partial Public Class frmSavingsInterest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds its own command, dataset and adapter on myConn and disposes them in Finally. Only
    ''' accounts of the current project with subsidiary 0, account 0 and debit 1 are listed. The
    ''' display name falls back to gl4_name when short_name is empty or null.
    ''' </summary>
    Private Sub FillData_Expense()
        Dim myCommandExpense As New MySqlCommand
        Dim myDataSetExpense As New DataSet
        Dim myAdapterExpense As New MySqlDataAdapter

        Try
            myCommandExpense.Connection = myConn
            myDataSetExpense.Tables.Clear()

            'ACCOUNTS SETUP
            myCommandExpense.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name " & _
                                            "FROM gl4 " & _
                                            "WHERE idproject=@idproject AND subsidiary='0' AND account='0' AND debit='1' " & _
                                            "ORDER BY gl4_name"
            ' Appending "" turns a Nothing ProjectID into an empty string, so the parameter value
            ' is never null.
            myCommandExpense.Parameters.AddWithValue("@idproject", ProjectID & "")
            myDataSetExpense.Tables.Clear()
            myAdapterExpense.SelectCommand = myCommandExpense
            myAdapterExpense.Fill(myDataSetExpense, "account")

            ' When no account matches, the DataSource is not replaced, so cboInterestExpense keeps
            ' its earlier items and selection.
            If myDataSetExpense.Tables(0).Rows.Count > 0 Then
                cboInterestExpense.DataSource = myDataSetExpense.Tables(0)
                cboInterestExpense.DisplayMember = "gl_name"
                cboInterestExpense.ValueMember = "idgl4"
                cboInterestExpense.SelectedIndex = 0
            End If

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommandExpense.Dispose()
            myDataSetExpense.Dispose()
            myAdapterExpense.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Needs at least one grid row and a non-empty id, which becomes idtran on every row written.
    ''' BeginTransaction below requires myCommand.Connection to already be open.
    ''' </summary>
    Private Sub PostInterest()
        If dgvData.RowCount = 0 Then Exit Sub
        If id = "" Then Exit Sub

        Dim trans As MySqlTransaction = Nothing
        Try
            ' vbDefaultButton2 makes No the default answer, so pressing Enter cancels the posting.
            If MsgBox("Continue posting the Savings Interest?", vbDefaultButton2 + vbYesNo, Me.Text) = vbNo Then Exit Sub
            DisableButtons()
            ' Every insert below runs on this transaction, so an exception anywhere before Commit
            ' rolls all of them back together.
            trans = myCommand.Connection.BeginTransaction()
            myCommand.Transaction = trans

            Dim credit As Double = 0
            Dim totalCredit As Double = 0
            Dim dgvRow As Integer = 0
            Dim counter As Integer = 0
            Dim numrow As Integer = 0

            With dgvData
                'SHOW PROGRESS BAR
                Dim totalView As Integer = 0
                Dim totalRow As Integer = .Rows.Count
                lblMode.Visible = True
                lblMode.Text = "Posting Savings Interest..."
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                numrow = .RowCount
                For dgvRow = 0 To numrow - 1
                    ' The radio button picks which computed column supplies the credit. Rounding
                    ' to 2 places happens before summing; for example, 10.456 becomes 10.46.
                    If rbAverageDailyBalance.Checked = True Then
                        credit = Math.Round(.Rows.Item(dgvRow).Cells("interest_avg").Value, 2)
                    Else
                        credit = Math.Round(.Rows.Item(dgvRow).Cells("interest_lowest").Value, 2)
                    End If

                    ' Rows with zero or negative interest get no trandet line and add nothing to
                    ' totalCredit, but they still advance the progress bar.
                    If credit > 0 Then
                        totalCredit += credit
                        ' Appending "" turns DBNull or Nothing cell values into empty strings.
                        Dim client As String = .Rows(dgvRow).Cells("idclient").Value & ""
                        Dim gl4 As String = .Rows(dgvRow).Cells("idgl4").Value & ""
                        Dim idregister As String = .Rows(dgvRow).Cells("idaccount_register").Value & ""

                        'INSERT TO TRANDET AND GET ID
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) VALUES(@idtran,@idgl4,@idclient,'0',@credit)"
                        myCommand.Parameters.Clear()
                        myCommand.Parameters.AddWithValue("@idtran", id)
                        myCommand.Parameters.AddWithValue("@idgl4", gl4)
                        myCommand.Parameters.AddWithValue("@idclient", client)
                        myCommand.Parameters.AddWithValue("@credit", credit)
                        myCommand.ExecuteNonQuery()
                        ' The id is fetched before any other insert runs, so it can link this
                        ' credit line to its account register below.
                        Dim lastid As String = GetLastID()

                        'TRANDET ACCOUNT
                        If idregister <> "" Then
                            myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) VALUES(@idtrandet,@idaccount_register)"
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@idtrandet", lastid & "")
                            myCommand.Parameters.AddWithValue("@idaccount_register", idregister)
                            myCommand.ExecuteNonQuery()
                        End If
                    End If

                    'SHOW PROGRESS
                    totalView += 1
                    ' Progress is a percentage of rows processed. For example, 3 of 8 rows gives
                    ' 37.5, which CInt rounds to 38. totalRow cannot be zero because of the early
                    ' exit on an empty grid.
                    ProgressBar1.Value = CInt(totalView / totalRow * 100)
                    lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                    Application.DoEvents()
                Next

                'ADD Expense to TRANDET
                ' The single debit is the sum of the rounded credits posted above, so the entry
                ' balances.
                Dim expense As Double = Math.Round(totalCredit, 2)
                ' The debit line is written even when totalCredit is 0, so it is the only trandet
                ' line if no client earned interest. An empty string is sent as the account when
                ' the combo has no selection.
                myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, debit, credit) VALUES(@idtran,@idgl4,@debit," & _
                                        "'0')"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@idgl4", cboInterestExpense.SelectedValue & "")
                myCommand.Parameters.AddWithValue("@debit", expense)
                myCommand.ExecuteNonQuery()
            End With
            'POST FINISHED
            Dim explanation As String = "SAVINGS INTEREST"
            Dim idexplanation As String = ""

            ' The explanation row must be inserted first, because GetLastID then supplies its id
            ' for the tran_explanation link.
            myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) values(@idtran,@explanation)"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@explanation", explanation)
            myCommand.ExecuteNonQuery()
            idexplanation = GetLastID()

            myCommand.CommandText = "INSERT INTO tran_explanation(idtran, idexplanation) values(@idtran,@idexplanation)"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@idexplanation", idexplanation & "")
            myCommand.ExecuteNonQuery()
            ' Clearing the parameters keeps them from carrying over on the shared myCommand into
            ' later calls.
            myCommand.Parameters.Clear()

            'POST DOCUMENT
            myDataSetTran.Tables(0).Rows(0).Item("posted") = True
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            trans.Commit()
            ' After the commit, trans is set to Nothing so that an error in the audit trail code
            ' below skips the rollback; the posting stays committed and only the error message is
            ' shown.
            trans = Nothing

            'Add to Audit Trail
            audit_doc_date = Format(dtPostingDate.Value, "yyyy-MM-dd")
            audit_reference = "#" & lblDocNumber.Text
            audit_activity = "POSTED"
            audit_str = audit_reference & " / " & audit_doc_date
            Add_Audit_Trail(audit_activity, "IN", audit_str)

            lblMode.Text = "Posting successful"
        Catch ex As Exception
            ' The rollback has its own Try so that a failure there cannot hide the original error
            ' reported next.
            If trans IsNot Nothing Then
                Try
                    trans.Rollback()
                Catch
                End Try
            End If
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The transaction is detached from the shared myCommand on every path, so later
            ' commands do not run on a finished transaction.
            myCommand.Transaction = Nothing
            Me.Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub

    ''' <summary>
    ''' Totals come from DataTable.Compute over myDataSetSavings table 0. Compute returns DBNull
    ''' when it has no values to aggregate, which is why each call is checked before it is assigned.
    ''' With an empty table, every label shows zero.
    ''' </summary>
    Private Sub RefreshTotals()
        Try
            Dim lowestTotal As Double = 0
            Dim averageInterestTotal As Double = 0

            Dim lowestInterestTotal As Double = 0
            Dim averageTotal As Double = 0
            Dim totalBalance As Double = 0
            Dim numItem As Integer = 0

            Dim countClosed As Integer = 0
            Dim countADB As Integer = 0
            Dim countLowest As Integer = 0

            If myDataSetSavings.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")) Then lowestTotal = myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")) Then averageInterestTotal = myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")

                ' lowestInterestTotal actually holds sum(lowest) and is shown in lblTotalLowest.
                ' lowestTotal holds sum(interest_lowest) and is shown in lblTotalLowestInterest.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(lowest)", "")) Then lowestInterestTotal = myDataSetSavings.Tables(0).Compute("sum(lowest)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(average)", "")) Then averageTotal = myDataSetSavings.Tables(0).Compute("sum(average)", "")

                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")) Then totalBalance = myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")

                ' The filtered counts include only rows with positive interest, which matches the
                ' rows PostInterest writes for the chosen method.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")) Then countADB = myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")) Then countLowest = myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")
                ' countClosed counts rows whose dormant flag is true and is shown in
                ' lblDormantItems.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")) Then countClosed = myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")
                ' numItem counts rows whose client_code is not null.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(client_code)", "")) Then numItem = myDataSetSavings.Tables(0).Compute("count(client_code)", "")

            End If
            lblTotalLowestInterest.Text = FormatNumber(lowestTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            lblTotalInterestAverage.Text = FormatNumber(averageInterestTotal, 2, TriState.True, TriState.True, TriState.UseDefault)

            lblTotalLowest.Text = FormatNumber(lowestInterestTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            lblTotalAverage.Text = FormatNumber(averageTotal, 2, TriState.True, TriState.True, TriState.UseDefault)

            lblTotalSavingsCurrentBalance.Text = FormatNumber(totalBalance, 2, TriState.True, TriState.True, TriState.UseDefault)

            lblADBItems.Text = FormatNumber(countADB, 0, TriState.True, TriState.True, TriState.UseDefault)
            lblLowestItems.Text = FormatNumber(countLowest, 0, TriState.True, TriState.True, TriState.UseDefault)
            lblDormantItems.Text = FormatNumber(countClosed, 0, TriState.True, TriState.True, TriState.UseDefault)

            lblNumberItems.Text = FormatNumber(numItem, 0, TriState.True, TriState.True, TriState.UseDefault)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the idaccount_register of the first row matching the client and GL account. It
    ''' returns an empty string when nothing matches, and also on error after showing a message. It
    ''' reuses the shared myCommand, myAdapter and myDataFunction, so it overwrites their command
    ''' text and contents.
    ''' </summary>
    Private Function GetAccountID(ByVal idclient As Object, ByVal idgl4 As Object) As String
        GetAccountID = ""

        Try
            myCommand.CommandText = "SELECT idaccount_register FROM account_register WHERE idclient=@idclient " & _
                        "AND idgl4=@idgl4"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idclient", idclient & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            ' Clearing myDataFunction first means rows from an earlier lookup cannot be mistaken
            ' for this result.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myCommand.Parameters.Clear()

            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim account_id As String
                    ' When several registers match, only row 0 is used.
                    account_id = .Rows(0).Item("idaccount_register").ToString & ""
                    If account_id <> "" Then GetAccountID = account_id
                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function
End Class
