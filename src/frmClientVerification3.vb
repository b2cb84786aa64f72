' Loads one client's records into this verification form: account registers, debit account
' registers, open loans and loan history, each as a master grid whose current row drives a detail
' grid, plus the client picture and the lookup combo boxes. The data methods share one pattern:
' return when Client_ID is 0, clear the target DataSet, set adapter parameters from Client_ID,
' ProjectID or the master grid's current row, fill, then bind through a BindingSource. Master
' fills must run before their detail fills, because each detail method reads the master grid's
' CurrentRow. Detail grids get running balances written into them after binding, and exceptions
' are reported with MsgBox instead of being passed up.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form

#Region "Accounts"
    ''' <summary>
    ''' Reloads the client's account register list for the current project and positions on its
    ''' first row, so a following FillDataAccountsDetails call shows the first account's entries.
    ''' </summary>
    Private Sub FillDataAccounts()
        Try
            If Client_ID = 0 Then Exit Sub
            ' The detail table is dropped and its @idaccount_register parameter set to DBNull
            ' before the master reload, so no detail query is left pointing at an account from the
            ' previous client.
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = DBNull.Value
            myDataSetAccounts.Tables.Clear()
            myAdapterAccounts.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterAccounts.SelectCommand.Parameters("@idclient").Value = Client_ID
            ' Fill adds a table named "accounts"; because Tables was cleared just before, it is
            ' the only table and Tables(0) below refers to it.
            myAdapterAccounts.Fill(myDataSetAccounts, "accounts")
            myBindingSourceAccounts.DataSource = myDataSetAccounts.Tables(0)
            DataGridViewAccounts.DataSource = myBindingSourceAccounts

            myBindingSourceAccounts.MoveFirst()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the ledger entries of the account selected in DataGridViewAccounts and writes a
    ''' running balance and an interest split into each grid row.
    ''' </summary>
    Private Sub FillDataAccountsDetails()
        Try
            If Client_ID = 0 Then Exit Sub
            ' Stays 0 when the accounts grid is empty, so the detail query then runs for account
            ' id 0.
            Dim current_id_account_register As Integer
            Dim end_balance, debit, credit As Double
            ' drcr is never set to True in this method, so each row takes the credit-minus-debit
            ' branch below.
            Dim drcr As Boolean = False
            Dim x As Integer
            If DataGridViewAccounts.Rows.Count > 0 Then
                current_id_account_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            End If
            myDataSetAccountsDetails.Tables.Clear()
            myAdapterAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = current_id_account_register
            myAdapterAccountsDetails.Fill(myDataSetAccountsDetails, "accountsdetails")
            myBindingSourceAccountsDetails.DataSource = myDataSetAccountsDetails.Tables(0)
            DataGridViewAccountsDetails.DataSource = myBindingSourceAccountsDetails
            With myDataSetAccountsDetails.Tables(0)
                end_balance = 0 : debit = 0 : credit = 0
                ' Rows are walked in the order the query returned them, so a row's balance is the
                ' total of that row and every row above it; an empty result skips the loop.
                ' Example: credit 500, then debit 200, then credit 50 gives balances 500, 300,
                ' 350.
                For x = 0 To .Rows.Count - 1
                    debit = .Rows(x)("debit")
                    credit = .Rows(x)("credit")
                    If drcr Then
                        end_balance = end_balance + debit - credit
                    Else
                        end_balance = end_balance + credit - debit
                    End If
                    ' Writes by index into grid row x, which assumes grid row x shows table row x;
                    ' that holds directly after binding, before any user sort.
                    DataGridViewAccountsDetails.Rows(x).Cells("balance").Value = end_balance
                    ' For an "IN" entry the credit amount is moved to the interest column and the
                    ' credit cell is shown as 0, but the balance above already counted it; a
                    ' credit of 50 on an IN row raises the balance by 50 and shows interest 50,
                    ' credit 0.
                    If .Rows(x)("doc_type") = "IN" Then
                        DataGridViewAccountsDetails.Rows(x).Cells("credit").Value = 0
                        DataGridViewAccountsDetails.Rows(x).Cells("interest").Value = credit
                    Else
                        DataGridViewAccountsDetails.Rows(x).Cells("interest").Value = 0
                    End If
                Next
            End With


            ' Moves to the last entry so the selected row carries the closing balance.
            myBindingSourceAccountsDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Debit Accounts"
    ''' <summary>
    ''' Same flow as FillDataAccounts but for debit account registers, with its own adapter,
    ''' DataSet, binding source and grid; it clears the debit detail set and nulls its account
    ''' parameter first.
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

            ' Selects the first debit account so FillDataDebitAccountsDetails, which reads
            ' CurrentRow, starts from it.
            myBindingSourceDebitAccounts.MoveFirst()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads entries for the selected debit account and computes a running balance where debits
    ''' raise and credits lower it, the opposite sign of the accounts tab.
    ''' </summary>
    Private Sub FillDataDebitAccountsDetails()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim current_id_account_register As Integer
            If DataGridViewDebitAccounts.Rows.Count > 0 Then
                ' A null idaccount_register in the current row leaves the id at 0 instead of being
                ' converted to Integer.
                If Not IsDBNull(DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value) Then
                    current_id_account_register = DataGridViewDebitAccounts.CurrentRow.Cells("idaccount_register").Value
                End If
            End If
            myDataSetDebitAccountsDetails.Tables.Clear()
            myAdapterDebitAccountsDetails.SelectCommand.Parameters("@idaccount_register").Value = current_id_account_register
            myAdapterDebitAccountsDetails.Fill(myDataSetDebitAccountsDetails, "accountsdetails")
            myBindingSourceDebitAccountsDetails.DataSource = myDataSetDebitAccountsDetails.Tables(0)
            DataGridViewDebitAccountsDetails.DataSource = myBindingSourceDebitAccountsDetails

            Dim i As Integer
            Dim debit, credit, balance As Double
            With myDataSetDebitAccountsDetails.Tables(0)
                balance = 0 : debit = 0 : credit = 0
                For i = 0 To .Rows.Count - 1
                    debit = .Rows(i)("debit")
                    credit = .Rows(i)("credit")
                    ' Example: debit 1000, then credit 300, then debit 50 gives balances 1000,
                    ' 700, 750.
                    balance = balance + debit - credit
                    DataGridViewDebitAccountsDetails.Rows(i).Cells("balance").Value = balance
                Next
            End With


            myBindingSourceDebitAccountsDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Loans"
    ''' <summary>
    ''' Loads the client's loans for the current project, clears the loan detail set, selects the
    ''' first loan and fixes the column order of the loans grid.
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

            With DataGridViewLoans
                ' Assigning DisplayIndex from 0 upward keeps each already placed column in its
                ' slot, so these ten columns appear first in this order and any other columns
                ' follow.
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
    ''' Same as FillDataLoans but for the loan history grid and its "_h" columns, with the
    ''' loaded_data flag cleared during the reload.
    ''' </summary>
    Private Sub FillDataLoanHistory()
        Try
            If Client_ID = 0 Then Exit Sub
            ' loaded_data is False only while this reload runs; the Finally block sets it back to
            ' True after success, after an error, and even after the Client_ID = 0 exit, because
            ' Exit Sub inside Try still runs Finally.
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

    Private Sub FillDataLoansDetails()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim idloan As Integer
            Dim current_idgl41 As String
            Dim current_interest_code As String
            Dim current_service_code As String
            Dim current_fines_code As String
            Dim gl_info As New GL_INFO
            Dim debit, credit, balance_loan As Double
            Dim x As Integer
            Dim is_addon As Boolean = False
            Dim is_service_add_on As Boolean = False
            Dim is_diminishing As Boolean = False

            current_interest_code = ""
            current_idgl41 = ""
            current_service_code = ""
            current_fines_code = ""

            If DataGridViewLoans.Rows.Count > 0 Then
                ' Taken from the current row, so the loan chosen by FillDataLoans' MoveFirst or by
                ' the user decides which ledger loads; with no loans, idloan stays 0 and all codes
                ' stay empty.
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                current_idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                is_addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                is_service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
                is_diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                ' GetGLCodeName maps the loan's idgl41 to the set of interest, service and fines
                ' codes chosen from below.
                gl_info = GetGLCodeName(current_idgl41)

                ' Code choice: a diminishing loan takes interest_code_dim and no service code;
                ' otherwise interest_code only when addon is set and service_code only when
                ' service_add_on is set, since the inner is_diminishing tests in the Else branch
                ' are always False there. Example: addon True, service_add_on False, diminishing
                ' False gives interest_code and an empty service code.
                If is_diminishing Then
                    current_interest_code = gl_info.interest_code_dim
                Else
                    If is_addon Then
                        If is_diminishing Then
                            current_interest_code = gl_info.interest_code_dim
                        Else
                            current_interest_code = gl_info.interest_code
                        End If
                    End If
                    If is_service_add_on Then
                        If is_diminishing Then
                            current_service_code = gl_info.service_code_dim
                        Else
                            current_service_code = gl_info.service_code
                        End If
                    End If
                End If

                ' The fines code is taken whatever the loan flags are.
                current_fines_code = gl_info.fines_code

            End If


            myDataSetLoansDetails.Tables.Clear()


            ' The adapter is rebuilt on every call because the GL codes are arguments of the
            ' factory rather than parameters of the select command; only @idloan is set
            ' afterwards.
            myAdapterLoansDetails = CreateAdapterCommands_Verification_LoansDetails_3(current_idgl41, current_interest_code, current_service_code, current_fines_code)
            myAdapterLoansDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails.Fill(myDataSetLoansDetails, "loandetails")
            myBindingSourceLoansDetails.DataSource = myDataSetLoansDetails.Tables(0)
            DataGridViewLoansDetails.DataSource = myBindingSourceLoansDetails

            With myDataSetLoansDetails.Tables(0)
                balance_loan = 0 : debit = 0 : credit = 0
                For x = 0 To .Rows.Count - 1
                    debit = .Rows(x)("debit")
                    credit = .Rows(x)("credit")
                    ' Principal balance adds debits and subtracts credits in query order; item_no
                    ' is the zero-based row index. Example: debit 10000, credit 2000, credit 1500
                    ' gives 10000, 8000, 6500 and item numbers 0, 1, 2.
                    balance_loan = balance_loan + debit - credit
                    DataGridViewLoansDetails.Rows(x).Cells("balance_loan").Value = balance_loan
                    DataGridViewLoansDetails.Rows(x).Cells("item_no").Value = x
                Next
                ' Shows the last running balance (0 when there are no rows) with two decimals, a
                ' leading zero for amounts under 1, and parentheses around negatives.
                TextBoxPrincipalBalance.Text = FormatNumber(balance_loan, 2, TriState.True, TriState.True)
            End With

            myBindingSourceLoansDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills myDataSetLoansDetails2 for the selected loan without binding it to any control here;
    ''' unlike FillDataLoansDetails, the interest and service codes depend only on the diminishing
    ''' flag, whatever the addon and service flags are.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim idloan As Integer
            Dim current_idgl41 As String
            Dim current_interest_code As String
            Dim current_service_code As String
            Dim current_fines_code As String
            Dim gl_info As New GL_INFO
            Dim is_addon As Boolean = False
            Dim is_diminishing As Boolean = False

            current_interest_code = ""
            current_idgl41 = ""
            current_service_code = ""
            current_fines_code = ""

            If DataGridViewLoans.Rows.Count > 0 Then
                idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                is_diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                current_idgl41 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                gl_info = GetGLCodeName(current_idgl41)

                If is_diminishing Then
                    current_interest_code = gl_info.interest_code_dim
                    current_service_code = gl_info.service_code_dim
                Else
                    current_interest_code = gl_info.interest_code
                    current_service_code = gl_info.service_code
                End If
                current_fines_code = gl_info.fines_code

            End If

            myDataSetLoansDetails2.Tables.Clear()

            ' A separate factory builds this adapter from the four codes; as in
            ' FillDataLoansDetails it is recreated on each call and only @idloan is set on it.
            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit_3(current_idgl41, current_interest_code, current_service_code, current_fines_code)
            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' History counterpart of FillDataLoansDetails: reads the selected row of
    ''' DataGridViewLoanHistory, passes no fines code, and shows the closing balance in
    ''' TextBoxPrincipalBalance2.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim idloan As Integer
            Dim current_idgl41 As String
            Dim current_interest_code As String
            Dim current_service_code As String
            Dim gl_info As New GL_INFO
            Dim x As Integer
            Dim debit, credit, balance_loan As Double
            Dim is_addon As Boolean = False
            Dim is_service_add_on As Boolean = False
            Dim is_diminishing As Boolean = False

            current_interest_code = ""
            current_idgl41 = ""
            current_service_code = ""

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                current_idgl41 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                is_addon = DataGridViewLoanHistory.CurrentRow.Cells("addon_h").Value
                is_service_add_on = DataGridViewLoanHistory.CurrentRow.Cells("service_add_on_h").Value
                is_diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                gl_info = GetGLCodeName(current_idgl41)
                ' Unlike the current-loans version there is no separate diminishing branch:
                ' interest needs addon and service needs service_add_on, each choosing the _dim
                ' code when diminishing is set. Example: diminishing True, addon False gives an
                ' empty interest code here, while FillDataLoansDetails would use
                ' interest_code_dim.
                If is_addon Then
                    If is_diminishing Then
                        current_interest_code = gl_info.interest_code_dim
                    Else
                        current_interest_code = gl_info.interest_code
                    End If
                End If
                If is_service_add_on Then
                    If is_diminishing Then
                        current_service_code = gl_info.service_code_dim
                    Else
                        current_service_code = gl_info.service_code
                    End If
                End If
            End If


            myDataSetLoanHistoryDetails.Tables.Clear()

            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails_3(current_idgl41, current_interest_code, current_service_code)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")
            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)
            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails
            With myDataSetLoanHistoryDetails.Tables(0)
                balance_loan = 0 : debit = 0 : credit = 0
                For x = 0 To .Rows.Count - 1
                    debit = .Rows(x)("debit")
                    credit = .Rows(x)("credit")
                    ' Same running balance as the loans tab, written to the "balance_h" and
                    ' "item_no_h" columns of the history detail grid.
                    balance_loan = balance_loan + debit - credit
                    DataGridViewLoanHistoryDetail.Rows(x).Cells("balance_h").Value = balance_loan
                    DataGridViewLoanHistoryDetail.Rows(x).Cells("item_no_h").Value = x
                Next
                TextBoxPrincipalBalance2.Text = FormatNumber(balance_loan, 2, TriState.True, TriState.True)
            End With

            myBindingSourceLoanHistoryDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' History counterpart of FillDataLoansDetails2: codes depend only on diminishing, the fines
    ''' code is included, and the result stays in myDataSetLoanHistoryDetails2 without being bound
    ''' here.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Try
            If Client_ID = 0 Then Exit Sub

            Dim idloan As Integer
            Dim current_idgl41 As String
            Dim current_interest_code As String
            Dim current_service_code As String
            Dim current_fines_code As String
            Dim gl_info As New GL_INFO
            Dim is_addon As Boolean = False
            Dim is_diminishing As Boolean = False

            current_interest_code = ""
            current_idgl41 = ""
            current_service_code = ""
            current_fines_code = ""

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                is_diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                current_idgl41 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                gl_info = GetGLCodeName(current_idgl41)

                If is_diminishing Then
                    current_interest_code = gl_info.interest_code_dim
                    current_service_code = gl_info.service_code_dim
                Else
                    current_interest_code = gl_info.interest_code
                    current_service_code = gl_info.service_code
                End If
                current_fines_code = gl_info.fines_code
            End If

            myDataSetLoanHistoryDetails2.Tables.Clear()

            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2_3(current_idgl41, current_interest_code, current_service_code, current_fines_code)
            myAdapterLoanHistoryDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "General Info"

    ''' <summary>
    ''' Loads the client's image row and points the image binding source at it; LoadPicture is
    ''' called only after the binding source already refers to the newly filled table.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try
            If Client_ID = 0 Then Exit Sub
            myDataSetClientImage.Tables.Clear()
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
            LoadPicture()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the client category combo box from an unfiltered query on the shared myConn; the local
    ''' adapter and command are disposed in Finally, the connection is not.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim table As New DataTable
        Dim da As New MySqlDataAdapter
        Dim Sql As New MySqlCommand
        Try
            Sql.Connection = myConn
            Sql.CommandText = "SELECT idclient_category, client_category FROM client_category"
            table.Clear()
            da.SelectCommand = Sql

            myDataSetClient_Category.Tables.Clear()

            ' With no table name, Fill creates a default-named table, and Tables(0) is that table
            ' since the set was just cleared; if myConn is closed, Fill opens and closes it
            ' itself.
            da.Fill(myDataSetClient_Category)

            ' On an empty result the combo box's binding is left as it was.
            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            table.Dispose()
            da.Dispose()
            Sql.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as FillDataClient_Category, for the client type combo box.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim table As New DataTable
        Dim da As New MySqlDataAdapter
        Dim Sql As New MySqlCommand
        Try
            Sql.Connection = myConn
            Sql.CommandText = "SELECT idclient_type, client_type FROM client_type"
            table.Clear()
            da.SelectCommand = Sql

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
            table.Dispose()
            da.Dispose()
            Sql.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as FillDataClient_Category, for the branch combo box.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim table As New DataTable
        Dim da As New MySqlDataAdapter
        Dim Sql As New MySqlCommand
        Try
            Sql.Connection = myConn
            Sql.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"
            table.Clear()
            da.SelectCommand = Sql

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
            table.Dispose()
            da.Dispose()
            Sql.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the group area combo box, then loads the cluster list for the area it selects by
    ''' default.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim table As New DataTable
        Dim da As New MySqlDataAdapter
        Dim Sql As New MySqlCommand
        Try
            Sql.Connection = myConn
            Sql.CommandText = "SELECT idgroup_area, group_area FROM group_area"
            table.Clear()
            da.SelectCommand = Sql

            myDataSetGroup_Area.Tables.Clear()

            da.Fill(myDataSetGroup_Area, "group_area")


            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"
                ' SelectedValue is read after ValueMember is set, so it is the idgroup_area of the
                ' first listed area; with no rows FillDataCluster is not called.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            table.Dispose()
            da.Dispose()
            Sql.Dispose()
        End Try
    End Sub

#End Region

End Class
