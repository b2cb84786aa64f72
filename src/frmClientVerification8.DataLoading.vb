' Partial form class that loads one client's record, plus its savings, debit-account and loan
' data, into datasets through adapters and binds them to the form's controls and grids. On the
' first display of the form it builds every adapter and fills the client, picture, beneficiary,
' account and loan lists and the combo-box lookups. It then binds each client column to its
' control through myBindingSourceClient, and only after that sets loaded_data to True. The detail
' methods read the current row of a master grid, reload the matching detail dataset, and write
' running balances back into the detail grid cell by cell. Client_ID and ProjectID are shared by
' every query, and every fill clears its dataset's tables first so that Tables(0) is always the
' table just loaded.
Partial Public Class frmClientVerification8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form is first shown. The adapters must exist before any FillData call sets
    ''' their parameters, and the client table must exist before the DataBindings.Add calls, because
    ''' each binding names a column of that table.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Lets the form repaint with the wait cursor before the blocking database work starts.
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
            ' Each of these fills returns at once without a Client_ID, so on a blank form the
            ' master datasets may stay empty.
            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()
            FillDataAccounts()
            FillDataDebitAccounts()
            FillDataLoans()

            ' These fill the lookup lists for the combo boxes. They run before the bindings so
            ' that SelectedValue can match the client's ids.
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()
            FillData_Gender()
            FillData_CivilStatus()
            FillDataCollector()

            ' No table means FillDataClient loaded nothing, for example because Client_ID was
            ' unset. The client query is then run with a null id so that a "client" table with its
            ' columns still exists for the bindings below.
            If myDataSetClient.Tables.Count <= 0 Then
                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = System.DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0) ' Specify the source of the data in the BindingSource.

                'members picture
                myDataSetClientImage.Tables.Clear()
                ' The picture query gets 0 here, while the client query above gets DBNull.
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
                LoadPicture()
            End If

            ' Each binding names a column of the client table. If a column is missing, Add throws,
            ' the catch shows the message, and every later binding in this list is skipped.
            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceClient, "client_code")
            TextBoxAccountName.DataBindings.Add("Text", myBindingSourceClient, "account_name")
            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceClient, "closed")

            TextBoxLastName.DataBindings.Add("Text", myBindingSourceClient, "lastname")
            TextBoxFirstName.DataBindings.Add("Text", myBindingSourceClient, "firstname")
            TextBoxMidName.DataBindings.Add("Text", myBindingSourceClient, "midname")
            ' Combo boxes bind SelectedValue, so the bound id must match a value in the lookup
            ' list filled above.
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

            ' Set only after every binding is in place. FillDataLoanHistory also clears and
            ' restores this flag.
            loaded_data = True
            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()
                ' CStr of a Nothing SelectedValue gives an empty string, so FillDataCluster still
                ' runs when no group area is selected.
                FillDataCluster(CStr(ComboBoxGroup_Area.SelectedValue)) 'for all unadded clusters at this group_area
            End If
        Catch ex As Exception
            ' Any failure in loading or binding is shown to the user and stops the rest of this
            ' method. The Finally block still restores the cursor.
            MsgBox(ex.Message)
        Finally
            ' Set the pointer to the default.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the single client row for Client_ID into myDataSetClient and makes it the source of
    ''' myBindingSourceClient.
    ''' </summary>
    Private Sub FillDataClient()
        Try
            ' Compares against the default value of Client_ID's type, so an unset id skips the
            ' query and leaves the dataset as it was.
            If Client_ID = Nothing Then
                Exit Sub
            End If
            ' Clearing first means Fill creates a new "client" table, so Tables(0) holds only this
            ' query's rows and none are merged into old ones.
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the beneficiaries of Client_ID and shares one binding source between the grid and
    ''' its navigator, so both move together.
    ''' </summary>
    Private Sub FillDataBeneficiary()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If
            myDataSetBeneficiary.Tables.Clear()
            myAdapterBeneficiary.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterBeneficiary.Fill(myDataSetBeneficiary, "beneficiary")
            myBindingSourceBeneficiary.DataSource = myDataSetBeneficiary.Tables(0)
            Me.DataGridViewBeneficiary.DataSource = myBindingSourceBeneficiary
            Me.BindingNavigatorBeneficiary.BindingSource = myBindingSourceBeneficiary
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the client's account list for ProjectID. The details dataset is cleared and its
    ''' parameter set to null first, so no details remain from a previously selected account.
    ''' </summary>
    Private Sub FillDataAccounts()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = System.DBNull.Value

            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)
            Me.DataGridViewAccounts.DataSource = myBindingSourceAccounts
            ' Selects the first account. FillDataAccountsDetails reads the grid's current row to
            ' decide which details to load.
            myBindingSourceAccounts.MoveFirst()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the entries of the account in the current row of DataGridViewAccounts and writes a
    ''' running balance into each detail row.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If

            ' Stays 0 when the account grid has no rows, so the details query then runs with 0.
            Dim idaccount_register As Integer
            ' Never changed in this method, so the Else branch below is always the one taken.
            Dim type_accounts As Boolean = False
            If Me.DataGridViewAccounts.Rows.Count > 0 Then
                ' Assigns the cell object to an Integer. A DBNull id fails the conversion and goes
                ' to the catch; the debit version below checks for that case first.
                idaccount_register = Me.DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            End If
            Me.myDataSetAccountsDetails.Tables.Clear()
            Me.myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            Me.myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")
            Me.myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
            Me.DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails

            Dim dt2 As DataTable = Me.myDataSetAccountsDetails.Tables(0)
            Dim beginningBalance As Double = 0
            Dim debit As Double = 0
            Dim credit As Double = 0

            ' Writes to grid row i from table row i, so the grid must show the rows in table
            ' order. Example: credit 1000 gives a balance of 1000; a withdrawal with debit 300
            ' gives 700.
            For rowCount As Integer = 0 To dt2.Rows.Count() - 1

                ' Both columns must be non-null. A DBNull cannot convert to Double, and the
                ' exception ends the loop and is shown by the catch.
                debit = dt2.Rows(rowCount)("debit")
                credit = dt2.Rows(rowCount)("credit")
                If type_accounts Then
                    beginningBalance = beginningBalance + debit - credit
                Else
                    beginningBalance = beginningBalance + credit - debit
                End If
                Me.DataGridViewAccountsDetails.Rows(rowCount).Cells("balance").Value = beginningBalance

                ' For an "IN" row the amount still counts in the balance above, but the grid shows
                ' it as interest and sets credit to 0. Example: an IN row with credit 5 after a
                ' balance of 700 shows balance 705, credit 0 and interest 5.
                If dt2.Rows(rowCount)("doc_type") = "IN" Then
                    Me.DataGridViewAccountsDetails.Rows(rowCount).Cells("credit").Value = 0
                    Me.DataGridViewAccountsDetails.Rows(rowCount).Cells("interest").Value = credit
                Else
                    Me.DataGridViewAccountsDetails.Rows(rowCount).Cells("interest").Value = 0
                End If
            Next

            dt2 = Nothing

            ' Positions on the last row, which holds the final running balance.
            Me.myBindingSourceAccountsDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillDataAccounts, for the debit-account adapter, dataset and grid. The
    ''' details dataset is reset first.
    ''' </summary>
    Private Sub FillDataDebitAccounts()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If

            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = System.DBNull.Value

            myDataSetDebitAccounts.Tables.Clear()
            myAdapterDebitAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDebitAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterDebitAccounts.Fill(myDataSetDebitAccounts, "accounts")
            myBindingSourceDebitAccounts.DataSource = myDataSetDebitAccounts.Tables(0)
            Me.DataGridViewDebitAccounts.DataSource = myBindingSourceDebitAccounts
            myBindingSourceDebitAccounts.MoveFirst()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the entries of the current debit account and writes a running balance that uses the
    ''' opposite sign to the savings accounts.
    ''' </summary>
    Private Sub FillDataDebitAccountsDetails()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If
            Dim idaccount_register As Integer
            If Me.DataGridViewDebitAccounts.Rows.Count > 0 Then

                ' A DBNull id leaves idaccount_register at 0 and avoids a failed conversion. The
                ' details query then runs with 0.
                If Not IsDBNull(Me.DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value) Then
                    idaccount_register = Me.DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value
                End If

            End If
            Me.myDataSetDebitAccountsDetails.Tables.Clear()
            Me.myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            Me.myAdapterDebitAccountsDetails.Fill(myDataSetDebitAccountsDetails, "accountsdetails")
            Me.myBindingSourceDebitAccountsDetails.DataSource = myDataSetDebitAccountsDetails.Tables(0)
            Me.DataGridViewDebitAccountsDetails.DataSource = myBindingSourceDebitAccountsDetails

            Dim dt2 As DataTable = Me.myDataSetDebitAccountsDetails.Tables(0)
            Dim balance As Double = 0
            Dim debit As Double = 0
            Dim credit As Double = 0

            For rowCount As Integer = 0 To dt2.Rows.Count() - 1

                debit = dt2.Rows(rowCount)("debit")
                credit = dt2.Rows(rowCount)("credit")
                ' Debit adds and credit subtracts. Example: debit 500, then credit 200, gives
                ' balances 500 and 300.
                balance = balance + debit - credit

                'asset is decreased by credit
                Me.DataGridViewDebitAccountsDetails.Rows(rowCount).Cells("balance").Value = balance

            Next
            dt2 = Nothing

            Me.myBindingSourceDebitAccountsDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the client's loans for ProjectID, clears any loan details shown before, and reorders
    ''' the grid columns for display.
    ''' </summary>
    Private Sub FillDataLoans()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If

            Me.myDataSetLoansDetails.Tables.Clear()

            myDataSetLoans.Tables.Clear()
            myAdapterLoans.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoans.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoans.Fill(myDataSetLoans, "loans")
            myBindingSourceLoans.DataSource = myDataSetLoans.Tables(0)
            Me.DataGridViewLoans.DataSource = myBindingSourceLoans
            myBindingSourceLoans.MoveFirst()
            ' DisplayIndex changes only the on-screen order. Each name must be a column of the
            ' loans result; a missing one throws, and the order set so far is kept.
            With Me.DataGridViewLoans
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
    ''' Reloads the loan history grid in the same way as FillDataLoans, using columns with the _h
    ''' suffix.
    ''' </summary>
    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If
            ' Held False while the history grid is rebound, and set back to True in Finally even
            ' on error.
            loaded_data = False
            Me.myDataSetLoanHistoryDetails.Tables.Clear()

            myDataSetLoanHistory.Tables.Clear()
            myAdapterLoanHistory.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoanHistory.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoanHistory.Fill(myDataSetLoanHistory, "loans")
            myBindingSourceLoanHistory.DataSource = myDataSetLoanHistory.Tables(0)
            Me.DataGridViewLoanHistory.DataSource = myBindingSourceLoanHistory
            myBindingSourceLoanHistory.MoveFirst()
            With Me.DataGridViewLoanHistory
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
            ' Finally also runs after the early Exit Sub, so loaded_data ends True even when
            ' Client_ID is unset.
            loaded_data = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the postings of the loan in the current row of DataGridViewLoans. A new adapter is
    ''' built for each call with the GL codes for that loan, then a running principal and debit and
    ''' credit totals are computed.
    ''' </summary>
    Private Sub FillDataLoansDetails()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If
            Dim idloan As Integer
            Dim gl As GL_INFO = New GL_INFO
            Dim idgl31 As String = ""
            Dim idgl41 As String = ""
            Dim idgl43 As String = ""
            Dim idgl44 As String = ""
            ' These flags come from the loan row. Assigning a DBNull cell to them throws and goes
            ' to the catch.
            Dim interest_add_on As Boolean = False
            Dim service_add_on As Boolean = False
            Dim diminishing As Boolean = False

            If Me.DataGridViewLoans.Rows.Count > 0 Then
                idloan = Me.DataGridViewLoans.CurrentRow.Cells("idloan").Value
                idgl41 = Me.DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                interest_add_on = Me.DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = Me.DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                diminishing = Me.DataGridViewLoans.CurrentRow.Cells("diminishing").Value

                ' GetGLCodeName maps the loan's idgl41 to the codes used below.
                gl = GetGLCodeName(idgl41)
                ' For a diminishing loan only the diminishing interest code is chosen and idgl43
                ' stays empty. Otherwise each add-on flag picks its code. Example: diminishing
                ' False, addon True, service_add_on False gives idgl31 = interest_code and an
                ' empty idgl43.
                If diminishing Then
                    idgl31 = gl.interest_code_dim
                Else
                    If interest_add_on Then
                        ' This test is reached only when diminishing is False, so interest_code is
                        ' the value chosen here.
                        If diminishing Then
                            idgl31 = gl.interest_code_dim
                        Else
                            idgl31 = gl.interest_code
                        End If
                    End If
                    If service_add_on Then
                        If diminishing Then
                            idgl43 = gl.service_code_dim
                        Else
                            idgl43 = gl.service_code
                        End If
                    End If
                End If
                ' The fines code is used whenever a loan row exists. Without rows every code stays
                ' empty and idloan stays 0.
                idgl44 = gl.fines_code

            End If
            Me.myDataSetLoansDetails.Tables.Clear()

            ' Unlike the adapters made in BasicForm_Shown, this one is rebuilt on each call
            ' because its command depends on the loan's GL codes.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(idgl41, idgl31, idgl43, idgl44)
            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            Me.DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            Dim dt2 As DataTable = Me.myDataSetLoansDetails.Tables(0)
            Dim principal As Double = 0
            Dim debit As Double = 0
            Dim credit As Double = 0
            Dim total_debit As Double = 0
            Dim total_credit As Double = 0

            For rowCount As Integer = 0 To dt2.Rows.Count() - 1
                debit = dt2.Rows(rowCount)("debit")
                credit = dt2.Rows(rowCount)("credit")

                'This is principal therefore while sale, asset is increased.
                principal = principal + debit - credit
                Me.DataGridViewLoansDetails.Rows(rowCount).Cells("balance_loan").Value = principal
                ' Numbers rows from 0 in the order of the table.
                Me.DataGridViewLoansDetails.Rows(rowCount).Cells("item_no").Value = rowCount

                total_debit = total_debit + debit
                total_credit = total_credit + credit
            Next

            ' Two decimals, a leading zero for amounts below 1, and parentheses for negative
            ' values. The principal shown is the last running balance.
            TextBoxDebitBalance.Text = FormatNumber(total_debit, 2, TriState.True, TriState.True)
            TextBoxCreditBalance.Text = FormatNumber(total_credit, 2, TriState.True, TriState.True)
            TextBoxPrincipalBalance.Text = FormatNumber(principal, 2, TriState.True, TriState.True)
            dt2 = Nothing

            ' Positions on the last posting, whose balance_loan equals the principal shown above.
            Me.myBindingSourceLoansDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a second loan-details adapter that also takes the interest receivable code, and fills
    ''' myDataSetLoansDetails2. Nothing in this method binds that dataset to a control or computes
    ''' balances.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If
            Dim idloan As Integer
            Dim gl As GL_INFO = New GL_INFO
            Dim idgl31 As String = ""
            Dim idgl32 As String = ""
            Dim idgl43 As String = ""
            Dim idgl44 As String = ""
            Dim interest_add_on As Boolean = False
            Dim diminishing As Boolean = False
            Dim idgl41 As String = ""

            If Me.DataGridViewLoans.Rows.Count > 0 Then
                idloan = Me.DataGridViewLoans.CurrentRow.Cells("idloan").Value
                diminishing = Me.DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                idgl41 = Me.DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                gl = GetGLCodeName(idgl41)
                ' Unlike FillDataLoansDetails, both the interest and service codes are always
                ' chosen, by the diminishing flag alone, whatever the add-on flags say.
                If diminishing Then
                    idgl31 = gl.interest_code_dim
                    idgl43 = gl.service_code_dim
                Else
                    idgl31 = gl.interest_code
                    idgl43 = gl.service_code
                End If
                idgl44 = gl.fines_code
                idgl32 = gl.interest_receivable_code
            End If
            Me.myDataSetLoansDetails2.Tables.Clear()

            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit_3(idgl41, idgl31, idgl43, idgl44, idgl32)
            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
