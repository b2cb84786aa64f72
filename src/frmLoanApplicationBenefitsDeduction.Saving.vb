' Runs the data side of a loan entry form. It loads a loan charge type into the rate, terms and
' service-fee controls, fills the loan-type combo and the amortization and co-maker grids for the
' current Loan_ID, and creates, saves and deletes the loan record. A new loan starts with
' StartingNumber, then AddNewRecord picks an unused document number, builds one default row in the
' loan table and puts the form into add mode; SelectClient writes the chosen client into that same
' row. SaveDataTable commits pending edits, writes the loan, co-maker, transaction-detail and PDC
' tables, reads back the loan id and leaves add mode. Loan_ID, the form's datasets and adapters,
' and the button states are shared by all of these methods.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    'posting fields

    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        'declare variables
        Dim loadData As DataTable = New DataTable
        ' Reads one loan_charges_type row and pushes its rates, terms, fees and add-on flags into
        ' the controls, then recalculates the number of payments; if no row matches, nothing on
        ' the form changes.
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand

        Try
            With myCommand
                .Connection = myConn
                ' The id is passed as a parameter, so a matching row is found only on exact
                ' equality; at most the first returned row is used.
                .CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
                .Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

                loadData.Clear()
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(loadData)

            End With

            With loadData
                If loadData.Rows.Count > 0 Then
                    'declare variables
                    Dim interest_rate As Decimal = 0
                    Dim terms As Decimal = 0
                    Dim service_fee As Decimal = 0
                    Dim interest_add_on As Boolean = False
                    Dim service_add_on As Boolean = False
                    Dim service_amount As Decimal = 0

                    'interest rate textbox
                    If IsDBNull(.Rows(0)("interest_rate")) = False Then
                        interest_rate = .Rows(0)("interest_rate")
                    End If

                    ' interest_type and terms_type are assigned to form-level fields, not locals,
                    ' so other methods can use them after this call. They and the two add-on flags
                    ' are read without a null check. A DBNull there throws before any control is
                    ' written, and the Catch only shows the message.
                    interest_type = .Rows(0)("interest_type")

                    If IsDBNull(.Rows(0)("terms")) = False Then
                        terms = .Rows(0)("terms")
                    End If

                    terms_type = .Rows(0)("terms_type")

                    If IsDBNull(.Rows(0)("service_rate")) = False Then
                        service_fee = .Rows(0)("service_rate")
                    End If

                    interest_add_on = .Rows(0)("interest_add_on")
                    service_add_on = .Rows(0)("service_add_on")
                    If IsDBNull(.Rows(0)("service_amount")) = False Then
                        service_amount = .Rows(0)("service_amount")
                    End If

                    Me.TextBoxInterestRate.Text = interest_rate
                    ' The label echoes the stored unit, e.g. a terms_type of DAY gives "Terms /
                    ' DAY" below and also forces the payment-mode combo to its first entry.
                    Me.LabelInterestType.Text = "Interest Rate / " & interest_type & " %"

                    Me.TextBoxTerms.Text = terms
                    Me.LabelTerms.Text = "Terms / " & terms_type

                    Me.TextBoxServiceFeeRate.Text = service_fee
                    ' Only the fixed service amount is formatted, with two decimals, a leading
                    ' zero and digit grouping, e.g. 1500 shows as 1,500.00; the rates keep their
                    ' raw decimal text.
                    Me.TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2, TriState.True, TriState.True)

                    ' Exactly one interest radio button is set: add-on when the flag is true,
                    ' otherwise deducted-in-advance.
                    If interest_add_on = True Then
                        RadioButtonAddOn1.Checked = interest_add_on
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If service_add_on = True Then
                        CheckBoxServiceFeeAddOn.Checked = service_add_on
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    'for terms equal DAY
                    If terms_type = "DAY" Then
                        Me.ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' Called last, after rates, terms, add-on choices and payment mode are already
                    ' in the controls.
                    Call Calculate_NumberPayment()

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            loadData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Binds the loan-type combo to the gl4 accounts of the current project that are marked as
    ''' subsidiary and debit, sorted by display name.
    ''' </summary>
    Private Sub FillData_LoanType()
        'declare variables
        Dim loadData As DataTable = New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand

        Try
            With myCommand
                .Connection = myConn
                ' MySQL IF(ISNULL(...)) shows short_name when present and falls back to gl4_name,
                ' so the combo never shows a blank for a missing short name.
                .CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 " & _
                "WHERE idproject=@idproject AND subsidiary='1' AND debit='1' " & _
                "ORDER BY gl4_name"
                .Parameters.AddWithValue("@idproject", ProjectID)

                loadData.Clear()
                myAdapter.SelectCommand = myCommand
                ' Fill goes into the shared myDataSetLoanType, not into loadData, and Tables(0)
                ' below is that dataset's first table.
                myAdapter.Fill(myDataSetLoanType, "gl4")

                'populate loan type combo
                If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                    ' The combo is bound only when at least one account exists; with none it keeps
                    ' whatever source it had.
                    Me.ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                    Me.ComboBoxLoanType.DisplayMember = "gl4_name"
                    Me.ComboBoxLoanType.ValueMember = "idgl4"
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            loadData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try

    End Sub

    Private Sub FillData_Amortization()
        'with parameters.
        Try
            ' Removing the tables, rather than only the rows, makes Fill create a new "amort"
            ' table, so Tables(0) below is always the fresh result.
            myDataSetAmortization.Tables.Clear() 'clear dataset

            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Me.Loan_ID 'sets current index
            myAdapterAmortization.Fill(myDataSetAmortization, "amort") 'fill dataset again

            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0) 'set bindingsource
            DataGridViewAmortization.DataSource = myBindingSourceAmortization 'set previously populated  dataset to bindingsource

            With DataGridViewAmortization
                ' Each name must be a column the adapter's query returns, or the lookup throws and
                ' the Catch shows the message. The display order is pay order, date, principal,
                ' interest, service, amount, balance.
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
    ''' Reloads the co-makers of the current Loan_ID, like FillData_Amortization, and also hooks the
    ''' binding navigator to the same binding source so adding and removing co-makers edits that
    ''' table.
    ''' </summary>
    Private Sub FillData_Comaker()
        'with parameters.
        Try
            myDataSetComaker.Tables.Clear() 'clear dataset

            ' Loan_ID is converted with CInt, so a non-numeric value throws here before the query
            ' runs.
            myAdapterComaker.SelectCommand.Parameters("@idloan").Value = CInt(Me.Loan_ID) 'sets current index
            myAdapterComaker.Fill(myDataSetComaker, "comaker") 'fill dataset again

            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0) 'set bindingsource
            DataGridViewCoMaker.DataSource = myBindingSourceComaker 'set previously populated  dataset to bindingsource
            BindingNavigatorComaker.BindingSource = myBindingSourceComaker

            With DataGridViewCoMaker
                ' Readable fields come first and the id columns are pushed to the right end of the
                ' grid.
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
    ''' Asks whether to save pending changes in the loan-select dataset and writes them through its
    ''' adapter if the user agrees.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit commit any value still being typed into a bound control;
            ' without them HasChanges could miss the current edit.
            Me.Validate()
            Me.myBindingSourceLoanSelect.EndEdit()
            If Me.myDataSetLoanSelect.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. " & _
                "Do you want to save them?", _
                MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                    Me.Text) = MsgBoxResult.Yes Then
                    Me.myAdapterLoanSelect.Update(Me.myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are sorted by wildcard matches on the message text: any message containing
            ' "Column" gets the empty-column text, any containing "Duplicate" the duplicate text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Commits and writes all four edited tables of the current loan and returns True only when the
    ''' whole sequence finishes; on an error it shows a message and returns False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        'function returns true if successful

        SaveDataTable = False
        Try

            ' DoEvents lets the wait cursor paint before the possibly slow updates start.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Me.Validate()

            ' Each binding source must end its edit before HasChanges is checked, or a row still
            ' being edited in a grid would be left out.
            Me.myBindingSourceLoan.EndEdit()
            Me.myBindingSourceComaker.EndEdit()
            Me.myBindingSourceTranDet.EndEdit()
            Me.myBindingSourcePDC.EndEdit()

            ' If any one dataset has changes, all four adapters run; an adapter with nothing to
            ' write does no work.
            If Me.myDataSetLoan.HasChanges() Or Me.myDataSetComaker.HasChanges() Or Me.myDataSetTranDet.HasChanges() Or Me.myDataSetPDC.HasChanges() Then

                ' The loan table is written first, before the co-maker, transaction-detail and PDC
                ' tables.
                Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))
                Me.myAdapterComaker.Update(Me.myDataSetComaker.Tables(0))
                Me.myAdapterTranDet.Update(Me.myDataSetTranDet.Tables(0))
                Me.myAdapterPDC.Update(Me.myDataSetPDC.Tables(0))

                ' A new loan row still has a null idloan after its insert unless the adapter
                ' returned it; then the id comes from GetLastID and is written into the row.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = CInt(GetLastID())
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = CInt(Me.Loan_ID)
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")

                ' Format_TextBox runs only when something was written; the button and caption
                ' resets below run on every successful call.
                Format_TextBox()

            End If
            ' These re-enable the buttons that AddNewRecord disabled for add mode, and the caption
            ' goes back from "Cancel" to "Close".
            Me.ButtonDelete.Enabled = True
            Me.ButtonStartingNumber.Enabled = True
            Me.ButtonAdd.Enabled = True
            Me.ButtonSearch.Enabled = True

            Me.btnClose.Text = "Close"

            Return True

        Catch ex As Exception
            ' Same message sorting as CheckforChanges, plus an "Out of range" case; after any of
            ' these the function returns False because of the assignment above the Try.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Saves only for an admin or a user with add rights; since = binds tighter than Or, the test
    ''' is gbAdminStatus Or (AddRight = True). A posted loan is left without any message.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus Or AddRight = True Then
                If CheckBoxPosted.Checked Then Exit Sub

                ' The success message is shown here and not inside SaveDataTable, so other callers
                ' can save without it.
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new loan: checks the starting number, lets the user pick an unused document number,
    ''' replaces the loan table's contents with one default row and switches the form into add mode.
    ''' </summary>
    Private Sub AddNewRecord()

        Try
            If gbAdminStatus Or AddRight = True Then

                ' TextBoxStartingNumber is filled by StartingNumber, which also sets
                ' StartingNumber_iddoc_num used as the search start in the dialog below.
                If Me.TextBoxStartingNumber.Text = "" Then
                    MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                    Me.ButtonStartingNumber.Focus()
                    Exit Sub
                End If

                Dim iddoc_num_up As String = Nothing
                Dim doc_num_up As String = Nothing
                Dim doc_date As DateTime = Nothing

                'query starting number
                Me.fSelectDocumentUnused.iddoc_type_pass = DocType_ID
                Me.fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

                ' Cancelling the document dialog leaves the form and its data exactly as they
                ' were.
                If Me.fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    iddoc_num_up = Me.fSelectDocumentUnused.iddoc_num_return
                    doc_num_up = Me.fSelectDocumentUnused.doc_num_return
                Else
                    Exit Sub
                End If

                doc_date = GetServerDate()

                ' Bank, check and transaction ids of the previous loan are reset so the new loan
                ' carries none of them.
                IDTran = 0
                IDBank = 0
                IDBankGL = 0
                IDCheck = 0
                TextBoxBank.Text = ""
                TextBoxCheckNumber.Text = ""
                TextBoxCVDocNum.Text = ""
                TextBoxCurrentAmortization.Text = ""
                ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
                If Me.btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
                ' Zero marks the loan as unsaved until SaveDataTable reads the real id back.
                Loan_ID = 0
                'insert data
                Me.myDataSetLoan.Tables(0).Clear()
                ' All later code addresses the loan as Rows(0), so the table is cleared first to
                ' keep this new row the only one.
                Dim myDataRow As DataRow = Me.myDataSetLoan.Tables(0).NewRow
                myDataRow("idproject") = ProjectID
                myDataRow("iddoc_num") = iddoc_num_up
                myDataRow("doc_num") = doc_num_up
                myDataRow("doc_date") = GetServerDate()
                myDataRow("idgl4") = DBNull.Value
                myDataRow("idclient") = DBNull.Value
                myDataRow("idusers") = gsUserID
                myDataRow("idloan_charges_type") = DBNull.Value
                myDataRow("loan_amount") = 0
                myDataRow("interest_rate") = 0
                myDataRow("service_rate") = 0
                myDataRow("amortization") = 0
                myDataRow("numberpayment") = 0
                ' Defaults that later steps rely on: diminishing, add-on interest and payroll are
                ' on, every status flag is off and all amounts are zero.
                myDataRow("idmodepayment") = 4
                myDataRow("principal") = 0
                myDataRow("interest") = 0
                myDataRow("service_fee") = 0
                myDataRow("service_amortize") = False
                myDataRow("terms") = 0
                ' date_granted, first_paydate, maturity and date_created all take the one server
                ' date read above.
                myDataRow("date_granted") = doc_date
                myDataRow("first_paydate") = doc_date
                myDataRow("maturity") = doc_date
                myDataRow("notes") = DBNull.Value
                myDataRow("released") = False
                myDataRow("restructured") = False
                myDataRow("litigation") = False
                myDataRow("closed") = False
                myDataRow("diminishing") = True
                myDataRow("addon") = True
                myDataRow("deducted") = False
                myDataRow("posted") = False
                myDataRow("cancelled") = False
                myDataRow("date_created") = doc_date
                myDataRow("loan_status") = DBNull.Value
                myDataRow("loan_balance") = 0
                myDataRow("interest_forward") = 0
                myDataRow("declining") = False
                myDataRow("payroll") = True
                myDataRow("service_add_on") = False
                myDataRow("service_amount") = 0
                myDataSetLoan.Tables(0).Rows.Add(myDataRow)

                ' The document number is marked as used as soon as the row is created;
                ' ButtonDelete later hands it back with DocumentUnUsed.
                DocumentUsed(iddoc_num_up)

                Me.TabControlLoanApplication.SelectedTab = TabPageLoanApplication
                Me.Format_TextBox()

                'clear other tables
                Me.myDataSetAmortization.Tables(0).Rows.Clear()
                Me.myDataSetComaker.Tables(0).Rows.Clear()
                Me.myDataSetTranDet.Tables(0).Clear()

                Me.ButtonSelectClient.Enabled = True
                Me.BindingNavigatorComaker.Enabled = True
                Me.ButtonSave.Enabled = True

                ' Add mode: delete, search, starting number and add stay disabled until
                ' SaveDataTable turns them back on.
                Me.ButtonDelete.Enabled = False
                Me.ButtonSearch.Enabled = False
                Me.ButtonStartingNumber.Enabled = False
                Me.ButtonAdd.Enabled = False
                ' The document date can be edited only when gbInitial_Mode is true.
                If gbInitial_Mode = False Then
                    Me.DateTimePickerDocDate.Enabled = False
                Else
                    Me.DateTimePickerDocDate.Enabled = True
                End If

                Me.btnClose.Text = "Cancel"

                Me.ButtonSelectClient.Focus()

                ' Totals are refreshed after the child tables are emptied, so they start from zero
                ' for the new loan.
                Me.RefreshTotals_Amortization()
                Me.RefreshTotals()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Call AddNewRecord()
    End Sub

    ''' <summary>
    ''' Deletes the current loan, for admins only; posted loans cannot be deleted.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If gbAdminStatus Then
                If CheckBoxPosted.Checked Then Exit Sub

                If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                    'retrieve current iddoc_num
                    Dim iddoc_num As String
                    ' The document id is read before RemoveCurrent, because a deleted DataRow
                    ' throws when its current values are read.
                    iddoc_num = Me.myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

                    Me.myBindingSourceLoan.RemoveCurrent()
                    Me.myBindingSourceLoan.EndEdit()
                    ' Update sends the delete to the database. Loan_ID is then zeroed, and Save,
                    ' Delete and client selection are disabled until another loan is loaded or
                    ' added.
                    Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))
                    Me.Loan_ID = 0

                    Me.ButtonDelete.Enabled = False
                    Me.ButtonSave.Enabled = False
                    Me.ButtonSelectClient.Enabled = False

                    'Delete row to row_document table
                    DocumentUnUsed(iddoc_num)

                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click

        StartingNumber()

    End Sub
    ''' <summary>
    ''' Lets the user pick a starting document number for the current document type and keeps both
    ''' its display text and its id for AddNewRecord.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus Or AddRight = True Then
                Me.fSelectStartingNumber.iddoc_type_pass = DocType_ID

                If Me.fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    Me.TextBoxStartingNumber.Text = Me.fSelectStartingNumber.doc_num_return
                    Me.StartingNumber_iddoc_num = Me.fSelectStartingNumber.iddoc_num_return
                End If
                ' Focus moves to Add even when the dialog is cancelled, and the previous starting
                ' number is then kept.
                Me.ButtonAdd.Focus()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the chosen client's code, name and id into the loan table's first row, so a loan row
    ''' must already exist, from AddNewRecord or a load.
    ''' </summary>
    Private Sub SelectClient()
        'shows select account form
        Try
            'check User Access Rights
            If gbAdminStatus Or AddRight = True Then
                If Me.fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()
                    Me.myDataSetLoan.Tables(0).Rows(0).Item("client_code") = Me.fSelectClient.client_code_return
                    Me.myDataSetLoan.Tables(0).Rows(0).Item("account_name") = Me.fSelectClient.client_name_return
                    Me.myDataSetLoan.Tables(0).Rows(0).Item("idclient") = Me.fSelectClient.Idclient_return
                    ' Client_ID keeps a copy of the id as an integer; a non-numeric id would throw
                    ' here after the row fields are already written.
                    Me.Client_ID = CInt(Me.fSelectClient.Idclient_return)
                    Me.TextBoxLoanAmount.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonSelectClient_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectClient.Click
        Call SelectClient()
    End Sub

    Private Sub TextBoxLoanAmount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress

        Try
            ' Only digits, backspace (8) and the period (46) get through; any other key is
            ' replaced by Chr(0), which the text box ignores. Char.IsNumber also accepts non-ASCII
            ' numerals.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If

            'this code will not allow more than one decimal point to be added
            If (Asc(e.KeyChar) = 46) Then
                ' A second period is swallowed, so the text holds at most one decimal point.
                If InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If

                'this code will highlight the digits after the decimal
                'point when the decimal point is entered
                If InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 And Me.TextBoxLoanAmount.Text.Length > 2 Then
                    ' InStr is 1-based and SelectionStart 0-based, so this puts the caret right
                    ' after the point: for "12.50" InStr gives 3, and SelectionStart 3 with length
                    ' 5 - 3 = 2 selects "50".
                    Me.TextBoxLoanAmount.SelectionStart = InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    Me.TextBoxLoanAmount.SelectionLength = Me.TextBoxLoanAmount.Text.Length - Me.TextBoxLoanAmount.SelectionStart
                End If
            End If

            'this code will not allow text to be inserted before the decimal point
            Dim intPosition As Integer
            Dim intDecimalPosition As Integer

            ' The 0-based caret is compared with the 1-based point position. In "12.50" a caret at
            ' 2 (before the point) gives 2 < 3, so decimal_point is False, and a caret at 3 gives
            ' True. With no point InStr is 0, so decimal_point is always True.
            intDecimalPosition = InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            intPosition = Me.TextBoxLoanAmount.SelectionStart

            If intPosition < intDecimalPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

End Class
