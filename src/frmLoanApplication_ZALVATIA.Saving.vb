' Loads the lookup lists and the detail grids for a loan application, creates blank loans and
' saves or deletes them through MySQL data adapters. A new loan needs a starting number first,
' because AddNewRecord passes it to the unused-document picker, reserves the chosen number and
' builds a single blank loan row. SelectClient then fills the client columns of that row, and
' SaveDataTable writes the loan, co-maker, transaction-detail and post-dated check tables and
' recovers the new loan id. Picking a GL4 rebinds the charge types, and Enter_InterestRate copies
' the chosen charge's rates into the form and recalculates payments. The methods share Loan_ID,
' myConn, the form-level datasets and adapters, and the "Cancel" caption of btnClose, which marks
' add mode.
Imports MySql.Data.MySqlClient

Imports Microsoft.Reporting.WinForms

Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

#Region "FUNCTIONS"

    ''' <summary>
    ''' Binds ComboBoxChargesType1 to the charge types of one GL4 and, when any exist, loads the
    ''' rates of the first one; with none, the combo gets an empty table so the previous GL4's items
    ''' disappear.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        ' Fill Data - LoanCharges
        Dim dTable As New DataTable
        Dim adapter As New MySqlDataAdapter
        Dim sqlCmd As New MySqlCommand

        Try
            'populate loan data
            sqlCmd.Connection = myConn
            sqlCmd.CommandText = "SELECT idloan_charges_type, loan_charges_type " & _
                                 "FROM loan_charges_type " & _
                                 "WHERE idgl4=@idgl4"
            sqlCmd.Parameters.AddWithValue("@idgl4", idgl4)
            ' Tables(0) is read below, so the old table is dropped first; otherwise rows from the
            ' previously chosen GL4 would remain in the "loan_charges" table.
            myDataSetLoanCharges.Tables.Clear()
            adapter.SelectCommand = sqlCmd
            adapter.Fill(myDataSetLoanCharges, "loan_charges")

            ' Held False for the whole rebinding and set back to True in Finally, so it is
            ' restored even when the query fails.
            loaded_data = False

            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                With ComboBoxChargesType1
                    .DataSource = myDataSetLoanCharges.Tables(0)
                    .DisplayMember = "loan_charges_type"
                    .ValueMember = "idloan_charges_type"
                End With
                ' Right after binding, SelectedValue is the first row's id, so the rate fields
                ' follow the first charge type listed.
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)

            Else ' no existing data for this gl4
                With ComboBoxChargesType1
                    ' Text is cleared before the empty table is bound so no stale charge name
                    ' stays in the box.
                    .Text = ""
                    .DataSource = myDataSetLoanCharges.Tables(0)
                    .DisplayMember = "loan_charges_type"
                    .ValueMember = "idloan_charges_type"
                End With

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dTable.Dispose()
            adapter.Dispose()
            sqlCmd.Dispose()
            loaded_data = True
        End Try
    End Sub

    ''' <summary>
    ''' Reads one charge type and pushes its rate, term and service values into the text boxes,
    ''' labels, radio buttons and check box, then recalculates payments; when no row matches, no
    ''' control changes.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        ' GET INTEREST RATE
        Dim dTable As New DataTable
        Dim adapter As New MySqlDataAdapter
        Dim sqlCmd As New MySqlCommand

        Try
            Dim interest_rate As Decimal
            Dim terms As Decimal
            Dim service_rate As Decimal
            Dim ck_interest_add_on As Boolean
            Dim ck_service_add_on As Boolean
            Dim service_amount As Decimal

            'populate loan data
            sqlCmd.Connection = myConn
            sqlCmd.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount " & _
                                 "FROM loan_charges_type " & _
                                 "WHERE idloan_charges_type=@idloan_charges_type "
            sqlCmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            dTable.Clear()
            adapter.SelectCommand = sqlCmd
            adapter.Fill(dTable)

            With dTable

                If dTable.Rows.Count > 0 Then
                    ' The nullable numeric columns fall back to 0 and the flags to False.
                    ' interest_type, terms_type and the two add-on flags are read without a null
                    ' check, so a DBNull there ends in the Catch before any control is touched.
                    interest_rate = 0
                    terms = 0
                    service_rate = 0
                    ck_interest_add_on = False
                    ck_service_add_on = False
                    service_amount = 0

                    If Not IsDBNull(.Rows(0).Item("interest_rate")) Then
                        interest_rate = .Rows(0).Item("interest_rate")
                    End If
                    ' interest_type and terms_type are form-level fields, so these values stay
                    ' available to the rest of the form after this method returns.
                    interest_type = .Rows(0).Item("interest_type")

                    If Not IsDBNull(.Rows(0).Item("terms")) Then
                        terms = .Rows(0).Item("terms")
                    End If
                    terms_type = .Rows(0).Item("terms_type")

                    If Not IsDBNull(.Rows(0).Item("service_rate")) Then
                        service_rate = .Rows(0).Item("service_rate")
                    End If
                    ck_interest_add_on = .Rows(0).Item("interest_add_on")
                    ck_service_add_on = .Rows(0).Item("service_add_on")

                    If Not IsDBNull(.Rows(0).Item("service_amount")) Then
                        service_amount = .Rows(0).Item("service_amount")
                    End If

                    TextBoxInterestRate.Text = interest_rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"

                    TextBoxTerms.Text = terms
                    LabelTerms.Text = "Terms / " & terms_type

                    TextBoxServiceFeeRate.Text = service_rate
                    ' The fixed service amount always shows two decimals, for example 1500 becomes
                    ' 1,500.00 under common regional settings.
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2)

                    ' The interest method is set by checking one of the two radio buttons, so a
                    ' False flag selects deducted-in-advance rather than just unchecking add-on.
                    If ck_interest_add_on Then
                        RadioButtonAddOn1.Checked = ck_interest_add_on
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If ck_service_add_on Then
                        CheckBoxServiceFeeAddOn.Checked = ck_service_add_on
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    ' Only a "DAY" term forces the first payment mode; other term types keep
                    ' whatever mode is already selected.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' Runs after every control above has been filled, so any values it takes from
                    ' them are already the new ones.
                    Calculate_NumberPayment()

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dTable.Dispose()
            adapter.Dispose()
            sqlCmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBoxLoanType with the current project's GL4 accounts whose subsidiary and debit
    ''' flags are '1'; the combo is only bound when at least one row comes back.
    ''' </summary>
    Private Sub FillData_LoanType()
        ' Fill Data - LoanType
        Dim dTable As New DataTable
        Dim adapter As New MySqlDataAdapter
        Dim sqlCmd As New MySqlCommand

        Try
            sqlCmd.Connection = myConn
            ' The SQL shows short_name when it is not NULL and falls back to gl4_name otherwise,
            ' under the single alias gl4_name that the combo displays.
            sqlCmd.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_name"
            sqlCmd.Parameters.AddWithValue("@idproject", ProjectID)
            dTable.Clear()
            adapter.SelectCommand = sqlCmd
            adapter.Fill(myDataSetLoanType, "gl4")

            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                With ComboBoxLoanType
                    .DataSource = myDataSetLoanType.Tables(0)
                    .DisplayMember = "gl4_name"
                    .ValueMember = "idgl4"
                End With
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dTable.Dispose()
            adapter.Dispose()
            sqlCmd.Dispose()
        End Try
    End Sub

    Private Sub FillData_Amortization()
        Try
            myDataSetAmortization.Tables.Clear()

            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")

            ' The binding source is pointed at the freshly filled table because Tables.Clear above
            ' discarded the table it was bound to before.
            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization
            With DataGridViewAmortization
                ' DisplayIndex fixes the on-screen order regardless of the query's column order; a
                ' missing column name throws and is shown by the Catch.
                .Columns("pay_order").DisplayIndex = 0
                .Columns("date_payment").DisplayIndex = 1
                .Columns("principal").DisplayIndex = 2
                .Columns("interest").DisplayIndex = 3
                .Columns("service").DisplayIndex = 4
                .Columns("amount").DisplayIndex = 5
                .Columns("balance").DisplayIndex = 6
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the co-makers of Loan_ID; the grid and the navigator share one binding source, so
    ''' rows added or removed with the navigator are the same rows SaveDataTable later writes.
    ''' </summary>
    Private Sub FillData_Comaker()
        ' Fill Data - Comaker
        Try
            myDataSetComaker.Tables.Clear()

            myAdapterComaker.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterComaker.Fill(myDataSetComaker, "comaker")

            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0)
            DataGridViewCoMaker.DataSource = myBindingSourceComaker
            BindingNavigatorComaker.BindingSource = myBindingSourceComaker
            With DataGridViewCoMaker
                .Columns("doc_num").DisplayIndex = 0
                .Columns("client_code").DisplayIndex = 1
                .Columns("account_name").DisplayIndex = 2
                .Columns("gl4_name").DisplayIndex = 3
                .Columns("amount").DisplayIndex = 4
                .Columns("idcomaker").DisplayIndex = 5
                .Columns("idloan").DisplayIndex = 6
                .Columns("idaccount_register").DisplayIndex = 7
                .Columns("idclient").DisplayIndex = 8
                .Columns("idgl4").DisplayIndex = 9
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Asks to save pending edits of the loan-select dataset only; answering No leaves the changes
    ''' in the dataset, so HasChanges stays True.
    ''' </summary>
    Private Sub CheckforChanges()
        ' Check for changes before saving
        Dim sError As String

        Try
            Me.Validate()
            myBindingSourceLoanSelect.EndEdit()

            If myDataSetLoanSelect.HasChanges() Then
                Dim msg As Integer
                msg = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                If msg = vbYes Then
                    ' save
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            ' Error texts are matched by substring in this order, so a message containing both
            ' "Column" and "Duplicate" gets the empty-column text.
            If ex.Message Like "*Column*" Then
                sError = "Column(s) cannot be empty."
                MsgBox(sError, MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                sError = "Duplicate entry. Try again."
                MsgBox(sError, MsgBoxStyle.Exclamation, Me.Text)
            Else
                sError = ex.Message
                MsgBox(sError)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes all four tables and returns True whenever no exception occurs, including when there
    ''' was nothing to save. Each Update is a separate call, so when one throws, those before it
    ''' have already run, and the method returns False after showing the mapped message.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        ' UPDATE DATA
        Dim bUpdate As Boolean = False
        Dim sError As String

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the blocking database calls start.
            Application.DoEvents()

            ' Validate pushes the focused control's pending value into its binding before EndEdit
            ' closes each current row edit; skipping either would leave the last typed value out
            ' of HasChanges and Update.
            Me.Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()

            If myDataSetLoan.HasChanges() = True Or myDataSetComaker.HasChanges() = True Or myDataSetTranDet.HasChanges() = True _
                    Or myDataSetPDC.HasChanges() = True Then 'UPDATE 
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))

                ' The dataset holds one loan in Rows(0); a DBNull id after Update means the insert
                ' did not write the key back, so GetLastID supplies it. Writing it into the row
                ' after Update marks the row Modified again.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")

                Format_TextBox()
            End If

            ' Add mode ends here whether or not anything was saved: the buttons AddNewRecord
            ' disabled come back and the Cancel caption returns to Close.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"

            bUpdate = True

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                sError = "Column(s) cannot be empty."
                MsgBox(sError, MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                sError = "Duplicate entry. Try again."
                MsgBox(sError, MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                sError = "Out of range. Try again."
                MsgBox(sError, MsgBoxStyle.Exclamation, Me.Text)
            Else
                sError = ex.Message
                MsgBox(sError)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return bUpdate

    End Function

    ''' <summary>
    ''' Non-admins need AddRight, and a loan already posted to accounting is never saved; both cases
    ''' exit without a message. SaveDataTable shows its own errors, so only success is reported
    ''' here.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' Save edited data
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            ' check if posted in Accounting
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' Continue
            If SaveDataTable() Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "PROCEDURES"

    ''' <summary>
    ''' Starts a new loan. Nothing changes until a starting number exists and a document number is
    ''' picked; cancelling the picker leaves the current loan intact.
    ''' </summary>
    Private Sub AddNewRecord()
        ' Add new record in SearchDataSet
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            'first check if there is a starting number
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If
            
            Dim dtDate As DateTime
            Dim doc_num As String = Nothing
            Dim doc_num_search As String = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            If fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                doc_num_search = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            ' Server time is used instead of the local clock; this one reading is shared by
            ' date_granted, first_paydate, maturity and date_created, so all four start equal.
            dtDate = GetServerDate()

            ' clear values
            IDTran = 0
            ' Bank and check references of the previous loan are cleared so they cannot carry over
            ' into the new one.
            IDBank = 0
            IDBankGL = 0
            IDCheck = 0
            TextBoxBank.Text = ""
            TextBoxCheckNumber.Text = ""
            TextBoxCVDocNum.Text = ""
            TextBoxCurrentAmortization.Text = ""
            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            Loan_ID = 0
            ' get last record of table
            myDataSetLoan.Tables(0).Clear()

            Dim custRow As DataRow = myDataSetLoan.Tables(0).NewRow()
            'add blank records in dataset first for details insert
            custRow("idproject") = ProjectID
            custRow("iddoc_num") = doc_num_search
            custRow("doc_num") = doc_num
            custRow("doc_date") = GetServerDate() ' AS PER REQUEST 11/24/2016
            custRow("idgl4") = DBNull.Value ' AS PER REQUEST 11/24/2016
            custRow("idclient") = DBNull.Value ' AS PER REQUEST 11/24/2016
            custRow("idusers") = gsUserID
            custRow("idloan_charges_type") = DBNull.Value
            custRow("loan_amount") = 0
            custRow("interest_rate") = 0
            custRow("service_rate") = 0
            custRow("amortization") = 0
            custRow("numberpayment") = 0
            custRow("idmodepayment") = 4
            custRow("principal") = 0
            custRow("interest") = 0
            custRow("service_fee") = 0
            custRow("service_amortize") = False
            custRow("terms") = 0
            custRow("date_granted") = dtDate
            custRow("first_paydate") = dtDate
            custRow("maturity") = dtDate
            custRow("notes") = DBNull.Value
            custRow("released") = False
            custRow("restructured") = False
            custRow("litigation") = False
            custRow("closed") = False
            custRow("diminishing") = True
            custRow("addon") = True
            custRow("deducted") = False
            custRow("posted") = False
            custRow("cancelled") = False
            custRow("date_created") = dtDate
            custRow("loan_status") = DBNull.Value
            custRow("loan_balance") = 0
            custRow("interest_forward") = 0
            custRow("declining") = False
            custRow("payroll") = True
            custRow("service_add_on") = False
            custRow("service_amount") = 0
            ' idloan is left unset and the row is in Added state, so the next SaveDataTable
            ' inserts it and takes the DBNull-id path to fetch the new key.
            myDataSetLoan.Tables(0).Rows.Add(custRow)

            ' USED DOCUMENT
            DocumentUsed(doc_num_search)

            'activate tabcontrol for enter of data
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication

            Format_TextBox()

            'clear datasets
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()

            ' enable controls
            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True

            ' disable buttons
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False

            ' The Cancel caption is the add-mode marker tested before Loan_ID_BeforeAdd is
            ' overwritten, and SaveDataTable sets it back to Close.
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            ' Totals are refreshed last, after the child tables are empty, so the totals reflect
            ' the blank loan.
            RefreshTotals_Amortization()
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Only admins may delete, and never a posted loan. iddoc_num is read before RemoveCurrent
    ''' because the row is gone afterwards; if Update throws, DocumentUnUsed is skipped and the
    ''' number stays marked used.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        'deletes current record in table
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            ' check if posted in Accounting
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            Dim Answer As Integer
            Answer = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If Answer = vbYes Then
                ' Holds the iddoc_num key, the same value AddNewRecord passed to DocumentUsed, so
                ' DocumentUnUsed releases exactly that number.
                Dim doc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()

                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                Loan_ID = 0

                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False

                DocumentUnUsed(doc_num)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Stores both the shown starting number, which AddNewRecord requires to be non-empty, and its
    ''' id, which AddNewRecord hands to the unused-document picker; focus moves to Add even when the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If

            Me.ButtonAdd.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the picked client into Rows(0) of the loan table, so a loan row must already exist;
    ''' with an empty table the index throws and the Catch shows it.
    ''' </summary>
    Private Sub SelectClient()

        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                myDataSetLoan.Tables(0).Rows(0).Item("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0).Item("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0).Item("idclient") = fSelectClient.Idclient_return
                TextBoxLoanAmount.Focus()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        'allows only numeric values
        Try
            ' Keys.Delete has code 46, the same as ".", so the period passes this digit filter;
            ' every other non-digit except Backspace is replaced with an empty character.
            If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Delete) Then
                e.KeyChar = ""
            End If

            ' A second "." is swallowed, and then the last two characters, the cents of a formatted
            ' amount such as "1,250.00", are selected so the next digits overwrite them.
            If AscW(e.KeyChar) = 46 Then

                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If

                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 And TextBoxLoanAmount.Text.Length > 2 Then
                    ' InStr is 1-based, so its result equals the 0-based index just after the
                    ' point: in "1,250.00" InStr gives 6, and the selection is index 6 with length
                    ' 8 - 6 = 2.
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If

            End If

            Dim pos As Integer

            pos = TextBoxLoanAmount.SelectionStart

            Dim position_decimal_point As Integer

            position_decimal_point = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)

            ' decimal_point is True when the caret is after the point, since the 0-based caret is
            ' compared with the 1-based point position: in "12.5" the point is at 3, caret 2 gives
            ' False and caret 3 gives True; with no point the position is 0, so it is always True.
            If pos >= position_decimal_point Then
                decimal_point = True
            Else
                decimal_point = False
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

#End Region

End Class
