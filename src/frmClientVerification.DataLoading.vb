' Loads one client's records into a read-only verification form, with the client header, photo,
' beneficiaries, savings and debit accounts, current loans and loan history. Load reads the user's
' rights, seeds or reads the privacy project variables and disables printing on plan "B". Shown
' then builds every adapter except the loan-detail one, fills the master tables and lookups, and
' binds the header controls. The adapters must exist before any FillData method runs, and the
' header bindings need a client table with columns. Each detail loader reads its master grid's
' current row, refills its own dataset and writes a running balance into the grid's cells by row
' position.
Imports MySql.Data.MySqlClient


Partial Public Class frmClientVerification
    Inherits Form

    ''' <summary>
    ''' Rights are read before anything else, so later handlers can check AddRight and
    ''' privacy_Right. Selecting each tab page in turn makes every page show once, so its child
    ''' controls are created before grids and bindings use them. TabPageLoanCurrent is selected last
    ''' and stays the visible tab. The general panel is disabled because the header fields are for
    ''' display only.
    ''' </summary>
    Private Sub frmClient_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        privacy_Right = GetAddRight(gsUserID, "PRIVACY ACCOUNT")
        TabControl1.SelectedTab = TabPageLoanHistory
        TabControl1.SelectedTab = TabPageAccounts
        TabControl1.SelectedTab = TabPageGeneral
        TableLayoutPanelGeneral.Enabled = False
        TabControl1.SelectedTab = TabPageDebitAccounts
        TabControl1.SelectedTab = TabPageLoanCurrent
        DataGridViewLoans.Dock = DockStyle.Fill
        DataGridViewLoansDetails.Dock = DockStyle.Fill
        DataGridViewLoanHistory.Dock = DockStyle.Fill
        DataGridViewLoanHistoryDetail.Dock = DockStyle.Fill
        DataGridViewAccounts.Dock = DockStyle.Fill
        DataGridViewAccountsDetails.Dock = DockStyle.Fill
        DataGridViewDebitAccounts.Dock = DockStyle.Fill
        DataGridViewDebitAccountsDetails.Dock = DockStyle.Fill

        ButtonStatement.Text = "Statement" & vbNewLine & "Monthly"
        ButtonStatement2.Text = "Statement" & vbNewLine & "Period Range"
        ' The loan-detail balance is written into grid cells by row index, so these columns are
        ' made non-sortable. This keeps the grid order equal to the table order.
        For Each col As DataGridViewColumn In DataGridViewLoansDetails.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'PRIVACY_ACCOUNT_SETTINGS
        Dim result As String = Nothing
        ' In VB, comparing a String with "= Nothing" is also true for an empty string. A missing
        ' key and a blank value are therefore both seeded with "False". If the save fails, a
        ' message is shown and the field keeps whatever value it already had.
        result = GetVariableValues("project_privacy_account_check")
        If result = Nothing Then
            If SetVariableValues("project_privacy_account_check", "False") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_check = False
            End If

        Else
            ' Every stored value except "False" turns the check on; the match ignores case and
            ' surrounding spaces. For example, " false " gives False, while "0" or "No" gives
            ' True.
            privacy_account_check = Not result.Trim().Equals("False", StringComparison.OrdinalIgnoreCase)
        End If

        result = Nothing
        result = GetVariableValues("project_privacy_account_amount")
        If result = Nothing Then
            If SetVariableValues("project_privacy_account_amount", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount = 0
            End If

        Else
            ' CDbl parses with the current culture, so a stored "1500" becomes 1500.0. A blank
            ' value never reaches this line because it takes the seeding branch above.
            privacy_account_amount = CDbl(result)
        End If

        result = Nothing
        result = GetVariableValues("project_privacy_account_amount2")
        If result = Nothing Then
            If SetVariableValues("project_privacy_account_amount2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount2 = 0
            End If

        Else
            privacy_account_amount2 = CDbl(result)
        End If

        result = Nothing
        result = GetVariableValues("project_privacy_account_amount3")
        If result = Nothing Then
            If SetVariableValues("project_privacy_account_amount3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount3 = 0
            End If

        Else
            privacy_account_amount3 = CDbl(result)
        End If

        result = Nothing
        result = GetVariableValues("project_privacy_account_1")
        If result = Nothing Then
            If SetVariableValues("project_privacy_account_1", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                ' The key is seeded with the text "0", but the field is set to Nothing, not "0",
                ' for this session. Later loads read the stored "0" back into the field.
                privacy_account_1 = Nothing
            End If

        Else
            privacy_account_1 = result
        End If

        result = Nothing
        result = GetVariableValues("project_privacy_account_2")
        If result = Nothing Then
            If SetVariableValues("project_privacy_account_2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_2 = Nothing
            End If

        Else
            privacy_account_2 = result
        End If

        result = Nothing
        result = GetVariableValues("project_privacy_account_3")
        If result = Nothing Then
            If SetVariableValues("project_privacy_account_3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_3 = Nothing
            End If

        Else
            privacy_account_3 = result
        End If

        ModuleAlert.V4_Alert_Net("VERIFICATION-3")


        ' On subscription plan "B", the passbook, custom print, ledger and plain print buttons are
        ' all disabled.
        If gsSubscription_Plan = "B" Then
            ButtonPassbookLoanCustom.Enabled = False
            ButtonPassbookLoanCustom2.Enabled = False
            ButtonPrintCustom.Enabled = False
            ButtonPrintLedger.Enabled = False
            ButtonPrintLedgerLoan.Enabled = False
            ButtonPrintLedgerLoan2.Enabled = False
            ButtonPrint.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The wait cursor is set and DoEvents lets the form repaint before the slow database work
    ''' starts. Work is done here rather than in Load, so the window is already visible. Any
    ''' exception is shown once in a message box, and Finally restores the cursor.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' The adapters are created here, before the fills, because every FillData method
            ' writes parameters into its adapter's SelectCommand. The loan-detail adapter is not
            ' made here. FillDataLoansDetails builds it for each loan, since its command takes
            ' that loan's GL codes.
            myAdapterClientSelect = CreateAdapterCommands_ClientSelect()

            myAdapterClient = CreateAdapterCommands_Client()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()
            myAdapterBeneficiary = CreateAdapterCommands_Beneficiary()
            myAdapterAccounts = CreateAdapterCommands_Verification_Accounts()
            myAdapterAccountsDetails = CreateAdapterCommands_Verification_AccountsDetails()
            myAdapterDebitAccounts = CreateAdapterCommands_Verification_DebitAccounts()
            myAdapterDebitAccountsDetails = CreateAdapterCommands_Verification_DebitAccountsDetails()
            myAdapterLoans = CreateAdapterCommands_Verification_Loans_New()
            myAdapterLoanHistory = CreateAdapterCommands_Verification_LoanHistory()

            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()
            FillDataAccounts()
            FillDataDebitAccounts()
            FillDataLoans()
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()

            ' FillDataClient leaves the dataset without tables when Client_ID is 0, or when its
            ' fill failed. In that case, empty client and image tables are loaded with a null id
            ' and an id of 0. This gives the bindings below a table with columns, so the form
            ' opens blank instead of failing on unknown columns.
            If myDataSetClient.Tables.Count > 0 Then
            Else

                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

                myDataSetClientImage.Tables.Clear()
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

                LoadPicture()
            End If

            ' Bindings are added only once here. Adding a second binding to the same control
            ' property raises an ArgumentException, so this block must not run twice on the same
            ' controls.
            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceClient, "client_code")
            TextBoxAccountName.DataBindings.Add("Text", myBindingSourceClient, "account_name")
            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceClient, "closed")
            TextBoxLastName.DataBindings.Add("Text", myBindingSourceClient, "lastname")
            TextBoxFirstName.DataBindings.Add("Text", myBindingSourceClient, "firstname")
            TextBoxMidName.DataBindings.Add("Text", myBindingSourceClient, "midname")
            ComboBoxClient_Category.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_category")
            ComboBoxClientType.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_type")
            ComboBoxBranch.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_branch")

            ComboBoxGroup_Area.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgroup_area")
            ComboBoxCluster.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcluster")
            ComboBoxRank.DataBindings.Add("SelectedValue", myBindingSourceClient, "idrank")
            DateTimePickerMembership.DataBindings.Add("Text", myBindingSourceClient, "membership")
            TextBoxEmployee_Id.DataBindings.Add("Text", myBindingSourceClient, "employee_id")

            ' loaded_data becomes True only after the bindings exist. FillDataLoanHistory clears
            ' it during its refill and sets it back afterwards.
            loaded_data = True

            ' On both paths above, the client dataset normally has a table by now, so this refresh
            ' runs unless a fill raised. The cluster list is filled for the group area the binding
            ' has just selected.
            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' With Client_ID 0 the dataset is left untouched, which sends Shown to its empty-table
    ''' fallback. Errors are shown and swallowed, so the caller carries on.
    ''' </summary>
    Private Sub FillDataClient()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If

            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With Client_ID 0 the beneficiary grid and navigator get no data source at all.
    ''' </summary>
    Private Sub FillDataBeneficiary()
        Try


            If Client_ID = 0 Then
                Exit Sub
            End If

            myDataSetBeneficiary.Tables.Clear()
            myAdapterBeneficiary.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterBeneficiary.Fill(myDataSetBeneficiary, "beneficiary")
            myBindingSourceBeneficiary.DataSource = myDataSetBeneficiary.Tables(0)
            DataGridViewBeneficiary.DataSource = myBindingSourceBeneficiary
            BindingNavigatorBeneficiary.BindingSource = myBindingSourceBeneficiary
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The detail dataset is cleared and its id set to DBNull first, so a previous account's
    ''' entries never show beside a new account list. There is no Client_ID guard here, so a client
    ''' id of 0 is sent to the query as is. MoveFirst makes the first account the current row, which
    ''' is the row FillDataAccountsDetails reads.
    ''' </summary>
    Private Sub FillDataAccounts()
        Try
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value

            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)
            DataGridViewAccounts.DataSource = myBindingSourceAccounts
            myBindingSourceAccounts.MoveFirst()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The register id comes from the accounts grid's current row and stays 0 when the grid is
    ''' empty. The balance is kept as a running total in table order and written to grid row i. This
    ''' relies on grid rows matching table rows one for one.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Try
            Dim dbalance As Double
            Dim idaccount_register As Integer
            Dim ddebit, dcredit As Double
            Dim CREDIT_FORMULA As Boolean = False

            If DataGridViewAccounts.Rows.Count > 0 Then
                idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            End If

            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")
            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails

            With myDataSetAccountsDetails.Tables(0)
                dbalance = 0
                ddebit = 0
                dcredit = 0
                For i As Integer = 0 To .Rows.Count - 1
                    ddebit = .Rows(i).Item("debit")
                    dcredit = .Rows(i).Item("credit")
                    ' CREDIT_FORMULA is always False here, so the balance is the running sum of
                    ' credit minus debit. For example, rows with credit 1000, then debit 200, then
                    ' credit 50 give balances of 1000, 800 and 850.
                    If CREDIT_FORMULA Then
                        dbalance = dbalance + (ddebit - dcredit)
                    Else
                        dbalance = dbalance + (dcredit - ddebit)
                    End If
                    DataGridViewAccountsDetails.Rows(i).Cells.Item("balance").Value = dbalance
                    ' Rows of type "IN" still add their credit to the balance. Their amount is
                    ' then moved for display from the credit column to the interest column. For
                    ' example, an "IN" row with credit 50 shows credit 0 and interest 50, and the
                    ' balance still rises by 50. Every other row shows interest 0.
                    If .Rows(i).Item("doc_type") = "IN" Then
                        DataGridViewAccountsDetails.Rows(i).Cells.Item("credit").Value = 0
                        DataGridViewAccountsDetails.Rows(i).Cells.Item("interest").Value = dcredit
                    Else
                        DataGridViewAccountsDetails.Rows(i).Cells.Item("interest").Value = 0
                    End If
                Next
            End With

            ' MoveLast leaves the newest entry, whose balance is the final total, as the current
            ' row.
            myBindingSourceAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like FillDataAccounts, except it stops when Client_ID is 0. It fills its own datasets,
    ''' so savings and debit accounts never share rows.
    ''' </summary>
    Private Sub FillDataDebitAccounts()
        Try

            If Client_ID = 0 Then
                Exit Sub
            End If

            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value

            myDataSetDebitAccounts.Tables.Clear()
            myAdapterDebitAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDebitAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterDebitAccounts.Fill(myDataSetDebitAccounts, "accounts")
            myBindingSourceDebitAccounts.DataSource = myDataSetDebitAccounts.Tables(0)
            DataGridViewDebitAccounts.DataSource = myBindingSourceDebitAccounts
            myBindingSourceDebitAccounts.MoveFirst()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A DBNull register id leaves idaccount_register at 0, so the query runs for id 0 and usually
    ''' returns no rows. The sign here is the reverse of savings: the balance is debit minus credit.
    ''' For example, debit 500 and then credit 200 give 500 and then 300.
    ''' </summary>
    Private Sub FillDataDebitAccountsDetails()
        Try

            Dim dbalance As Double
            Dim idaccount_register As Integer
            Dim ddebit, dcredit As Double

            If Client_ID = 0 Then
                Exit Sub
            End If

            If DataGridViewDebitAccounts.Rows.Count > 0 Then
                If IsDBNull(DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value) Then
                Else
                    idaccount_register = DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value
                End If

            End If

            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            myAdapterDebitAccountsDetails.Fill(myDataSetDebitAccountsDetails, "accountsdetails")
            myBindingSourceDebitAccountsDetails.DataSource = myDataSetDebitAccountsDetails.Tables(0)
            DataGridViewDebitAccountsDetails.DataSource = myBindingSourceDebitAccountsDetails

            With myDataSetDebitAccountsDetails.Tables(0)
                dbalance = 0
                ddebit = 0
                dcredit = 0
                For i As Integer = 0 To .Rows.Count - 1
                    ddebit = .Rows(i).Item("debit")
                    dcredit = .Rows(i).Item("credit")
                    dbalance = dbalance + (ddebit - dcredit)
                    DataGridViewDebitAccountsDetails.Rows(i).Cells.Item("balance").Value = dbalance
                Next
            End With

            myBindingSourceDebitAccountsDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The loan-detail dataset is cleared together with the loan list, so no details from an
    ''' earlier loan remain. The display indexes are set from 0 upward, which leaves the ten listed
    ''' columns first, in that order. If any named column is missing, the exception is caught and
    ''' shown after the grid is already bound.
    ''' </summary>
    Private Sub FillDataLoans()

        Try

            If Client_ID = 0 Then
                Exit Sub
            End If

            myDataSetLoansDetails.Tables.Clear()
            myDataSetLoans.Tables.Clear()
            myAdapterLoans.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoans.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoans.Fill(myDataSetLoans, "loans")
            myBindingSourceLoans.DataSource = myDataSetLoans.Tables(0)
            DataGridViewLoans.DataSource = myBindingSourceLoans
            myBindingSourceLoans.MoveFirst()
            With DataGridViewLoans
                .Columns("doc_num1").DisplayIndex = 0
                .Columns("short_name").DisplayIndex = 1
                .Columns("total_loan_amount").DisplayIndex = 2
                .Columns("date_granted").DisplayIndex = 3
                .Columns("maturity").DisplayIndex = 4
                .Columns("amortization").DisplayIndex = 5
                .Columns("terms").DisplayIndex = 6
                .Columns("diminishing").DisplayIndex = 7
                .Columns("addon").DisplayIndex = 8
                .Columns("service_add_on").DisplayIndex = 9

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' loaded_data is False while the history refills. The Finally block sets it back to True on
    ''' success, on error, and also on the Client_ID 0 early exit, because Exit Sub inside Try still
    ''' runs Finally.
    ''' </summary>
    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If

            loaded_data = False

            myDataSetLoanHistoryDetails.Tables.Clear()
            myDataSetLoanHistory.Tables.Clear()
            myAdapterLoanHistory.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoanHistory.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoanHistory.Fill(myDataSetLoanHistory, "loans")
            myBindingSourceLoanHistory.DataSource = myDataSetLoanHistory.Tables(0)
            DataGridViewLoanHistory.DataSource = myBindingSourceLoanHistory
            myBindingSourceLoanHistory.MoveFirst()

            With DataGridViewLoanHistory
                .Columns("doc_num_history").DisplayIndex = 0
                .Columns("short_name_history").DisplayIndex = 1
                .Columns("total_loan_amount_history").DisplayIndex = 2
                .Columns("date_granted_history").DisplayIndex = 3
                .Columns("maturity_history").DisplayIndex = 4
                .Columns("amortization_history").DisplayIndex = 5
                .Columns("terms_history").DisplayIndex = 6
                .Columns("diminishing_history").DisplayIndex = 7
                .Columns("addon_history").DisplayIndex = 8
                .Columns("service_add_on_history").DisplayIndex = 9
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            loaded_data = True
        End Try
    End Sub
    ''' <summary>
    ''' The GL codes are taken from the current loan row's idgl41 record, and they decide which
    ''' entries the detail query returns. Diminishing loans use only the diminishing interest code,
    ''' and their service code stays "". Otherwise addon selects interest_code and service_add_on
    ''' selects service_code. The inner diminishing checks are always False in that branch. For
    ''' example, addon=True, service_add_on=True and diminishing=False give interest_code and
    ''' service_code. A loan with neither flag set gets "" for both. The fines code is taken
    ''' whenever a loan row exists.
    ''' </summary>
    Private Sub FillDataLoansDetails()
        Try

            Dim principal_balance As Double
            Dim idloan As Integer
            Dim dcredit, ddebit As Double
            Dim sGLInterestReceivable As String
            Dim sGLServiceCharge, sGLServiceChargeDim As String
            Dim sGLFines As String
            Dim addon, service_add_on, diminishing As Boolean

            Dim gls41info As ModuleStructures.GL_INFO = Nothing
            If Client_ID = 0 Then
                Exit Sub
            End If

            sGLServiceCharge = ""
            sGLInterestReceivable = ""
            sGLServiceChargeDim = ""
            sGLFines = ""
            addon = False
            service_add_on = False
            diminishing = False

            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                sGLServiceCharge = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                gls41info = GetGLCodeName(sGLServiceCharge)

                If diminishing Then
                    sGLInterestReceivable = gls41info.interest_code_dim
                Else
                    If addon Then
                        If diminishing Then
                            sGLInterestReceivable = gls41info.interest_code_dim
                        Else
                            sGLInterestReceivable = gls41info.interest_code
                        End If
                    End If
                    If service_add_on Then
                        If diminishing Then
                            sGLServiceChargeDim = gls41info.service_code_dim
                        Else
                            sGLServiceChargeDim = gls41info.service_code
                        End If
                    End If
                End If

                sGLFines = gls41info.fines_code
            End If

            myDataSetLoansDetails.Tables.Clear()
            ' The adapter is rebuilt on every call, because the four GL codes go into its
            ' construction and only @idloan is set as a parameter.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(sGLServiceCharge, sGLInterestReceivable, sGLServiceChargeDim, sGLFines)
            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            ' The principal balance is a running sum of debit minus credit. item_no is the
            ' zero-based row position. For example, a disbursement with debit 10000, then a
            ' payment with credit 2500, give balances of 10000 and 7500, with item numbers 0 and
            ' 1.
            With myDataSetLoansDetails.Tables(0)
                principal_balance = 0
                ddebit = 0
                dcredit = 0
                For i As Integer = 0 To .Rows.Count - 1
                    ddebit = .Rows(i).Item("debit")
                    dcredit = .Rows(i).Item("credit")
                    principal_balance = principal_balance + (ddebit - dcredit)
                    DataGridViewLoansDetails.Rows(i).Cells.Item("balance_loan").Value = principal_balance
                    DataGridViewLoansDetails.Rows(i).Cells.Item("item_no").Value = (i)
                Next
            End With

            ' The final running balance is shown with 2 decimals and a leading zero, and negative
            ' values appear in parentheses. For example, -500 shows as "(500.00)". Digit grouping
            ' follows the system default. An empty loan gives "0.00".
            TextBoxPrincipalBalance.Text = FormatNumber(principal_balance, 2, TriState.True, TriState.True, TriState.UseDefault)
            myBindingSourceLoansDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Loads loan details through the three-code adapter and picks codes only by the diminishing
    ''' flag. Diminishing loans get both diminishing codes, and every other loan gets both plain
    ''' codes, whatever addon and service_add_on say. No fines code is used, and no balance, item
    ''' number or principal total is written.
    ''' </summary>
    Private Sub FillDataLoansDetails_ORIG()
        Try

            Dim idloan As Integer
            Dim sGLInterestReceivable As String
            Dim sGLServiceCharge, sGLServiceChargeDim As String
            Dim addon, service_add_on, diminishing As Boolean
            Dim gls41info As ModuleStructures.GL_INFO = Nothing

            If Client_ID = 0 Then
                Exit Sub
            End If

            sGLServiceCharge = ""
            sGLInterestReceivable = ""
            sGLServiceChargeDim = ""
            addon = False
            service_add_on = False
            diminishing = False

            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                sGLServiceCharge = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                gls41info = GetGLCodeName(sGLServiceCharge)

                If diminishing Then
                    sGLInterestReceivable = gls41info.interest_code_dim
                    sGLServiceChargeDim = gls41info.service_code_dim
                Else
                    sGLInterestReceivable = gls41info.interest_code
                    sGLServiceChargeDim = gls41info.service_code
                End If

            End If

            myDataSetLoansDetails.Tables.Clear()
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails(sGLServiceCharge, sGLInterestReceivable, sGLServiceChargeDim)
            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails
            myBindingSourceLoansDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
