' Loads one client's record, with their beneficiaries, accounts, loans and loan history, from
' MySQL into datasets, binds the results to this form's grids and controls, and works out running
' balances for the ledger grids. Everything starts in the Shown handler, which builds the
' adapters, runs the fill methods, fills the lookup combos and then adds the client field
' bindings. The fill methods share the form's datasets, binding sources and adapters, and return
' early when Client_ID is 0. Order matters: adapters must exist before any fill, and each detail
' fill reads the current row of the grid its parent fill has just bound.
Imports MySql.Data.MySqlClient
Partial Public Class frmBalanceEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each shortcut calls PerformClick on a button, so the key runs the same handler as a mouse
    ''' click and does nothing while that button is disabled. L and Divide (the numeric keypad
    ''' slash) test KeyCode alone, so they fire with or without modifier keys.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F11 Then
            ButtonViewInterest.PerformClick()
        End If
        If e.KeyCode = Keys.F12 Then
            ButtonViewSummary.PerformClick()
        End If

        If e.KeyCode = Keys.L Then
            Me.TabControl1.SelectedIndex = 0
        End If

        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

        ' Comparing Modifiers with = Keys.Control needs Control alone, so Ctrl+Shift+S or
        ' Ctrl+Alt+S does not save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSaveForward.PerformClick()
        End If
        ' Ctrl+T flips transfer mode, then moves focus to the loan details grid so keyboard entry
        ' can continue there.
        If e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            If CheckBoxTransferMode.Checked = True Then
                CheckBoxTransferMode.Checked = False
            Else
                CheckBoxTransferMode.Checked = True
            End If
            DataGridViewLoansDetails.Focus()
        End If
    End Sub

    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' DoEvents processes pending window messages first, so the form is drawn before the blocking
    ''' database calls below. One Try wraps every step, so the first exception shows its message and
    ''' skips all the steps after it, including the bindings and the button states.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()

            ' The adapters are built before any fill because each FillData method only sets
            ' parameters on these shared adapters and calls Fill. The adapters for loan details
            ' and loan history details are built inside their own fill methods instead, because
            ' their queries depend on the selected loan's GL codes.
            myAdapterClientSelect = CreateAdapterCommands_ClientSelect()

            myAdapterClient = CreateAdapterCommands_Client()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()
            myAdapterBeneficiary = CreateAdapterCommands_Beneficiary()

            myAdapterAccounts = CreateAdapterCommands_Verification_Accounts()
            myAdapterAccountsDetails = CreateAdapterCommands_Verification_AccountsDetails()

            myAdapterLoans = CreateAdapterCommands_Verification_Loans()
            myAdapterLoanHistory = CreateAdapterCommands_Verification_LoanHistory()

            ' With Client_ID = 0 each of these fills returns at once, which leaves myDataSetClient
            ' without tables; the block further down handles that case.
            FillDataClient()

            FillDataBeneficiary()
            FillDataAccounts()
            FillDataLoans()
            ' FillDataLoansDetails reads DataGridViewLoans.CurrentRow, so it must run after
            ' FillDataLoans has bound and positioned that grid.
            FillDataLoansDetails()

            ' The lookup combos get their DataSource, DisplayMember and ValueMember here, before
            ' the SelectedValue bindings below, so the ids bound from the client row can be
            ' matched to list items.
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()

            ' No client table means FillDataClient was skipped because Client_ID was 0. The client
            ' is then queried with a DBNull id and the image with 0, so that the client table and
            ' its columns exist for the bindings below. Which rows come back depends on the
            ' adapter's query.
            If myDataSetClient.Tables.Count <= 0 Then


                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

                myDataSetClientImage.Tables.Clear()
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            End If

            ' These bindings name columns of the client table; if a column is missing, Add throws
            ' and the catch below skips everything after it.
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
            ' The picker is bound through its Text property, so the membership value passes
            ' through its string form in both directions.
            DateTimePickerMembership.DataBindings.Add("Text", myBindingSourceClient, "membership")

            TextBoxEmployee_Id.DataBindings.Add("Text", myBindingSourceClient, "employee_id")
            ' loaded_data becomes True only once the bindings exist; FillDataLoanHistory sets it
            ' back to False.
            loaded_data = True
            ' FillDataGroup_Area already loaded clusters for the area combo's first item, before
            ' the client binding existed. This second call reloads them for the area the client
            ' row has now selected, so the cluster binding can find its value.
            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)

            End If

            ' The Contains checks guard against column sets that come from the query.
            ' FillDataLoansDetails has just made debit and credit read-only, and this reopens them
            ' for editing. Single-cell selection keeps edits to one cell at a time.
            With DataGridViewLoansDetails
                If .Columns.Contains("debit") Then .Columns("debit").ReadOnly = False
                If .Columns.Contains("credit") Then .Columns("credit").ReadOnly = False

                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End With

            ' Initial button states for a freshly loaded client: transfer collection stays
            ' disabled while save, add and the two view buttons are enabled.
            ButtonTransferCollection.Enabled = False
            ButtonSaveForward.Enabled = True
            ButtonAddForward.Enabled = True
            ButtonViewInterest.Enabled = True
            ButtonViewSummary.Enabled = True

            ' Remittance data is loaded last, so any earlier exception leaves it unloaded.
            FillData_Remittance()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clear removes the previous table, so after Fill, Tables(0) is the freshly filled "client"
    ''' table and the binding source is pointed at the new object.
    ''' </summary>
    Private Sub FillDataClient()
        Try
            If Client_ID = 0 Then Exit Sub
            myDataSetClient.Tables.Clear()

            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID

            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The grid and the navigator share one binding source, so moving with the navigator changes
    ''' the grid's current row and the reverse.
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
    ''' The account details dataset is emptied and its id parameter set to DBNull, so details from a
    ''' previous account are not left showing. FillDataAccountsDetails fills them later for the
    ''' selected account. Accounts are filtered by both ProjectID and Client_ID.
    ''' </summary>
    Private Sub FillDataAccounts()
        Try
            If Client_ID = 0 Then Exit Sub
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value

            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)

            DataGridViewAccounts.DataSource = myBindingSourceAccounts

            ' MoveFirst makes the first account current, which is the row FillDataAccountsDetails
            ' reads.
            myBindingSourceAccounts.MoveFirst()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The account id comes from the accounts grid's current row and stays 0 when that grid is
    ''' empty. The running balance adds credit minus debit row by row: credit 500 then debit 200
    ''' gives 500, then 300.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Try
            If Client_ID = 0 Then Exit Sub
            Dim idaccount_register As Integer
            If DataGridViewAccounts.Rows.Count > 0 Then
                idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            End If

            myDataSetAccountsDetails.Tables.Clear()

            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = idaccount_register
            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")
            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)

            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails

            Dim dt As DataTable = myDataSetAccountsDetails.Tables(0)
            Dim balance, credit, debit As Double
            balance = 0
            debit = 0
            credit = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                ' A DBNull debit or credit fails the Double conversion. The catch then shows the
                ' message, and rows from that one on get no balance.
                debit = dt.Rows(i).Item("debit")
                credit = dt.Rows(i).Item("credit")

                balance = balance + (credit - debit)
                ' The balance is written to grid row i by table index, which holds only while the
                ' grid shows the rows in table order, with no sort or filter.
                DataGridViewAccountsDetails.Rows(i).Cells("balance").Value = balance
            Next
            dt = Nothing

            ' MoveLast leaves the newest entry current, the one whose balance is the account
            ' total.
            myBindingSourceAccountsDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The loan details dataset is cleared first so that a previous loan's details do not stay
    ''' while the loan list is reloaded. FillDataLoansDetails refills it for the new current loan.
    ''' </summary>
    Private Sub FillDataLoans()
        Try
            If Client_ID = 0 Then Exit Sub

            myDataSetLoansDetails.Tables.Clear()

            myDataSetLoans.Tables.Clear()
            myAdapterLoans.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoans.SelectCommand.Parameters("@idclient").Value = Client_ID

            myAdapterLoans.Fill(myDataSetLoans, "loans")
            myBindingSourceLoans.DataSource = myDataSetLoans.Tables(0)


            DataGridViewLoans.DataSource = myBindingSourceLoans

            myBindingSourceLoans.MoveFirst()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like FillDataLoans but fills the history dataset, naming its table "loans" too. It
    ''' sets loaded_data to False and never sets it back to True.
    ''' </summary>
    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = 0 Then Exit Sub
            loaded_data = False

            myDataSetLoanHistoryDetails.Tables.Clear()

            myDataSetLoanHistory.Tables.Clear()
            myAdapterLoanHistory.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterLoanHistory.SelectCommand.Parameters("@idclient").Value = Client_ID


            myAdapterLoanHistory.Fill(myDataSetLoanHistory, "loans")
            myBindingSourceLoanHistory.DataSource = myDataSetLoanHistory.Tables(0)


            DataGridViewLoanHistory.DataSource = myBindingSourceLoanHistory

            myBindingSourceLoanHistory.MoveFirst()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The loan id, GL code and diminishing flag come from the loans grid's current row. With an
    ''' empty grid they stay 0, "" and False, and the query still runs with those values. The
    ''' running balance is debit minus credit: debit 10000 then credit 2500 gives 10000, then 7500.
    ''' </summary>
    Private Sub FillDataLoansDetails()
        Try
            If Client_ID = 0 Then Exit Sub
            Dim info As New GL_INFO
            Dim idloan As Integer
            Dim idgl4, interest_code, service_code, gl_code_name, old_gl_code_name As String
            idgl4 = ""
            interest_code = ""
            service_code = ""
            Dim diminishing As Boolean = False
            gl_code_name = ""
            old_gl_code_name = ""
            If DataGridViewLoans.Rows.Count > 0 Then
                ' Cell values convert implicitly to Integer, String and Boolean; a DBNull here
                ' throws and ends in the catch below.
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                idgl4 = DataGridViewLoans.CurrentRow.Cells("idgl4").Value

                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value

                ' The diminishing flag decides which GL lookup supplies the interest and service
                ' codes that the details query is built from.
                If diminishing = True Then
                    info = GetGLCodeName_Diminishing(idgl4)
                    interest_code = info.interest_code
                    service_code = info.service_code
                Else
                    info = GetGLCodeName(idgl4)
                    interest_code = info.interest_code
                    service_code = info.service_code
                End If


            End If

            myDataSetLoansDetails.Tables.Clear()

            If diminishing = True Then
                ' Both branches build the same adapter, so the flag changes only the codes from
                ' the lookup above. A new adapter is made on every call because the codes are part
                ' of its construction.
                myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails2(idgl4, interest_code, service_code)  'diminishing
            Else
                myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails2(idgl4, interest_code, service_code)  'uniform
            End If

            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)

            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            Dim dt As DataTable = myDataSetLoansDetails.Tables(0)
            Dim balance, credit, debit As Double
            balance = 0
            debit = 0
            credit = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                debit = dt.Rows(i).Item("debit")
                credit = dt.Rows(i).Item("credit")

                balance = balance + (debit - credit)
                DataGridViewLoansDetails.Rows(i).Cells("balance").Value = balance

            Next
            dt = Nothing

            With DataGridViewLoansDetails
                ' These columns are indexed directly, so the query must return debit and credit or
                ' the catch runs. Locking them here makes this the read-only view; Shown and
                ' FillDataLoansDetails2 open them again.
                .Columns("debit").ReadOnly = True
                .Columns("credit").ReadOnly = True
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same selection, GL lookup and running balance as FillDataLoansDetails, but with the Edit
    ''' adapter. It leaves debit and credit editable and hides idgl4, so this is the editing view of
    ''' the same loan.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try
            If Client_ID = 0 Then Exit Sub
            Dim info As New GL_INFO
            Dim idloan As Integer
            Dim idgl4, interest_code, service_code As String
            idgl4 = ""
            interest_code = ""
            service_code = ""
            Dim diminishing As Boolean = False
            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                idgl4 = DataGridViewLoans.CurrentRow.Cells("idgl4").Value

                diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value

                If diminishing = True Then
                    info = GetGLCodeName_Diminishing(idgl4)
                    interest_code = info.interest_code
                    service_code = info.service_code
                Else
                    info = GetGLCodeName(idgl4)
                    interest_code = info.interest_code
                    service_code = info.service_code
                End If


            End If

            myDataSetLoansDetails.Tables.Clear()

            If diminishing = True Then
                myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetailsEdit(idgl4, interest_code, service_code)  'diminishing
            Else
                myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetailsEdit(idgl4, interest_code, service_code)  'uniform
            End If

            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)

            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            Dim dt As DataTable = myDataSetLoansDetails.Tables(0)
            Dim balance, credit, debit As Double
            balance = 0
            debit = 0
            credit = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                debit = dt.Rows(i).Item("debit")
                credit = dt.Rows(i).Item("credit")

                ' Debit minus credit, as in the read-only view, so both views show the same
                ' balances for the same rows.
                balance = balance + (debit - credit)
                DataGridViewLoansDetails.Rows(i).Cells("balance").Value = balance

            Next
            dt = Nothing

            With DataGridViewLoansDetails
                .Columns("debit").ReadOnly = False
                .Columns("credit").ReadOnly = False
                .Columns("idgl4").Visible = False
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The history grid's current row gives the loan. Unlike the current-loan methods, the codes
    ''' always come from GetGLCodeName, whatever kind of loan it is.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Try
            If Client_ID = 0 Then Exit Sub
            Dim info As New GL_INFO
            Dim idloan As Integer
            Dim idgl4, interest_code, service_code As String
            idgl4 = ""
            interest_code = ""
            service_code = ""

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4").Value

                info = GetGLCodeName(idgl4)
                interest_code = info.interest_code
                service_code = info.service_code
            End If

            myDataSetLoanHistoryDetails.Tables.Clear()

            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails(idgl4, interest_code, service_code)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")
            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)

            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails

            Dim dt As DataTable = myDataSetLoanHistoryDetails.Tables(0)
            Dim balance, credit, debit As Double
            balance = 0
            debit = 0
            credit = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                debit = dt.Rows(i).Item("debit")
                credit = dt.Rows(i).Item("credit")

                ' The same debit-minus-credit running balance as the loan details, written by row
                ' index into the history detail grid.
                balance = balance + (debit - credit)
                DataGridViewLoanHistoryDetail.Rows(i).Cells("balance").Value = balance

            Next
            dt = Nothing
            ' MoveLast leaves the last history entry current, showing the final balance.
            myBindingSourceLoanHistoryDetails.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each lookup loader runs a one-off command on the shared myConn and disposes the command and
    ''' adapter in Finally. The combo is rebound only when rows came back, so an empty result leaves
    ''' the previous list in place.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idclient_category, client_category FROM client_category"
            dt.Clear()
            da.SelectCommand = cmd

            myDataSetClient_Category.Tables.Clear()
            ' Fill with no table name creates the default table, read back here as Tables(0).
            da.Fill(myDataSetClient_Category)

            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"
            End If



        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the category loader, for client types.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idclient_type, client_type FROM client_type"
            dt.Clear()
            da.SelectCommand = cmd

            myDataSetClient_Type.Tables.Clear()
            da.Fill(myDataSetClient_Type)

            If myDataSetClient_Type.Tables(0).Rows.Count > 0 Then
                ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
                ComboBoxClientType.DisplayMember = "client_type"
                ComboBoxClientType.ValueMember = "idclient_type"
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern, for branches.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"
            dt.Clear()
            da.SelectCommand = cmd

            myDataSetClientBranch.Tables.Clear()
            da.Fill(myDataSetClientBranch)

            If myDataSetClientBranch.Tables(0).Rows.Count > 0 Then
                ComboBoxBranch.DataSource = myDataSetClientBranch.Tables(0)
                ComboBoxBranch.DisplayMember = "client_branch"
                ComboBoxBranch.ValueMember = "idclient_branch"
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The area list is loaded, then the clusters for whichever area the combo selects first. When
    ''' called from Shown this runs before the client binding exists, so Shown reloads the clusters
    ''' afterward.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idgroup_area, group_area FROM group_area"
            dt.Clear()
            da.SelectCommand = cmd

            myDataSetGroup_Area.Tables.Clear()
            da.Fill(myDataSetGroup_Area, "group_area")

            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then

                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"

                ' SelectedValue is passed as an Object to a String parameter; when it is Nothing,
                ' FillDataCluster substitutes an empty string.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)

            End If



        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the cluster combo for a single group area. It is called from FillDataGroup_Area and
    ''' again from Shown after the client bindings are added.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            ' If() turns a Nothing area id into an empty string, so the parameter always carries a
            ' value.
            cmd.Parameters.AddWithValue("@idgroup_area", If(idgroup_area, ""))
            dt.Clear()
            da.SelectCommand = cmd

            myDataSetCluster.Tables.Clear()
            da.Fill(myDataSetCluster, "cluster")

            ' When the query returns no rows the combo is bound to the empty table, so it no
            ' longer lists another area's clusters.
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then


                ' DisplayMember and ValueMember are set only when rows exist; the empty-result
                ' branch keeps whatever members were set before.
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
                ComboBoxCluster.DisplayMember = "cluster"
                ComboBoxCluster.ValueMember = "idcluster"

            Else
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

End Class
