' Posts computed savings interest from the dgvData grid into an existing journal transaction
' identified by the form field id, and supports the inputs, account lists and totals that feed
' that posting. FillData_Tran loads the transaction header into myDataSetTran. The FillData_
' routines fill the account combo boxes. The key-press and validating handlers keep the rate,
' minimum-balance and posting-date inputs within range. PostInterest runs every insert through the
' shared myCommand inside one transaction and finishes by flagging the header as posted through
' myAdapterTran. RefreshTotals summarises the rows held in myDataSetSavings.
Imports MySql.Data.MySqlClient
Partial Public Class frmSavingsInterest3
    Inherits System.Windows.Forms.Form

    'SavingsRegister
    '------------------
    'function
    'ADO
    '-------------

    '--------------------FILL DATA TRANSACTION-------------
    Private Sub FillData_Tran(ByVal iddoc_num As String)
        ' Loads the header rows for one document number of the current project and document type
        ' into the "tran" table, which PostInterest later flags as posted; the adapter's select
        ' command must already declare the three parameters set here.
        Try
            ' Clearing first means a reload replaces the previous document's rows instead of
            ' adding to them.
            myDataSetTran.Tables.Clear()
            ' CInt throws when ProjectID is not numeric, so a bad value ends in the message box
            ' with nothing loaded.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            ' Tables(0) is the "tran" table just filled, because every table was cleared first.
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset even after a failure, so a wait cursor left by a caller does not
            ' stick.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPostInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostInterest.Click
        PostInterest()
    End Sub

    Private Sub txtInterestPerAnnum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterestPerAnnum.KeyPress
        ' A decimal point is refused as the first character and refused again once one exists, so
        ' typing "12.5" and then "." leaves "12.5".
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        If CType(sender, TextBox).Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        ' Control characters such as Backspace pass through; every other key that is not a digit
        ' or "." is swallowed.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtInterestPerAnnum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInterestPerAnnum.Validating
        With txtInterestPerAnnum
            ' Empty or non-numeric text cancels validation, which keeps focus in the box until a
            ' number is entered.
            If .Text = Nothing Or Not IsNumeric(.Text) Then
                e.Cancel = True
            Else
                ' Reformats to two decimals with digit grouping and a leading zero in the current
                ' culture, so 1234.5 shows as 1,234.50 and a pasted .5 shows as 0.50.
                .Text = FormatNumber(CDbl(.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If
        End With
    End Sub

    Private Sub txtMinimumBalanceToCompute_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimumBalanceToCompute.KeyPress
        ' Uses the same key rules as the interest-rate box: one decimal point, not as the first
        ' character, and digits or control keys only.
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        If CType(sender, TextBox).Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMinimumBalanceToCompute_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinimumBalanceToCompute.Validating
        With txtMinimumBalanceToCompute
            ' Empty or non-numeric text cancels validation, which keeps focus in the box until a
            ' number is entered.
            If .Text = Nothing Or Not IsNumeric(.Text) Then
                e.Cancel = True
            Else
                ' Applies the same two-decimal grouped format as the interest-rate box once the
                ' text parses as a number.
                .Text = FormatNumber(CDbl(.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If
        End With
    End Sub

    Private Sub dtPostingDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtPostingDate.Validating
        ' Years are compared first, so a January posting after a December month end of the
        ' previous year passes without the month being checked.
        If Year(dtPostingDate.Value) < Year(dtMonthEndDate.Value) Then
            e.Cancel = True
            MsgBox("Year must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
        ElseIf Year(dtPostingDate.Value) = Year(dtMonthEndDate.Value) Then
            ' Within the same year only months are compared, so a March posting against an April
            ' month end is refused while any day within the April month passes.
            If Month(dtPostingDate.Value) < Month(dtMonthEndDate.Value) Then
                e.Cancel = True
                MsgBox("Date must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
            End If
        End If
    End Sub
    '---------------------------------------------------------
    Private Function IsJVDocAvailable() As Boolean
        ' Returns True when the transaction held in id has no detail lines yet, and False once at
        ' least one trandet row exists for it.
        Dim ctr As Integer
        Dim myreturn As Boolean = True
        Try
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.CommandText = "SELECT count(*) FROM trandet td WHERE td.idtran=@idtran"
            ' Uses the shared myCommand and myReader, so the reader must be closed before that
            ' command runs anything else.
            myReader = myCommand.ExecuteReader
            If myReader.HasRows = True Then
                myReader.Read()
                ' The count column is looked up by the name the server gives the expression, which
                ' is the literal text count(*).
                ctr = myReader.GetValue(myReader.GetOrdinal("count(*)"))
                If ctr > 0 Then
                    myreturn = False
                End If
            End If

        Catch ex As Exception
            ' On failure myreturn keeps its initial True, so an error reports the document as
            ' available.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Closing the reader is required before the shared command can run another query on
            ' the same connection.
            If Not myReader.IsClosed Then myReader.Close()
        End Try
        Return myreturn
    End Function

    Private Sub DisableButtons()
        With Me
            ' Disabling both group boxes stops the user from changing inputs while a posting is
            ' running, because DoEvents keeps the form responsive.
            .GroupBox1.Enabled = False
            .GroupBox2.Enabled = False
        End With
    End Sub

    Private Sub EnableButtons()
        With Me
            .GroupBox1.Enabled = True
            .GroupBox2.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Binds ComboBoxSavingsDeposit to the project's subsidiary account-type GL4 entries, ordered
    ''' by code, showing short_name when present and gl4_name otherwise.
    ''' </summary>
    Private Sub FillData_SavingsDeposit()
        Dim cmdSelect As MySqlCommand = New MySqlCommand
        Dim myDataSet As DataSet = New DataSet
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Try
            cmdSelect.Connection = myConn
            myDataSet.Tables.Clear()
            cmdSelect.Parameters.AddWithValue("@idproject", ProjectID)
            cmdSelect.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name " & _
                                    "FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' ORDER BY gl4_code"
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand = cmdSelect
            myAdapter.Fill(myDataSet, "account")
            ' With no matching rows the combo box keeps whatever it was bound to before, and
            ' SelectedIndex is left untouched.
            If myDataSet.Tables(0).Rows.Count > 0 Then
                ComboBoxSavingsDeposit.DataSource = myDataSet.Tables(0)
                ComboBoxSavingsDeposit.DisplayMember = "gl_name"
                ComboBoxSavingsDeposit.ValueMember = "idgl4"
                ComboBoxSavingsDeposit.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The command, adapter and data set are local, so each call builds and releases its
            ' own set rather than sharing the form's objects.
            cmdSelect.Dispose()
            myDataSet.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills cboAccountRegister from the same GL4 filter and display rule as the savings-deposit
    ''' list.
    ''' </summary>
    Private Sub FillData_Accounts()
        Dim cmdSelect As MySqlCommand = New MySqlCommand
        Dim myDataSet As DataSet = New DataSet
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Try
            cmdSelect.Connection = myConn
            myDataSet.Tables.Clear()
            cmdSelect.Parameters.AddWithValue("@idproject", ProjectID)
            cmdSelect.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name " & _
                                    "FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND account='1' ORDER BY gl4_code"
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand = cmdSelect
            myAdapter.Fill(myDataSet, "account")
            If myDataSet.Tables(0).Rows.Count > 0 Then
                cboAccountRegister.DataSource = myDataSet.Tables(0)
                cboAccountRegister.DisplayMember = "gl_name"
                cboAccountRegister.ValueMember = "idgl4"
                cboAccountRegister.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmdSelect.Dispose()
            myDataSet.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills cboInterestExpense with the project's non-subsidiary, non-account GL4 entries that
    ''' carry the debit flag, ordered by name; PostInterest debits the selected entry.
    ''' </summary>
    Private Sub FillData_Expense()
        Dim cmdSelect As MySqlCommand = New MySqlCommand
        Dim myDataSet As DataSet = New DataSet
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Try
            cmdSelect.Connection = myConn
            myDataSet.Tables.Clear()
            cmdSelect.Parameters.AddWithValue("@idproject", ProjectID)
            cmdSelect.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name " & _
                                    "FROM gl4 WHERE idproject=@idproject AND subsidiary='0' AND account='0' AND debit='1' ORDER BY gl4_name"
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand = cmdSelect
            myAdapter.Fill(myDataSet, "account")
            If myDataSet.Tables(0).Rows.Count > 0 Then
                cboInterestExpense.DataSource = myDataSet.Tables(0)
                cboInterestExpense.DisplayMember = "gl_name"
                cboInterestExpense.ValueMember = "idgl4"
                cboInterestExpense.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmdSelect.Dispose()
            myDataSet.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    '-------------------POSTING INTEREST TO SAVINGS ACCOUNT AS DEPOSIT--------------------------
    Private Sub PostInterest()
        'This function saves the computed interest to the client's account
        If dgvData.RowCount = 0 Then Exit Sub
        ' An empty id means no transaction header exists to attach lines to, so nothing is posted.
        If id = "" Then Exit Sub
        Dim trans As MySqlTransaction = Nothing
        Try
            Dim myConfirm As Integer
            ' DefaultButton2 makes No the default, so pressing Enter cancels the posting.
            myConfirm = MsgBox("Continue posting the Savings Interest?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
            If myConfirm = vbNo Then
                Exit Sub
            Else
                DisableButtons()
                ' Every insert below and the header update share this one transaction, so a
                ' failure at any row leaves no partial posting.
                trans = myCommand.Connection.BeginTransaction()
                myCommand.Transaction = trans
                Dim totalCredit As Double = 0
                Dim idclient As String
                Dim idgl4 As String
                Dim idAccountRegister As String
                Dim amount As Double
                Dim intctr As Integer
                Dim totalrows As Integer = 0
                Dim ctr As Integer = 0
                Dim idtrandet As String
                With dgvData
                    Dim counter As Integer = 0
                    totalrows = .Rows.Count
                    lblMode.Visible = True
                    lblMode.Text = "Posting Savings Interest..."
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents repaints the label and cursor before the long loop, and again for
                    ' each row inside it.
                    Application.DoEvents()
                    ctr = .RowCount
                    For intctr = 0 To ctr - 1
                        ' The radio button picks which computed interest column is posted; the
                        ' same choice applies to every row.
                        If rbAverageDailyBalance.Checked = True Then
                            amount = Math.Round(.Rows(intctr).Cells("interest_avg").Value, 2)
                        Else
                            amount = Math.Round(.Rows(intctr).Cells("interest_lowest").Value, 2)
                        End If
                        ' Rows with zero or negative interest get no credit line and no register
                        ' link, but they still advance the progress bar.
                        If amount > 0 Then
                            'Credit Savings and Deposit Accounts
                            idclient = .Rows(intctr).Cells("idclient").Value & ""
                            ' Appending "" turns a DBNull cell into an empty string instead of
                            ' throwing.
                            idgl4 = .Rows(intctr).Cells("idgl4").Value & ""
                            idAccountRegister = .Rows(intctr).Cells("idaccount_register").Value & ""

                            'Credit
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@idtran", id)
                            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                            myCommand.Parameters.AddWithValue("@idclient", idclient)
                            myCommand.Parameters.AddWithValue("@credit", amount)
                            myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) VALUES(@idtran,@idgl4,@idclient,'0',@credit)"
                            myCommand.ExecuteNonQuery()
                            ' The running total uses the already-rounded amounts, so credits of
                            ' 10.46 and 5.00 give a later expense debit of exactly 15.46.
                            totalCredit = totalCredit + amount
                            ' GetLastID runs on the same connection right after the insert; its
                            ' result is the key that links the register row below.
                            idtrandet = GetLastID()

                            ' A row without an account register id still gets its credit line but
                            ' no trandet_account subledger link.
                            If idAccountRegister <> "" Then
                                myCommand.Parameters.Clear()
                                myCommand.Parameters.AddWithValue("@idtrandet", idtrandet)
                                myCommand.Parameters.AddWithValue("@idaccount_register", idAccountRegister)
                                myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) VALUES(@idtrandet,@idaccount_register)"
                                myCommand.ExecuteNonQuery()
                            End If
                        End If

                        counter = counter + 1
                        ' For example, after 3 of 8 rows 37.5 is rounded by CInt to 38, and the
                        ' label shows 38%.
                        ProgressBar1.Value = CInt((counter / totalrows) * 100)
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        Application.DoEvents()
                    Next
                    'Debit Interest Expense
                    Dim creditINT As Double = 0
                    ' The expense debit is the sum of the credit lines posted above.
                    creditINT = Math.Round(totalCredit, 2)
                    ' One debit line for the whole batch balances all the credit lines above; it
                    ' is inserted even when every row was skipped, in which case the debit is 0.
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@idtran", id)
                    ' SelectedValue is the idgl4 bound by FillData_Expense; it is Nothing when
                    ' that list found no rows.
                    myCommand.Parameters.AddWithValue("@idgl4", cboInterestExpense.SelectedValue)
                    myCommand.Parameters.AddWithValue("@debit", creditINT)
                    myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, debit, credit) " & _
                        "VALUES(@idtran,@idgl4,@debit," & "'0')"
                    myCommand.ExecuteNonQuery()

                End With

                'EXPLANATION
                Dim explanation As String = "SAVINGS INTEREST"
                ' The explanation row is inserted first so that its key can be linked to the
                ' transaction in tran_explanation.
                Dim idexplanation As String = ""
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@explanation", explanation)
                myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) values(@idtran,@explanation)"
                myCommand.ExecuteNonQuery()
                idexplanation = GetLastID()
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@idexplanation", idexplanation)
                myCommand.CommandText = "INSERT INTO tran_explanation(idtran, idexplanation) values(@idtran,@idexplanation)"
                myCommand.ExecuteNonQuery()
                '---------------------------
                myDataSetTran.Tables(0).Rows(0).Item("posted") = True
                ' Row 0 of the header loaded by FillData_Tran is flagged posted just above; if
                ' FillData_Tran loaded no table or no row, that step throws and the catch rolls
                ' back every line inserted so far.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                trans.Commit()
                ' Clearing trans after Commit keeps the catch block from attempting a rollback on
                ' a finished transaction.
                trans = Nothing
                lblMode.Text = "Posting successful"
            End If
        Catch ex As Exception
            ' Rollback errors are swallowed so that the original exception is the one reported.
            If trans IsNot Nothing Then
                Try
                    trans.Rollback()
                Catch
                End Try
            End If
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The shared command is detached from the finished transaction so that later queries
            ' on it do not run under a committed or rolled-back transaction.
            myCommand.Transaction = Nothing
            Me.Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub
    '--------------------------------------------------------------------------------------------

    Private Sub RefreshTotals()
        ' Totals and counts come from DataTable.Compute over myDataSetSavings; when the table has
        ' no rows every label shows zero.
        Try
            Dim totalLowestInterest As Double = 0
            Dim totalAverageInterest As Double = 0
            Dim totalLowest As Double = 0
            Dim totalAverage As Double = 0
            Dim totalCurrentBalance As Double = 0
            Dim intADBItems As Integer = 0
            Dim intDormantItems As Integer = 0
            Dim intLowestItems As Integer = 0
            Dim intNumberItems As Integer = 0
            If myDataSetSavings.Tables(0).Rows.Count > 0 Then
                ' Compute returns DBNull for a sum when no row holds a non-null value, so each
                ' result is checked before it is cast to Double.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")) Then _
                    totalLowestInterest = myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")) Then _
                    totalAverageInterest = myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(lowest)", "")) Then _
                    totalLowest = myDataSetSavings.Tables(0).Compute("sum(lowest)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(average)", "")) Then _
                    totalAverage = myDataSetSavings.Tables(0).Compute("sum(average)", "")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")) Then _
                    totalCurrentBalance = myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")
                ' The counts only include rows whose interest is above zero, matching the rows
                ' PostInterest actually credits.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")) Then _
                    intADBItems = myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")) Then _
                    intLowestItems = myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")
                ' The dormant count uses the filter dormant = true, so rows with a null dormant
                ' value are not counted.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")) Then _
                    intDormantItems = myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(client_code)", "")) Then _
                    intNumberItems = myDataSetSavings.Tables(0).Compute("count(client_code)", "")

            End If

            ' These labels show the totals for the current rows, so they must be refreshed after
            ' any change to the rows.
            lblTotalLowestInterest.Text = FormatNumber(totalLowestInterest, 2, TriState.True, TriState.True, TriState.UseDefault)
            lblTotalInterestAverage.Text = FormatNumber(totalAverageInterest, 2, TriState.True, TriState.True, TriState.UseDefault)
            lblTotalLowest.Text = FormatNumber(totalLowest, 2, TriState.True, TriState.True, TriState.UseDefault)
            lblTotalAverage.Text = FormatNumber(totalAverage, 2, TriState.True, TriState.True, TriState.UseDefault)
            lblTotalSavingsCurrentBalance.Text = FormatNumber(totalCurrentBalance, 2, TriState.True, TriState.True, TriState.UseDefault)
            lblADBItems.Text = FormatNumber(intADBItems, 0, TriState.True, TriState.True, TriState.UseDefault)
            lblLowestItems.Text = FormatNumber(intLowestItems, 0, TriState.True, TriState.True, TriState.UseDefault)
            lblDormantItems.Text = FormatNumber(intDormantItems, 0, TriState.True, TriState.True, TriState.UseDefault)
            lblNumberItems.Text = FormatNumber(intNumberItems, 0, TriState.True, TriState.True, TriState.UseDefault)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first account_register id for the client and GL4 pair, or an empty string when
    ''' none exists, the id is null, or the query fails.
    ''' </summary>
    Private Function GetAccountID(ByVal idclient As Object, ByVal idgl4 As Object) As String
        'Checks the Account Register for the client if there is an item corresponding to the GL4
        'This is to allow getting the AccountRegisterID to use in the Transaction Detail Subledger
        Dim myreturn As String = ""
        Try
            Dim tempid As String
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idclient", idclient)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.CommandText = "SELECT idaccount_register FROM account_register WHERE idclient=@idclient " & _
                                    "AND idgl4=@idgl4"
            ' myDataFunction is cleared before the fill so that rows from an earlier lookup cannot
            ' be returned.
            myDataFunction.Clear()
            ' Reuses the shared myCommand and myAdapter, so it must not run while a reader on that
            ' command is still open.
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    ' ToString on a DBNull value gives an empty string, which the check below
                    ' treats as not found.
                    tempid = .Rows(0).Item("idaccount_register").ToString & ""
                    If tempid <> "" Then
                        myreturn = tempid
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Return myreturn
    End Function
End Class
