' Drives the client verification form. A client chosen in the selection dialog sets Client_ID.
' RefreshClient then reloads the client record, the beneficiary, account, loan and loan history
' grids, the current account's detail lines, and the share capital/loan and savings/time deposit
' passbook tables. The adapters are built once when the form is first shown, so each refresh only
' resets their parameters and runs them again. The print buttons pass the current grid row and the
' line number text boxes to the passbook printing dialogs.
Imports MySql.Data.MySqlClient

''' <summary>
''' What Account Verification 2 does with its layout and fields: choose a client, show the client's
''' data, accounts, loans, the share capital and loan passbook (capconloan) and the savings and time
''' deposit passbook (ds_savingstime), and print from them. The lists come from the same adapters
''' as the other verification screens.
''' </summary>
Partial Class frmClientVerificationDALRENO

    ''' <summary>
    ''' One printing dialog instance lives as long as the form. Each ButtonPrintLoan_Click reuses it
    ''' and overwrites its pass fields before showing it.
    ''' </summary>
    Private fPassbookCapconLoan As New frmPrintingPassbookLoansDALRENO

    Private Sub frmClientVerificationDALRENO_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' The adapters are built here once, not on every refresh. RefreshClient, FillDataTable
            ' and FillDataAccountsDetails only set parameters on them and call Fill.
            myAdapterClient = CreateAdapterCommands_Client()
            myAdapterBeneficiary = CreateAdapterCommands_Beneficiary()
            myAdapterAccounts = CreateAdapterCommands_Verification_Accounts()
            myAdapterAccountsDetails = CreateAdapterCommands_Verification_AccountsDetails()
            myAdapterLoans = CreateAdapterCommands_Verification_Loans()
            myAdapterLoanHistory = CreateAdapterCommands_Verification_LoanHistory()
            ' The grid is bound to the table object itself. Rows that Fill_CapconLoan later puts
            ' into this same table therefore show without rebinding.
            DataGridViewLoansDetails.DataSource = capconloan.Tables("CapconLoan")
            DataGridViewSavingsTime.DataSource = ds_savingstime.Tables("SavingsTime")
            ' Each passbook tab keeps its own starting print line, and all three start at 1.
            TextBoxLineNumber.Text = "1"
            TextBoxLineNumberLoans.Text = "1"
            TextBoxLineNumberSavings.Text = "1"
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        ' Only an OK result changes the client. A cancel keeps the current client and its loaded
        ' data.
        If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' While loaded_data is False, the accounts grid's SelectionChanged handler does
            ' nothing. It stays False only while the head fields are copied from the dialog.
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return
            loaded_data = True
            RefreshClient()
        End If
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click, ButtonRefreshLoan.Click, Button1.Click
        RefreshClient()
    End Sub

    ''' <summary>Reloads everything shown for the chosen client.</summary>
    Private Sub RefreshClient()
        ' The refresh button, its two alias buttons and the search all do nothing until a non-zero
        ' Client_ID is set.
        If Client_ID = 0 Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            FillDataClient()
            ' Beneficiaries are never filtered by project. The other lists get the project filter
            ' when their query declares @idproject.
            FillDataTable(myAdapterBeneficiary, myDataSetBeneficiary, myBindingSourceBeneficiary, DataGridViewBeneficiary, False)
            FillDataTable(myAdapterAccounts, myDataSetAccounts, myBindingSourceAccounts, DataGridViewAccounts, True)
            ' This must come after the accounts fill above. It takes the account from
            ' myBindingSourceAccounts.Current, which that fill has just rebound to the new table.
            FillDataAccountsDetails()
            FillDataTable(myAdapterLoans, myDataSetLoans, myBindingSourceLoans, DataGridViewLoans, True)
            FillDataTable(myAdapterLoanHistory, myDataSetLoanHistory, myBindingSourceLoanHistory, DataGridViewLoanHistory, True)
            ' Both passbook tables are filled with the client ID passed as text.
            Fill_CapconLoan(capconloan.Tables("CapconLoan"), Client_ID.ToString())
            Fill_SavingsTime(ds_savingstime.Tables("SavingsTime"), Client_ID.ToString())
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Restores the normal cursor even when one of the fills throws.
            Cursor = Cursors.Default
        End Try
    End Sub

    ' The client's record: its fields are shown in the General tab.
    Private Sub FillDataClient()
        ' Clearing first makes Tables(0) the freshly filled client table. Without it, Fill would
        ' add rows to the table already named "client".
        myDataSetClient.Tables.Clear()
        myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
        myAdapterClient.Fill(myDataSetClient, "client")
        myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
        ' If no row exists for this ID, the previous client's text boxes keep their values, while
        ' the binding source shows the empty table.
        If myDataSetClient.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = myDataSetClient.Tables(0).Rows(0)
        ' Appending an empty string turns a DBNull field into "" instead of failing the
        ' assignment.
        TextBoxClientCode.Text = r("client_code") & ""
        TextBoxAccountName.Text = r("account_name") & ""
        TextBoxLastName.Text = r("lastname") & ""
        TextBoxFirstName.Text = r("firstname") & ""
        TextBoxMidName.Text = r("midname") & ""
        TextBoxEmployee_Id.Text = r("employee_id") & ""
        ' The closed column may come back as a number or a boolean. For example, 1 becomes "1" and
        ' True becomes "True", and either one ticks the box; any other value clears it.
        CheckBoxClosed.Checked = (r("closed") & "" = "1" OrElse String.Equals(r("closed") & "", "True", StringComparison.OrdinalIgnoreCase))
        ' A NULL membership date leaves the picker at its previous value.
        If Not IsDBNull(r("membership")) Then DateTimePickerMembership.Value = CDate(r("membership"))
    End Sub

    ' A list of the client (@idclient, and @idproject when the query has it) shown in its grid.
    Private Sub FillDataTable(ByVal adapter As MySqlDataAdapter, ByVal data As DataSet, ByVal binding As BindingSource, ByVal grid As DataGridView, ByVal with_project As Boolean)
        ' Clearing first makes Fill create a new table that becomes Tables(0), rather than adding
        ' rows to the last client's table.
        data.Tables.Clear()
        ' The project filter is set only when the query declares @idproject. A caller can
        ' therefore pass with_project True for a list whose query has no such parameter.
        If with_project AndAlso adapter.SelectCommand.Parameters.Contains("@idproject") Then adapter.SelectCommand.Parameters("@idproject").Value = ProjectID
        adapter.SelectCommand.Parameters("@idclient").Value = Client_ID
        adapter.Fill(data)
        binding.DataSource = data.Tables(0)
        ' The grid is rebound on every fill, so it follows the new table's columns.
        grid.DataSource = binding
    End Sub

    ' The lines of the account chosen in the accounts grid.
    Private Sub FillDataAccountsDetails()
        myDataSetAccountsDetails.Tables.Clear()
        ' Current is Nothing when the accounts list has no rows, and then no detail query is run.
        If myBindingSourceAccounts.Current Is Nothing Then Exit Sub
        ' The accounts binding source's current row, which follows the accounts grid selection,
        ' picks the account whose lines are read.
        myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = CType(myBindingSourceAccounts.Current, DataRowView)("idaccount_register")
        myAdapterAccountsDetails.Fill(myDataSetAccountsDetails)
        ' The running balance of the (credit-side) account, line by line, as the other verification screens walk it.
        Dim end_balance As Double = 0
        ' Rows are summed in the order the query returns them. For example, credit 100/debit 0
        ' followed by credit 0/debit 30 gives balances 100, then 70.
        For Each r As DataRow In myDataSetAccountsDetails.Tables(0).Rows
            end_balance = end_balance + r("credit") - r("debit")
            ' The balance is written only into the in-memory table, so it is worked out again on
            ' every fill.
            r("balance") = end_balance
        Next
        myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
        DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails
    End Sub

    Private Sub DataGridViewAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAccounts.SelectionChanged
        ' This also fires while the grid is being rebound during RefreshClient, and each time it
        ' reloads the detail lines.
        If Not loaded_data Then Exit Sub
        Try
            FillDataAccountsDetails()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>Prints the chosen account's passbook from its chosen line.</summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' Needs both an account and a selected detail line, because printing starts from that
        ' line's idtrandet.
        If DataGridViewAccounts.Rows.Count > 0 AndAlso DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then
            fPassbookAccounts.idaccount_register_pass = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            ' The line number goes over as the text typed in the box and is not checked here.
            fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            fPassbookAccounts.ShowDialog()
        End If
    End Sub

    ''' <summary>Prints the share capital and loan passbook from the chosen date.</summary>
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        If DataGridViewLoansDetails.CurrentRow Is Nothing Then Exit Sub
        ' The whole loans grid and the capconloan dataset are handed to the dialog. The current
        ' row's doc_date sets where printing starts.
        fPassbookCapconLoan.dgv_capconloan_pass = DataGridViewLoansDetails
        fPassbookCapconLoan.capconloan_pass = capconloan
        fPassbookCapconLoan.doc_date_capcon_pass = DataGridViewLoansDetails.CurrentRow.Cells("doc_date").Value
        fPassbookCapconLoan.line_number_pass = TextBoxLineNumberLoans.Text
        fPassbookCapconLoan.ShowDialog()
    End Sub

    ''' <summary>Prints the passbook name page of the client.</summary>
    Private Sub ButtonPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintName.Click
        ' Needs a chosen client and its loaded record, because the name page is built from that
        ' row's fields.
        If Client_ID = 0 OrElse myDataSetClient.Tables.Count = 0 OrElse myDataSetClient.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = myDataSetClient.Tables(0).Rows(0)
        fPrintingPassbookName2.branch_pass = ComboBoxBranch.Text
        fPrintingPassbookName2.account_number_pass = r("client_code") & ""
        fPrintingPassbookName2.account_name_pass = r("account_name") & ""
        fPrintingPassbookName2.address1_pass = r("street") & ""
        ' Trim drops the space left when one part is empty. For example, "" & " " & "X" gives "X".
        fPrintingPassbookName2.address2_pass = Trim(r("town") & " " & r("city"))
        fPrintingPassbookName2.address3_pass = Trim(r("country") & " " & r("zipcode"))
        ' Uses the accounts tab's line number; the name page has no line number box of its own.
        fPrintingPassbookName2.line_number_pass = TextBoxLineNumber.Text
        fPrintingPassbookName2.ShowDialog()
    End Sub

    Private Sub ButtonStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStatement.Click
        ' The code and name come from the head text boxes filled by the selection dialog, not from
        ' the loaded client record.
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = TextBoxClientCodeHead.Text
        fReportClientStatement.account_name_pass = TextBoxClientNameHead.Text
        fReportClientStatement.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints the savings passbook: the passbook of the client's savings account, from its first
    ''' line on the date chosen in the savings and time deposit grid.
    ''' </summary>
    Private Sub ButtonPrintPassbookSavings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintPassbookSavings.Click
        If DataGridViewSavingsTime.CurrentRow Is Nothing Then Exit Sub
        ' Finds the client's posted, uncancelled savings line on the chosen date. When there are
        ' several, it takes the lowest idtrandet of the lowest idtran.
        Dim myCommand As New MySqlCommand("SELECT ta.idaccount_register, td.idtrandet FROM trandet td JOIN trandet_account ta ON ta.idtrandet = td.idtrandet " & _
            "JOIN account_register a ON a.idaccount_register = ta.idaccount_register JOIN gl4 g ON g.idgl4 = td.idgl4 JOIN tran t ON t.idtran = td.idtran " & _
            "WHERE a.idclient = @idclient AND g.savings = 1 AND t.posted = '1' AND t.cancelled = '0' AND t.doc_date = @doc_date ORDER BY t.idtran, td.idtrandet LIMIT 1", myConn)
        myCommand.Parameters.AddWithValue("@idclient", Client_ID)
        ' The grid's doc_date1 cell is converted to a date, so t.doc_date is compared as a date
        ' value.
        myCommand.Parameters.AddWithValue("@doc_date", CDate(DataGridViewSavingsTime.CurrentRow.Cells("doc_date1").Value))
        Dim line As New DataTable
        ' The Using block disposes the adapter, and the command is disposed separately after the
        ' fill.
        Using myAdapter As New MySqlDataAdapter(myCommand)
            myAdapter.Fill(line)
        End Using
        myCommand.Dispose()
        ' A date with only time deposit lines has no savings line to print from.
        If line.Rows.Count = 0 Then Exit Sub
        fPassbookAccounts.idaccount_register_pass = line.Rows(0)("idaccount_register")
        fPassbookAccounts.idtrandet_pass = line.Rows(0)("idtrandet")
        ' The savings tab's own line number is used, even though the same accounts passbook dialog
        ' does the printing.
        fPassbookAccounts.line_number_pass = TextBoxLineNumberSavings.Text
        fPassbookAccounts.ShowDialog()
    End Sub

    ' The lookup buttons of the General tab open their setup screens, as in the other
    ' verification screens.
    Private Sub ButtonType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonType.Click
        fClientType.ShowDialog()
    End Sub

    Private Sub ButtonBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBranch.Click
        fClientBranch.ShowDialog()
    End Sub

    Private Sub ButtonGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGroup.Click
        fGroupArea.ShowDialog()
    End Sub

    Private Sub ButtonCluster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCluster.Click
        ' The cluster screen receives the group currently chosen in the General tab's group combo
        ' box.
        fCluster.idgroup_area_pass = ComboBoxGroup_Area.SelectedValue
        fCluster.ShowDialog()
    End Sub

    Private Sub ButtonRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRank.Click
        fRank.ShowDialog()
    End Sub

    Private Sub ButtonViewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewImage.Click
        ' The image screen is opened for the current Client_ID.
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

End Class
