' Loads one client's record and financial history into the verification form when the form is
' first shown, and binds the client's fields to its controls. The Shown handler creates the data
' adapters, fills the client, image, beneficiary, account, debit-account and loan lists and the
' lookup lists, and then binds each control to a column of myBindingSourceClient. Each FillData
' method clears its dataset, sets its adapter parameters from the shared Client_ID and ProjectID,
' fills, and exposes the new table through a binding source and usually a grid. The account and
' loan detail loaders read the current row of a master grid, query its entries, and write running
' balances back into the detail grid cells. The adapters must exist before any FillData call uses
' them, and loaded_data marks when loading has finished.
Imports PririBex.ModuleCommands
Imports PririBex.ModuleStructures
Imports PririBex.Module2

Partial Public Class frmClientVerification7
    Inherits Form

    ''' <summary>
    ''' Runs when the form is first displayed. It sets the wait cursor and calls DoEvents so the
    ''' cursor change is painted before the slow queries start. Adapters are created first because
    ''' every FillData method below uses them.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Any exception stops the remaining steps at that point, shows its message, and leaves the
        ' form partly loaded. The Finally block restores the cursor in every case.
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            myAdapterClientSelect = CreateAdapterCommands_ClientSelect()
            myAdapterClient = CreateAdapterCommands_Client()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()
            myAdapterBeneficiary = CreateAdapterCommands_Beneficiary()
            myAdapterAccounts = CreateAdapterCommands_Verification_Accounts()
            myAdapterAccountsDetails = CreateAdapterCommands_Verification_AccountsDetails()
            myAdapterDebitAccounts = CreateAdapterCommands_Verification_DebitAccounts()
            myAdapterDebitAccountsDetails = CreateAdapterCommands_Verification_DebitAccountsDetails()
            myAdapterLoans = CreateAdapterCommands_Verification_Loans()
            myAdapterLoanHistory = CreateAdapterCommands_Verification_LoanHistory()

            ' The client-specific fills each return early when Client_ID equals Nothing, so on a
            ' form with no client these datasets keep no table.
            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()
            FillDataAccounts()
            FillDataDebitAccounts()
            FillDataLoans()

            ' The lookup lists are filled before the SelectedValue bindings below are added.
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()

            FillData_Gender()
            FillData_CivilStatus()
            FillDataCollector()

            ' No client table means FillDataClient returned early or failed. The client and image
            ' tables are then loaded with a null or zero id, so the binding source still gets a
            ' table with its columns and the DataBindings.Add calls below can find every column
            ' name.
            If myDataSetClient.Tables.Count <= 0 Then

                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                ' Tables(0) is the table just filled, because Clear removed any earlier table.
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

                myDataSetClientImage.Tables.Clear()
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
                LoadPicture()
            End If


            ' Each control gets one binding to a column of the client table. Adding a second
            ' binding to the same property of the same control throws, so these lines must run
            ' only once for this form instance.
            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceClient, "client_code")
            TextBoxAccountName.DataBindings.Add("Text", myBindingSourceClient, "account_name")
            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceClient, "closed")

            TextBoxLastName.DataBindings.Add("Text", myBindingSourceClient, "lastname")
            TextBoxFirstName.DataBindings.Add("Text", myBindingSourceClient, "firstname")
            TextBoxMidName.DataBindings.Add("Text", myBindingSourceClient, "midname")

            ' Combo boxes bind SelectedValue to the id columns, so the selected item follows the
            ' id stored in the current client row.
            ComboBoxClient_Category.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_category")

            ComboBoxClientType.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_type")

            ComboBoxBranch.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_branch")
            ComboBoxGroup_Area.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgroup_area")
            ComboBoxCluster.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcluster")
            ComboBoxRank.DataBindings.Add("SelectedValue", myBindingSourceClient, "idrank")
            ComboBoxCollector.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcollector")
            ' Date pickers are bound through their Text property rather than Value.
            DateTimePickerMembership.DataBindings.Add("Text", myBindingSourceClient, "membership")

            TextBoxEmployee_Id.DataBindings.Add("Text", myBindingSourceClient, "employee_id")
            TextBoxTIN.DataBindings.Add("Text", myBindingSourceClient, "idno_tin")
            TextBoxStreet.DataBindings.Add("Text", myBindingSourceClient, "street")
            TextBoxTown.DataBindings.Add("Text", myBindingSourceClient, "town")
            TextBoxCity.DataBindings.Add("Text", myBindingSourceClient, "city")
            TextBoxCountry.DataBindings.Add("Text", myBindingSourceClient, "country")
            TextBoxZipcode.DataBindings.Add("Text", myBindingSourceClient, "zipcode")
            DateTimePickerBirthdate.DataBindings.Add("Text", myBindingSourceClient, "birthdate")
            ComboBoxGender.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgender")
            ComboBoxCivilStatus.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcivil_status")
            TextBoxSpouseName.DataBindings.Add("Text", myBindingSourceClient, "spousename")
            TextBoxEducation.DataBindings.Add("Text", myBindingSourceClient, "education")

            TextBoxOccupation.DataBindings.Add("Text", myBindingSourceClient, "occupation")
            TextBoxBusinessName.DataBindings.Add("Text", myBindingSourceClient, "businessname")
            TextBoxBusinessType.DataBindings.Add("Text", myBindingSourceClient, "businesstype")
            TextBoxBusinessStreet.DataBindings.Add("Text", myBindingSourceClient, "businessstreet")
            TextBoxBusinessTown.DataBindings.Add("Text", myBindingSourceClient, "businesstown")
            TextBoxBusinessCity.DataBindings.Add("Text", myBindingSourceClient, "businesscity")
            TextBoxBusinessCountry.DataBindings.Add("Text", myBindingSourceClient, "businesscountry")
            TextBoxBusinessZipcode.DataBindings.Add("Text", myBindingSourceClient, "businesszipcode")
            TextBoxBusinessTelephone.DataBindings.Add("Text", myBindingSourceClient, "businesstelephone")
            TextBoxBusinessFax.DataBindings.Add("Text", myBindingSourceClient, "businessfax")
            TextBoxTelephoneHome.DataBindings.Add("Text", myBindingSourceClient, "telephonehome")
            TextBoxMobilePhone.DataBindings.Add("Text", myBindingSourceClient, "mobilephone")
            TextBoxEmail.DataBindings.Add("Text", myBindingSourceClient, "email")
            TextBoxAtmNumber.DataBindings.Add("Text", myBindingSourceClient, "atm_number")
            DateTimePickerDateCreated.DataBindings.Add("Text", myBindingSourceClient, "date_created")
            DateTimePickerLastUpdate.DataBindings.Add("Text", myBindingSourceClient, "last_update")
            TextBoxCreatedby.DataBindings.Add("Text", myBindingSourceClient, "user_name")

            ' Check boxes bind their lowercase "checked" property. Property names are matched
            ' without regard to case.
            CheckBoxWithVehicle.DataBindings.Add("checked", myBindingSourceClient, "withvehicle")
            CheckBoxExcluded.DataBindings.Add("checked", myBindingSourceClient, "exclude")
            CheckBoxDamayanMember.DataBindings.Add("checked", myBindingSourceClient, "damayan_member")

            TextBoxIncase_name.DataBindings.Add("Text", myBindingSourceClient, "incase_name")
            TextBoxIncase_address.DataBindings.Add("Text", myBindingSourceClient, "incase_address")
            TextBoxIncase_telephone.DataBindings.Add("Text", myBindingSourceClient, "incase_telephone")
            TextBoxIncase_relation.DataBindings.Add("Text", myBindingSourceClient, "incase_relation")

            TextBoxSSSNumber.DataBindings.Add("Text", myBindingSourceClient, "idno_sss")
            TextBoxPasspordID.DataBindings.Add("Text", myBindingSourceClient, "idno_passport")
            TextBoxPassword.DataBindings.Add("Text", myBindingSourceClient, "password")

            DateTimePickerDateChangeStatus.DataBindings.Add("Text", myBindingSourceClient, "date_change_status")
            CheckBoxHealthCare.DataBindings.Add("checked", myBindingSourceClient, "health_care")
            DateTimePickerDateClosed.DataBindings.Add("Text", myBindingSourceClient, "date_closed")

            TextBoxPhilHealth.DataBindings.Add("Text", myBindingSourceClient, "idno_philhealth")
            TextBoxPagIBIG.DataBindings.Add("Text", myBindingSourceClient, "idno_pagibig")

            TextBoxDriversLicense.DataBindings.Add("Text", myBindingSourceClient, "idno_driverslicense")
            TextBoxPNP.DataBindings.Add("Text", myBindingSourceClient, "idno_pnp")
            TextBoxPoliceClearance.DataBindings.Add("Text", myBindingSourceClient, "idno_policeclearance")
            TextBoxPostalID.DataBindings.Add("Text", myBindingSourceClient, "idno_postalid")

            ' The flag is set only after all bindings exist. FillDataLoanHistory clears it while
            ' it reloads and sets it again in its Finally block.
            loaded_data = True

            ' RefreshClient and the cluster list run only when a client table exists.
            ' FillDataCluster receives the group area selected through the binding above, so the
            ' cluster list matches the client's idgroup_area.
            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads the single client row for Client_ID into myBindingSourceClient. It returns without
    ''' touching the dataset when Client_ID equals Nothing.
    ''' </summary>
    Private Sub FillDataClient()
        Try
            If Client_ID = Nothing Then Exit Sub
            ' Clearing first guarantees that Tables(0) below is the newly filled "client" table
            ' and not a leftover one.
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the client's beneficiaries. The grid and the navigator share one binding source, so
    ''' navigator buttons move the grid's current row.
    ''' </summary>
    Private Sub FillDataBeneficiary()
        Try
            If Client_ID = Nothing Then Exit Sub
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
    ''' Loads the client's accounts for the current ProjectID.
    ''' </summary>
    Private Sub FillDataAccounts()
        Try
            If Client_ID = Nothing Then Exit Sub

            ' The details dataset is emptied and its parameter set to null, so details of a
            ' previously selected account are not shown beside the new list.
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value

            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)
            DataGridViewAccounts.DataSource = myBindingSourceAccounts
            ' Makes the first account the current row.
            myBindingSourceAccounts.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the entries of the account in the current row of DataGridViewAccounts and writes a
    ''' running balance into each detail grid row. With no account rows, idaccount_register stays 0
    ''' and that value is sent as the parameter.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Try
            If Client_ID = Nothing Then Exit Sub
            Dim idaccount_register As Integer = Nothing
            ' With otherAccount False as set here, the loop takes the Else branch and the balance
            ' grows by credit minus debit.
            Dim otherAccount As Boolean = False
            If DataGridViewAccounts.Rows.Count > 0 Then
                ' The cell value is converted implicitly to Integer. A failed conversion raises an
                ' exception, which the Catch block reports.
                idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            End If

            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")
            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails

            Dim oDataTableTarget As DataTable

            Dim dblBalance As Double = 0, dblDebit As Double, dblCredit As Double

            oDataTableTarget = myDataSetAccountsDetails.Tables(0)


            ' Row yyy of the table is written to row yyy of the grid, so this relies on the grid
            ' showing rows in table order. Example: credit 100 then debit 30 gives balances 100
            ' and 70.
            For yyy As Integer = 0 To oDataTableTarget.Rows.Count - 1
                dblDebit = oDataTableTarget.Rows(yyy).Item("debit")
                dblCredit = oDataTableTarget.Rows(yyy).Item("credit")
                If otherAccount = True Then
                    dblBalance = dblBalance + dblDebit - dblCredit
                Else
                    dblBalance = dblBalance + dblCredit - dblDebit
                End If

                DataGridViewAccountsDetails.Rows(yyy).Cells("balance").Value = dblBalance
                ' For rows with doc_type "IN", the grid shows the credit amount in the interest
                ' column and zero in credit. The running balance has already counted it as a
                ' credit. All other rows show zero interest.
                If oDataTableTarget.Rows(yyy)("doc_type") = "IN" Then
                    DataGridViewAccountsDetails.Rows(yyy).Cells("credit").Value = 0
                    DataGridViewAccountsDetails.Rows(yyy).Cells("interest").Value = dblCredit
                Else
                    DataGridViewAccountsDetails.Rows(yyy).Cells("interest").Value = 0
                End If
            Next

            oDataTableTarget = Nothing


            ' Moves to the last entry, whose balance cell holds the final running total.
            myBindingSourceAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as FillDataAccounts, but for the client's debit accounts and their details
    ''' dataset.
    ''' </summary>
    Private Sub FillDataDebitAccounts()
        Try
            If Client_ID = Nothing Then Exit Sub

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
    ''' Loads the entries of the current debit account. A null idaccount_register cell leaves the id
    ''' at 0 rather than failing the conversion.
    ''' </summary>
    Private Sub FillDataDebitAccountsDetails()
        Try
            If Client_ID = Nothing Then Exit Sub

            Dim idaccount_register As Integer
            If DataGridViewDebitAccounts.Rows.Count > 0 Then
                If Not IsDBNull(DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value) Then
                    idaccount_register = DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value
                End If
            End If

            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            myAdapterDebitAccountsDetails.Fill(myDataSetDebitAccountsDetails, "accountsdetails")
            myBindingSourceDebitAccountsDetails.DataSource = myDataSetDebitAccountsDetails.Tables(0)
            DataGridViewDebitAccountsDetails.DataSource = myBindingSourceDebitAccountsDetails

            Dim oDataTableTarget As DataTable

            Dim dblBalance As Double = 0, dblDebit As Double, dblCredit As Double

            oDataTableTarget = myDataSetDebitAccountsDetails.Tables(0)


            ' For debit accounts the balance grows by debit minus credit. Example: debit 500 then
            ' credit 200 gives balances 500 and 300.
            For yyy As Integer = 0 To oDataTableTarget.Rows.Count - 1
                dblDebit = oDataTableTarget.Rows(yyy).Item("debit")
                dblCredit = oDataTableTarget.Rows(yyy).Item("credit")
                dblBalance = dblBalance + dblDebit - dblCredit
                DataGridViewDebitAccountsDetails.Rows(yyy).Cells("balance").Value = dblBalance

            Next


            oDataTableTarget = Nothing


            ' Makes the last entry current so the final balance is shown.
            myBindingSourceDebitAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the client's loans for the project. It also empties the loan details dataset, so
    ''' details of a loan from the earlier list are cleared.
    ''' </summary>
    Private Sub FillDataLoans()
        Try
            If Client_ID = Nothing Then Exit Sub

            myDataSetLoansDetails.Tables.Clear()
            myDataSetLoans.Tables.Clear()
            myAdapterLoans.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoans.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoans.Fill(myDataSetLoans, "loans")
            myBindingSourceLoans.DataSource = myDataSetLoans.Tables(0)
            DataGridViewLoans.DataSource = myBindingSourceLoans
            myBindingSourceLoans.MoveFirst()
            ' Sets the column display order. A column name that does not exist in the grid throws,
            ' and the Catch block reports it.
            With DataGridViewLoans
                .Columns("doc_num1").DisplayIndex = 0
                .Columns("short_name").DisplayIndex = 1
                .Columns("total_loan_amount").DisplayIndex = 2
                .Columns("loan_amount").DisplayIndex = 3
                .Columns("date_granted").DisplayIndex = 4
                .Columns("first_paydate").DisplayIndex = 5
                .Columns("maturity").DisplayIndex = 6
                .Columns("amortization").DisplayIndex = 7
                .Columns("terms").DisplayIndex = 8
                .Columns("diminishing").DisplayIndex = 9
                .Columns("addon").DisplayIndex = 10
                .Columns("service_add_on").DisplayIndex = 11
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the client's loan history into its own dataset and grid, with columns ending in _h.
    ''' </summary>
    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = Nothing Then Exit Sub
            ' loaded_data stays False during the reload. The Finally block sets it back to True on
            ' every path, including the early Exit Sub above and any exception.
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
                .Columns("doc_num_h").DisplayIndex = 0
                .Columns("short_name_h").DisplayIndex = 1
                .Columns("total_loan_amount_h").DisplayIndex = 2
                .Columns("date_granted_h").DisplayIndex = 3
                .Columns("maturity_h").DisplayIndex = 4
                .Columns("amortization_h").DisplayIndex = 5
                .Columns("terms_h").DisplayIndex = 6
                .Columns("diminishing_h").DisplayIndex = 7
                .Columns("addon_h").DisplayIndex = 8
                .Columns("service_add_on_h").DisplayIndex = 9

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            loaded_data = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the entries of the loan in the current row of DataGridViewLoans. It first chooses
    ''' general ledger codes from that loan's flags and passes them into a new adapter. It then
    ''' fills the totals text boxes from the entries.
    ''' </summary>
    Private Sub FillDataLoansDetails()
        Try
            If Client_ID = Nothing Then Exit Sub

            Dim GL As GL_INFO = Nothing
            Dim idloan As Integer
            Dim strInterestCode As String = ""
            Dim strOtherCode As String = ""
            Dim strServiceCode As String = ""
            Dim strFinesCode As String = ""
            Dim blnAddOn As Boolean = False
            Dim blnServiceAddOn As Boolean = False
            Dim blnDiminishing As Boolean = False

            ' With no loan rows, idloan stays 0 and all code strings keep their initial values.
            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                strInterestCode = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                blnAddOn = DataGridViewLoans.CurrentRow.Cells("addon").Value
                blnServiceAddOn = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                blnDiminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value

                ' GL holds the code set looked up from the loan's idgl41 code. The idgl41 code
                ' itself is used as the interest code passed to the adapter.
                GL = GetGLCodeName(strInterestCode)

                ' For a diminishing loan, only the diminishing interest code is chosen and the
                ' service code is left as initialized. Otherwise the add-on flag selects
                ' interest_code and the service add-on flag selects service_code; a flag that is
                ' off leaves its code as initialized.
                If blnDiminishing = True Then
                    strOtherCode = GL.interest_code_dim
                Else
                    If blnAddOn = True Then
                        'this is fix rate but data is diminishing
                        If blnDiminishing = True Then
                            strOtherCode = GL.interest_code_dim
                        Else
                            strOtherCode = GL.interest_code
                        End If
                    End If
                    If blnServiceAddOn = True Then
                        If blnDiminishing = True Then
                            strServiceCode = GL.service_code_dim
                        Else
                            strServiceCode = GL.service_code
                        End If
                    End If
                End If

                ' The fines code is taken from GL whenever a loan row exists, whatever the flags
                ' are.
                strFinesCode = GL.fines_code
            End If


            myDataSetLoansDetails.Tables.Clear()
            ' The adapter is rebuilt on each call because the chosen codes are passed in when it
            ' is created. A parameter change alone would not be enough.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(strInterestCode, strOtherCode, strServiceCode, strFinesCode)

            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails


            Dim oDataTableTarget As DataTable

            Dim dblBalanceLoan As Double = 0, dblDebit As Double = 0, dblCredit As Double = 0
            Dim dblBalanceLoanPaid As Double = 0, dblCreditLoanPaid As Double = 0

            oDataTableTarget = myDataSetLoansDetails.Tables(0)


            ' balance_loan is the running debit minus credit, and item_no is the zero-based row
            ' index. Example: debit 5000 then credit 1000 gives balances 5000 and 4000, total
            ' debit 5000, total credit 1000, and a principal balance of 4000.
            For yyy As Integer = 0 To oDataTableTarget.Rows.Count - 1
                dblDebit = oDataTableTarget.Rows(yyy).Item("debit")
                dblCredit = oDataTableTarget.Rows(yyy).Item("credit")

                dblBalanceLoan = dblBalanceLoan + dblDebit - dblCredit
                DataGridViewLoansDetails.Rows(yyy).Cells("balance_loan").Value = dblBalanceLoan

                DataGridViewLoansDetails.Rows(yyy).Cells("item_no").Value = yyy

                dblBalanceLoanPaid = dblBalanceLoanPaid + dblDebit
                dblCreditLoanPaid = dblCreditLoanPaid + dblCredit
            Next
            ' Totals are shown with two decimals, a leading zero and digit grouping. Negative
            ' values appear in parentheses.
            TextBoxDebitBalance.Text = FormatNumber(dblBalanceLoanPaid, 2, True, True)
            TextBoxCreditBalance.Text = FormatNumber(dblCreditLoanPaid, 2, True, True)
            TextBoxPrincipalBalance.Text = FormatNumber(dblBalanceLoan, 2, True, True)

            oDataTableTarget = Nothing


            ' Makes the last entry current so its balance_loan shows the remaining principal.
            myBindingSourceLoansDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills myDataSetLoansDetails2 for the current loan, using a separate adapter built from codes
    ''' chosen here. No grid or binding source is attached in this method.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try
            If Client_ID = Nothing Then Exit Sub

            Dim GL As GL_INFO = Nothing
            Dim idloan As Integer
            Dim strPrincipalCode As String = ""
            Dim strInterestCode As String = ""
            Dim strServiceCode As String = ""
            Dim strFinesCode As String = ""
            Dim blnAddOn As Boolean = False
            Dim blnDiminishing As Boolean = False

            ' Unlike FillDataLoansDetails, the interest and service codes here depend only on the
            ' diminishing flag: the _dim codes when it is set and the plain codes otherwise. The
            ' idgl41 code is passed as the principal code.
            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                blnDiminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                strPrincipalCode = DataGridViewLoans.CurrentRow.Cells("idgl41").Value

                GL = GetGLCodeName(strPrincipalCode)

                If blnDiminishing = True Then
                    strInterestCode = GL.interest_code_dim
                    strServiceCode = GL.service_code_dim
                Else
                    strInterestCode = GL.interest_code
                    strServiceCode = GL.service_code
                End If
                strFinesCode = GL.fines_code
            End If


            myDataSetLoansDetails2.Tables.Clear()
            ' The adapter is recreated on each call because the four codes are part of its
            ' construction.
            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit_3(strPrincipalCode, strInterestCode, strServiceCode, strFinesCode)
            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
