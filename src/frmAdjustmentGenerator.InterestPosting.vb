' Generates a journal voucher that posts computed savings interest for a project to the MySQL
' ledger. The load handler restores saved settings, fills the two account pickers and builds the
' voucher adapter. The user then picks a starting document number, which creates an unposted
' voucher header and stores its id in the shared id field. Posting reads the grid of computed rows
' and, inside a transaction, inserts one debit detail per positive amount plus one credit line and
' an explanation, then flags the header as posted. Most database steps share the form-level
' myCommand and myReader, so each query resets parameters and closes the reader before the next
' one runs.
Imports MySql.Data.MySqlClient

Partial Public Class frmAdjustmentGenerator
    Inherits System.Windows.Forms.Form

    'interest

    Private Sub frmAging_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            ' The shared myCommand is bound to the connection first because the helper queries
            ' below and later handlers reuse it without setting a connection themselves.
            myCommand.Connection = myConn
            ' This is only a starting value. The saved TypeComputation setting below picks the
            ' final radio button, and any value other than "ADB" selects lowest balance.
            Me.rbAverageDailyBalance.Checked = True
            .dtMonthEndDate.CustomFormat = "MMMM yyyy"
            .dtPostingDate.CustomFormat = "MMM dd, yyyy"

            ResetValues()
            .txtInterestPerAnnum.Text = My.Settings.InterestPerAnnum
            .txtMinimumBalanceToCompute.Text = My.Settings.MinimumBalance
            .chkComputeDormant.Checked = My.Settings.ComputeDormant
            If My.Settings.TypeComputation = "ADB" Then
                .rbAverageDailyBalance.Checked = True
            Else
                .rbLowestBalance.Checked = True
            End If

            ' Both pickers must be filled before the saved indexes are applied, since the guard
            ' below compares each index with the item count.
            FillData_Accounts()
            FillData_Expense()
            ' SelectedIndex comes from saved settings. An index past the item count throws, so
            ' it is set only when it falls within the list.
            If cboAccountRegister.Items.Count > My.Settings.SavingsDeposit Then
                cboAccountRegister.SelectedIndex = My.Settings.SavingsDeposit
            End If

            If cboInterestExpense.Items.Count > My.Settings.InterestExpense Then
                cboInterestExpense.SelectedIndex = My.Settings.InterestExpense
            End If

            ' FillData_Tran and the posting step fill and update this adapter, so the load must
            ' run before a document is selected; its select timeout is raised to 600 seconds.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTran.SelectCommand.CommandTimeout = 600
        End With
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' An already open report window is matched by its title text and brought forward instead
        ' of opening a second copy.
        For Each dc As Form In MDIParent1.MdiChildren
            If dc.Text = "Savings Interest - Monthly Printing" Then
                dc.BringToFront()
                Exit Sub
            End If
        Next

        ' The report receives the computed savings dataset, the month as full month name and
        ' four-digit year joined by a hyphen, and "ADB" or "LOWEST" from the radio buttons.
        Dim frm As New frmReportSavingsInterest
        frm.dsSavingsComputed_pass = myDataSetSavings
        frm.computed_month_pass = Format(dtMonthEndDate.Value, "MMMM-yyyy")

        Dim computetype As String = ""
        If rbAverageDailyBalance.Checked = True Then
            computetype = "ADB"
        Else
            computetype = "LOWEST"
        End If
        frm.computation_type_pass = computetype
        frm.MdiParent = MDIParent1

        frm.Show()
        frm.Focus()
    End Sub

    ''' <summary>
    ''' Returns the server clock as month-day-year with 24-hour time, or an empty string when the
    ''' query returns no row or fails. The column is read by the name MySQL gives the unaliased
    ''' now() expression.
    ''' </summary>
    Private Function GetServerDateTime() As String
        GetServerDateTime = ""
        Try
            myCommand.CommandText = "SELECT now()"
            myReader = myCommand.ExecuteReader
            myReader.Read()
            If myReader.HasRows Then
                GetServerDateTime = UCase(Format(myReader.GetValue(myReader.GetOrdinal("now()")), "MM-dd-yyyy HH:mm:ss"))
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' The reader is closed on every path so the shared reader does not block the next
            ' query on the connection.
            If Not myReader.IsClosed Then myReader.Close()
        End Try
    End Function

    Private Sub SetButton()
        Dim ctrl As Control

        ' Only buttons placed directly on the form are styled, because Me.Controls holds top-level
        ' controls and buttons inside group boxes are not visited.
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Button Then
                Dim b As Button = CType(ctrl, Button)
                With b
                    .BackColor = System.Drawing.Color.WhiteSmoke
                    .FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    .Height = 28
                    .FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSteelBlue
                    .FlatAppearance.BorderSize = 1
                    .FlatAppearance.BorderColor = System.Drawing.Color.Gray
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the expense picker and a parallel id array from gl4 rows with debit=1 and subsidiary
    ''' '0', so a picker index and the same array index refer to the same account.
    ''' </summary>
    Private Sub GetInterestExpense()
        Dim count As Integer = 0
        Try
            cboInterestExpense.Items.Clear()

            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand.CommandText = "SELECT count(*) as totalgroup FROM gl4 g where g.debit=1 AND g.subsidiary='0' AND g.idproject=@idproject"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                Dim totalGroup As Integer = 0
                myReader.Read()
                totalGroup = CInt(myReader.GetValue(myReader.GetOrdinal("totalgroup")))
                ' ReDim takes the count as the upper bound, giving one more slot than rows; with 3
                ' matching accounts the array has indices 0 to 3 and only 0 to 2 are filled.
                ReDim idInterestExpenseArray(totalGroup)
            End If
            myReader.Close()

            ' Both queries use the same filter so the count matches the rows read, and ordering by
            ' name keeps array order equal to picker order.
            myCommand.CommandText = "SELECT idgl4, gl4_name, gl4_code FROM gl4 g where g.debit=1 AND g.subsidiary='0' AND g.idproject=@idproject ORDER BY g.gl4_name"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                Do While myReader.Read
                    idInterestExpenseArray(count) = myReader.GetValue(myReader.GetOrdinal("idgl4")) & ""
                    cboInterestExpense.Items.Add(myReader.GetValue(myReader.GetOrdinal("gl4_name")) & "-" & myReader.GetValue(myReader.GetOrdinal("gl4_code")) & "")
                    count = count + 1
                Loop
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            If Not myReader.IsClosed Then myReader.Close()
        End Try
    End Sub

    Private Sub btnSelectDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

    ''' <summary>
    ''' Runs the starting-number dialog for journal vouchers, then creates and saves a new unposted
    ''' header for the chosen number. Its database id goes into the shared id field, which posting
    ''' requires.
    ''' </summary>
    Private Sub SelectDocument()
        Try

            Dim DocNumber As String = Nothing
            Dim DocNumberDisplay As String = Nothing
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                DocNumber = fSelectStartingNumber.iddoc_num_return
                DocNumberDisplay = fSelectStartingNumber.doc_num_return
                lblDocNumber.Text = DocNumberDisplay

                ' FillData_Tran clears the dataset and reloads it for this document number, so the
                ' new row is added to a freshly filled table.
                FillData_Tran(DocNumber)

                Dim addrow As DataRow
                addrow = myDataSetTran.Tables(0).NewRow
                addrow("idproject") = ProjectID
                addrow("iddoc_num") = DocNumber
                addrow("idusers") = gsUserID
                addrow("iddoc_type") = DocType_ID
                ' The posting date goes through DateValidation and is written back to the picker,
                ' so the screen and the saved header carry the same date.
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                addrow("doc_date") = dtPostingDate.Value
                addrow("cancelled") = False
                addrow("posted") = False
                addrow("date_created") = GetServerDate()
                addrow("update_tag") = False
                addrow("summary") = False
                addrow("reprint") = False
                myDataSetTran.Tables(0).Rows.Add(addrow)
                myBindingSourceTran.EndEdit()
                ' The header is written to the database at once, before any detail rows exist.
                ' IsJVDocAvailable later treats it as usable only while it has no trandet rows.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                id = GetLastID()
                ' Rows(0) is the row just added only when the reload found no existing header for
                ' this number.
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the header the same way as SelectDocument but through the unused-document dialog and
    ''' without the reprint field. It also passes the number to DocumentUsed after saving.
    ''' </summary>
    Private Sub SelectDocument_org()
        Try

            Dim DocNumber As String = Nothing
            Dim DocNumberDisplay As String = Nothing
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                DocNumber = fSelectDocumentUnused.iddoc_num_return
                DocNumberDisplay = fSelectDocumentUnused.doc_num_return
                lblDocNumber.Text = DocNumberDisplay

                FillData_Tran(DocNumber)

                Dim addrow As DataRow
                addrow = myDataSetTran.Tables(0).NewRow
                addrow("idproject") = ProjectID
                addrow("iddoc_num") = DocNumber
                addrow("idusers") = gsUserID
                addrow("iddoc_type") = DocType_ID
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                addrow("doc_date") = dtPostingDate.Value
                addrow("cancelled") = False
                addrow("posted") = False
                addrow("date_created") = GetServerDate()
                addrow("update_tag") = False
                addrow("summary") = False
                myDataSetTran.Tables(0).Rows.Add(addrow)
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id
                DocumentUsed(DocNumber)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads headers matching project, document type and document number into the "tran" table and
    ''' binds it. DocType_ID must already be set, as SelectDocument does before calling.
    ''' </summary>
    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            myDataSetTran.Tables.Clear()
            ' CInt throws if ProjectID or DocType_ID is not numeric, and the message box reports
            ' it.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPostInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostInterest.Click
        PostInterest()
    End Sub

    Private Sub txtInterestPerAnnum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterestPerAnnum.KeyPress
        ' Accepts digits, control keys such as Backspace, and one decimal point that is not the
        ' first character. For example, "." is refused on an empty box, accepted after "12", and
        ' refused again after "12.5".
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "." Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True  'no more "." allowed
        ElseIf Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or (e.KeyChar = ".") Then
        Else
            e.Handled = True 'ignore if not numeric char
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box while it is empty or not numeric. A valid value is
    ''' rewritten with two decimals and grouping, so "1234.5" becomes "1,234.50", which IsNumeric
    ''' still accepts on the next validation.
    ''' </summary>
    Private Sub txtInterestPerAnnum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInterestPerAnnum.Validating
        With Me
            If .txtInterestPerAnnum.Text = vbNullString Then
                e.Cancel = True
            ElseIf Not IsNumeric(.txtInterestPerAnnum.Text) Then
                e.Cancel = True
            Else
                .txtInterestPerAnnum.Text = FormatNumber(CDbl(.txtInterestPerAnnum.Text), 2, TriState.True, TriState.True)
            End If
        End With
    End Sub

    Private Sub txtMinimumBalanceToCompute_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimumBalanceToCompute.KeyPress
        ' Uses the same key filter as the interest rate box.
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "." Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True  'no more "." allowed
        ElseIf Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or (e.KeyChar = ".") Then
        Else
            e.Handled = True 'ignore if not numeric char
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule as the interest rate box: focus stays until the text is numeric, then
    ''' the value is shown with two decimals and grouping.
    ''' </summary>
    Private Sub txtMinimumBalanceToCompute_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinimumBalanceToCompute.Validating
        With Me
            If .txtMinimumBalanceToCompute.Text = vbNullString Then
                e.Cancel = True
            ElseIf Not IsNumeric(.txtMinimumBalanceToCompute.Text) Then
                e.Cancel = True
            Else
                .txtMinimumBalanceToCompute.Text = FormatNumber(CDbl(.txtMinimumBalanceToCompute.Text), 2, TriState.True, TriState.True)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Returns True only when the query succeeds and the voucher in the shared id field has no
    ''' trandet rows; a query with no result row leaves the default True.
    ''' </summary>
    Private Function IsJVDocAvailable() As Boolean
        IsJVDocAvailable = True
        Dim count As Integer = 0

        Try
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.CommandText = "SELECT count(*) FROM trandet td WHERE td.idtran=@idtran"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                myReader.Read()
                ' The count is read by the column name MySQL gives the unaliased count(*)
                ' expression.
                count = CInt(myReader.GetValue(myReader.GetOrdinal("count(*)")))
                If count > 0 Then

                    ' The voucher counts as unavailable once it has any detail line, or on a
                    ' query error.
                    IsJVDocAvailable = False

                End If
            End If
        Catch ex As Exception
            IsJVDocAvailable = False
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            If Not myReader.IsClosed Then myReader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Posting calls DoEvents, so both group boxes are disabled to keep the user from starting
    ''' another action until the Finally block re-enables them.
    ''' </summary>
    Private Sub DisableButtons()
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

    ''' <summary>
    ''' Uses its own command, dataset and adapter rather than the shared myCommand, so the shared
    ''' parameters and reader are untouched. Every gl4 account of the project is listed by name,
    ''' with idgl4 as the value.
    ''' </summary>
    Private Sub FillData_Accounts()
        Dim myCommand As New MySqlCommand
        Dim myCache As New DataSet
        Dim myAdapter As New MySqlDataAdapter

        Try
            myCommand.Connection = myConn
            myCache.Tables.Clear()
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand.CommandText = "SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject ORDER BY gl4_name"
            myCache.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myCache, "account")
            If myCache.Tables(0).Rows.Count > 0 Then
                cboAccountRegister.DataSource = myCache.Tables(0)
                cboAccountRegister.DisplayMember = "gl4_name"
                cboAccountRegister.ValueMember = "idgl4"
                ' The first account is selected whenever any rows come back, and the load handler
                ' may then replace it with the saved index.
                cboAccountRegister.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myCache.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the same account list as FillData_Accounts but binds it to the expense picker, whose
    ''' SelectedValue supplies the idgl4 of the credit line when posting.
    ''' </summary>
    Private Sub FillData_Expense()
        Dim myCommand As New MySqlCommand
        Dim myCache As New DataSet
        Dim myAdapter As New MySqlDataAdapter

        Try
            myCommand.Connection = myConn
            myCache.Tables.Clear()
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand.CommandText = "SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject ORDER BY gl4_name"

            myCache.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myCache, "account")
            If myCache.Tables(0).Rows.Count > 0 Then
                cboInterestExpense.DataSource = myCache.Tables(0)
                cboInterestExpense.DisplayMember = "gl4_name"
                cboInterestExpense.ValueMember = "idgl4"
                cboInterestExpense.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myCache.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order: a non-empty grid, a selected voucher id, and a voucher with no detail
    ''' rows. Each failed check returns before the confirmation prompt.
    ''' </summary>
    Private Sub PostInterest()
        If dgvData.RowCount = 0 Then Exit Sub
        If id = "" Then
            MsgBox("Please select a JV Number", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not IsJVDocAvailable() Then
            MsgBox("The selected JV Number already has entries", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim trans As MySqlTransaction = Nothing
        Try
            If MsgBox("Continue posting the Savings Interest?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then Exit Sub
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
                ' The row count taken here is the divisor for the progress percentage.
                Dim total_rows As Integer = .Rows.Count
                lblMode.Visible = True
                lblMode.Text = "Posting Damayan..."
                Cursor = Cursors.WaitCursor
                System.Windows.Forms.Application.DoEvents()

                'For loop for posting(insert)
                For count = 0 To .RowCount - 1
                    ' Each grid row's average is rounded to two places, and only positive results
                    ' are posted; for example, 0.004 rounds to 0 and that client gets no debit
                    ' line.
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
                        ' Debit lines carry the client and the row's gl4 account, with credit
                        ' fixed at zero.
                        myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, idclient, debit, credit) VALUES(@idtran, @idgl4, @idclient, @debit, '0')"
                        myCommand.ExecuteNonQuery()

                        ' The id from GetLastID, taken right after the insert, links the optional
                        ' account register row to this detail line.
                        tmpIDtrandet = GetLastID()
                        ' Rows without an account register id still post the debit but add no
                        ' trandet_account link.
                        If idaccount_register <> "" Then
                            myCommand.Parameters.Clear()
                            myCommand.Parameters.AddWithValue("@idtrandet", tmpIDtrandet)
                            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                            myCommand.CommandText = "INSERT INTO trandet_account(idtrandet, idaccount_register) VALUES(@idtrandet, @idaccount_register)"
                            myCommand.ExecuteNonQuery()
                        End If
                    End If

                    ' Progress counts every row, including skipped ones. With 3 rows the bar shows
                    ' 33, 67 and 100, since the Double percentage is rounded when stored in the
                    ' Integer Value.
                    i = i + 1
                    ProgressBar1.Value = ((i / total_rows) * 100)
                    lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True)
                    ' DoEvents repaints the progress label and bar between rows while the loop
                    ' runs on the UI thread.
                    System.Windows.Forms.Application.DoEvents()
                Next count

                Dim cross_balance As Double = 0
                ' The single credit amount comes from the displayed total label rounded to two
                ' places, not from a sum kept in the loop.
                cross_balance = Math.Round(CDbl(lblTotalAverage.Text), 2)

                'CREDIT PARTs
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idtran", id)
                myCommand.Parameters.AddWithValue("@idgl4", cboInterestExpense.SelectedValue & "")
                myCommand.Parameters.AddWithValue("@credit", cross_balance)
                ' One credit line to the account selected in the expense picker closes the
                ' voucher, with no client attached.
                myCommand.CommandText = "INSERT INTO trandet(idtran, idgl4, credit, debit) VALUES(@idtran, @idgl4, @credit, '0')"
                myCommand.ExecuteNonQuery()

            End With

            ' The explanation text is inserted first so that its new id can link it to the voucher
            ' in tran_explanation.
            explanation = "DAMAYAN COMPUTATION"
            id_explanation = ""
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idtran", id)
            myCommand.Parameters.AddWithValue("@explanation", explanation)
            myCommand.CommandText = "INSERT INTO explanation(idtran, explanation) values(@idtran, @explanation)"
            myCommand.ExecuteNonQuery()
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
            myAdapterTran.Update(myDataSetTran.Tables(0))
            trans.Commit()
            lblMode.Text = "Posting successful"

        Catch ex As Exception

            ' A failure is reported only through this message; the Finally block still restores
            ' the cursor and re-enables the group boxes.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' Disposing a transaction that was not committed rolls it back.
            If trans IsNot Nothing Then trans.Dispose()
            Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub

End Class
