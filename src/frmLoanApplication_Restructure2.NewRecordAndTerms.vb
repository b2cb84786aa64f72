' Handles the start of a new loan record, its deletion, the choice of starting number and client,
' and the entry of terms that sets the number of payments. StartingNumber must run first: it
' stores the document id that AddNewRecord passes to the unused-document picker. AddNewRecord then
' resets the form's ids and the loan, amortization, comaker and transaction-detail tables, builds
' one default loan row and switches the buttons into edit mode. SelectClient and
' ButtonDelete_Click then work on that single row as Rows(0). The key-press, text-changed and
' validating handlers of the amount and terms boxes share the decimal_point flag, and
' Calculate_NumberPayment turns the terms into a payment count and a service fee amount.
Imports System.ComponentModel

Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

#Region "custom"

    ''' <summary>
    ''' Builds the new loan only in myDataSetLoan; no adapter Update is called here, so the row
    ''' exists only in memory when this method ends.
    ''' </summary>
    Sub AddNewRecord()
        Try

            ' The user needs admin status or AddRight, otherwise the method returns without any
            ' message; `And` evaluates both flags.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' The starting number's id filters the document picker below, so without it there is
            ' nothing to pick from.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", vbInformation + vbOKOnly, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim NewNumber As String = Nothing
            Dim NewNumberDoc As String = Nothing

            ''View EVC#
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            Dim TransactionDate As Date

            ' On Cancel the method exits before any id, text box or table is reset, so the loan on
            ' screen stays as it was.
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the form repaint after the dialog closes, before the slower work
                ' that follows.
                Application.DoEvents()

                NewNumber = fSelectDocumentUnused.iddoc_num_return
                NewNumberDoc = fSelectDocumentUnused.doc_num_return

            Else
                Exit Sub

            End If

            ' This one server date fills date_granted, first_paydate, maturity and date_created;
            ' doc_date takes its own GetServerDate call.
            TransactionDate = GetServerDate()

            ' These ids are cleared so the new loan carries no bank, check or transaction link
            ' from the record shown before.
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
            ' The table is emptied before the row is added, so it holds exactly one row, which
            ' later code reads as Rows(0).
            myDataSetLoan.Tables(0).Clear()

            Dim NewRow As System.Data.DataRow
            NewRow = myDataSetLoan.Tables(0).NewRow

            ' Amounts, rates and counts start at 0, and the flags start False except diminishing,
            ' addon and payroll, which start True.
            NewRow.Item("idproject") = ProjectID
            NewRow.Item("iddoc_num") = NewNumber
            NewRow.Item("doc_num") = NewNumberDoc
            NewRow.Item("doc_date") = GetServerDate()
            NewRow.Item("idgl4") = System.DBNull.Value
            NewRow.Item("idclient") = System.DBNull.Value
            NewRow.Item("idusers") = gsUserID
            NewRow.Item("idloan_charges_type") = System.DBNull.Value
            NewRow.Item("loan_amount") = 0
            NewRow.Item("interest_rate") = 0
            NewRow.Item("service_rate") = 0
            NewRow.Item("amortization") = 0
            NewRow.Item("numberpayment") = 0
            NewRow.Item("idmodepayment") = 3 'Initial Value
            NewRow.Item("principal") = 0
            NewRow.Item("interest") = 0
            NewRow.Item("service_fee") = 0
            NewRow.Item("service_amortize") = False
            NewRow.Item("terms") = 0
            NewRow.Item("date_granted") = TransactionDate
            NewRow.Item("first_paydate") = TransactionDate
            NewRow.Item("maturity") = TransactionDate
            NewRow.Item("notes") = System.DBNull.Value
            NewRow.Item("released") = False
            NewRow.Item("restructured") = False
            NewRow.Item("litigation") = False
            NewRow.Item("closed") = False
            NewRow.Item("diminishing") = True
            NewRow.Item("addon") = True
            NewRow.Item("deducted") = False
            NewRow.Item("posted") = False
            NewRow.Item("cancelled") = False
            NewRow.Item("date_created") = TransactionDate
            NewRow.Item("loan_status") = System.DBNull.Value
            NewRow.Item("loan_balance") = 0
            NewRow.Item("interest_forward") = 0
            NewRow.Item("declining") = False
            NewRow.Item("payroll") = True
            NewRow.Item("service_add_on") = False
            NewRow.Item("service_amount") = 0

            ' Adding the row to the bound table is what makes the empty loan appear in the form's
            ' controls.
            myDataSetLoan.Tables(0).Rows.Add(NewRow)

            ''''Update Doc table
            DocumentUsed(NewNumber)

            TabControlLoanApplication.SelectedTab = TabPageLoanApplication

            ' Reformats the freshly bound zero values to each box's fixed number of decimals.
            Format_TextBox()

            ' Child rows of the previous loan are removed so the new loan starts with no schedule,
            ' comakers or transaction lines.
            myDataSetAmortization.Tables(0).Rows.Clear()

            myDataSetComaker.Tables(0).Rows.Clear()

            myDataSetTranDet.Tables(0).Clear()

            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True

            ' Until the record is saved or cancelled, only Save and client selection stay usable;
            ' Delete, Search, Add and the starting-number button are off.
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False

            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False

            ' The document date can be edited only when gbInitial_Mode is set.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

            ' The Cancel label is also what the check above Loan_ID = 0 reads: if AddNewRecord
            ' runs again while it is shown, Loan_ID_BeforeAdd keeps the loan from before the first
            ' add.
            btnClose.Text = "Cancel"

            ''FocusOn Client
            ButtonSelectClient.Focus()

            ' Totals are recomputed from the now empty tables, so they show zero.
            Call RefreshTotals_Amortization()
            Call RefreshTotals()

        Catch ex As Exception
            ' A failure only shows its message; steps already done, such as marking the document
            ' number used, are not undone.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click

        AddNewRecord()

    End Sub

    ''' <summary>
    ''' Deleting needs admin status (AddRight is not enough) and an unposted loan; the confirmation
    ''' defaults to No.
    ''' </summary>
    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click

        Try

            If gbAdminStatus = False Then Exit Sub

            If CheckBoxPosted.Checked = True Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", vbExclamation + vbYesNo + vbDefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

            Dim DocNumber As String

            ' The document number is read before the row is removed, because afterwards it is no
            ' longer in the current row.
            DocNumber = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")

            ' RemoveCurrent marks the row deleted, and the adapter's Update then sends the delete
            ' to the database.
            myBindingSourceLoan.RemoveCurrent()

            myBindingSourceLoan.EndEdit()
            myAdapterLoan.Update(myDataSetLoan.Tables(0))

            ' Loan_ID 0 marks that no saved loan is loaded.
            Loan_ID = 0

            ''DO NOT delete Generated Transaction

            ButtonDelete.Enabled = False
            ' Save and client selection are turned off so nothing acts on the removed row.
            ButtonSave.Enabled = False
            ButtonSelectClient.Enabled = False

            ''''Update Doc table
            DocumentUnUsed(DocNumber)

            ' This message is reached only after the number has been released with DocumentUnUsed;
            ' an exception in Update skips the release and shows ErrorMessage instead.
            MsgBox("Delete successful.", vbInformation, "Delete")

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        End Try

    End Sub

    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click

        StartingNumber()

    End Sub

    ''' <summary>
    ''' Sets the document series for AddNewRecord. It stores the number shown in
    ''' TextBoxStartingNumber and its id in StartingNumber_iddoc_num; Cancel keeps the previous
    ''' values, and focus still moves to Add.
    ''' </summary>
    Sub StartingNumber()
        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub

            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

            End If

            ButtonAdd.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the chosen client straight into Rows(0) of the loan table, so a loan row must exist;
    ''' with an empty table Rows(0) throws and only the message appears. Client_ID keeps the id for
    ''' other code.
    ''' </summary>
    Private Sub SelectClient()
        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                myDataSetLoan.Tables(0).Rows(0)("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0)("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0)("idclient") = fSelectClient.Idclient_return

                Client_ID = fSelectClient.Idclient_return

                DateTimePickerDocDate.Focus()

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonSelectClient_Click(sender As Object, e As EventArgs) Handles ButtonSelectClient.Click

        SelectClient()

    End Sub

    ''' <summary>
    ''' Allows only digits, backspace (8) and the dot (46); any other key is replaced so it is not
    ''' typed. KeyPress runs before the character is inserted, so the checks below see the text as
    ''' it was before this key.
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try

            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If


            If Asc(e.KeyChar) = 46 Then

                If InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""
                End If

                ' Typing a dot in an already formatted value selects the digits after its point, so
                ' the following digits replace the cents, e.g. the "00" in "12.00".
                If InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 And Me.TextBoxLoanAmount.Text.Length > 2 Then

                    ' InStr is 1-based, so as a 0-based SelectionStart it points just past the
                    ' dot: "12.00" gives 3, and the length 5 - 3 = 2 selects "00".
                    Me.TextBoxLoanAmount.SelectionStart = InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    Me.TextBoxLoanAmount.SelectionLength = Me.TextBoxLoanAmount.Text.Length - Me.TextBoxLoanAmount.SelectionStart

                End If

            End If

            ' decimal_point is False only when the caret is before the dot. With no dot, intA is 0
            ' and the flag is always True. In "1,234.00" the dot is at 6, so a caret at 2 gives
            ' False and a caret at 6 gives True. Within this file only TextBoxTerms_TextChanged
            ' reads the flag.
            Dim intA As Integer = InStr(Me.TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            Dim intB As Integer = TextBoxLoanAmount.SelectionStart

            If intB < intA Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Each non-empty box is reformatted: amounts and terms to 2 decimals, the payment count to 0
    ''' and the rates to 4, with negatives in parentheses. With default grouping, 1234.5 becomes
    ''' 1,234.50. Text that CDbl cannot read throws, and the boxes after it stay unformatted.
    ''' </summary>
    Private Sub Format_TextBox()
        Try

            If TextBoxTotalLoanAmount.Text <> "" Then _
                TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxLoanAmount.Text <> "" Then _
                TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxTerms.Text <> "" Then _
                TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxNumberPayment.Text <> "" Then _
               TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxInterestRate.Text <> "" Then _
                TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxInterestRate.Text <> "" Then _
                TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxServiceFeeRate.Text <> "" Then _
                TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxAmortization.Text <> "" Then _
                TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxPrincipal.Text <> "" Then _
                TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxInterest.Text <> "" Then _
                TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxServiceFee.Text <> "" Then _
                TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxSalary.Text <> "" Then _
                TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPaySlipdeduction.Text <> "" Then _
                TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPrincipalForward.Text <> "" Then _
                TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            If TextBoxInterestForward.Text <> "" Then _
                TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFeeFixAmt.Text <> "" Then _
                TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same key filter as the loan amount; a second dot is rejected.
    ''' </summary>
    Private Sub TextBoxTerms_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try

            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If

            If Asc(e.KeyChar) = 46 Then

                If InStr(Me.TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""
                End If

                Dim intDecimal As Integer
                intDecimal = 2

                ' Counts from the end of the text, not from the dot: "12.00" selects "00", but
                ' "120" selects "20".
                If Me.TextBoxTerms.Text.Length > intDecimal Then

                    Me.TextBoxTerms.SelectionStart = Me.TextBoxTerms.Text.Length - intDecimal
                    Me.TextBoxTerms.SelectionLength = intDecimal

                End If


            End If

            ' Sets the same shared flag as in the loan amount handler: False while the caret is
            ' before the dot.
            Dim intA As Integer = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            Dim intB As Integer = TextBoxTerms.SelectionStart

            If intB < intA Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxTerms_LostFocus(sender As Object, e As EventArgs) Handles TextBoxTerms.LostFocus

        ' Text that is not numeric is left as typed, and the Validating handler sees it unchanged.
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

    End Sub

    ''' <summary>
    ''' While the caret is before the dot, every change is reformatted at once and the caret is put
    ''' just before the dot: "1,234.00" has length 8, so SelectionStart is 8 - 3 = 5. A lone "."
    ''' fails CDbl and shows the error message.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTerms.TextChanged
        Try

            If Len(TextBoxTerms.Text) > 0 Then

                If Not decimal_point Then

                    Dim int_decimal As Integer = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), int_decimal, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (int_decimal + 1)
                    TextBoxTerms.SelectionLength = 0

                End If

            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling on empty text keeps focus in the box until terms are entered; any other text
    ''' recomputes the payment count.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxTerms.Validating

        If TextBoxTerms.Text = "" Then
            e.Cancel = True
            Exit Sub
        End If

        Calculate_NumberPayment()
    End Sub

    ''' <summary>
    ''' The count depends on ComboBoxModePayment.Text and terms_type. A mode not listed, or a
    ''' terms_type a branch does not handle, leaves TextBoxNumberPayment unchanged. The numbers
    ''' reach Text through implicit conversion.
    ''' </summary>
    Private Sub Calculate_NumberPayment()

        ' Day counts of 1,000 or more show a grouping comma, where Val would stop.
        Dim terms As Double = If(IsNumeric(TextBoxTerms.Text), CDbl(TextBoxTerms.Text), 0)
        Select Case ComboBoxModePayment.Text
            ' A YEAR term counts 365 days and a MONTH term 30 days, so 1.5 months gives 45; a DAY
            ' term is used as is, so "10.00" gives 10.
            Case "DAILY"
                ''''
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(terms * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    If TextBoxTerms.Text <> "" Then
                        TextBoxNumberPayment.Text = (terms * 30)
                    End If
                ElseIf terms_type = "DAY" Then
                    If TextBoxTerms.Text <> "" Then
                        TextBoxNumberPayment.Text = (terms)
                    End If
                End If
            ' Only YEAR and MONTH are handled, so a DAY term leaves the count as it was. "2.00"
            ' years gives 24, and "1.50" years gives 18.
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If
            ' Any term that is not YEAR is taken as months at two payments each, so 6 gives 12.
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 24
                Else
                    TextBoxNumberPayment.Text = (Val(TextBoxTerms.Text) * 2)
                End If
            ' Weeks are 52 a year but 4 a month, so 3 months gives 12, while 0.25 years gives 13.
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 52
                Else
                    TextBoxNumberPayment.Text = (Val(TextBoxTerms.Text) * 4)
                End If
            ' 12 months gives 4 quarterly payments; 4 months gives Math.Round(1.333) = 1.
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If
            Case "SEMI-ANNUAL"
                ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other term as months.
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If
            ' Math.Round rounds halves to even, so 30 months gives 2.5 and then 2, and 18 months
            ' gives 1.5 and then 2.
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If
            ' A lump sum is always one payment, whatever the terms.
            Case "LUMPSUM"
                TextBoxNumberPayment.Text = 1
        End Select


        ' The fixed service fee is the loan amount times the rate divided by 100, rounded to
        ' cents. For example, 10,000.00 at 1.5 gives 150.00. It is recomputed on every call, for
        ' any mode, and CDbl accepts grouped text such as "10,000.00".
        If Not String.IsNullOrEmpty(TextBoxServiceFeeRate.Text) And Not String.IsNullOrEmpty(TextBoxLoanAmount.Text) Then

            Dim dblServiceFeeFixAmt As Double = 0
            Dim dblLoanAmount As Double = 0

            Dim dblPercent As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            dblLoanAmount = CDbl(TextBoxLoanAmount.Text)

            dblServiceFeeFixAmt = System.Math.Round((dblLoanAmount * dblPercent), 2)

            TextBoxServiceFeeFixAmt.Text = FormatNumber(dblServiceFeeFixAmt, 2, TriState.True, TriState.True, TriState.UseDefault)

        End If


    End Sub

    ''' <summary>
    ''' Any change of payment mode recomputes the payment count and the service fee from the current
    ''' terms.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged

        Calculate_NumberPayment()

    End Sub

#End Region

End Class
