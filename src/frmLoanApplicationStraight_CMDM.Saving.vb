' Loads a loan's setup and child grids, creates new loan rows, and saves or deletes them through
' adapters and datasets shared across the form. Adding a loan needs a starting number chosen first
' (StartingNumber), then an unused document number from a dialog, and only then is a fresh row
' with default values built. SaveDataTable writes the loan, co-maker, transaction-detail and PDC
' tables in that order and then settles the loan's id. Button Enabled states and btnClose's
' "Cancel"/"Close" text track whether an unsaved new loan is on screen. Each routine catches its
' own errors and shows them in a message box instead of rethrowing.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the single loan_charges_type row for the given id into the rate, terms and
    ''' service-fee fields and the add-on controls, then recounts payments. When no row matches,
    ''' nothing on the form changes.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        Dim TableLocal As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount " _
                & "FROM loan_charges_type " _
                & "WHERE idloan_charges_type=@idloan_charges_type "
            ' The id goes in as a parameter rather than being joined into the SQL text.
            myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            TableLocal.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(TableLocal)
            With TableLocal
                If TableLocal.Rows.Count > 0 Then
                    Dim interest_rate As Decimal = 0
                    Dim terms As Decimal = 0
                    Dim service_rate As Decimal = 0
                    Dim interest_add_on As Boolean = False
                    Dim service_add_on As Boolean = False
                    Dim service_amount As Decimal = 0
                    ' These assignments convert the column values implicitly, so a NULL in any
                    ' column except service_amount raises an error that ends in the message box
                    ' below. interest_type and terms_type are not declared in this method, so they
                    ' set form-level values that outlive this call.
                    interest_rate = .Rows(0)("interest_rate")
                    interest_type = .Rows(0)("interest_type")
                    terms = .Rows(0)("terms")
                    terms_type = .Rows(0)("terms_type")
                    service_rate = .Rows(0)("service_rate")
                    interest_add_on = .Rows(0)("interest_add_on")
                    service_add_on = .Rows(0)("service_add_on")
                    If Not IsDBNull(.Rows(0)("service_amount")) Then service_amount = .Rows(0)("service_amount")
                    TextBoxInterestRate.Text = interest_rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    TextBoxTerms.Text = terms
                    LabelTerms.Text = "Terms / " & terms_type
                    TextBoxServiceFeeRate.Text = service_rate
                    ' A positive rate wins over the fixed amount: a loan of 10,000 at 2.5 gives
                    ' 10000 × 0.025 = 250, shown as "250.00". An empty or non-numeric loan amount
                    ' makes CDbl throw before the box is filled.
                    If service_rate > 0 Then
                        TextBoxServiceFeeFixAmt.Text = FormatNumber(Math.Round(CDbl(TextBoxLoanAmount.Text) * Convert.ToDouble(service_rate / 100), 2), 2, TriState.True, TriState.True, TriState.UseDefault)
                    Else
                        ' With no rate, the stored fixed amount is shown, or 0.00 when that column
                        ' was NULL.
                        TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
                    End If
                    ' Add-on interest checks the add-on radio button; any other value checks the
                    ' deducted-in-advance button instead.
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

                    'modepayment
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If


                    ' Runs last so it sees the terms and payment mode just filled in.
                    Calculate_NumberPayment()

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            TableLocal.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the loan-type combo to the project's gl4 accounts that are flagged subsidiary and
    ''' debit.
    ''' </summary>
    Private Sub FillData_LoanType()
        Dim TableLocal As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            ' MySQL's if(isnull(...)) shows short_name when present and falls back to gl4_name,
            ' and the list is sorted by that shown name.
            myCommand.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            TableLocal.Clear()
            myAdapter.SelectCommand = myCommand
            ' Rows go into myDataSetLoanType's "gl4" table, not TableLocal, and that dataset is
            ' not cleared here first.
            myAdapter.Fill(myDataSetLoanType, "gl4")
            ' An empty result leaves the combo bound as it was before.
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                'combo box loan_type
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            TableLocal.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()

        End Try

    End Sub

    Private Sub FillData_Amortization()
        Try
            ' Dropping the tables first makes Fill rebuild "amort" from scratch, so the old
            ' schedule's rows are gone.
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")
            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization
            With DataGridViewAmortization
                ' A missing column name throws here and is reported through the message box.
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
    ''' Same reload pattern as the amortization grid, for co-makers; the navigator shares the grid's
    ''' binding source, so both move together.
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
    ''' Offers to save pending edits in the separate loan-select dataset. Answering No keeps the
    ''' edits in the dataset, unsaved.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit push any edit still open in a control or the binding source
            ' into the dataset, so HasChanges sees it.
            Validate()
            myBindingSourceLoanSelect.EndEdit()
            If myDataSetLoanSelect.HasChanges = True Then
                Dim myMsg As MsgBoxResult
                myMsg = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                If myMsg = MsgBoxResult.Yes Then
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Like is a wildcard match on the provider's message text, so a message containing
            ' "Duplicate" gets the short duplicate-entry notice.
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
    ''' Returns True when the save ran without error. It also returns True when there was nothing to
    ''' save, and the button states are reset either way.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim MSG As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor show before the blocking database updates start.
            Application.DoEvents()
            Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()
            If myDataSetLoan.HasChanges = True Or myDataSetComaker.HasChanges = True Or myDataSetTranDet.HasChanges = True Or myDataSetPDC.HasChanges = True Then
                ' The loan row is written before its co-maker, transaction-detail and PDC rows.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                ' If the adapter did not put the new key back into the row, GetLastID supplies it
                ' and it is written into the row by hand.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idloan")) Then
                    Loan_ID = CInt(GetLastID())
                    myDataSetLoan.Tables(0).Rows(0)("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0)("idloan")
                Format_TextBox()
            End If
            ' Reaching this point ends the "new record" state started by AddNewRecord, so the
            ' navigation buttons come back and Cancel turns back into Close.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"
            MSG = True
        Catch ex As Exception
            ' Same message mapping as CheckforChanges, plus one case for out-of-range values.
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
            Cursor = Cursors.Default

        End Try
        Return MSG
    End Function

    ''' <summary>
    ''' Saves only for administrators or users with add rights, and silently skips posted loans.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus Or AddRight = True Then
                If CheckBoxPosted.Checked = True Then Exit Sub
                If SaveDataTable() = True Then MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new loan: asks for an unused document number starting from the chosen starting
    ''' number, clears the screen state, and puts one default row in the loan table.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If gbAdminStatus Or AddRight = True Then

                ' TextBoxStartingNumber is filled by StartingNumber, and its id is passed to the
                ' document dialog below.
                If TextBoxStartingNumber.Text = "" Then
                    MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                    ButtonStartingNumber.Focus()
                    Exit Sub
                End If


                Dim iddoc_num As String = Nothing
                Dim doc_num As String = Nothing
                fSelectDocumentUnused.iddoc_type_pass = DocType_ID
                fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

                If fSelectDocumentUnused.ShowDialog = DialogResult.OK Then
                    iddoc_num = fSelectDocumentUnused.iddoc_num_return
                    doc_num = fSelectDocumentUnused.doc_num_return
                Else
                    ' Cancelling the document dialog leaves the current loan and every field as
                    ' they were.
                    Exit Sub
                End If

                Dim Svrdate As Date = GetServerDate()

                ' Clears the bank and check links and fields from the previous loan, so they do
                ' not carry over.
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
                'Create new DataRow
                myDataSetLoan.Tables(0).Clear()
                Dim mynewrow As DataRow = myDataSetLoan.Tables(0).NewRow
                mynewrow("idproject") = ProjectID
                mynewrow("iddoc_num") = iddoc_num
                mynewrow("doc_num") = doc_num
                ' doc_date calls the server a second time, while the other dates use Svrdate.
                mynewrow("doc_date") = GetServerDate()
                mynewrow("idgl4") = DBNull.Value
                mynewrow("idclient") = DBNull.Value
                mynewrow("idusers") = gsUserID
                mynewrow("idloan_charges_type") = DBNull.Value
                mynewrow("loan_amount") = 0
                mynewrow("interest_rate") = 0
                mynewrow("service_rate") = 0
                mynewrow("amortization") = 0
                mynewrow("numberpayment") = 0
                ' Defaults for a new loan: payment mode id 4, diminishing, add-on interest and
                ' payroll on, and every amount 0.
                mynewrow("idmodepayment") = 4
                mynewrow("principal") = 0
                mynewrow("interest") = 0
                mynewrow("service_fee") = 0
                mynewrow("service_amortize") = False
                mynewrow("terms") = 0
                mynewrow("date_granted") = Svrdate
                mynewrow("first_paydate") = Svrdate
                mynewrow("maturity") = Svrdate
                mynewrow("notes") = DBNull.Value
                mynewrow("released") = False
                mynewrow("restructured") = False
                mynewrow("litigation") = False
                mynewrow("closed") = False
                mynewrow("diminishing") = True
                mynewrow("addon") = True
                mynewrow("deducted") = False
                mynewrow("posted") = False
                mynewrow("cancelled") = False
                mynewrow("date_created") = Svrdate
                mynewrow("loan_status") = DBNull.Value
                mynewrow("loan_balance") = 0 'balance maturity
                mynewrow("interest_forward") = 0
                mynewrow("declining") = False
                mynewrow("payroll") = True
                mynewrow("service_add_on") = False
                mynewrow("service_amount") = 0
                myDataSetLoan.Tables(0).Rows.Add(mynewrow)
                ' The chosen number is marked used as soon as the row exists, before any save.
                ' ButtonDelete_Click hands the same iddoc_num to DocumentUnUsed.
                DocumentUsed(iddoc_num)
                TabControlLoanApplication.SelectedTab = TabPageLoanApplication
                Format_TextBox()
                ' Empties the child grids so nothing from the earlier loan shows under the new
                ' one.
                myDataSetAmortization.Tables(0).Rows.Clear()
                myDataSetComaker.Tables(0).Rows.Clear()
                myDataSetTranDet.Tables(0).Clear()


                ' Until the new loan is saved, only client selection, co-makers and Save stay
                ' active.
                ButtonSelectClient.Enabled = True
                BindingNavigatorComaker.Enabled = True
                ButtonSave.Enabled = True
                ButtonDelete.Enabled = False
                ButtonSearch.Enabled = False
                ButtonStartingNumber.Enabled = False
                ButtonAdd.Enabled = False
                btnClose.Text = "Cancel"

                ButtonSelectClient.Focus()

                ' Totals are recomputed over the now empty tables, so they show the new loan's
                ' zero state.
                RefreshTotals_Amortization()
                RefreshTotals()


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Deleting needs administrator status, which is stricter than adding or saving, and posted
    ''' loans are skipped. The confirm box defaults to No.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If gbAdminStatus = True Then
                If CheckBoxPosted.Checked = True Then Exit Sub
                Dim myMsg As MsgBoxResult
                myMsg = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text)
                If myMsg = MsgBoxResult.Yes Then
                    ' The document id is read before the row is removed, because Rows(0) no longer
                    ' gives it after RemoveCurrent.
                    Dim strdoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")
                    myBindingSourceLoan.RemoveCurrent()
                    myBindingSourceLoan.EndEdit()
                    ' RemoveCurrent only marks the row deleted; this Update sends the delete to
                    ' the database.
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Loan_ID = Nothing
                    ButtonDelete.Enabled = False
                    ButtonSave.Enabled = False
                    ButtonSelectClient.Enabled = False

                    ' Runs only if the database delete succeeded. If Update throws, the document
                    ' number stays marked used.
                    DocumentUnUsed(strdoc_num)

                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                End If

            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Private Sub ButtonStartingNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Lets the user pick a starting document number. TextBoxStartingNumber keeps the shown number
    ''' and StartingNumber_iddoc_num keeps its id for AddNewRecord. Cancelling keeps the previous
    ''' choice.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus Or AddRight = True Then

                fSelectStartingNumber.iddoc_type_pass = DocType_ID

                If fSelectStartingNumber.ShowDialog = DialogResult.OK Then
                    Application.DoEvents()
                    TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                    StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
                End If

                ButtonAdd.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen client's code, name and id into the single loan row, so a row must already
    ''' be loaded.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If gbAdminStatus Or AddRight = True Then
                If fSelectClient.ShowDialog() = DialogResult.OK Then
                    Application.DoEvents()
                    myDataSetLoan.Tables(0).Rows(0)("client_code") = fSelectClient.client_code_return
                    myDataSetLoan.Tables(0).Rows(0)("account_name") = fSelectClient.client_name_return
                    myDataSetLoan.Tables(0).Rows(0)("idclient") = fSelectClient.Idclient_return
                    TextBoxLoanAmount.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    ''' <summary>
    ''' Lets digits, backspace (8) and the decimal point (46) through. Any other key has its KeyChar
    ''' overwritten.
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If
            If Asc(e.KeyChar) = 46 Then
                ' A second decimal point is rejected.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = ""
                ' With "12.50", InStr gives 3 (1-based), which as a 0-based SelectionStart is just
                ' past the dot, so 5 - 3 = 2 characters ("50") end up selected.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 AndAlso TextBoxLoanAmount.Text.Length > 2 Then
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If
            ' decimal_point is True when the caret is at or after the dot's 1-based position. With
            ' no dot, tpos is 0 and the flag is always True; in "12.50" caret 1 gives False and
            ' caret 3 gives True.
            Dim pos As Integer
            Dim tpos As Integer = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            pos = TextBoxLoanAmount.SelectionStart
            If pos < tpos Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


End Class
