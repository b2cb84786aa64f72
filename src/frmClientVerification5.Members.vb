' Builds the loan detail queries and fills the lookup combo boxes for the client verification
' form, and wires its buttons to the loan, account and statement dialogs. Each
' CreateAdapterCommands function returns an unexecuted MySqlDataAdapter on myConn. Its query keeps
' only posted, uncancelled entry lines linked to one loan through trandet_loan, and the caller
' must set @idloan before calling Fill. The lookup fills run a fixed SELECT, fill a form-level
' DataSet and bind a combo box to its first table, naming one column to display and one as the
' value. Most button handlers copy values into fields of shared dialog instances and then open
' them modally, so those fields must be set before ShowDialog; the values come from Client_ID or
' from the current rows of the loans, loan history and accounts grids. The SelectionChanged
' handlers refill detail data only once loaded_data is set.
Imports MySql.Data.MySqlClient

' Members this form's code calls, as the other verification forms (and frmClient) have them.
Partial Public Class frmClientVerification5

    ''' <summary>
    ''' Client_ID is 0 until a client is set. ButtonPrintLoanDetails stops when it is 0, while the
    ''' co-maker, statement and credit statement buttons pass it on unchecked.
    ''' </summary>
    Dim Client_ID As Integer    ' current client_id
    ''' <summary>
    ''' Returns one row per entry line of the loan on any of the four GL codes, with gl4 short_name
    ''' and gl4_code for display. Nothing is executed here, and the returned adapter belongs to the
    ''' caller.
    ''' </summary>
    Public Function CreateAdapterCommands_Verification_LoanHistoryDetails2_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        ' This query matches the edit query except for its order. Ordering by idtran keeps the
        ' lines of one transaction together for ViewInterest2.
        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,t.idtran", myConn)
        ' Callers address this parameter by name, as Parameters("@idloan").Value, before each
        ' Fill. The "idloan" source column only names a column mapping.
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        ' The GL ids are bound as strings through AddWithValue, so each call builds a new command
        ' with these values fixed.
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' Returns one row per document, grouped by doc_type and doc_num. Only principal lines add to
    ''' debit and credit. The three GL codes decide which lines of the loan are included at all.
    ''' Example: a document with principal credit 250 and interest credit 50 gives one row with
    ''' debit 0 and credit 250. A document with only an interest line gives a row with 0 and 0.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoanHistoryDetails_3(principal_id As String, interest_id As String, service_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        ' This is like the principal-only summary but limited to three GL codes. idgl4 is not
        ' aggregated, so each document row carries the idgl4 of one of its lines.
        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.idgl4,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id) GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        ' As in the other builders, @idloan has no value until the caller sets it.
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' This builder has the same columns, filter and parameters as LoanHistoryDetails2_3. Ordering
    ''' by td.idtrandet keeps lines of one date in the order they were stored.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoansDetailsEdit_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        ' This returns one row per entry line on any of the four GL codes, ordered by date and
        ' then idtrandet.
        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,g.short_name,td.idgl4,g.gl4_code,td.debit,td.credit,td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4 WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' AND (td.idgl4=@principal_id OR td.idgl4=@interest_id OR td.idgl4=@service_id OR td.idgl4=@fines_id) ORDER BY t.doc_date,td.idtrandet", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@interest_id", interest_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@service_id", service_id)
        myAdapter.SelectCommand.Parameters.AddWithValue("@fines_id", fines_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' This builder has no GL filter in its WHERE clause. Every line of the loan joins its
    ''' document's group, but only principal amounts are summed. Example: a document with a
    ''' principal debit of 1000 and a service debit of 20 gives debit 1000.
    ''' </summary>
    Private Function CreateAdapterCommands_Verification_LoansDetails_3(principal_id As String, interest_id As String, service_id As String, fines_id As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

        ' Debit and credit are summed only for lines on the principal GL code. Grouping by
        ' document gives one row per document, and lines on other codes add 0.
        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT td.idtrandet,td.idtran,t.doc_date,dt.doc_type,d.doc_num,sum(if(idgl4=@principal_id ,td.debit,0)) as debit,sum(if(idgl4=@principal_id ,td.credit,0)) as credit, td.check_in FROM trandet td LEFT JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE tl.idloan=@idloan AND t.posted='1' AND t.cancelled='0' GROUP BY dt.doc_type,d.doc_num ORDER BY t.doc_date,t.idtran", myConn)
        ' @idloan is given no value here. The caller sets it before Fill. It is typed Int16.
        myAdapter.SelectCommand.Parameters.Add("@idloan", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idloan")
        ' @principal_id is the only GL parameter that this query text uses.
        myAdapter.SelectCommand.Parameters.AddWithValue("@principal_id", principal_id)

        Return myAdapter

    End Function

    ''' <summary>
    ''' Loads the collectors of the current project into ComboBoxCollector. Each name is shown as
    ''' "surname, firstname" and idcollector is the value.
    ''' </summary>
    Private Sub FillDataCollector()
        Dim dt_collector As New DataTable
        Dim da_collector As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idcollector, concat(surname,', ',firstname) as collector_name " & _
                "FROM collector " & _
                "WHERE idproject =@idproject"
            ' ProjectID limits the list, so collectors of other projects never appear.
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' The binding is dropped first because Items cannot be cleared while the combo is
            ' bound.
            ComboBoxCollector.DataSource = Nothing
            ComboBoxCollector.Items.Clear()
            dt_collector.Clear()
            da_collector.SelectCommand = cmd
            ' Clearing the tables makes the fresh "collector" table Tables(0). With no collectors,
            ' the combo stays unbound and empty.
            myDataSetCollector.Tables.Clear()
            da_collector.Fill(myDataSetCollector, "collector")
            ' After Tables.Clear, Fill creates "collector" as the only table, so Tables(0) is
            ' always this query's result.
            If myDataSetCollector.Tables(0).Rows.Count > 0 Then
                ComboBoxCollector.DataSource = myDataSetCollector.Tables(0)
                ComboBoxCollector.DisplayMember = "collector_name"
                ComboBoxCollector.ValueMember = "idcollector"
            End If
        Catch ex As Exception
            ' On a failure, the message is shown and the combo stays unbound and empty, because it
            ' was cleared before the query ran.
            MsgBox(ex.Message, vbOKOnly)
        Finally
            ' The adapter and command are disposed, but myDataSetCollector is kept, because the
            ' combo stays bound to its table.
            dt_collector.Dispose()
            da_collector.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds ComboBoxCivilStatus to every civil status row, with civil_status shown and
    ''' idcivil_status returned as SelectedValue.
    ''' </summary>
    Private Sub FillData_CivilStatus()
        Dim mydatatable As New DataTable
        Dim mysqlcommand As New MySqlCommand
        Dim myadapter As New MySqlDataAdapter
        Try
            mysqlcommand.Connection = myConn
            mysqlcommand.CommandText = "SELECT idcivil_status, civil_status FROM civil_status"
            mydatatable.Clear()
            myadapter.SelectCommand = mysqlcommand
            myadapter.Fill(myDataSetCivilStatus, "civil_status")
            ' This method does not clear the dataset's tables first, so Tables(0) is whichever
            ' table was added to myDataSetCivilStatus first.
            If myDataSetCivilStatus.Tables(0).Rows.Count > 0 Then
                ComboBoxCivilStatus.DataSource = myDataSetCivilStatus.Tables(0)
                ComboBoxCivilStatus.DisplayMember = "civil_status"
                ComboBoxCivilStatus.ValueMember = "idcivil_status"
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mysqlcommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds ComboBoxGender to every gender row, with gender shown and idgender returned as
    ''' SelectedValue.
    ''' </summary>
    Private Sub FillData_Gender()
        Dim mydatatable As New DataTable
        Dim mysqlcommand As New MySqlCommand
        Dim myadapter As New MySqlDataAdapter
        Try
            mysqlcommand.Connection = myConn
            mysqlcommand.CommandText = "SELECT idgender, gender FROM gender"
            mydatatable.Clear()
            myadapter.SelectCommand = mysqlcommand
            myadapter.Fill(myDataSetGender, "gender")
            ' The combo box is bound only when the lookup table has rows. An empty table leaves
            ' its previous source in place.
            If myDataSetGender.Tables(0).Rows.Count > 0 Then
                ComboBoxGender.DataSource = myDataSetGender.Tables(0)
                ComboBoxGender.DisplayMember = "gender"
                ComboBoxGender.ValueMember = "idgender"
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mysqlcommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Holds the head account of the current client, as GetHeadAccount returns it. Its idclient
    ''' stays Nothing when the client has no head account.
    ''' </summary>
    Private head_account_info As ModuleStructures.CLIENT_INFO

    ' Handlers as in the sibling verification forms.
    Private Sub ButtonAmortization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonAmortization.Click
        ' The row count check comes before CurrentRow is read, so the dialog opens only when there
        ' is a loan to pass.
        If DataGridViewLoans.Rows.Count > 0 Then
            fAmortization.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            ' fAmortization is a shared instance. Loan_ID_pass must be assigned before ShowDialog
            ' for the dialog to see the selected loan.
            fAmortization.ShowDialog()
        End If

    End Sub

    Private Sub ButtonCoMaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCoMaker.Click
        If DataGridViewLoans.Rows.Count > 0 Then
            ' The co-maker dialog is keyed by client. The loans grid count only decides whether it
            ' opens.
            fCoMaker.Client_ID_pass = Client_ID
            fCoMaker.ShowDialog()
        End If

    End Sub

    Private Sub ButtonCreditStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonCreditStatement.Click
        ' No client check is made here, so with no client loaded the dialog receives 0.
        fReportClientStatementCredit.idclient_pass = Client_ID
        ' Code and name are taken from fSelectClient's last returned values, the same source that
        ' ButtonStatement2 uses.
        fReportClientStatementCredit.client_code_pass = fSelectClient.client_code_return
        fReportClientStatementCredit.account_name_pass = fSelectClient.client_name_return

        fReportClientStatementCredit.ShowDialog()
    End Sub

    Private Sub ButtonNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonNotes.Click
        ' The notes dialog is keyed by the selected loan's idloan. It opens only when the loans
        ' grid has rows.
        If DataGridViewLoans.Rows.Count > 0 Then
            fNotes.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
            fNotes.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens the custom loan passbook for the selected loan and detail line. Both grids must have
    ''' rows, because the current row of each is read.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPassbookLoanCustom.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoans.Rows.Count > 0 And DataGridViewLoansDetails.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoans.CurrentRow.Cells("idloan").Value)
            ' Detail lines of current loans are identified by the idtrandet_loan column.
            idtrandet = CStr(DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value)

            ' The line number is passed as the raw text of the box. The handler does not parse it.
            fCustomPassbookLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fCustomPassbookLoans.idtrandet_pass = idtrandet
            ' The grid objects themselves are passed, so the dialog reads the rows as they are in
            ' these grids.
            fCustomPassbookLoans.dgvTrandet_pass = DataGridViewLoansDetails
            fCustomPassbookLoans.dgvLoan_pass = DataGridViewLoans
            Dim index As Integer
            index = DataGridViewLoans.CurrentRow.Index
            ' The loan row index is passed so the dialog reads the loan's fields from the same
            ' grid row.
            fCustomPassbookLoans.dgvLoan_row_pass = index
            fCustomPassbookLoans.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' This is the loan history counterpart of the custom passbook button. It reads the _h columns
    ''' from the history grids and fills fCustomPassbookLoansHistory.
    ''' </summary>
    Private Sub ButtonPassbookLoanCustom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles ButtonPassbookLoanCustom2.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value)
            idtrandet = CStr(DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value)

            fCustomPassbookLoansHistory.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fCustomPassbookLoansHistory.idtrandet_pass = idtrandet
            fCustomPassbookLoansHistory.dgvTrandet_pass = DataGridViewLoanHistoryDetail

            fCustomPassbookLoansHistory.dgvLoan_pass = DataGridViewLoanHistory
            Dim index As Integer
            index = DataGridViewLoanHistory.CurrentRow.Index
            ' The history row index lets the dialog read the loan's fields from the same history
            ' grid row.
            fCustomPassbookLoansHistory.dgvLoan_row_pass = index
            fCustomPassbookLoansHistory.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Only the accounts grid needs rows here. When the details grid has no current row, idtrandet
    ''' stays "" and is passed as such.
    ''' </summary>
    Private Sub ButtonPrintCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonPrintCustom.Click
        Dim idaccount_register, idtrandet As String
        idaccount_register = ""
        idtrandet = ""

        If DataGridViewAccounts.Rows.Count > 0 Then
            idaccount_register = CStr(DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value)
            ' The CurrentRow check guards this single read, so an empty details grid does not stop
            ' the dialog from opening.
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then idtrandet = CStr(DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value)

            fCustomPassbookAccounts.idaccount_register_pass = idaccount_register
            fCustomPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fCustomPassbookAccounts.idtrandet_pass = idtrandet
            fCustomPassbookAccounts.dgvTrandet_pass = DataGridViewAccountsDetails

            fCustomPassbookAccounts.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' This handler passes the same account, line number, detail line and grid as the custom
    ''' passbook button, but to fLedgerAccounts.
    ''' </summary>
    Private Sub ButtonLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles ButtonPrintLedger.Click
        Dim idaccount_register, idtrandet As String
        idaccount_register = ""
        idtrandet = ""

        If DataGridViewAccounts.Rows.Count > 0 Then
            idaccount_register = CStr(DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value)
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then idtrandet = CStr(DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value)

            fLedgerAccounts.idaccount_register_pass = idaccount_register
            fLedgerAccounts.line_number_pass = TextBoxLineNumber.Text
            fLedgerAccounts.idtrandet_pass = idtrandet
            fLedgerAccounts.dgvTrandet_pass = DataGridViewAccountsDetails

            fLedgerAccounts.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Only the loans grid count is checked. The detail line comes from the current row of
    ''' DataGridViewLoansDetails.
    ''' </summary>
    Private Sub ButtonPrintLedgerLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPrintLedgerLoan.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoans.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoans.CurrentRow.Cells("idloan").Value)
            idtrandet = CStr(DataGridViewLoansDetails.CurrentRow.Cells("idtrandet_loan").Value)

            ' False marks that the grid passed is the current loans detail grid, not the loan
            ' history one.
            fLedgerLoans.loan_history_pass = False
            ' The line number comes from the loans tab's box, not the accounts one.
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoans.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = DataGridViewLoansDetails
            fLedgerLoans.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Both history grids must have rows before their current rows are read.
    ''' </summary>
    Private Sub ButtonPrintLedgerLoan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPrintLedgerLoan2.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoanHistory.Rows.Count > 0 And DataGridViewLoanHistoryDetail.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value)
            idtrandet = CStr(DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value)

            ' True marks that the grid passed is the loan history detail grid.
            fLedgerLoans.loan_history_pass = True
            fLedgerLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fLedgerLoans.idtrandet_pass = idtrandet
            fLedgerLoans.dgvTrandet_pass = DataGridViewLoanHistoryDetail
            fLedgerLoans.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' All seven values come from the current loan row. They are passed as the cell values and are
    ''' not converted.
    ''' </summary>
    Private Sub ButtonPrintLoanDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles ButtonPrintLoanDetails.Click
        If Client_ID = 0 Then Exit Sub

        fPrintingPassbookLoanDetails.loan_type_pass = DataGridViewLoans.CurrentRow.Cells("short_name").Value
        fPrintingPassbookLoanDetails.loan_reference_pass = DataGridViewLoans.CurrentRow.Cells("doc_num1").Value
        fPrintingPassbookLoanDetails.total_loan_pass = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
        fPrintingPassbookLoanDetails.granted_pass = DataGridViewLoans.CurrentRow.Cells("date_granted").Value
        fPrintingPassbookLoanDetails.maturity_pass = DataGridViewLoans.CurrentRow.Cells("maturity").Value
        fPrintingPassbookLoanDetails.terms_pass = DataGridViewLoans.CurrentRow.Cells("terms").Value
        fPrintingPassbookLoanDetails.amortization_pass = DataGridViewLoans.CurrentRow.Cells("amortization").Value
        fPrintingPassbookLoanDetails.ShowDialog()


    End Sub

    ''' <summary>
    ''' The idloan and idtrandet taken from the current history rows are passed, as strings, to
    ''' fPassbookLoans.
    ''' </summary>
    Private Sub ButtonPrintLoanHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles ButtonPrintLoanHistory.Click
        Dim idloan, idtrandet As String
        idloan = ""
        idtrandet = ""

        If DataGridViewLoanHistory.Rows.Count > 0 Then
            idloan = CStr(DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value)
            idtrandet = CStr(DataGridViewLoanHistoryDetail.CurrentRow.Cells("idtrandet_h").Value)

            ' Unlike the custom passbook buttons, this dialog gets the loan id itself.
            fPassbookLoans.idloan_pass = idloan
            fPassbookLoans.line_number_pass = TextBoxLineNumberLoanHistory.Text
            fPassbookLoans.idtrandet_pass = idtrandet
            fCustomPassbookLoans.dgvTrandet_pass = DataGridViewLoanHistoryDetail
            ' The dialog is modal, so the values passed above stay fixed until it closes.
            fPassbookLoans.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' The button only delegates to RefreshClient, which reloads the form's data for the current
    ''' client.
    ''' </summary>
    Private Sub ButtonRefreshClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonRefreshClient.Click
        RefreshClient()
    End Sub

    Private Sub ButtonStatement2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonStatement2.Click

        ' Client code and name come from the last values returned by fSelectClient, not from this
        ' form's grids.
        fReportClientStatement4.idclient_pass = Client_ID
        fReportClientStatement4.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement4.account_name_pass = fSelectClient.client_name_return

        fReportClientStatement4.ShowDialog()
    End Sub

    Private Sub DataGridViewDebitAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DataGridViewDebitAccounts.SelectionChanged
        ' SelectionChanged also fires while grids are being bound, so details are filled only
        ' after loaded_data is set.
        If Not loaded_data Then Exit Sub
        ' Every accepted selection change reloads the details for the newly selected debit
        ' account.
        FillDataDebitAccountsDetails()
    End Sub

    Private Sub DataGridViewLoans_SelectionChanged1(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles DataGridViewLoans.SelectionChanged
        ' The guard stops loading details for every row change during the initial fill.
        If Not loaded_data Then Exit Sub
        ' All three calls run on every accepted loan selection change, in this order.
        FillDataLoansDetails()
        FillDataLoansDetails2()
        ViewInterest()

    End Sub

    ''' <summary>
    ''' Opens the interest computation for the selected loan: its last running principal balance
    ''' and the date of its last detail line, with the loan's rate and rate type.
    ''' </summary>
    Private Sub ButtonInterestComputation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterestComputation.Click
        ' AndAlso skips the second count when the loans grid is empty. Both grids must have rows,
        ' because the last detail row and the current loan row are read.
        If DataGridViewLoans.Rows.Count > 0 AndAlso DataGridViewLoansDetails.Rows.Count > 0 Then
            ' The last detail row is used, so its values are the latest only while the grid stays
            ' in its query order by date.
            With DataGridViewLoansDetails.Rows(DataGridViewLoansDetails.Rows.Count - 1)
                fInterestComputation.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                ' This is the last running balance. Example: with detail balances of 1000 and 750,
                ' the dialog gets 750.
                fInterestComputation.principal_last_balance_pass = .Cells("balance_loan").Value
                fInterestComputation.interest_rate_pass = DataGridViewLoans.CurrentRow.Cells("interest_rate").Value
                fInterestComputation.interest_type_pass = DataGridViewLoans.CurrentRow.Cells("interest_type").Value
                ' The date of the last detail line is passed as the last payment date.
                fInterestComputation.last_payment_date_pass = .Cells("doc_date").Value
            End With
            fInterestComputation.ShowDialog()
        End If
    End Sub

End Class
