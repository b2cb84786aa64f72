' Starts a new loan application on the form, deletes the loan shown, and enforces the input and
' arithmetic rules for the loan terms. Adding needs a starting number first: StartingNumber keeps
' its id, and AddNewRecord passes that id to the unused-document picker. AddNewRecord then puts
' one defaulted row in the loan table, empties the child tables and switches the buttons to
' editing, with Close relabelled Cancel. SelectClient writes into that same row 0. The KeyPress
' handlers set the shared decimal_point flag, which TextBoxTerms_TextChanged reads, and a valid
' term or a change of payment mode runs Calculate_NumberPayment.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the unsaved loan from a document number chosen in the picker. Non-admin users also
    ''' need AddRight. Nothing on the form changes until the picker returns OK.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False Then
                If Me.AddRight = False Then Exit Sub
            End If


            ' TextBoxStartingNumber is filled only by StartingNumber, so focus goes to the button
            ' that runs it.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If


            Dim dtserver As Date

            Dim return_iddoc As String = Nothing
            Dim return_doc_num As String = Nothing


            ' The picker searches from the starting number's id for this document type. Its
            ' returned id and number are read only after OK.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            If fSelectDocumentUnused.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' DoEvents handles pending window messages so the form repaints after the dialog
                ' closes.
                Application.DoEvents()

                return_iddoc = fSelectDocumentUnused.iddoc_num_return
                return_doc_num = fSelectDocumentUnused.doc_num_return

                ' The previous loan's voucher, bank and check are cleared only once a new number
                ' is picked.
                IDTran = 0
                IDBank = 0
                IDBankGL = 0
                IDCheck = 0

                TextBoxBank.Text = ""
                TextBoxCheckNumber.Text = ""
                TextBoxCVDocNum.Text = ""
                TextBoxCurrentAmortization.Text = ""
            Else
                ' Cancelling the picker leaves the current loan as it is.
                Exit Sub
            End If

            ' This one server date is used for date_granted, first_paydate, maturity and
            ' date_created. doc_date makes its own GetServerDate call.
            dtserver = GetServerDate()
            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            ' While Close reads Cancel the saved id is kept. Pressing Add twice therefore keeps
            ' the id from before the first Add, not the 0 set here.
            Loan_ID = 0
            ' Clearing before adding leaves exactly one row, the new one, so Rows(0) in
            ' SelectClient and ButtonDelete_Click points at it.
            myDataSetLoan.Tables(0).Clear()


            Dim newRow As DataRow = myDataSetLoan.Tables(0).NewRow()

            ' Amounts, rates and counts start at 0, the three dates at the server date, and
            ' client, GL and charges type at DBNull until they are chosen. diminishing, addon and
            ' payroll start True and the other flags False.
            With newRow
                .Item("idproject") = ProjectID
                .Item("iddoc_num") = return_iddoc
                .Item("doc_num") = return_doc_num
                .Item("doc_date") = GetServerDate()
                .Item("idgl4") = System.DBNull.Value

                .Item("idclient") = System.DBNull.Value
                .Item("idusers") = gsUserID
                .Item("idloan_charges_type") = System.DBNull.Value

                .Item("loan_amount") = 0       'Not null
                .Item("interest_rate") = 0
                .Item("service_rate") = 0    'Not null
                .Item("amortization") = 0    'Not null
                .Item("numberpayment") = 0
                .Item("idmodepayment") = 3    'Not null
                .Item("principal") = 0
                .Item("interest") = 0
                .Item("service_fee") = 0
                .Item("service_amortize") = False
                .Item("terms") = 0    'Not null
                .Item("date_granted") = dtserver
                .Item("first_paydate") = dtserver
                .Item("maturity") = dtserver
                .Item("notes") = DBNull.Value

                .Item("released") = False
                .Item("restructured") = False
                .Item("litigation") = False
                .Item("closed") = False
                .Item("diminishing") = True    'Not null
                .Item("addon") = True    'Not null
                .Item("deducted") = False
                .Item("posted") = False
                .Item("cancelled") = False
                .Item("date_created") = dtserver
                .Item("loan_status") = DBNull.Value  'Not null

                .Item("loan_balance") = 0    'Not null
                .Item("interest_forward") = 0

                .Item("declining") = False    'Not null
                .Item("payroll") = True    'Not null
                .Item("service_add_on") = False    'Not null
                .Item("service_amount") = 0    'Not null
                .Item("share_amort") = 0
                .Item("savings_amort") = 0
            End With

            ' DocumentUsed gets the picked id only after the row is in the table. An exception in
            ' any earlier step jumps to the Catch, so that call is skipped.
            myDataSetLoan.Tables(0).Rows.Add(newRow)
            DocumentUsed(return_iddoc)

            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            ' Format_TextBox rewrites every non-empty amount, rate and count box into grouped
            ' fixed-decimal text.
            Format_TextBox()

            ' The new loan starts with no amortization lines, comakers or transaction detail. The
            ' refresh calls at the end recompute totals over these emptied tables.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()

            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True

            ' Only Save, client selection and comakers stay usable. Add, Delete, Search and the
            ' starting number button are switched off.
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False

            ' The document date can be edited only in initial mode.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

            btnClose.Text = "Cancel"
            ButtonSelectClient.Focus()
            RefreshTotals_Amortization()   'added 20111316
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Only admins can delete, and a posted loan cannot be deleted. The confirm box defaults to No
    ''' through DefaultButton2.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try

            If gbAdminStatus = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub


            Dim iddoc As String

            Dim msg_result As Microsoft.VisualBasic.MsgBoxResult
            msg_result = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text)

            If msg_result = MsgBoxResult.Yes Then


                ' The document id is read before RemoveCurrent, because the row cannot be read
                ' afterwards.
                iddoc = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")  'for unused document

                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                ' Update sends the removed row to the database as a delete. If it throws, the
                ' Catch shows the error and DocumentUnUsed is never called, so the number is
                ' released only after a successful delete.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                Loan_ID = 0
                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False
                DocumentUnUsed(iddoc)   'for unused document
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
    ''' Keeps the chosen starting number both as text in TextBoxStartingNumber, which AddNewRecord
    ''' checks, and as an id in StartingNumber_iddoc_num, which AddNewRecord passes to the picker.
    ''' Cancelling leaves both values as they were, and focus moves to Add in either case.
    ''' </summary>
    Private Sub StartingNumber()
        Try

            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If

            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If
            ButtonAdd.Focus()  'added 20111215
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the picked client's code, name and id into row 0 of the loan table and keeps the id
    ''' in Client_ID as well. If the table has no row, Rows(0) throws and the Catch shows the
    ''' message.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If

            If fSelectClient.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                myDataSetLoan.Tables(0).Rows(0).Item("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0).Item("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0).Item("idclient") = fSelectClient.Idclient_return

                Client_ID = fSelectClient.Idclient_return
                DateTimePickerDocDate.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    ''' <summary>
    ''' Lets through only numeric characters, backspace (8) and the point (46). Every other key is
    ''' replaced by ChrW(0), which the box ignores.
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try

            If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
                e.KeyChar = ChrW(0)
            End If

            If Asc(e.KeyChar) = 46 Then
                ' InStr returns the 1-based position of the point or 0. Any non-zero position
                ' counts as True, so a second point is dropped.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ChrW(0)
                End If

                ' A second point is swallowed but still selects the digits after the first. In
                ' "1,500.00", "00" is selected so the next digits replace the decimals.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 AndAlso TextBoxLoanAmount.Text.Length > 2 Then
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If

            ' The check uses the text and caret from before the key is applied. In "1,500.00" the
            ' point is at 6. A caret at 5 (before it) clears decimal_point, and a caret at 6
            ' (after it) sets it. With no point, decimal_pos is 0 and the flag is always set.
            Dim decimal_pos, cursor_pos As Integer
            decimal_pos = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            cursor_pos = TextBoxLoanAmount.SelectionStart

            If cursor_pos < decimal_pos Then
                decimal_point = False
            Else
                decimal_point = True
            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Each non-empty box goes through CDbl and then FormatNumber: 2 decimals for amounts and
    ''' terms, 0 for the payment count, 4 for rates. Leading zero and parentheses for negatives are
    ''' on, and grouping follows the regional setting, so 1500 becomes 1,500.00 and -5 becomes
    ''' (5.00). Non-numeric text throws, and the boxes after it are left unformatted.
    ''' </summary>
    Private Sub Format_TextBox()
        Try

            If Not TextBoxTotalLoanAmount.Text = "" Then
                TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxLoanAmount.Text = "" Then
                TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxTerms.Text = "" Then
                TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxNumberPayment.Text = "" Then
                TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxInterestRate.Text = "" Then
                TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            End If


            If Not TextBoxInterestRate.Text = "" Then
                TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxServiceFeeRate.Text = "" Then
                TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            End If


            If Not TextBoxAmortization.Text = "" Then
                TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxPrincipal.Text = "" Then
                TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxInterest.Text = "" Then
                TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If


            If Not TextBoxServiceFee.Text = "" Then
                TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxSalary.Text = "" Then
                TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If


            If Not TextBoxPaySlipdeduction.Text = "" Then
                TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxPrincipalForward.Text = "" Then
                TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxInterestForward.Text = "" Then
                TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            If Not TextBoxServiceFeeFixAmt.Text = "" Then
                TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same character filter as the loan amount box. Here a second point selects the
    ''' last two characters instead of the text after the point.
    ''' </summary>
    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try

            If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
                e.KeyChar = ChrW(0)
            End If

            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) Then e.KeyChar = ChrW(0)
                Dim decimal_places As Integer = 2

                ' In "12.00" the length is 5, so characters 3 and 4 ("00") are selected and the
                ' next digits replace the decimals.
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 AndAlso TextBoxTerms.Text.Length > decimal_places Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - decimal_places
                    TextBoxTerms.SelectionLength = decimal_places
                End If
            End If

            ' Sets the decimal_point flag that TextBoxTerms_TextChanged reads, by the same caret
            ' rule as the loan amount box.
            Dim decimal_pos, cursor_pos As Integer
            decimal_pos = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            cursor_pos = TextBoxTerms.SelectionStart

            If cursor_pos < decimal_pos Then
                decimal_point = False
            Else
                decimal_point = True
            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Reformats a numeric term to two decimals whenever the box loses focus.
    ''' </summary>
    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        If IsNumeric(TextBoxTerms.Text) Then
            TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    ''' <summary>
    ''' While the caret is before the point, each edit is reformatted at once and the caret is put
    ''' decimal_places+1 characters from the end, just before the point. Typing 3 at position 2 of
    ''' "12.00" gives "123.00" with the caret at 3. In an empty box the flag is set, so the first
    ''' digit is left as typed.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            If Len(TextBoxTerms.Text) > 0 Then
                If Not decimal_point Then
                    Dim decimal_places As Integer = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), decimal_places, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (decimal_places + 1)
                    TextBoxTerms.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If Not IsNumeric(TextBoxTerms.Text) Then
            ' An empty or non-numeric term (a lone ".") keeps focus in the box. The number of
            ' payments is only worked out from a filled in term.
            e.Cancel = True
        Else
            Calculate_NumberPayment()
        End If

    End Sub

    ''' <summary>
    ''' Turns the term into a payment count from the payment mode text and terms_type. A mode or
    ''' term type not handled here leaves the count unchanged. Math.Round(x, 0) rounds halves to
    ''' even, so 2.5 becomes 2.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        Dim num_payment As Double

        Select Case ComboBoxModePayment.Text
            ' A DAILY count is days: years × 365 rounded, months × 30 without rounding (1.5 months
            ' gives 45), and days as entered.
            Case "DAILY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = Math.Round(CDbl(TextBoxTerms.Text) * 365, 0)          'added 20111309
                ElseIf terms_type = "MONTH" Then
                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                    End If
                ElseIf terms_type = "DAY" Then
                    If IsNumeric(TextBoxTerms.Text) Then
                        TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                    End If
                End If
            ' A MONTHLY count is months: years × 12, or the month term rounded. A DAY term falls
            ' through unchanged.
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round((Val(TextBoxTerms.Text)), 0)   'added ,0 20111325
                End If
            ' Every term type other than YEAR is taken as months: semi-monthly doubles it (6 gives
            ' 12) and weekly counts four weeks a month (6 gives 24).
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 24
                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 52
                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                End If
            ' QUARTERLY months are divided by 3 and rounded, so 10 months gives 3 payments.
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 4
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If


            ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other term as months. LUMPSUM
            ' is always a single payment.
            Case "SEMI-ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If


            ' ANNUAL with a 30 month term gives 30 / 12 = 2.5, which rounds to 2 payments.
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round((Val(TextBoxTerms.Text)), 0)
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If

            Case "LUMPSUM"
                TextBoxNumberPayment.Text = 1
        End Select

        ' Recomputes the fixed service fee, but only when both the rate and the loan amount boxes
        ' have text. sf_rt takes the loan amount.
        Dim sf_amt As Double
        Dim sf_rt As Double
        Dim sf_pct As Double

        If Not String.IsNullOrEmpty(TextBoxServiceFeeRate.Text) And Not String.IsNullOrEmpty(TextBoxLoanAmount.Text) Then
            sf_amt = 0
            sf_pct = CDbl(TextBoxServiceFeeRate.Text) / 100
            sf_rt = CDbl(TextBoxLoanAmount.Text)

            ' add 20122109
            sf_amt = Math.Round(sf_rt * sf_pct, 2)
            TextBoxServiceFeeFixAmt.Text = FormatNumber(sf_amt, 2, TriState.True, TriState.True, TriState.UseDefault)
            'end add 20122109

        End If
    End Sub

    ''' <summary>
    ''' A new payment mode recounts payments straight away from the term already shown, without
    ''' waiting for the terms box to be validated.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

End Class
