' Loads one client's record and its related lists into this verification form, then binds the
' client fields to the form's controls. The Shown handler first creates the data adapters, then
' runs the fill methods, then adds the bindings once; the per-account and per-loan detail fills
' run separately and read the current row of the master grid. Every fill method uses the shared
' Client_ID and, for account and loan lists, ProjectID, and exits at once when Client_ID is 0.
' Ledger grids get a running balance computed row by row and written into grid cells. The
' loaded_data flag is set True only after the bindings exist, and it is lowered while the loan
' history reloads.
Partial Public Class frmClientVerification5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once, when the form is first displayed, so all loading happens after the window is
    ''' visible. The order matters: adapters before fills, combo lists before SelectedValue
    ''' bindings, and bindings before RefreshClient and the cluster list.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor and the freshly shown form paint before the blocking
            ' database calls below.
            Windows.Forms.Application.DoEvents()

            ' Every adapter the fill methods dereference is created here first, so a fill called
            ' before this point would fail on a Nothing adapter. The loan detail adapters are not
            ' created here; the loan detail methods rebuild them on each call.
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

            ' With Client_ID 0, each of these client-specific fills returns without touching its
            ' dataset, so the client dataset then has no tables and the block below supplies an
            ' empty one.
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
            FillData_Gender()
            FillData_CivilStatus()
            FillDataCollector()

            ' search for empty client
            If myDataSetClient.Tables.Count <= 0 Then
                ' Filling with a DBNull key still creates the "client" table with its columns, so
                ' the bindings below have columns to attach to even when no client is selected.
                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

                myDataSetClientImage.Tables.Clear()
                ' The image query is keyed with 0 rather than DBNull; either way the image table
                ' exists before LoadPicture runs.
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
                LoadPicture()
            End If

            ' binding
            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceClient, "client_code")
            ' Each property can carry only one binding, and adding a second binding to the same
            ' property throws, so this block must run exactly once per form instance. Shown fires
            ' only once, which meets that rule.
            TextBoxAccountName.DataBindings.Add("Text", myBindingSourceClient, "account_name")
            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceClient, "closed")
            TextBoxLastName.DataBindings.Add("Text", myBindingSourceClient, "lastname")
            TextBoxFirstName.DataBindings.Add("Text", myBindingSourceClient, "firstname")
            TextBoxMidName.DataBindings.Add("Text", myBindingSourceClient, "midname")
            ' SelectedValue bindings take effect against the item lists that the FillData calls
            ' above loaded into these combo boxes.
            ComboBoxClient_Category.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_category")
            ComboBoxClientType.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_type")
            ComboBoxBranch.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_branch")
            ComboBoxGroup_Area.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgroup_area")
            ' The cluster combo is bound before its list is loaded; FillDataCluster at the end
            ' fills it for the selected group area.
            ComboBoxCluster.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcluster")
            ComboBoxRank.DataBindings.Add("SelectedValue", myBindingSourceClient, "idrank")
            ComboBoxCollector.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcollector")
            ' Date pickers are bound through their Text property, so the column value passes
            ' through a string conversion in both directions.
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
            'new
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
            ' Set only after every binding has been added.
            loaded_data = True

            ' enable navigation
            If myDataSetClient.Tables.Count > 0 Then
                ' After the fills above the client dataset normally holds one table, whether from
                ' FillDataClient or from the empty fallback, so this branch runs in both cases.
                RefreshClient()

                ' By this point the group area combo shows the bound client's idgroup_area, so the
                ' cluster list matches that area.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If


        Catch ex As Exception
            ' Any failure shows its message and skips every later step, so bindings after the
            ' failing line are never added.
            MsgBox(ex.Message)
        Finally
            ' Restored on both success and failure.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the client row for Client_ID. It does nothing when Client_ID is 0.
    ''' </summary>
    Private Sub FillDataClient()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' Clearing first makes Fill build a fresh "client" table at index 0 rather than adding
            ' rows to the previous one.
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID

            myAdapterClient.Fill(myDataSetClient, "client")
            ' Repointing the binding source moves every control bound to it onto the new table,
            ' without rebinding.
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the beneficiaries of Client_ID and connects the grid and its navigator to the same
    ''' binding source, so both follow one current row.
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
    ''' Loads the client's account list for ProjectID and Client_ID. The ledger of the selected
    ''' account comes later from FillDataAccountsDetails.
    ''' </summary>
    Private Sub FillDataAccounts()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' Any ledger left from an earlier client is dropped here, so a stale detail list is
            ' never shown next to the new account list. The detail key is reset, and
            ' FillDataAccountsDetails overwrites it.
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value

            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID

            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)
            DataGridViewAccounts.DataSource = myBindingSourceAccounts

            ' Makes the first account current, which is the row FillDataAccountsDetails reads.
            myBindingSourceAccounts.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the ledger of the account in the accounts grid's current row and writes a running
    ''' balance into each grid row.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' This flag is never set True here, so the balance always grows with credits and
            ' shrinks with debits.
            Dim is_debit_normal As Boolean = False
            Dim idaccount_register As Integer


            ' With an empty account grid the key stays 0. A DBNull in the current cell fails the
            ' Integer conversion and ends in the message box.
            If DataGridViewAccounts.Rows.Count > 0 Then
                idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            End If

            ' Clearing makes Fill rebuild the table from scratch, so the loop below starts from
            ' the first ledger row.
            myDataSetAccountsDetails.Tables.Clear()

            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register

            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")
            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails

            ' Grid row i is assumed to show table row i, which holds right after binding, before
            ' any user sort.
            With myDataSetAccountsDetails.Tables(0)
                Dim balance, credit, debit As Double
                balance = 0
                debit = 0
                credit = 0
                For i As Integer = 0 To .Rows.Count - 1
                    ' A DBNull debit or credit fails the Double conversion and stops the loop
                    ' through the catch.
                    debit = .Rows(i).Item("debit")
                    credit = .Rows(i).Item("credit")

                    If is_debit_normal = True Then
                        balance = balance + debit - credit
                    Else
                        ' Credit-normal running total. For example, rows (debit 0, credit 500)
                        ' then (debit 200, credit 0) show balances 500 and 300.
                        balance = balance + credit - debit
                    End If
                    DataGridViewAccountsDetails.Rows(i).Cells("balance").Value = balance

                    ' For "IN" rows the amount moves from the credit cell to the interest cell for
                    ' display only; it was already added to the balance. A credit of 25 adds 25 to
                    ' the balance, shows credit 0 and shows interest 25.
                    If .Rows(i).Item("doc_type") = "IN" Then
                        DataGridViewAccountsDetails.Rows(i).Cells("credit").Value = 0
                        DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = credit
                    Else
                        DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = 0
                    End If

                Next
            End With

            ' Makes the last row current, the one carrying the final balance.
            myBindingSourceAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as FillDataAccounts for the debit-side account list and its separate detail
    ''' dataset.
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
    ''' Loads the ledger of the current debit account. Unlike the credit version, a DBNull key is
    ''' skipped, leaving the key at 0.
    ''' </summary>
    Private Sub FillDataDebitAccountsDetails()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If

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

            With myDataSetDebitAccountsDetails.Tables(0)
                Dim balance, credit, debit As Double
                balance = 0
                debit = 0
                credit = 0
                For i As Integer = 0 To .Rows.Count - 1
                    debit = .Rows(i).Item("debit")
                    credit = .Rows(i).Item("credit")


                    ' Debit-normal running total. For example, debit 1000, then a credit of 250,
                    ' shows 1000 then 750.
                    balance = balance + debit - credit

                    DataGridViewDebitAccountsDetails.Rows(i).Cells("balance").Value = balance


                Next
            End With

            ' Leaves the last ledger row, holding the final balance, as the current row.
            myBindingSourceDebitAccountsDetails.MoveLast()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the client's loans for ProjectID and clears any loan schedule from before. The
    ''' schedule of the selected loan is filled by FillDataLoansDetails.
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

            ' Makes the first loan current, the row the loan detail methods read.
            myBindingSourceLoans.MoveFirst()
            ' Reorders only the on-screen columns; the bound data is unchanged. A misnamed column
            ' returns Nothing here and the error surfaces through the message box.
            With DataGridViewLoans
                .Columns("doc_num1").DisplayIndex = 0
                .Columns("short_name").DisplayIndex = 1
                .Columns("total_loan_amount").DisplayIndex = 2
                .Columns("loan_amount").DisplayIndex = 3
                .Columns("date_granted").DisplayIndex = 4
                .Columns("maturity").DisplayIndex = 5
                .Columns("amortization").DisplayIndex = 6
                .Columns("terms").DisplayIndex = 7
                .Columns("diminishing").DisplayIndex = 8
                .Columns("addon").DisplayIndex = 9
                .Columns("service_add_on").DisplayIndex = 10
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the client's loan history in the same way as FillDataLoans, using the history grid's
    ''' "_h" column names.
    ''' </summary>
    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' Held False while the history grid rebinds. The Finally sets it back True even on
            ' error, and also after the early exit for Client_ID 0, since Exit Sub inside Try
            ' still runs Finally.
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
    ''' Picks the GL codes for the current loan from its flags, rebuilds the detail adapter with
    ''' them, loads the loan's schedule, and writes running balances plus the final principal
    ''' balance.
    ''' </summary>
    Private Sub FillDataLoansDetails()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            Dim gl_info As New GL_INFO
            Dim idloan As Integer
            Dim interest_code, fines_code, service_add_on_code, idgl41 As String
            Dim is_addon, is_service_add_on, is_diminishing As Boolean
            interest_code = ""
            fines_code = ""
            service_add_on_code = ""
            idgl41 = ""

            is_addon = False
            is_service_add_on = False
            is_diminishing = False

            ' With no loans, idloan stays 0 and every code stays an empty string, and the query
            ' still runs with those values.
            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value

                idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                is_addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                is_service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                is_diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                gl_info = GetGLCodeName(idgl41)

                ' A diminishing loan gets only the diminishing interest code, and its service code
                ' stays empty. Otherwise the inner diminishing tests are always False, so the
                ' plain codes are used. For example, addon False with service add-on True gives an
                ' empty interest code and the plain service code.
                If is_diminishing Then
                    interest_code = gl_info.interest_code_dim
                Else
                    If is_addon Then
                        If is_diminishing Then
                            interest_code = gl_info.interest_code_dim
                        Else
                            interest_code = gl_info.interest_code
                        End If
                    End If
                    If is_service_add_on Then
                        If is_diminishing Then
                            service_add_on_code = gl_info.service_code_dim
                        Else
                            service_add_on_code = gl_info.service_code
                        End If
                    End If
                End If
                ' The fines code is taken whatever the flags are.
                fines_code = gl_info.fines_code
            End If

            myDataSetLoansDetails.Tables.Clear()

            ' Rebuilt on every call because the chosen codes are passed in when the command is
            ' created, so the adapter always matches the current loan.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(idgl41, interest_code, service_add_on_code, fines_code)

            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan

            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            With myDataSetLoansDetails.Tables(0)
                Dim balance, credit, debit As Double
                balance = 0
                debit = 0
                credit = 0
                For i As Integer = 0 To .Rows.Count - 1
                    debit = .Rows(i).Item("debit")
                    credit = .Rows(i).Item("credit")
                    ' Principal running total, debit minus credit. For example, a release of 10000
                    ' and then a payment of 1500 gives 10000 and 8500. The item_no cell gets the
                    ' zero-based row index.
                    balance = balance + debit - credit
                    DataGridViewLoansDetails.Rows(i).Cells("balance_loan").Value = balance
                    DataGridViewLoansDetails.Rows(i).Cells("item_no").Value = i
                Next

                ' Shows the balance after the last row, or 0 when there are no rows, with two
                ' decimals; a negative value such as -50 displays as (50.00).
                TextBoxPrincipalBalance.Text = FormatNumber(balance, 2, True, True)
            End With

            ' Makes the last schedule row, with the final balance, the current row.
            myBindingSourceLoansDetails.MoveLast()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the same loan's details into a second dataset without binding it to a grid here. Codes
    ''' are chosen from the diminishing flag alone: a diminishing loan gets both diminishing codes,
    ''' and any other loan gets both plain codes. The addon and service add-on flags are not read.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            Dim gl_info As New GL_INFO
            Dim idloan As Integer
            Dim interest_code, fines_code, service_add_on_code, idgl41 As String
            Dim is_addon, is_service_add_on, is_diminishing As Boolean
            interest_code = ""
            fines_code = ""
            service_add_on_code = ""
            idgl41 = ""

            is_addon = False
            is_service_add_on = False
            is_diminishing = False

            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                is_diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value

                gl_info = GetGLCodeName(idgl41)
                If is_diminishing Then
                    interest_code = gl_info.interest_code_dim
                    service_add_on_code = gl_info.service_code_dim
                Else
                    interest_code = gl_info.interest_code
                    service_add_on_code = gl_info.service_code

                End If
                fines_code = gl_info.fines_code

            End If

            ' Cleared so Fill rebuilds "loandetails" for the newly chosen loan only.
            myDataSetLoansDetails2.Tables.Clear()

            ' Rebuilt on each call with this method's code choice, so it stays separate from the
            ' adapter used by FillDataLoansDetails.
            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit_3(idgl41, interest_code, service_add_on_code, fines_code)
            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = idloan

            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
