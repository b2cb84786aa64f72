' Loads one client's record and related accounts, debit accounts, loans and beneficiaries into a
' verification form, and binds the form's controls to the client row. The Shown handler builds the
' data adapters, runs the FillData methods, adds the control bindings and only then sets
' loaded_data. Each FillData method stops early when Client_ID is 0 and otherwise clears its
' DataSet, sets the adapter's parameters, fills a single table and binds it through its
' BindingSource. The detail methods take their key from the current row of the matching master
' grid, so the master grid has to be filled and positioned first. They then walk the loaded rows
' in order and write running balances back into the detail grid's cells.
Imports MySql.Data.MySqlClient
Partial Public Class frmClientVerification6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form is first displayed. Adapters have to exist before any FillData call,
    ''' because each fill writes into its adapter's SelectCommand parameters.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Processes pending messages so the wait cursor and the form's first paint appear
            ' before the database loads start.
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

            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()
            FillDataAccounts()
            FillDataDebitAccounts()
            FillDataLoans()

            ' The lookup lists are loaded before the bindings below, so a combo box bound through
            ' SelectedValue has items to match the client's id against. The cluster list is the
            ' exception and is filled last, from the selected group area.
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()
            FillData_Gender()
            FillData_CivilStatus()
            FillDataCollector()

            ' No tables means FillDataClient exited because Client_ID is 0, or its fill failed.
            ' The client query is then run with a null id so a "client" table with its columns
            ' still exists, because every DataBindings.Add below names a column of Tables(0).
            If myDataSetClient.Tables.Count <= 0 Then
                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
                'CLIENT IMAGE
                myDataSetClientImage.Tables.Clear()
                ' The image table gets the same fallback treatment, filled with id 0 and passed to
                ' LoadPicture so the picture area has a table behind it.
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
                LoadPicture()
            End If

            ' Shown is raised only the first time a form is displayed, so each control gets its
            ' binding once. A second Add on the same property of the same control would throw.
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
            ComboBoxCollector.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcollector")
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

            ' Set only after every binding exists. FillDataLoanHistory clears this flag while it
            ' rebinds its grid and restores it afterwards.
            loaded_data = True
            ' Once the fallback at the top has run, a client table is present whenever this line
            ' is reached. ComboBoxGroup_Area.SelectedValue comes from the idgroup_area binding
            ' added above, so the cluster list is filtered by the loaded client's area.
            If (myDataSetClient.Tables.Count > 0) Then
                RefreshClient()
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If
        Catch ex As Exception
            ' An exception anywhere above skips every later step, including the remaining bindings
            ' and setting loaded_data.
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit path, so the wait cursor is always removed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#Region "DATA"
    'DATA MANIPULATION
    Private Sub FillDataClient()
        ' Loads the single client row for Client_ID. When Client_ID is 0 it leaves the dataset
        ' without tables, which the Shown handler detects and handles with its fallback.
        Try
            If Client_ID = 0 Then Exit Sub
            ' Removing the old table makes Fill create a fresh "client" table instead of adding
            ' rows to the previous one, so Tables(0) is exactly this result.
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the client's beneficiaries. The same BindingSource drives both the grid and the
    ''' navigator, so moving through either one keeps them in step.
    ''' </summary>
    Private Sub FillDataBeneficiary()
        Try
            If Client_ID = 0 Then Exit Sub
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
    ''' Loads the client's accounts for the current ProjectID, then places the current row on the
    ''' first account so a later FillDataAccountsDetails call has a CurrentRow to read.
    ''' </summary>
    Private Sub FillDataAccounts()
        Try
            If Client_ID = 0 Then Exit Sub

            ' Drops the previous account's detail table and nulls its parameter before the account
            ' list is reloaded. This keeps old detail rows from being kept in that dataset for a
            ' different client.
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
    ''' Loads the transactions of the account selected in DataGridViewAccounts and writes a running
    ''' balance into each row's "balance" cell. Rows with doc_type "IN" have their credit amount
    ''' shown in the interest column instead.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Try
            If Client_ID = 0 Then Exit Sub

            ' signed is always False here, so every row takes the credit-minus-debit branch.
            Dim signed As Boolean = False
            Dim idaccount_register As Integer
            ' If the account grid is empty, idaccount_register keeps its default of 0 and the
            ' detail query is run with 0.
            If DataGridViewAccounts.Rows.Count > 0 Then idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value

            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")
            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails

            With myDataSetAccountsDetails.Tables(0)
                Dim balance As Double = 0
                Dim debit As Double = 0
                Dim credit As Double = 0

                ' Rows are handled in table order, and grid row i is assumed to match table row i.
                ' Sorting the grid first would put balances against the wrong rows.
                For i = 0 To .Rows.Count - 1
                    debit = .Rows(i)("debit")
                    credit = .Rows(i)("credit")

                    'CHECKINGS
                    If signed Then
                        balance = balance + (debit - credit)
                    Else
                        ' Credits raise the balance and debits lower it. For example, a row with
                        ' credit 500 and then a row with debit 200 show balances 500 and 300.
                        balance = balance + (credit - debit)
                    End If

                    DataGridViewAccountsDetails.Rows(i).Cells("balance").Value = balance

                    ' For an "IN" row the credit cell is set to 0 and the amount is moved to the
                    ' interest cell. The balance above already used the local credit value, so it
                    ' still includes that amount. For example, credit 25 shows credit 0, interest
                    ' 25, and the balance rises by 25.
                    If .Rows(i)("doc_type") = "IN" Then
                        DataGridViewAccountsDetails.Rows(i).Cells("credit").Value = 0
                        DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = credit
                    Else
                        DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = 0
                    End If
                Next
            End With
            ' Selects the last row, whose balance cell holds the final running total.
            myBindingSourceAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillDataAccounts, for the debit-type accounts. The current row is placed on
    ''' the first entry so FillDataDebitAccountsDetails can read it.
    ''' </summary>
    Private Sub FillDataDebitAccounts()
        Try
            If Client_ID = 0 Then Exit Sub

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
    ''' Loads the entries of the selected debit account and writes running balances, using the
    ''' opposite sign to the savings details.
    ''' </summary>
    Private Sub FillDataDebitAccountsDetails()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim idaccount_register As Integer
            If DataGridViewDebitAccounts.Rows.Count > 0 Then
                ' A null idaccount_register leaves the key at 0 rather than assigning DBNull to an
                ' Integer.
                If Not IsDBNull(DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value) Then
                    idaccount_register = DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value
                End If
            End If

            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            myAdapterDebitAccountsDetails.Fill(myDataSetDebitAccountsDetails, "accountsdetails")
            myBindingSourceDebitAccountsDetails.DataSource = myDataSetDebitAccountsDetails.Tables(0)
            DataGridViewDebitAccountsDetails.DataSource = myBindingSourceDebitAccountsDetails

            With myDataSetDebitAccountsDetails.Tables(0)
                Dim balance As Double = 0
                Dim debit As Double = 0
                Dim credit As Double = 0

                For i = 0 To .Rows.Count - 1
                    debit = .Rows(i)("debit")
                    credit = .Rows(i)("credit")

                    'CHECKINGS
                    balance = balance + debit - credit

                    DataGridViewDebitAccountsDetails.Rows(i).Cells("balance").Value = balance
                Next
            End With
            myBindingSourceDebitAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the client's loans for ProjectID and moves to the first loan, which
    ''' FillDataLoansDetails reads from the grid's CurrentRow.
    ''' </summary>
    Private Sub FillDataLoans()
        Try
            If Client_ID = 0 Then Exit Sub

            ' The old loan-detail tables are cleared together with the loan list, so no detail
            ' rows stay in that dataset from another loan.
            myDataSetLoansDetails.Tables.Clear()
            myDataSetLoans.Tables.Clear()
            myAdapterLoans.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoans.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoans.Fill(myDataSetLoans, "loans")
            myBindingSourceLoans.DataSource = myDataSetLoans.Tables(0)
            DataGridViewLoans.DataSource = myBindingSourceLoans
            myBindingSourceLoans.MoveFirst()


            ' Sets the display order of the loan grid's columns. Each name must be one of the
            ' query's columns, or Columns returns Nothing and the exception ends in the message
            ' box.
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
    ''' Loads the client's full loan history into its own grid, using the "_h" column names for
    ''' ordering.
    ''' </summary>
    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = 0 Then Exit Sub

            ' Cleared while the grid's data source is replaced. The Finally block sets it back to
            ' True on every exit, including the early Exit Sub and after an exception.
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
    ''' Builds the ledger for the selected loan. The loan's idgl41, its addon, service_add_on and
    ''' diminishing flags, and the GL codes from GetGLCodeName decide which codes the detail query
    ''' uses.
    ''' </summary>
    Private Sub FillDataLoansDetails()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim gl_info As New GL_INFO
            Dim idloan As Integer
            Dim idgl41, idinstallment, idservice, idfines As String
            idgl41 = "" : idinstallment = "" : idservice = "" : idfines = ""
            Dim addon, service_add_on, diminishing As Boolean
            addon = False : service_add_on = False : diminishing = False

            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value

                gl_info = GetGLCodeName(idgl41)
                ' A diminishing loan takes only the diminishing interest code, and idservice stays
                ' empty. Otherwise addon picks interest_code and service_add_on picks
                ' service_code. For example, a non-diminishing loan with addon True and
                ' service_add_on False gets interest_code, and idservice stays empty.
                If diminishing Then
                    idinstallment = gl_info.interest_code_dim
                Else
                    If addon Then
                        If diminishing Then idinstallment = gl_info.interest_code_dim Else idinstallment = gl_info.interest_code
                    End If
                    If service_add_on Then
                        If diminishing Then idservice = gl_info.service_code_dim Else idservice = gl_info.service_code
                    End If
                End If

                ' The fines code is taken whenever a loan row exists, whatever the flags are.
                idfines = gl_info.fines_code

            End If
            myDataSetLoansDetails.Tables.Clear()

            ' The adapter is rebuilt on every call because its command depends on these codes.
            ' When no loan is selected, every code is empty and idloan is 0.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(idgl41, idinstallment, idservice, idfines)
            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            With myDataSetLoansDetails.Tables(0)
                Dim balance_loan, debit_loan, credit_loan, total_debit_loan, total_credit_loan As Double
                balance_loan = 0 : debit_loan = 0 : credit_loan = 0 : total_debit_loan = 0 : total_credit_loan = 0

                For i = 0 To .Rows.Count - 1
                    debit_loan = .Rows(i)("debit")
                    credit_loan = .Rows(i)("credit")

                    ' The principal balance rises by debits and falls by credits, and item_no
                    ' numbers the rows from 0. For example, debit 10000 and then credit 2000 give
                    ' balances 10000 and 8000, with totals 10000 and 2000.
                    balance_loan = balance_loan + debit_loan - credit_loan
                    DataGridViewLoansDetails.Rows(i).Cells("balance_loan").Value = balance_loan
                    DataGridViewLoansDetails.Rows(i).Cells("item_no").Value = i

                    total_debit_loan = total_debit_loan + debit_loan
                    total_credit_loan = total_credit_loan + credit_loan
                Next

                ' FormatNumber shows two decimals and a leading zero, and puts negative values in
                ' parentheses. For example, -150 is shown as (150.00).
                TextBoxDebitBalance.Text = FormatNumber(total_debit_loan, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxCreditBalance.Text = FormatNumber(total_credit_loan, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxPrincipalBalance.Text = FormatNumber(balance_loan, 2, TriState.True, TriState.True, TriState.UseDefault)
            End With
            ' Selects the last ledger row, which matches the principal balance shown above.
            myBindingSourceLoansDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected loan's details into myDataSetLoansDetails2 through the edit variant of
    ''' the adapter. Nothing is bound to a grid here.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim gl_info As New GL_INFO
            Dim idloan As Integer
            Dim idgl41, idinstallment, idservice, idfines As String
            idgl41 = "" : idinstallment = "" : idservice = "" : idfines = ""
            Dim addon, diminishing As Boolean
            addon = False : diminishing = False

            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value

                gl_info = GetGLCodeName(idgl41)
                ' Unlike FillDataLoansDetails, the interest and service codes depend only on
                ' diminishing, and both codes are always set. For example, a non-diminishing loan
                ' gets interest_code and service_code.
                If diminishing Then
                    idinstallment = gl_info.interest_code_dim
                    idservice = gl_info.service_code_dim
                Else
                    idinstallment = gl_info.interest_code
                    idservice = gl_info.service_code
                End If

                idfines = gl_info.fines_code
            End If
            myDataSetLoansDetails2.Tables.Clear()
            ' The adapter is rebuilt from the chosen codes on each call. When the loan grid is
            ' empty, the query runs with empty codes and idloan 0.
            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit_3(idgl41, idinstallment, idservice, idfines)
            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
