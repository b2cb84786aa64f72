' Housing-loan entry form logic: choosing a starting document number, opening a blank loan,
' attaching a client, deleting an unposted loan, and keeping the numeric boxes formatted.
' StartingNumber must run first, because AddNewRecord takes its document id to seed the
' unused-document picker. AddNewRecord then builds a single defaulted row in myDataSetLoan and
' marks the document used. SelectClient and ButtonDelete_Click both work on that table's row 0.
' The key-press handlers set the shared decimal_point flag that TextBoxTerms_TextChanged reads.
' Calculate_NumberPayment turns the term, terms_type and payment mode into a payment count.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens an unsaved blank loan. Nothing reaches the database here except the document-used
    ''' mark; ButtonSave is enabled for the later save.
    ''' </summary>
    Private Sub AddNewRecord()

        Try

            ' Both checks must fail to block: an admin without add rights may still add.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' The starting number comes from StartingNumber, whose chosen id is passed to the
            ' picker below.
            If Me.TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If


            Dim doc_num As String = Nothing


            Dim iddoc_num As String = Nothing

            ' The picker gets the document type and the starting id, and returns both the id and
            ' the display number of the document it picked.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            ' Cancelling the picker leaves the form untouched, since nothing has been cleared
            ' before this point.
            If fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                iddoc_num = fSelectDocumentUnused.iddoc_num_return

                doc_num = fSelectDocumentUnused.doc_num_return

                ' Clears the transaction, bank and check ids and boxes of the previously shown
                ' loan so the new record does not inherit them.
                IDTran = 0
                IDBank = 0
                IDBankGL = 0
                IDCheck = 0

                TextBoxBank.Text = ""
                TextBoxCheckNumber.Text = ""
                TextBoxCVDocNum.Text = ""
                TextBoxCurrentAmortization.Text = ""

            Else
                Exit Sub

            End If

            Dim row As DataRow

            Dim current_date As Date

            ' The server's date is fetched once and reused for the granted, first-pay, maturity
            ' and created dates, so they all match.
            current_date = GetServerDate()

            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            Loan_ID = 0
            ' Emptying the table makes the new row row 0, which SelectClient and
            ' ButtonDelete_Click index directly.
            myDataSetLoan.Tables(0).Clear()

            row = myDataSetLoan.Tables(0).NewRow

            ' Defaults: amounts and rates start at zero, client, GL account, charges type, notes
            ' and status stay null until filled in, and every status flag starts false except
            ' diminishing, addon and payroll.
            row("idproject") = ProjectID
            row("iddoc_num") = iddoc_num
            row("doc_num") = doc_num
            row("doc_date") = GetServerDate()
            row("idgl4") = System.DBNull.Value
            row("idclient") = System.DBNull.Value
            row("idusers") = gsUserID
            row("idloan_charges_type") = System.DBNull.Value
            row("loan_amount") = 0
            row("interest_rate") = 0
            row("service_rate") = 0
            row("amortization") = 0
            row("numberpayment") = 0

            row("idmodepayment") = 4
            row("principal") = 0
            row("interest") = 0
            row("service_fee") = 0
            row("service_amortize") = False

            row("terms") = 0
            row("date_granted") = current_date
            row("first_paydate") = current_date
            row("maturity") = current_date
            row("notes") = System.DBNull.Value

            row("released") = False
            row("restructured") = False
            row("litigation") = False
            row("closed") = False

            row("diminishing") = True
            row("addon") = True
            row("deducted") = False
            row("posted") = False
            row("cancelled") = False
            row("date_created") = current_date
            row("loan_status") = System.DBNull.Value
            row("loan_balance") = 0

            row("interest_forward") = 0
            row("declining") = False
            row("payroll") = True
            row("service_add_on") = False

            row("service_amount") = 0
            row("share_amort") = 0
            row("savings_amort") = 0

            ' The row exists only in the dataset until it is saved.
            myDataSetLoan.Tables(0).Rows.Add(row)

            ' The document number is taken now, before any save; ButtonDelete_Click is the path
            ' shown that gives it back via DocumentUnUsed.
            DocumentUsed(iddoc_num)


            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            Format_TextBox()


            ' Child tables of the previous loan are emptied so amortization, co-makers and
            ' transaction details start blank.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()

            myDataSetTranDet.Tables(0).Clear()

            ' Edit mode: only client selection, co-makers and Save stay usable, and btnClose
            ' doubles as Cancel.
            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            ' The document date can be edited only when gbInitial_Mode is on.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            ' Totals are recomputed over the now-empty tables so the previous loan's sums
            ' disappear.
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
    ''' Only admins may delete, and a posted loan is silently refused.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try


            If gbAdminStatus = False Then Exit Sub

            If CheckBoxPosted.Checked = True Then Exit Sub


            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation, Me.Text) = MsgBoxResult.Yes Then


                ' The document id is read before RemoveCurrent, because afterwards the row is
                ' gone. This assumes row 0 is the loan being shown.
                Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

                ' Remove, commit the edit, then let the adapter send the DELETE. If Update throws,
                ' the catch runs and the document number is not released.
                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                Loan_ID = 0

                ButtonDelete.Enabled = False

                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False

                ' Returns the document number to the unused pool only after the database delete
                ' succeeded.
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
    ''' Stores both the display number and its id; AddNewRecord refuses to run without them. If the
    ''' dialog is cancelled, the earlier choice stays.
    ''' </summary>
    Private Sub StartingNumber()
        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub

            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                Me.TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

            End If

            ButtonAdd.Focus()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes into row 0, so a loan must already be loaded or added. With an empty table the index
    ''' fails and the message box shows the error.
    ''' </summary>
    Private Sub SelectClient()

        Try


            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()


                myDataSetLoan.Tables(0).Rows(0).Item("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0).Item("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0).Item("idclient") = fSelectClient.Idclient_return

                Client_ID = fSelectClient.Idclient_return

                With ComboBoxLoanType

                    If .Items.Count > 0 Then

                        ' Walks the loan types by selecting each in turn until its value equals
                        ' Housing_Loan_Code_ID. If none matches, the last item stays selected.
                        For i As Integer = 0 To .Items.Count - 1
                            .SelectedIndex = i
                            Dim strValue As String
                            strValue = CType(.SelectedValue, String)
                            If strValue = Housing_Loan_Code_ID Then
                                Exit For
                            End If

                        Next
                    End If
                End With
                TextBoxLoanAmount.Focus()

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    ''' <summary>
    ''' Allows only digits, backspace (8) and the dot (46); any other key is blanked.
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try

            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""

            End If

            ' A second dot is rejected. If a dot already exists, everything after it is selected
            ' so typing replaces the decimals.
            If Asc(e.KeyChar) = 46 Then

                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""

                End If

                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 AndAlso TextBoxLoanAmount.Text.Length > 2 Then
                    ' InStr is 1-based, so its result is the 0-based index just past the dot. For
                    ' "12.50", InStr gives 3, so the selection starts at 3 with length 5 - 3 = 2,
                    ' covering "50".
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If

            End If

            ' decimal_point is True when the caret is at or after the position just past the dot,
            ' or when there is no dot (InStr gives 0). For "1,234.00" the dot's InStr is 6: caret
            ' 5 gives False, caret 6 gives True.
            Dim current_position As Integer
            Dim decimal_position As Integer = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            current_position = TextBoxLoanAmount.SelectionStart

            If current_position < decimal_position Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Regroups every non-empty box: amounts to 2 decimals, the payment count to 0, rates to 4. A
    ''' non-numeric box makes CDbl throw, and the boxes after it stay unformatted.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            If TextBoxTotalLoanAmount.Text <> "" Then TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxLoanAmount.Text <> "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxTerms.Text <> "" Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxNumberPayment.Text <> "" Then TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFeeRate.Text <> "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxAmortization.Text <> "" Then TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPrincipal.Text <> "" Then TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterest.Text <> "" Then TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFee.Text <> "" Then TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxSalary.Text <> "" Then TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPaySlipdeduction.Text <> "" Then TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPrincipalForward.Text <> "" Then TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestForward.Text <> "" Then TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFeeFixAmt.Text <> "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

#Region "Terms"

    ''' <summary>
    ''' Same key filter as the loan amount box.
    ''' </summary>
    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try

            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""

            End If

            Dim current_position, decimal_position As Integer

            If Asc(e.KeyChar) = 46 Then

                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""

                End If

                Dim decimal_length As Integer = 2
                ' Unlike the amount box, the selection is counted from the end of the text. For
                ' "12.50" (length 5) it starts at 3 with length 2, covering "50".
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 AndAlso TextBoxTerms.Text.Length > decimal_length Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - decimal_length
                    TextBoxTerms.SelectionLength = decimal_length
                End If

            End If

            decimal_position = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            current_position = TextBoxTerms.SelectionStart

            If current_position < decimal_position Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Regroups the term to two decimals when focus leaves; non-numeric text is left as typed.
    ''' </summary>
    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

    End Sub
    ''' <summary>
    ''' While the caret is in the whole-number part, every edit is reformatted at once and the caret
    ''' is put back just before the dot. Example: typing 5 at the start of "1.00" gives "51.00", and
    ''' the caret goes to 5 - 3 = 2. Setting Text raises this event again, but the second pass
    ''' formats the same value, so it settles.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try

            If Len(TextBoxTerms.Text) > 0 Then
                If decimal_point = False Then

                    Dim decimal_length As Integer = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), decimal_length, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (decimal_length + 1)
                    TextBoxTerms.SelectionLength = 0

                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Non-numeric text keeps focus in the box; a valid term refreshes the payment count.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If Not IsNumeric(TextBoxTerms.Text) Then
            e.Cancel = True
        Else

            Calculate_NumberPayment()

        End If

    End Sub
    ''' <summary>
    ''' The count depends on ComboBoxModePayment.Text and the terms_type field. A mode not listed
    ''' below, or a terms_type a case does not handle (such as DAY under MONTHLY), leaves
    ''' TextBoxNumberPayment unchanged.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        ' The term as the box shows it (Val would stop at a grouping comma: 1,000 read as 1).
        Dim terms_value As Double = If(IsNumeric(TextBoxTerms.Text), CDbl(TextBoxTerms.Text), 0)
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    ' 1.5 years gives 547.5, which Math.Round's round-half-to-even turns into 548.
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = Math.Round(TextBoxTerms.Text * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    ' A month is counted as 30 daily payments.
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = terms_value * 30
                ElseIf terms_type = "DAY" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = terms_value
                End If
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    ' Multiplies the box text directly, so the result is whole only when the term
                    ' is whole years or a multiple of 1/12.
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TextBoxTerms.Text * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(terms_value, 0)
                End If
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TextBoxTerms.Text * 24
                Else
                    ' Any terms_type except YEAR is treated as months, at two payments each.
                    TextBoxNumberPayment.Text = terms_value * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TextBoxTerms.Text * 52
                Else
                    ' Any terms_type except YEAR is treated as months of four weeks, so 3 months
                    ' gives 12, not 13.
                    TextBoxNumberPayment.Text = terms_value * 4
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text <> "" Then TextBoxNumberPayment.Text = TextBoxTerms.Text * 4
                Else
                    ' 10 months gives 3.33, which rounds to 3 quarterly payments.
                    TextBoxNumberPayment.Text = Math.Round(terms_value / 3, 0)
                End If
            Case "SEMI-ANNUAL"
                ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other as months; LUMPSUM is always one payment.
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = terms_value * 2
                Else
                    ' Halves round to even: 15 months gives 2.5, which becomes 2, while 9 months
                    ' gives 1.5, which becomes 2.
                    TextBoxNumberPayment.Text = Math.Round(terms_value / 6, 0)
                End If
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(terms_value, 0)
                Else
                    TextBoxNumberPayment.Text = Math.Round(terms_value / 12, 0)
                End If
            Case "LUMPSUM"
                TextBoxNumberPayment.Text = 1
        End Select
    End Sub
#End Region


    ''' <summary>
    ''' A change of payment mode recomputes the count at once, without waiting for the term box to
    ''' validate.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub


End Class
