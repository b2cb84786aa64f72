' Sets up the Adjustment Generator Home screen. It builds the shared data objects, restores the
' last inputs from My.Settings, fills the two GL account lists, and opens a journal voucher header
' ready for posting. Load has to run before a document is picked, because it creates
' myAdapterTran, which SelectDocument and FillData_Tran both use. The computed rows live in
' myDataSetSavings, which feeds both the grid and the printed report.
Imports MySql.Data.MySqlClient

''' <summary>
''' Creates the objects the screen's code works with and binds the computed accounts to the grid.
''' </summary>
Partial Public Class frmAdjustmentGeneratorHome

    ''' <summary>
    ''' Every object the screen's code reuses is created once, here. The grid is bound to the
    ''' SavingsInterest table, so any row added to myDataSetSavings shows up in dgvData. The three
    ''' selection dialogs are also kept and shown again each time they are needed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        myCommand = New MySqlCommand
        myAdapter = New MySqlDataAdapter
        myData = New DataTable
        myDataFunction = New DataTable
        myDataSetSavings = New dsSavingsInterest
        myBindingSourceSavings = New BindingSource(myDataSetSavings, "SavingsInterest")
        myDataSetTran = New DataSet
        myBindingSourceTran = New BindingSource
        dgvData.DataSource = myBindingSourceSavings
        fSelectDocumentUnused = New frmSelectDocumentUnused
        fSelectStartingNumber = New frmSelectStartingNumber
        fSelectClient = New frmSelectClient
    End Sub


    ' Loading, document choice and field handlers as on the Adjustment Generator screen.
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Open MDI children are matched by their caption. If a monthly printing window is already
        ' open, it is brought to the front and no new one is built, so it keeps showing the data
        ' it was opened with.
        For Each dc As Form In MDIParent1.MdiChildren
            If dc.Text = "Savings Interest - Monthly Printing" Then
                dc.BringToFront()
                Exit Sub
            End If
        Next

        ' The report is handed myDataSetSavings itself, not a copy. It also gets the month as the
        ' full month name, a dash and the four-digit year.
        Dim frm As New frmReportSavingsInterest
        frm.dsSavingsComputed_pass = myDataSetSavings
        frm.computed_month_pass = Format(dtMonthEndDate.Value, "MMMM-yyyy")

        ' "ADB" and "LOWEST" are the same strings that Load compares against
        ' My.Settings.TypeComputation.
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

    Private Sub btnSelectDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

    Private Sub txtInterestPerAnnum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterestPerAnnum.KeyPress
        ' Only digits, control keys such as Backspace, and one "." that is not the first character
        ' get through. For example, typing "." after "12" is accepted, but typing it after "12.5"
        ' is refused. Pasted text does not raise KeyPress, so Validating checks the value again.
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
            ' Empty or non-numeric text cancels validation, which keeps the focus in the box.
            ' Numeric text is rewritten with two decimals and a leading zero, for example 0.5
            ' becomes "0.50".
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
        ' Same key filter as the interest rate box.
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
    ''' Same check and two-decimal rewrite as the interest rate box.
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
    ''' Load fixes the order of setup: connection first, then saved inputs, then the account lists,
    ''' and last the tran adapter.
    ''' </summary>
    Private Sub frmAging_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            myCommand.Connection = myConn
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

            FillData_Accounts()
            FillData_Expense()
            ' The saved setting is a position in the name-ordered list, not an idgl4. If the
            ' project's gl4 rows change, the same position points to a different account.
            If cboAccountRegister.Items.Count > 0 Then
                cboAccountRegister.SelectedIndex = My.Settings.SavingsDeposit
            End If

            If cboInterestExpense.Items.Count > 0 Then
                cboInterestExpense.SelectedIndex = My.Settings.InterestExpense
            End If

            ' Creating the adapter here is why SelectDocument only works after Load. The
            ' 600-second timeout applies only to its select command.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTran.SelectCommand.CommandTimeout = 600
        End With
    End Sub

    ''' <summary>
    ''' The flow is: pick a journal voucher number, reload any tran rows for that number, add one
    ''' unposted and uncancelled header row, save it, then store the new idtran on the first row.
    ''' </summary>
    Private Sub SelectDocument()
        Try

            Dim DocNumber As String = Nothing
            Dim DocNumberDisplay As String = Nothing
            ' DocType_ID is shared state, and FillData_Tran reads it for @iddoc_type, so it must
            ' be set before that call.
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                DocNumber = fSelectStartingNumber.iddoc_num_return
                DocNumberDisplay = fSelectStartingNumber.doc_num_return
                lblDocNumber.Text = DocNumberDisplay

                ' FillData_Tran replaces Tables(0), so the new row is added to the freshly loaded
                ' tran table.
                FillData_Tran(DocNumber)

                Dim addrow As DataRow
                addrow = myDataSetTran.Tables(0).NewRow
                addrow("idproject") = ProjectID
                addrow("iddoc_num") = DocNumber
                addrow("idusers") = gsUserID
                addrow("iddoc_type") = DocType_ID
                ' The posting date goes through DateValidation and is written back to the picker,
                ' so the screen shows the same date that is stored.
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
                ' Update inserts the new row, and GetLastID then reads its id. The id is written
                ' to Rows(0), which is the row just added only when the chosen number had no tran
                ' rows yet.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            myDataSetTran.Tables.Clear()
            ' CInt requires ProjectID and DocType_ID to be numeric text. A conversion error lands
            ' in the Catch and is shown in a message box.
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

    ''' <summary>
    ''' Each list gets its own DataSet even though both run the same query. Because they do not
    ''' share one table, they do not share a binding position, so choosing an account in one list
    ''' does not move the other.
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
            ' When the project has no gl4 rows, the list is left unbound and empty, so Load's
            ' Items.Count check skips restoring the saved position.
            If myCache.Tables(0).Rows.Count > 0 Then
                cboAccountRegister.DataSource = myCache.Tables(0)
                cboAccountRegister.DisplayMember = "gl4_name"
                cboAccountRegister.ValueMember = "idgl4"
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
    ''' Fills the "to" list the same way FillData_Accounts fills the "from" list, with a separate
    ''' DataSet.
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
    ''' Disabling a GroupBox disables every control inside it. This and EnableButtons are meant to
    ''' bracket a long run so the inputs cannot change partway through.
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


End Class
