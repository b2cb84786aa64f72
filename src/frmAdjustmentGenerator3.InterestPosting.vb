' Builds and posts a savings interest journal voucher. Load copies saved settings into the
' controls, fills the account combos from gl4 and creates the transaction adapter. SelectDocument
' saves a new voucher header and keeps its key in the form-level id. PostInterest turns each
' positive dgvData row into a client debit line in trandet, adds one balancing credit to the
' expense account, adds an explanation and marks the header posted, all in one MySQL transaction.
' Every query shares myConn, myCommand and myReader, so each query clears the parameters and
' closes the reader before the next one runs.
Partial Public Class frmAdjustmentGenerator3
    Inherits System.Windows.Forms.Form

    Private Sub frmAging_Load(sender As Object, e As System.EventArgs)
        myCommand.Connection = myConn
        ' Average daily balance is checked first as a default. The saved TypeComputation value
        ' then decides the final choice a few lines below.
        rbAverageDailyBalance.Checked = True

        dtMonthEndDate.CustomFormat = "MMMM yyyy"
        dtPostingDate.CustomFormat = "MMM dd, yyyy"

        ResetValues()
        ' The saved texts are put in as they are. The Validating handlers reformat them only when
        ' the user leaves each box.
        txtInterestPerAnnum.Text = My.Settings.InterestPerAnnum
        txtMinimumBalanceToCompute.Text = My.Settings.MinimumBalance
        chkComputeDormant.Checked = My.Settings.ComputeDormant
        ' Any stored value other than "ADB", including an empty one, selects the lowest-balance
        ' method.
        If My.Settings.TypeComputation = "ADB" Then
            rbAverageDailyBalance.Checked = True
        Else
            rbLowestBalance.Checked = True
        End If

        ' Both fills must run before the saved indexes are restored, because they supply the combo
        ' items. Each fill also sets SelectedIndex to 0, which stays in place when a saved index
        ' is out of range.
        FillData_Accounts()
        FillData_Expense()

        ' The saved index is used only if it is below the item count. For example, with 5 accounts
        ' and a stored 7, the selection stays at 0.
        If cboAccountRegister.Items.Count > 0 AndAlso My.Settings.SavingsDeposit < cboAccountRegister.Items.Count Then
            cboAccountRegister.SelectedIndex = My.Settings.SavingsDeposit
        End If
        If cboInterestExpense.Items.Count > 0 AndAlso My.Settings.InterestExpense < cboInterestExpense.Items.Count Then
            cboInterestExpense.SelectedIndex = My.Settings.InterestExpense
        End If

        ' FillData_Tran and SelectDocument use this adapter, so they only work once Load has run.
        ' The 600-second timeout applies only to its select command.
        myAdapterTran = CreateAdapterCommands_Tran()
        myAdapterTran.SelectCommand.CommandTimeout = 600
    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        Dim report_period, computed_month, computation_type As String
        computed_month = ""
        report_period = ""
        ' Only one report window is allowed. If an MDI child already has this title, it is brought
        ' forward and no new report is created.
        For Each prnfrm As Form In MDIParent1.MdiChildren
            If prnfrm.Text = "Savings Interest - Monthly Printing" Then
                prnfrm.BringToFront()
                Exit Sub
            End If
        Next
        Dim f As New frmReportSavingsInterest
        ' The report gets the form's savings dataset as it stands, together with the month and
        ' computation type as text.
        f.dsSavingsComputed_pass = myDataSetSavings
        f.computed_month_pass = Format(dtMonthEndDate.Value, "MMMM-yyyy")
        computation_type = ""
        ' The type codes match the values stored in My.Settings.TypeComputation: "ADB" or
        ' "LOWEST".
        If rbAverageDailyBalance.Checked Then
            computation_type = "ADB"
        Else
            computation_type = "LOWEST"
        End If
        f.computation_type_pass = computation_type
        f.MdiParent = MDIParent1
        f.Show()
        f.Focus()
    End Sub

    ''' <summary>
    ''' Reads the database server's clock, not the local one. The column is read by its default
    ''' label "now()". The text is month-day-year with a 24-hour time, and it is empty when no row
    ''' comes back or the query fails.
    ''' </summary>
    Private Function GetServerDateTime() As String
        Dim myServerDate As String = ""
        Try
            myCommand.CommandText = "SELECT now()"
            myReader = myCommand.ExecuteReader
            myReader.Read()
            If myReader.HasRows Then
                myServerDate = UCase(Format(myReader.GetValue(myReader.GetOrdinal("now()")), "MM-dd-yyyy HH:mm:ss"))
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The reader is shared with the rest of the form. It is closed here so the next
            ' command on the same connection can open its own reader.
            If Not myReader.IsClosed Then myReader.Close()
        End Try
        Return myServerDate
    End Function

    Private Sub SetButton()
        ' Only the form's top-level controls are walked, so buttons placed inside group boxes keep
        ' their own styling.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Button Then
                Dim btn As Button = ctrl
                With btn
                    .BackColor = Color.WhiteSmoke
                    .FlatStyle = FlatStyle.Flat
                    .Height = 28
                    .FlatAppearance.MouseOverBackColor = Color.LightSteelBlue
                    .FlatAppearance.BorderSize = 1
                    .FlatAppearance.BorderColor = Color.Gray
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills cboInterestExpense by item text with debit, non-subsidiary gl4 accounts.
    ''' idInterestExpenseArray keeps each account's idgl4 at the same index as its combo item. A
    ''' count query runs first to size the array, then the list query fills both.
    ''' </summary>
    Private Sub GetInterestExpense()
        Dim n As Integer = 0
        Try
            cboInterestExpense.Items.Clear()
            ' The shared command still carries parameters from earlier calls, so they are cleared
            ' before @idproject is added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand.CommandText = "SELECT count(*) as totalgroup " & _
                                    "FROM gl4 g where g.debit=1 AND g.subsidiary='0' AND g.idproject=@idproject"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                Dim itemcount As Integer = 0
                myReader.Read()
                itemcount = myReader.GetValue(myReader.GetOrdinal("totalgroup"))
                ' ReDim takes an upper bound, so a count of 3 gives slots 0 to 3, one more than
                ' the rows that fill it.
                ReDim idInterestExpenseArray(itemcount)
            End If
            myReader.Close()
            myCommand.CommandText = "SELECT idgl4, gl4_name, gl4_code FROM gl4 g where g.debit=1 AND g.subsidiary='0' AND g.idproject=@idproject ORDER BY g.gl4_name"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                While myReader.Read
                    ' Appending "" turns a null id into an empty string before it is stored.
                    idInterestExpenseArray(n) = myReader.GetValue(myReader.GetOrdinal("idgl4")) & ""
                    cboInterestExpense.Items.Add(myReader.GetValue(myReader.GetOrdinal("gl4_name")) & "-" & _
                                                 myReader.GetValue(myReader.GetOrdinal("gl4_code")) & "")
                    n = n + 1
                End While
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            If Not myReader.IsClosed Then myReader.Close()
        End Try
    End Sub

    Private Sub btnSelectDocument_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

    ''' <summary>
    ''' Lets the user pick a journal voucher number, then saves a new, unposted header row for it.
    ''' The header is loaded into myDataSetTran and its new key goes into id. PostInterest later
    ''' checks id and fills the header's detail lines.
    ''' </summary>
    Private Sub SelectDocument()
        Try
            Dim idnum, docnum As String
            idnum = Nothing
            docnum = Nothing

            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            ' Nothing is saved or changed unless the dialog returns OK, so id keeps whatever value
            ' it had before.
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                idnum = fSelectStartingNumber.iddoc_num_return
                docnum = fSelectStartingNumber.doc_num_return
                lblDocNumber.Text = docnum
                ' This reloads the tran rows for the chosen number into a cleared dataset before
                ' the new header row is added.
                FillData_Tran(idnum)

                Dim row As DataRow = myDataSetTran.Tables(0).NewRow
                row("idproject") = ProjectID
                row("iddoc_num") = idnum
                row("idusers") = gsUserID
                row("iddoc_type") = DocType_ID
                ' The checked date is written back to the picker, so the screen and the saved
                ' doc_date agree.
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                row("doc_date") = dtPostingDate.Value
                row("cancelled") = False
                row("posted") = False
                row("date_created") = GetServerDate()
                row("update_tag") = False
                row("summary") = False
                row("reprint") = False
                myDataSetTran.Tables(0).Rows.Add(row)

                ' EndEdit pushes any pending binding edits into the table before Update sends the
                ' new row as an insert.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ' id becomes the value GetLastID returns after the insert. IsJVDocAvailable and
                ' PostInterest then filter trandet by it.
                id = GetLastID()
                ' The key is written into row 0. When the fill found no earlier tran for this
                ' number, that row is the one just added.
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id
            End If
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as SelectDocument, but picks from fSelectDocumentUnused with the search value
    ''' "0". It leaves reprint unset and calls DocumentUsed on the number after the header is saved.
    ''' </summary>
    Private Sub SelectDocument_org()
        Try
            Dim idnum, docnum As String
            idnum = Nothing
            docnum = Nothing

            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                idnum = fSelectDocumentUnused.iddoc_num_return
                docnum = fSelectDocumentUnused.doc_num_return
                lblDocNumber.Text = docnum
                FillData_Tran(idnum)

                Dim row As DataRow = myDataSetTran.Tables(0).NewRow
                row("idproject") = ProjectID
                row("iddoc_num") = idnum
                row("idusers") = gsUserID
                row("iddoc_type") = DocType_ID
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                row("doc_date") = dtPostingDate.Value
                row("cancelled") = False
                row("posted") = False
                row("date_created") = GetServerDate()
                row("update_tag") = False
                row("summary") = False
                myDataSetTran.Tables(0).Rows.Add(row)

                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id

                DocumentUsed(idnum)
            End If
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
    End Sub

    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            ' Clearing first means table 0 is always the freshly filled "tran" table that the
            ' binding source and the posting code use.
            myDataSetTran.Tables.Clear()
            ' These parameter names must already exist on the select command built in Load. CInt
            ' throws here when ProjectID or DocType_ID is not numeric, and the Catch reports it.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset even when the fill fails, which undoes a wait cursor set
            ' earlier.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPostInterest_Click(sender As System.Object, e As System.EventArgs) Handles btnPostInterest.Click
        PostInterest()
    End Sub

    Private Sub txtInterestPerAnnum_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterestPerAnnum.KeyPress
        ' Keeps typed input to digits and one decimal point that is not first. For example, "1.5"
        ' is allowed, but a leading "." or a second "." is swallowed. Backspace and other control
        ' keys pass through. Pasted text skips this filter, and the Validating check handles it.
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = CType(".", Char) Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = CType(".", Char) Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or (Char.IsControl(e.KeyChar)) Or e.KeyChar = CType(".", Char)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A value already shown as "1,234.50" still passes IsNumeric, so leaving the box again
    ''' reformats it without cancelling.
    ''' </summary>
    Private Sub txtInterestPerAnnum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtInterestPerAnnum.Validating
        With Me
            ' Empty or non-numeric text cancels validation, so focus stays in the box. A number is
            ' reformatted with 2 decimals and grouping. For example, 1234.5 becomes "1,234.50".
            If .txtInterestPerAnnum.Text = Nothing Then
                e.Cancel = True
            ElseIf Not IsNumeric(.txtInterestPerAnnum.Text) Then
                e.Cancel = True
            Else
                .txtInterestPerAnnum.Text = FormatNumber(CDbl(.txtInterestPerAnnum.Text), 2, TriState.True, TriState.True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same key filter as the interest rate box: only digits, control keys and a single decimal
    ''' point that is not first.
    ''' </summary>
    Private Sub txtMinimumBalanceToCompute_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimumBalanceToCompute.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = CType(".", Char) Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = CType(".", Char) Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or (Char.IsControl(e.KeyChar)) Or e.KeyChar = CType(".", Char)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMinimumBalanceToCompute_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtMinimumBalanceToCompute.Validating
        With Me
            ' Same rule as the interest rate: an empty or non-numeric value keeps focus, and a
            ' number is shown with 2 decimals and digit grouping.
            If .txtMinimumBalanceToCompute.Text = Nothing Then
                e.Cancel = True
            ElseIf Not IsNumeric(.txtMinimumBalanceToCompute.Text) Then
                e.Cancel = True
            Else
                .txtMinimumBalanceToCompute.Text = FormatNumber(CDbl(.txtMinimumBalanceToCompute.Text), 2, TriState.True, TriState.True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when the current idtran has no trandet lines yet, and False when the query
    ''' itself fails.
    ''' </summary>
    Private Function IsJVDocAvailable() As Boolean
        ' Starts as True, so a reader with no rows also counts as available. Only a positive
        ' detail count turns it False.
        Dim bolCheck As Boolean = True
        Try
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.CommandText = "SELECT count(*) FROM trandet td WHERE td.idtran=@idtran"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                myReader.Read()

                Dim L_salary_items As Integer
                ' The query has no alias, so the column is read by its expression text,
                ' "count(*)".
                L_salary_items = myReader.GetValue(myReader.GetOrdinal("count(*)"))
                If L_salary_items > 0 Then
                    bolCheck = False
                End If
            End If
        Catch ex As Exception
            bolCheck = False
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            If Not myReader.IsClosed Then myReader.Close()
        End Try
        Return bolCheck
    End Function

    Private Sub DisableButtons()
        ' Both group boxes are turned off while posting. DoEvents keeps the form responsive during
        ' the loop, so this stops the user from changing inputs or starting a second post.
        With Me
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

    Private Sub FillData_Accounts()
        ' A new command, adapter and dataset are made for each call, so this query leaves the
        ' shared myCommand and its parameters untouched.
        Dim mySelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myDataset As New DataSet
        Dim myDataAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            mySelectCommand.Connection = myConn
            myDataset.Tables.Clear()
            mySelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
            mySelectCommand.CommandText = "SELECT idgl4, gl4_code, gl4_name FROM gl4 " & _
                                          "WHERE idproject=@idproject ORDER BY gl4_name"
            myDataset.Tables.Clear()
            myDataAdapter.SelectCommand = mySelectCommand
            myDataAdapter.Fill(myDataset, "account")
            ' When the project has no gl4 accounts, the combo is not bound and keeps its earlier
            ' items.
            If myDataset.Tables(0).Rows.Count > 0 Then
                cboAccountRegister.DataSource = myDataset.Tables(0)
                cboAccountRegister.DisplayMember = "gl4_name"
                cboAccountRegister.ValueMember = "idgl4"
                cboAccountRegister.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySelectCommand.Dispose()
            myDataset.Dispose()
            myDataAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds every project gl4 account to cboInterestExpense, with idgl4 as the value. PostInterest
    ''' later reads SelectedValue as the credit account.
    ''' </summary>
    Private Sub FillData_Expense()
        Dim mySelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myDataset As New DataSet
        Dim myDataAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            mySelectCommand.Connection = myConn
            myDataset.Tables.Clear()
            mySelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
            mySelectCommand.CommandText = "SELECT idgl4, gl4_code, gl4_name FROM gl4 " & _
                                          "WHERE idproject=@idproject ORDER BY gl4_name"
            myDataset.Tables.Clear()
            myDataAdapter.SelectCommand = mySelectCommand
            myDataAdapter.Fill(myDataset, "account")
            If myDataset.Tables(0).Rows.Count > 0 Then
                cboInterestExpense.DataSource = myDataset.Tables(0)
                cboInterestExpense.DisplayMember = "gl4_name"
                cboInterestExpense.ValueMember = "idgl4"
                cboInterestExpense.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySelectCommand.Dispose()
            myDataset.Dispose()
            myDataAdapter.Dispose()
        End Try
    End Sub

    Private Sub PostInterest()
        ' An empty grid exits without a message. The other two guards tell the user why posting
        ' stopped.
        If dgvData.RowCount = 0 Then
            Exit Sub
        ElseIf id = "" Then
            MsgBox("Please select a JV Number", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not IsJVDocAvailable() Then
            MsgBox("This JV Number already has posted entries. Please select another JV Number", MsgBoxStyle.Information)
            Exit Sub
        Else
            Dim trans As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Try
                Dim total, total_average As Double
                Dim explanation, explanation_id As String
                total = 0
                total_average = 0
                Dim totalrows As Integer = 0
                Dim i As Integer = 0
                Dim ctr As Integer = 0
                Dim rowsDone As Integer
                Dim itemTotal, idclient, id_account_register, idgl4, idacctreg_ID As String

                ' DefaultButton2 makes No the default answer. Choosing No leaves through the
                ' Finally below while trans is still Nothing.
                If MsgBox("Continue posting the Savings Interest?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    DisableButtons()
                End If
                ' Every row below is committed together at the end, so a failure part way leaves
                ' the voucher without entries.
                trans = myConn.BeginTransaction()

                With dgvData
                    rowsDone = 0
                    ' totalrows is the divisor for the progress bar, and it counts every grid row,
                    ' including those skipped for a zero amount.
                    totalrows = .Rows.Count
                    lblMode.Visible = True
                    lblMode.Text = "Posting Damayan..."
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ctr = dgvData.RowCount

                    For i = 0 To ctr - 1
                        ' The average cell is rounded to 2 places before the check, so 10.456 is
                        ' posted as 10.46.
                        total = Math.Round(dgvData.Rows(i).Cells("average").Value, 2)

                        If total > 0 Then
                            ' The running total adds up the rounded amounts. For example, rows of
                            ' 10.46, 5.00 and 0 give a credit of 15.46, and the zero row gets no
                            ' detail line.
                            total_average = total_average + total
                            idclient = dgvData.Rows(i).Cells("idclient").Value & ""
                            id_account_register = dgvData.Rows(i).Cells("idaccount_register").Value & ""
                            idgl4 = dgvData.Rows(i).Cells("idgl4").Value & ""
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@idtran", id)
                            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
                            myCommand.Parameters.AddWithValue("@idclient", idclient)
                            myCommand.Parameters.AddWithValue("@debit", total)
                            myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) " & _
                                                    "VALUES(@idtran,@idgl4,@idclient,@debit,'0')"
                            myCommand.ExecuteNonQuery()
                            ' This id is the trandet line just inserted. The optional
                            ' trandet_account row uses it to link that debit to the client's
                            ' account register.
                            idacctreg_ID = GetLastID()

                            ' A row with no account register gets only its trandet debit line,
                            ' with no link row.
                            If id_account_register <> "" Then
                                myCommand.Parameters.Clear()
                                myCommand.Parameters.AddWithValue("@idtrandet", idacctreg_ID)
                                myCommand.Parameters.AddWithValue("@idaccount_register", id_account_register)
                                myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) " & _
                                                        "VALUES(@idtrandet,@idaccount_register)"
                                myCommand.ExecuteNonQuery()
                            End If
                        End If

                        rowsDone = rowsDone + 1
                        ' Progress is rows handled over total rows. For example, 3 of 8 gives
                        ' 37.5, which CInt rounds to 38, and the label shows "38%".
                        ProgressBar1.Value = CInt((rowsDone / totalrows) * 100)
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True)
                        Application.DoEvents()
                    Next

                    ' The sum is rounded again to remove the floating-point drift that builds up
                    ' from adding many two-decimal values.
                    total_average = Math.Round(total_average, 2)

                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@idtran", id)
                    ' Appending "" gives an empty account id when no expense account is selected.
                    myCommand.Parameters.AddWithValue("@idgl4", cboInterestExpense.SelectedValue & "")
                    myCommand.Parameters.AddWithValue("@credit", total_average)
                    ' The credit is the sum of the debit lines inserted above, so both sides of
                    ' the voucher match.
                    myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, credit, debit) " & _
                                            "VALUES(@idtran,@idgl4,@credit," & _
                                             "'0')"
                    myCommand.ExecuteNonQuery()

                End With

                'add explanation here
                explanation = "DAMAYAN COMPUTATION"
                explanation_id = ""

                ' The explanation row is inserted first, so its new id from GetLastID can be
                ' linked to the voucher in tran_explanation.
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@explanation", explanation)
                myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) values(@idtran,@explanation)"
                myCommand.ExecuteNonQuery()
                explanation_id = GetLastID()

                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@idexplanation", explanation_id)
                myCommand.CommandText = "INSERT INTO tran_explanation(idtran, idexplanation) values(@idtran,@idexplanation)"
                myCommand.ExecuteNonQuery()

                ' The header is marked posted only after every detail, credit and explanation row
                ' has been written. A failure part way rolls back the rows already inserted, with
                ' posted still False.
                myDataSetTran.Tables(0).Rows(0).Item("posted") = True
                ' Row 0 is the header saved in SelectDocument, so Update sends this change as an
                ' update to that header, not as a new insert.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                trans.Commit()


                ' The success text is set only after Commit. Any exception skips it, and the label
                ' keeps its earlier text.
                lblMode.Text = "Posting successful"
            Catch ex As Exception
                MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Finally
                ' Disposing a transaction that was not committed rolls it back.
                If trans IsNot Nothing Then trans.Dispose()
                ' The cursor and group boxes are restored whether posting succeeds, fails or the
                ' user declines. lblMode stays visible afterwards.
                Cursor = Cursors.Default
                EnableButtons()
            End Try
        End If
    End Sub

End Class
