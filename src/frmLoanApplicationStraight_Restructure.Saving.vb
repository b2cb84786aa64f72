' Loads the lookups, charge defaults, amortization schedule and co-maker list for a loan form, and
' creates, saves and deletes the loan record through form-level datasets and their adapters. A new
' loan needs a starting document number first (StartingNumber), then AddNewRecord asks for an
' unused document number and replaces the loan table's contents with one default row.
' SaveDataTable commits pending edits on four binding sources and writes the loan, co-maker,
' transaction-detail and PDC tables, then settles Loan_ID. The code shares Loan_ID,
' Loan_ID_BeforeAdd and StartingNumber_iddoc_num, and uses btnClose's "Cancel" caption to mark add
' mode. Admin status or AddRight gates add and save, only admins may delete, and a checked Posted
' box blocks save and delete.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    'TABLE

    'CHILD

    'LOOKS FOR INTEREST RATE, LOAN AVAILMENT ON SELECT ITEM IN LOAN COMBO


    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        ' Copies rate, terms, service fee and add-on flags for one charges type into the form;
        ' when no row matches, every box stays as it was.
        Dim TableLooups As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn

            ' The id is passed as a parameter, and only the first returned row is used.
            myCommand.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            TableLooups.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(TableLooups)
            With TableLooups

                If TableLooups.Rows.Count > 0 Then
                    Dim interest As Decimal = 0
                    Dim terms As Decimal = 0
                    Dim service_fee As Decimal = 0
                    Dim principal As Boolean = False
                    Dim service_fee_add_on As Boolean = False
                    Dim service_fee_maximum As Decimal = 0

                    interest = .Rows(0).Item("interest_rate")
                    ' interest_type and terms_type are not declared here, so they are form fields
                    ' and keep these values after the call.
                    interest_type = .Rows(0).Item("interest_type")
                    terms = .Rows(0).Item("terms")
                    terms_type = .Rows(0).Item("terms_type")
                    service_fee = .Rows(0).Item("service_rate")
                    principal = .Rows(0).Item("interest_add_on")
                    service_fee_add_on = .Rows(0).Item("service_add_on")
                    ' A null service_amount leaves the fixed fee at 0.
                    If Not IsDBNull(.Rows(0).Item("service_amount")) Then
                        service_fee_maximum = .Rows(0).Item("service_amount")
                    End If

                    TextBoxInterestRate.Text = interest
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"

                    TextBoxTerms.Text = terms
                    LabelTerms.Text = "Terms / " & terms_type

                    TextBoxServiceFeeRate.Text = service_fee
                    If service_fee > 0 Then
                        ' A positive rate turns into a percentage of the loan amount, rounded to
                        ' two places: a loan of 10,000 at rate 2 gives 200.00. An empty or
                        ' non-numeric loan amount makes CDbl throw, and the message box below
                        ' reports it. A rate of 0 shows the fixed service_amount instead.
                        TextBoxServiceFeeFixAmt.Text = FormatNumber(Math.Round(CDbl(TextBoxLoanAmount.Text) * (service_fee / 100), 2), 2, TriState.True, TriState.True, TriState.UseDefault)
                    Else
                        TextBoxServiceFeeFixAmt.Text = FormatNumber(service_fee_maximum, 2, TriState.True, TriState.True, TriState.UseDefault)
                    End If

                    ' interest_add_on picks the Add-On option, and false picks Deducted in
                    ' Advance, so one of the two is always set.
                    If principal = True Then
                        RadioButtonAddOn1.Checked = principal
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If service_fee_add_on = True Then
                        CheckBoxServiceFeeAddOn.Checked = service_fee_add_on
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    ' Only "DAY" terms force the first payment mode; other term types leave the
                    ' mode the user chose.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' Runs last, so the payment count sees the terms and mode set above.
                    Calculate_NumberPayment()

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            TableLooups.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Binds the loan-type combo to the current project's subsidiary debit accounts.
    ''' </summary>
    Private Sub FillData_LoanType()
        Dim myTableLookups As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn

            ' Shows short_name when it is present and falls back to gl4_name when it is null.
            myCommand.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myTableLookups.Clear()
            myAdapter.SelectCommand = myCommand
            ' Rows go into the form-level myDataSetLoanType, so the combo's data source lives on
            ' after this method.
            myAdapter.Fill(myDataSetLoanType, "gl4")

            ' With no matching accounts the combo is left unbound.
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTableLookups.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try

    End Sub

    Private Sub FillData_Amortization()
        Try
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")
            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization

            ' Sets the visible column order. A missing column name throws, and the catch reports
            ' it.
            With DataGridViewAmortization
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
    ''' Same reload pattern as the amortization grid. The navigator shares the binding source, so
    ''' rows added or removed there are the ones SaveDataTable writes.
    ''' </summary>
    Private Sub FillData_Comaker()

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
    ''' Validate commits the focused control and EndEdit pushes pending binding edits into the
    ''' dataset; without them, the last typed value would not count in HasChanges.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Validate()
            myBindingSourceLoanSelect.EndEdit()
            If Me.myDataSetLoanSelect.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Like uses * wildcards, so any message that contains "Column" or "Duplicate" gets the
            ' short text.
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
    ''' Returns True once the updates finish, also when nothing changed; an exception shows a
    ''' message and falls through to return False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim result As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the updates block the UI thread.
            System.Windows.Forms.Application.DoEvents()
            Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()
            ' All four adapters run when any one set has changes; a table with no changes writes
            ' nothing. The loan is written first, then co-makers, details and PDCs.
            If Me.myDataSetLoan.HasChanges Or Me.myDataSetComaker.HasChanges Or Me.myDataSetTranDet.HasChanges Or Me.myDataSetPDC.HasChanges Then
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                ' Covers an inserted loan whose id did not come back from the insert; GetLastID
                ' supplies it and it is written into the row.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")
                ' Refreshes the text boxes so they show the saved values and the id.
                Format_TextBox()
            End If

            ' Leaves add mode: the caption goes back from "Cancel" to "Close", so the next
            ' AddNewRecord saves the current Loan_ID as Loan_ID_BeforeAdd.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"
            Return True
        Catch ex As Exception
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
        Return result
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Users without admin status or AddRight cannot save, and a posted loan cannot be
            ' saved.
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If SaveDataTable() = True Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new loan in memory; nothing reaches the database until SaveDataTable runs, except
    ''' that the document number is marked used.
    ''' </summary>
    Private Sub AddNewRecord()
        Dim MyServerDate As Date
        Dim iddoc_num As String
        Dim doc_num As String
        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            ' The starting number's id is the search start for the unused-document picker, so it
            ' is required.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            iddoc_num = Nothing
            doc_num = Nothing
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            ' Cancelling the picker exits before any state is cleared.
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Application.DoEvents()
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            ' Dates come from the server, not the local clock; doc_date makes a second
            ' GetServerDate call.
            MyServerDate = GetServerDate()
            IDTran = 0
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
            ' Clearing the table keeps the new row at Rows(0), which save, delete and client
            ' selection all read.
            myDataSetLoan.Tables(0).Clear()

            Dim rowNew As DataRow = myDataSetLoan.Tables(0).NewRow()
            rowNew("idproject") = ProjectID
            rowNew("iddoc_num") = iddoc_num
            rowNew("doc_num") = doc_num
            rowNew("doc_date") = GetServerDate()
            rowNew("idgl4") = DBNull.Value
            rowNew("idclient") = DBNull.Value
            rowNew("idusers") = gsUserID
            rowNew("idloan_charges_type") = DBNull.Value
            rowNew("loan_amount") = 0
            rowNew("interest_rate") = 0
            rowNew("service_rate") = 0
            rowNew("amortization") = 0
            rowNew("numberpayment") = 0
            rowNew("idmodepayment") = 4
            rowNew("principal") = 0
            rowNew("interest") = 0
            rowNew("service_fee") = 0
            rowNew("service_amortize") = False
            rowNew("terms") = 0
            rowNew("date_granted") = MyServerDate
            rowNew("first_paydate") = MyServerDate
            rowNew("maturity") = MyServerDate
            rowNew("notes") = DBNull.Value
            rowNew("released") = False
            rowNew("restructured") = False
            rowNew("litigation") = False
            rowNew("closed") = False
            ' Defaults: diminishing, addon and payroll start True, every other flag False, and
            ' amounts start at 0.
            rowNew("diminishing") = True
            rowNew("addon") = True
            rowNew("deducted") = False
            rowNew("posted") = False
            rowNew("cancelled") = False
            rowNew("date_created") = MyServerDate
            rowNew("loan_status") = DBNull.Value
            rowNew("loan_balance") = 0
            rowNew("interest_forward") = 0
            rowNew("declining") = False
            rowNew("payroll") = True
            rowNew("service_add_on") = False
            rowNew("service_amount") = 0

            myDataSetLoan.Tables(0).Rows.Add(rowNew)
            ' The document number is marked used right away, before any save; ButtonDelete_Click
            ' releases it with DocumentUnUsed.
            DocumentUsed(iddoc_num)

            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            Format_TextBox()

            ' Empties the child grids for the new loan. These tables must exist already, which the
            ' FillData methods ensure; otherwise the index throws and the catch reports it.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()

            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True

            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            ' The "Cancel" caption is the add-mode flag checked before Loan_ID_BeforeAdd is set.
            btnClose.Text = "Cancel"
            ButtonSelectClient.Focus()

            RefreshTotals_Amortization()
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            ' Delete is limited to admins, which is stricter than add and save, and is refused for
            ' posted loans.
            If Not gbAdminStatus = True Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' The document id is read before RemoveCurrent, because a deleted row's current
                ' values can no longer be read.
                Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                Loan_ID = 0
                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False
                ' The document number is released only after the database delete succeeds; if
                ' Update throws, the catch runs and the number stays used.
                DocumentUnUsed(iddoc_num)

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
    ''' Keeps both the shown starting number and its id; AddNewRecord uses the id as the picker's
    ''' search start.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Application.DoEvents()
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If

            ButtonAdd.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen client into Rows(0), so a loan row must exist; with an empty table the
    ''' index throws and the catch reports it.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Application.DoEvents()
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

    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try
            'NUMBERS ONLY
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If

            'ONLY ONE DECIMAL POINT
            If Asc(e.KeyChar) = 46 Then
                ' InStr returns the 1-based position, and any nonzero value counts as True, so a
                ' second period is dropped.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = Chr(0)
                End If

                'FORMAT WITH DECIMAL POINT
                If TextBoxLoanAmount.Text.Length > 2 AndAlso InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If

            'CHECK FOR DECIMALS AFTER 2
            Dim length As Integer
            ' decimal_point says whether the caret is at or past the period. For "12.5", the
            ' period is at 3: caret 2 gives False, and caret 3 or 4 gives True. With no period,
            ' start_pos is 0, so the result is True.
            Dim start_pos As Integer = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            length = TextBoxLoanAmount.SelectionStart
            If length < start_pos Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

End Class
