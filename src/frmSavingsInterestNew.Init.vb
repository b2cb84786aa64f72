' Sets up the Savings Interest form and connects its buttons and fields to the computing, posting,
' printing and document routines. The constructor creates the command, adapters, tables and
' binding sources that the other routines share. Load then attaches myCommand to myConn and builds
' myAdapterTran, so queries and document selection work only after Load has run. SelectDocument
' relies on FillData_Tran to reload the tran table for the chosen number before it adds, saves and
' numbers the new transaction row. The print handler passes the computed dataset and the chosen
' month and method to a report form.
Imports MySql.Data.MySqlClient

''' <summary>
''' What the Savings Interest screen needs besides its computation and posting: the objects its
''' code works with, the lists it offers, the choice of the journal voucher to post in, and the
''' handlers of its buttons and fields (as on the adjustment generator screens).
''' </summary>
Partial Public Class frmSavingsInterestNew

    ''' <summary>
    ''' Creates the shared objects before any handler can use them. The grid is bound through a
    ''' binding source, so rows added to myDataSetSavings show up in dgvData without rebinding.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        myCommand = New MySqlCommand
        myAdapter = New MySqlDataAdapter
        myData = New DataTable
        myDataFunction = New DataTable
        myDataSetSavings = New dsSavingsInterest
        myBindingSourceSavings = New BindingSource(myDataSetSavings, "SavingsInterest")
        dgvData.DataSource = myBindingSourceSavings
        myDataSetTran = New DataSet
        myBindingSourceTran = New BindingSource
        ' One dialog instance is reused by every call to SelectDocument, which sets its passed
        ' properties again before each ShowDialog.
        fSelectDocumentUnused = New frmSelectDocumentUnused2
    End Sub

    Private Sub frmSavingsInterestNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            ' The connection is attached here rather than in the constructor, so every query that
            ' goes through myCommand depends on Load having run first.
            myCommand.Connection = myConn
            .dtMonthEndDate.CustomFormat = "MMMM yyyy"
            .dtPostingDate.CustomFormat = "MMM dd, yyyy"

            ' The totals and the form's id are cleared before the saved settings fill the inputs.
            ResetValues()
            .txtInterestPerAnnum.Text = My.Settings.InterestPerAnnum
            .txtMinimumBalanceToCompute.Text = My.Settings.MinimumBalance
            .chkComputeDormant.Checked = My.Settings.ComputeDormant
            ' Any stored value other than "ADB" selects the lowest-balance method.
            If My.Settings.TypeComputation = "ADB" Then
                .rbAverageDailyBalance.Checked = True
            Else
                .rbLowestBalance.Checked = True
            End If

            FillData_Accounts()
            FillData_Expense()
            ' The settings hold list positions as text. Val turns non-numeric text into 0, and a
            ' position is applied only when it lies inside the list: a saved "5" with three
            ' accounts keeps index 0, which FillData_Accounts already chose.
            If cboAccountRegister.Items.Count > Val(My.Settings.SavingsDeposit) Then
                cboAccountRegister.SelectedIndex = Val(My.Settings.SavingsDeposit)
            End If
            If cboInterestExpense.Items.Count > Val(My.Settings.InterestExpense) Then
                cboInterestExpense.SelectedIndex = Val(My.Settings.InterestExpense)
            End If

            ' FillData_Tran and SelectDocument both use this adapter. Its select command may run
            ' for up to 600 seconds.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTran.SelectCommand.CommandTimeout = 600
        End With
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ProcessInterest()
    End Sub

    ''' <summary>
    ''' The journal voucher the interest is posted in: an unused document number is chosen, and a
    ''' transaction (not posted yet) is saved for it on the posting date.
    ''' </summary>
    Private Sub SelectDocument()
        Try
            Dim DocNumber As String = Nothing
            Dim DocNumberDisplay As String = Nothing
            ' DocType_ID is shared with FillData_Tran, which reads it for its @iddoc_type
            ' parameter, so it has to be set before that call.
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            ' A dialog closed with anything other than OK leaves the label, the dataset and the
            ' database unchanged.
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                DocNumber = fSelectDocumentUnused.iddoc_num_return
                DocNumberDisplay = fSelectDocumentUnused.doc_num_return
                lblDocNumber.Text = DocNumberDisplay

                ' Reloading the tran table for this number gives the new row the table's columns,
                ' and Tables(0) is that table from here on.
                FillData_Tran(DocNumber)

                Dim addrow As DataRow
                addrow = myDataSetTran.Tables(0).NewRow
                addrow("idproject") = ProjectID
                addrow("iddoc_num") = DocNumber
                addrow("idusers") = gsUserID
                addrow("iddoc_type") = DocType_ID
                ' The picker is set to the date DateValidation returns, so the saved doc_date
                ' matches the date the user sees.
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
                ' Update inserts the row. GetLastID then reads its key into the form's id, which
                ' ResetValues clears, and the key is written into the first row of the table.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id
                ' DocumentUsed runs only after the insert succeeded; an exception at any earlier
                ' step skips it and shows the message.
                DocumentUsed(DocNumber)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing every table keeps the freshly filled "tran" table at index 0. CInt throws on a
    ''' non-numeric ProjectID or DocType_ID, and the catch below reports it.
    ''' </summary>
    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The cursor is reset whether the fill succeeds or fails.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The GL accounts of the project for the savings deposit (the accounts whose balances earn
    ''' interest) and for the account the interest is credited to.
    ''' </summary>
    Private Sub FillData_Accounts()
        ' If the query returns no rows, the combos stay unbound and their Items.Count stays 0, so
        ' Load skips restoring the saved index.
        Dim cmd As New MySqlCommand
        Dim cache As New DataSet
        Dim da As New MySqlDataAdapter
        Try
            cmd.Connection = myConn
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.CommandText = "SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject ORDER BY gl4_name"
            da.SelectCommand = cmd
            da.Fill(cache, "account")
            If cache.Tables(0).Rows.Count > 0 Then
                cboAccountRegister.DataSource = cache.Tables(0)
                cboAccountRegister.DisplayMember = "gl4_name"
                cboAccountRegister.ValueMember = "idgl4"
                cboAccountRegister.SelectedIndex = 0
                ' The second combo gets a copy of the table, so each combo has its own current row
                ' and choosing in one does not move the other.
                ComboBoxSavingsDeposit.DataSource = cache.Tables(0).Copy()
                ComboBoxSavingsDeposit.DisplayMember = "gl4_name"
                ComboBoxSavingsDeposit.ValueMember = "idgl4"
                ComboBoxSavingsDeposit.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same query as FillData_Accounts, but with its own DataSet, so the interest expense selection
    ''' stays independent of the deposit account combos.
    ''' </summary>
    Private Sub FillData_Expense()
        Dim cmd As New MySqlCommand
        Dim cache As New DataSet
        Dim da As New MySqlDataAdapter
        Try
            cmd.Connection = myConn
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.CommandText = "SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject ORDER BY gl4_name"
            da.SelectCommand = cmd
            da.Fill(cache, "account")
            If cache.Tables(0).Rows.Count > 0 Then
                cboInterestExpense.DataSource = cache.Tables(0)
                cboInterestExpense.DisplayMember = "gl4_name"
                cboInterestExpense.ValueMember = "idgl4"
                cboInterestExpense.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Sub

    ' Handlers as on the adjustment generator screens.
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Only one report window exists at a time: an open MDI child whose title is exactly this
        ' text is brought to the front instead of a new one being made.
        For Each dc As Form In MDIParent1.MdiChildren
            If dc.Text = "Savings Interest - Monthly Printing" Then
                dc.BringToFront()
                Exit Sub
            End If
        Next

        Dim frm As New frmReportSavingsInterest
        ' The report gets a reference to the same dataset object, so it reads the rows the last
        ' computation produced.
        frm.dsSavingsComputed_pass = myDataSetSavings
        ' A month end in March gives "March-" followed by the four-digit year.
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

    Private Sub btnPostInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostInterest.Click
        PostInterest()
    End Sub

    Private Sub btnSelectDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

    ''' <summary>
    ''' Only year and month are compared; the day is ignored. Posting in January of the year after a
    ''' December computation passes because the year is greater. Posting in November of the same
    ''' year is cancelled and keeps focus in the picker.
    ''' </summary>
    Private Sub dtPostingDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtPostingDate.Validating
        If Year(dtPostingDate.Value) < Year(dtMonthEndDate.Value) Then
            e.Cancel = True
            MsgBox("Year must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
        ElseIf Year(dtPostingDate.Value) = Year(dtMonthEndDate.Value) Then
            If Month(dtPostingDate.Value) < Month(dtMonthEndDate.Value) Then
                e.Cancel = True
                MsgBox("Date must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A leading "." and a second "." are dropped. Digits, control keys such as Backspace, and the
    ''' first "." after a digit pass; every other key is discarded.
    ''' </summary>
    Private Sub txtInterestPerAnnum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterestPerAnnum.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "." Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True  'no more "." allowed
        ElseIf Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or (e.KeyChar = ".") Then
        Else
            e.Handled = True 'ignore if not numeric char
        End If
    End Sub

    Private Sub txtInterestPerAnnum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInterestPerAnnum.Validating
        With Me
            If .txtInterestPerAnnum.Text = vbNullString Or Not IsNumeric(.txtInterestPerAnnum.Text) Then
                ' Empty or non-numeric text cancels validation, so focus stays in the box.
                e.Cancel = True
            Else
                ' "1234.5" becomes "1,234.50". IsNumeric accepts the group separator, so the
                ' formatted text passes when it is validated again.
                .txtInterestPerAnnum.Text = FormatNumber(CDbl(.txtInterestPerAnnum.Text), 2, TriState.True, TriState.True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same key rules as the interest rate box.
    ''' </summary>
    Private Sub txtMinimumBalanceToCompute_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimumBalanceToCompute.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "." Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True  'no more "." allowed
        ElseIf Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or (e.KeyChar = ".") Then
        Else
            e.Handled = True 'ignore if not numeric char
        End If
    End Sub

    Private Sub txtMinimumBalanceToCompute_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinimumBalanceToCompute.Validating
        With Me
            If .txtMinimumBalanceToCompute.Text = vbNullString Or Not IsNumeric(.txtMinimumBalanceToCompute.Text) Then
                ' Empty or non-numeric text cancels validation, so focus stays in the box.
                e.Cancel = True
            Else
                ' Formats the same way as the interest rate, two decimals with digit grouping.
                .txtMinimumBalanceToCompute.Text = FormatNumber(CDbl(.txtMinimumBalanceToCompute.Text), 2, TriState.True, TriState.True)
            End If
        End With
    End Sub

End Class
