' Loads one client's record and related data into the verification form and binds it to the form's
' controls. When the form is first shown, BasicForm_Shown builds every data adapter and fills the
' client, image, beneficiary, account, debit-account and loan sets for Client_ID. It then loads
' the lookup lists and binds each field to the shared client binding source. Detail grids are
' refilled separately from the current row of their master grid: accounts, debit accounts and
' loans. The three detail routines then walk the returned rows to compute running balances. Each
' loader exits early when Client_ID is 0 and reports errors in a message box instead of throwing.
Partial Public Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the form finish painting and the wait cursor appear before the blocking
            ' database calls below.
            System.Windows.Forms.Application.DoEvents()
            ' Every adapter must exist before the FillData calls, because each of those only sets
            ' parameters on an adapter created here and fills through it.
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

            ' Each of these loaders returns at once when Client_ID is 0, so for a new client the
            ' datasets keep no tables and the block further down supplies them.
            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()
            FillDataAccounts()
            FillDataDebitAccounts()
            FillDataLoans()

            ' The lookup lists for the combo boxes are loaded before the SelectedValue bindings
            ' below, so bound ids can be matched against list items.
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()
            FillData_Gender()
            FillData_CivilStatus()
            FillDataCollector()

            ' No client table means FillDataClient returned early or failed. The client query is
            ' run with a null id so the binding source still gets a table with the client columns,
            ' and the DataBindings.Add calls below can find every column they name.
            If myDataSetClient.Tables.Count <= 0 Then
                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)


                myDataSetClientImage.Tables.Clear()
                ' The image table is built the same way, using id 0, and LoadPicture then shows
                ' whatever that table holds.
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
                LoadPicture()
            End If

            ' Each binding names a column of the client table, and DataBindings.Add throws if that
            ' column is missing. That is why the table-ensuring block above has to run first.
            ' Shown runs once per form, so these bindings are added only once.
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


            ' The flag is raised only after all bindings exist. FillDataLoanHistory clears it
            ' while it refills and raises it again in its Finally block.
            loaded_data = True
            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()

                ' The cluster list is loaded for the group area the bound record selected. This
                ' needs both the group-area list from FillDataGroup_Area and the binding above to
                ' be in place first.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If

        Catch ex As Exception
            ' Any failure in the load sequence is shown to the user. Later steps are skipped, but
            ' the Finally block still restores the cursor.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default

        End Try


    End Sub
    Private Sub FillDataClient()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' The tables are cleared before filling so the new result replaces the previous
            ' client's rows instead of merging into them. Tables(0) is then the freshly filled
            ' "client" table.
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub FillDataBeneficiary()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' The table is cleared and refilled for the current client. The grid and the navigator
            ' share one binding source, so moving with the navigator changes the grid's current
            ' row.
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

    Private Sub FillDataAccounts()

        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' The detail set is emptied and its parameter reset to null, so no details from an
            ' earlier account or client remain. FillDataAccountsDetails reloads them later from
            ' the current row of the accounts grid.
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value
            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)
            DataGridViewAccounts.DataSource = myBindingSourceAccounts


            ' Makes the first account current, so a details refill that reads CurrentRow starts
            ' from the top account.
            myBindingSourceAccounts.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FillDataAccountsDetails()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If

            ' Because dc_deb is False here, every row goes through the credit-minus-debit branch
            ' of the balance formula below.
            Dim dc_deb As Boolean = False

            Dim idacct As Integer

            ' idacct stays 0 when the accounts grid has no rows, and the detail query then runs
            ' for account 0.
            If DataGridViewAccounts.Rows.Count > 0 Then
                idacct = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            End If

            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idacct
            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")

            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails
            Dim tx As DataTable = myDataSetAccountsDetails.Tables(0)
            Dim Balance As Double = 0
            Dim debit As Double = 0
            Dim credit As Double = 0

            Dim i As Integer
            ' Keeps a running balance, writing each step into grid row i. This relies on grid row
            ' i showing table row i, as it does right after binding while the grid is unsorted.
            ' For example, credit 100 then debit 30 gives balances 100 and 70.
            For i = 0 To tx.Rows.Count - 1
                debit = tx.Rows(i).Item("debit")
                credit = tx.Rows(i).Item("credit")

                If dc_deb Then
                    Balance = Balance + debit - credit
                Else
                    Balance = Balance + credit - debit
                End If

                DataGridViewAccountsDetails.Rows(i).Cells("balance").Value = Balance

                ' An "IN" row moves its credit amount from the credit column to the interest
                ' column, but that amount was already added to the balance above. For example, an
                ' IN row with credit 5 raises the balance by 5 and shows interest 5 with credit 0.
                If tx.Rows(i).Item("doc_type") = "IN" Then
                    DataGridViewAccountsDetails.Rows(i).Cells("credit").Value = 0
                    DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = credit
                Else
                    DataGridViewAccountsDetails.Rows(i).Cells("interest").Value = 0
                End If

            Next
            tx = Nothing
            ' Makes the last entry current, which is the row whose balance is the account's final
            ' total.
            myBindingSourceAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FillDataDebitAccounts()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' Follows the same reset-then-fill pattern as FillDataAccounts, using the
            ' debit-account adapters and clearing any stale debit details first.
            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value
            myDataSetDebitAccounts.Tables.Clear()
            myAdapterDebitAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDebitAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterDebitAccounts.Fill(myDataSetDebitAccounts, "accounts")
            myBindingSourceDebitAccounts.DataSource = myDataSetDebitAccounts.Tables(0)
            DataGridViewDebitAccounts.DataSource = myBindingSourceDebitAccounts


            ' Selects the first debit account so that FillDataDebitAccountsDetails has a current
            ' row to read.
            myBindingSourceDebitAccounts.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FillDataDebitAccountsDetails()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            Dim idacct As Integer

            ' A null account id in the current row leaves idacct at 0, instead of failing when the
            ' value is converted to Integer.
            If DataGridViewDebitAccounts.Rows.Count > 0 Then
                If Not IsDBNull(DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value) Then
                    idacct = DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value
                End If

            End If

            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idacct
            myAdapterDebitAccountsDetails.Fill(myDataSetDebitAccountsDetails, "accountsdetails")

            myBindingSourceDebitAccountsDetails.DataSource = myDataSetDebitAccountsDetails.Tables(0)
            DataGridViewDebitAccountsDetails.DataSource = myBindingSourceDebitAccountsDetails

            Dim tx As DataTable = myDataSetDebitAccountsDetails.Tables(0)
            Dim Balance As Double = 0
            Dim debit As Double = 0
            Dim credit As Double = 0

            Dim i As Integer
            ' Debit accounts accumulate debit minus credit, the reverse sign of
            ' FillDataAccountsDetails. For example, debit 200 then credit 50 gives 200 and 150.
            For i = 0 To tx.Rows.Count - 1
                debit = tx.Rows(i).Item("debit")
                credit = tx.Rows(i).Item("credit")
                Balance = Balance + debit - credit

                DataGridViewDebitAccountsDetails.Rows(i).Cells("balance").Value = Balance
            Next
            tx = Nothing
            myBindingSourceDebitAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub FillDataLoans()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' Clears any loan details from the previous client. FillDataLoansDetails refills them
            ' from the current row of DataGridViewLoans.
            myDataSetLoansDetails.Tables.Clear()

            myDataSetLoans.Tables.Clear()
            myAdapterLoans.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoans.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoans.Fill(myDataSetLoans, "loans")
            myBindingSourceLoans.DataSource = myDataSetLoans.Tables(0)
            DataGridViewLoans.DataSource = myBindingSourceLoans

            myBindingSourceLoans.MoveFirst()

            ' DisplayIndex changes only the order of the visible columns, not the underlying
            ' table. A column name missing from the query result throws here, and that error is
            ' caught and shown.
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

    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' The flag is held False while the history is reloaded. The early exit for Client_ID 0
            ' is inside the Try block, so the Finally block still sets the flag back to True on
            ' that path and on errors.
            loaded_data = False

            myDataSetLoanHistoryDetails.Tables.Clear()

            myDataSetLoanHistory.Tables.Clear()
            myAdapterLoanHistory.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoanHistory.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterLoanHistory.Fill(myDataSetLoanHistory, "loans")
            myBindingSourceLoanHistory.DataSource = myDataSetLoanHistory.Tables(0)
            DataGridViewLoanHistory.DataSource = myBindingSourceLoanHistory


            myBindingSourceLoanHistory.MoveFirst()

            ' The history grid's columns carry an "_h" suffix and are ordered the same way as the
            ' loan grid, without the loan_amount column.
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

    Private Sub FillDataLoansDetails()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            ' The GL codes passed to the detail query are chosen from the selected loan's account
            ' code and its interest flags. When the loans grid is empty, all codes stay empty
            ' strings and idloan stays 0.
            Dim gl_info As GL_INFO
            Dim idloan As Integer
            Dim idgl41 As String
            Dim idgl21 As String
            Dim idgl31 As String
            Dim idgl33 As String
            Dim addon As Boolean
            Dim service_add_on As Boolean
            Dim diminishing As Boolean

            gl_info = New GL_INFO

            idgl41 = ""
            idgl21 = ""
            idgl31 = ""
            idgl33 = ""
            addon = False
            service_add_on = False
            diminishing = False

            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value

                idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                ' GetGLCodeName supplies the related interest, service and fines codes for the
                ' loan's main account code.
                gl_info = GetGLCodeName(idgl41)
                ' A diminishing loan gets only the diminishing interest code, and idgl31 stays
                ' empty. Otherwise, an add-on loan gets interest_code and a service add-on loan
                ' gets service_code. A loan with neither flag leaves both codes empty.
                If diminishing Then
                    idgl21 = gl_info.interest_code_dim
                Else
                    If addon Then
                        If diminishing Then
                            idgl21 = gl_info.interest_code_dim
                        Else
                            idgl21 = gl_info.interest_code
                        End If
                    End If
                    If service_add_on Then
                        If diminishing Then
                            idgl31 = gl_info.service_code_dim
                        Else
                            idgl31 = gl_info.service_code
                        End If
                    End If
                End If

                ' The fines code is taken for any selected loan, whatever its flags.
                idgl33 = gl_info.fines_code
            End If


            myDataSetLoansDetails.Tables.Clear()
            ' The adapter is rebuilt on every call because its command is made from this loan's GL
            ' codes, so one built for an earlier loan would not match.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(idgl41, idgl21, idgl31, idgl33)
            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails
            Dim tx As DataTable = myDataSetLoansDetails.Tables(0)
            Dim Balance As Double = 0
            Dim debit As Double = 0
            Dim credit As Double = 0

            Dim i As Integer
            ' Accumulates debit minus credit per row and numbers the rows from 0 in item_no. For
            ' example, rows with debit 1000, then credit 200, then credit 300 give balances 1000,
            ' 800 and 500.
            For i = 0 To tx.Rows.Count - 1
                debit = tx.Rows(i).Item("debit")
                credit = tx.Rows(i).Item("credit")
                Balance = Balance + debit - credit

                DataGridViewLoansDetails.Rows(i).Cells("balance_loan").Value = Balance
                DataGridViewLoansDetails.Rows(i).Cells("item_no").Value = i
            Next

            ' The last running balance is shown to two decimals with digit grouping, so 1500
            ' becomes "1,500.00". With no detail rows the loop never runs and the box shows
            ' "0.00".
            TextBoxPrincipalBalance.Text = FormatNumber(Balance, 2, TriState.True, TriState.True, TriState.UseDefault)
            tx = Nothing

            ' Leaves the newest entry current, matching the balance shown in the text box.
            myBindingSourceLoansDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike FillDataLoansDetails, this version picks the interest and service codes only from the
    ''' diminishing flag and ignores the add-on flags. A non-diminishing loan therefore always gets
    ''' both interest_code and service_code.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            Dim gl_info As GL_INFO
            Dim idloan As Integer
            Dim idgl41 As String
            Dim idgl21 As String
            Dim idgl31 As String
            Dim idgl33 As String
            Dim addon As Boolean
            Dim diminishing As Boolean

            gl_info = New GL_INFO

            idgl41 = ""
            idgl21 = ""
            idgl31 = ""
            idgl33 = ""
            addon = False

            diminishing = False
            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                gl_info = GetGLCodeName(idgl41)
                If diminishing Then
                    idgl21 = gl_info.interest_code_dim
                    idgl31 = gl_info.service_code_dim
                Else
                    idgl21 = gl_info.interest_code
                    idgl31 = gl_info.service_code
                End If
                idgl33 = gl_info.fines_code

            End If


            ' The result goes into a separate dataset that is not bound to any grid here, so the
            ' displayed loan details are left unchanged.
            myDataSetLoansDetails2.Tables.Clear()

            ' As in FillDataLoansDetails, the adapter is rebuilt for each call because its command
            ' depends on the selected loan's GL codes.
            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit_3(idgl41, idgl21, idgl31, idgl33)
            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
