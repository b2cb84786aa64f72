' Runs the loan form's record lifecycle: starting a new loan, saving, deleting, choosing a
' starting document number and a client, plus numeric entry and the term-to-payment-count rules.
' StartingNumber stores a document id that AddNewRecord hands to the unused-document picker.
' AddNewRecord then reseeds myDataSetLoan with one defaulted row, marks the document used and
' unlocks client selection and saving. SelectClient and ButtonDelete both read row 0 of that
' table, so they depend on it holding a row. The KeyPress handlers set the shared decimal_point
' flag that TextBoxTerms_TextChanged reads, and term validation and mode changes both feed
' Calculate_NumberPayment.
#Region "Imports"

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

#End Region

Partial Public Class frmLoanApplicationStraight2New
    Inherits System.Windows.Forms.Form

#Region " Events"

    ''' <summary>
    ''' Non-admins without AddRight and posted loans are turned away without any message. Only a
    ''' True result from SaveDataTable shows the success message and moves focus to the amortization
    ''' calculator.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If SaveDataTable() = True Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                ButtonCalculateAmort2.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces whatever loan is loaded with one blank, defaulted row bound to the chosen document
    ''' number, then puts the form into add mode. The loan is not written to the database here; that
    ''' happens on Save.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            Dim value_date As Date

            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            ' A starting number must be picked first, because StartingNumber_iddoc_num (set by
            ' StartingNumber) is the search start passed to the unused-document picker.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim SelectedID As String = Nothing
            Dim SelectedCode As String = Nothing
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            ' The picker returns both the document's id, stored as iddoc_num, and its code, stored
            ' as doc_num on the new row.
            If fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                SelectedID = fSelectDocumentUnused.iddoc_num_return
                SelectedCode = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            ' Dates come from the server rather than the local clock. This one value fills
            ' date_granted, first_paydate, maturity and date_created, while doc_date makes its own
            ' server call.
            value_date = GetServerDate()

            ' These resets and text clears run after the picker, so cancelling it leaves the loan
            ' shown as it was.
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
            ' Clearing before the add leaves the table with exactly one row, which SelectClient
            ' and ButtonDelete address as Rows(0).
            myDataSetLoan.Tables(0).Clear()
            Dim newRow As DataRow
            newRow = myDataSetLoan.Tables(0).NewRow()
            newRow("idproject") = ProjectID
            newRow("iddoc_num") = SelectedID
            newRow("doc_num") = SelectedCode
            newRow("doc_date") = GetServerDate()
            newRow("idgl4") = DBNull.Value
            newRow("idclient") = DBNull.Value
            newRow("idusers") = gsUserID
            newRow("idloan_charges_type") = DBNull.Value
            ' Amounts and counts start at zero rather than null, and the status flags below start
            ' False, so the new loan begins unreleased, unposted and open.
            newRow("loan_amount") = 0
            newRow("interest_rate") = 0
            newRow("service_rate") = 0
            newRow("amortization") = 0
            newRow("numberpayment") = 0
            newRow("idmodepayment") = 3
            newRow("principal") = 0
            newRow("interest") = 0
            newRow("service_fee") = 0
            newRow("service_amortize") = False
            newRow("terms") = 0
            newRow("date_granted") = value_date
            newRow("first_paydate") = value_date
            newRow("maturity") = value_date
            newRow("notes") = DBNull.Value
            newRow("released") = False
            newRow("restructured") = False
            newRow("litigation") = False
            newRow("closed") = False
            newRow("diminishing") = True
            newRow("addon") = True
            newRow("deducted") = False
            newRow("posted") = False
            newRow("cancelled") = False
            newRow("date_created") = value_date
            newRow("loan_status") = DBNull.Value

            newRow("loan_balance") = 0
            newRow("interest_forward") = 0

            newRow("declining") = False
            newRow("payroll") = True
            newRow("service_add_on") = False
            newRow("service_amount") = 0
            newRow("share_amort") = 0
            newRow("savings_amort") = 0

            ' The document number is marked used as soon as the row is added, before any save.
            myDataSetLoan.Tables(0).Rows.Add(newRow)
            '//Set Document ID to Used
            DocumentUsed(SelectedID)

            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            Format_TextBox()
            ' The amortization, comaker and transaction-detail tables are emptied so no lines from
            ' the previously shown loan stay attached to the new one.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()

            myDataSetTranDet.Tables(0).Clear()

            ' Add mode: client, comaker, save and calculate controls are on, while Add, Search,
            ' Delete and the starting-number picker stay off until the add ends.
            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            ButtonCalculateAmort.Enabled = True
            '//If user allowed to change document date
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

            ' The Cancel caption doubles as the add-mode marker that AddNewRecord tests. While it
            ' shows, Loan_ID_BeforeAdd keeps the id from before the first add.
            btnClose.Text = "Cancel"
            ButtonSelectClient.Focus()

            ' Totals are recomputed after the tables are cleared, so they reflect the empty new
            ' loan.
            RefreshTotals_Amortization()
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Deleting is limited to admins (AddRight is not enough) and to loans that are not posted, and
    ''' it asks for confirmation with No as the default button.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            Dim iddoc_num_old As String
            Dim control_number As String

            Dim msg_response As MsgBoxResult
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            msg_response = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + _
            MsgBoxStyle.DefaultButton2, Me.Text)
            If msg_response = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                ' The document id and loan number are captured before the row is removed, because
                ' afterwards the row and its bound text no longer hold them.
                iddoc_num_old = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")
                control_number = "#" + TextBoxLoanNumber.Text
                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                ' The adapter sends the delete to the database at once. If it throws, the catch
                ' runs before the document is released or the audit entry is written.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                Loan_ID = Nothing
                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False
                '//Set Document ID to Unused
                DocumentUnUsed(iddoc_num_old)

                '//audit trail
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                audit_reference = control_number
                audit_activity = "DELETED"
                audit_str = audit_reference + " / " + audit_doc_date
                Add_Audit_Trail(audit_activity, "LOAN", audit_str)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Sets the starting document number that AddNewRecord searches from. On cancel the previous
    ''' number and id are kept, and focus moves to Add either way.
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
            ButtonAdd.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen client's code, name and id into row 0 of the loan table and mirrors the id
    ''' in Client_ID. With no loan row present, the indexing throws and the catch shows the message.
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

    Private Sub ButtonSelectClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

#End Region

#Region "KeyPress"

    ''' <summary>
    ''' KeyPress fires before the character is inserted, so every test here sees the text as it was.
    ''' Only digits, backspace (8) and the period (46) get through; any other key becomes ChrW(0),
    ''' which the box ignores.
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try
            If (Not Char.IsNumber(e.KeyChar)) And (Not (Asc(e.KeyChar) = 8)) And (Not (Asc(e.KeyChar) = 46)) Then
                e.KeyChar = ChrW(0)
            End If

            If Asc(e.KeyChar) = 46 Then '//Allow only 1 decimal
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ChrW(0)
                End If
                ' Selects the digits after the point so the next digits overwrite them. In
                ' "12.00" the point itself is rejected and "00" is highlighted.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 And TextBoxLoanAmount.Text.Length > 2 Then
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If

            ' decimal_point is True when the caret sits at or past the 1-based position of the
            ' period. In "12.5" the period is at 3: a caret at 2 (before the point) gives False,
            ' and a caret at 3 gives True. With no period, InStr returns 0, so the flag is always
            ' True.
            Dim dec_start As Integer
            Dim sel_start As Integer
            dec_start = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) '//find location of decimal
            sel_start = TextBoxLoanAmount.SelectionStart '//find end location
            If sel_start < dec_start Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Reformats each non-empty box with a leading zero and group separators. Rates get 6 and 4
    ''' decimals, the payment count none, and amounts 2. A box that CDbl cannot read throws and
    ''' skips every box after it.
    ''' </summary>
    Private Sub Format_TextBox()
        Try
            If TextBoxTotalLoanAmount.Text <> "" Then TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True)
            If TextBoxLoanAmount.Text <> "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True)
            If TextBoxTerms.Text <> "" Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True)
            If TextBoxNumberPayment.Text <> "" Then TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True)
            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 6, TriState.True, TriState.True)
            If TextBoxServiceFeeRate.Text <> "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True)
            If TextBoxAmortization.Text <> "" Then TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True)
            If TextBoxPrincipal.Text <> "" Then TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True)
            If TextBoxInterest.Text <> "" Then TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True)
            If TextBoxServiceFee.Text <> "" Then TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True)
            If TextBoxSalary.Text <> "" Then TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True)
            If TextBoxPaySlipdeduction.Text <> "" Then TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True)
            If TextBoxPrincipalForward.Text <> "" Then TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True)
            If TextBoxInterestForward.Text <> "" Then TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True)
            If TextBoxServiceFeeFixAmt.Text <> "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter as the loan amount. When a period is typed into text longer than two
    ''' characters, the last two characters are selected so the next digits replace them. In
    ''' "12.00", length 5 gives SelectionStart 3 and length 2, highlighting "00", while the period
    ''' itself is rejected.
    ''' </summary>
    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try
            If (Not Char.IsNumber(e.KeyChar)) And (Not (Asc(e.KeyChar) = 8)) And (Not (Asc(e.KeyChar) = 46)) Then
                e.KeyChar = ChrW(0)
            End If

            Dim max_decimal As Integer
            Dim length As Integer

            If Asc(e.KeyChar) = 46 Then '//decimal
                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ChrW(0)
                End If
                max_decimal = 2
                length = TextBoxTerms.Text.Length
                If length > max_decimal Then
                    TextBoxTerms.SelectionStart = length - max_decimal
                    TextBoxTerms.SelectionLength = max_decimal
                End If
            End If

            Dim dec_start As Integer
            Dim sel_start As Integer
            '//find location of decimal
            dec_start = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            '//find end location
            sel_start = TextBoxTerms.SelectionStart
            If sel_start < dec_start Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the two-decimal format when leaving the box, as long as the text parses as a
    ''' number.
    ''' </summary>
    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True)
    End Sub

    ''' <summary>
    ''' While the caret was left of the point, each change reformats to two decimals and puts the
    ''' caret just before the point. Typing "3" at caret 2 of "12.00" gives "123.00" with the caret
    ''' at 6 - 3 = 3, so whole digits keep building to the left of the point.
    ''' </summary>
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try
            If Len(TextBoxTerms.Text) > 0 Then
                If Not decimal_point Then
                    Dim decimal_places As Integer
                    decimal_places = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), decimal_places, TriState.True, TriState.True)
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (decimal_places + 1)
                    TextBoxTerms.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Cancelling keeps focus in the box while the text is empty or non-numeric. A valid term
    ''' immediately recomputes the number of payments.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If Not IsNumeric(TextBoxTerms.Text) Then
            e.Cancel = True
            Exit Sub
        End If
        Calculate_NumberPayment()
    End Sub

    ''' <summary>
    ''' Turns the term, counted in terms_type units, into a payment count for the chosen mode. A
    ''' mode or terms_type that no branch matches leaves the count box as it was. The YEAR branches
    ''' multiply the box text directly through implicit string-to-number conversion, while the other
    ''' branches use terms_value.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        ' The term as the box shows it (Val would stop at a grouping comma: 1,000 read as 1).
        Dim terms_value As Double = If(IsNumeric(TextBoxTerms.Text), CDbl(TextBoxTerms.Text), 0)
        Dim modeofpayment As String = ComboBoxModePayment.Text

        Select Case modeofpayment

            Case "DAILY"
                '//365 DAYS/ YEAR
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    ' For example, 1.5 years paid daily gives 547.5, and Math.Round's default
                    ' round-half-to-even makes it 548. Months count as 30 days, so 2 months gives
                    ' 60.
                    TextBoxNumberPayment.Text = Math.Round(TextBoxTerms.Text * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = terms_value * 30
                ElseIf terms_type = "DAY" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = terms_value
                End If
            Case "MONTHLY"
                '//12 MONTHS/YEAR
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = TextBoxTerms.Text * 12
                ElseIf terms_type = "MONTH" Then
                    ' Monthly with a terms_type other than YEAR or MONTH leaves the count
                    ' unchanged; a 2-year term gives 24.
                    TextBoxNumberPayment.Text = Math.Round(terms_value, 0)
                End If
            Case "SEMI-MONTHLY"
                '//24 CHECKS/YEAR
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = (TextBoxTerms.Text * 24)
                Else
                    ' Any non-YEAR term is treated as months at two payments each, so 6 gives 12.
                    TextBoxNumberPayment.Text = (terms_value) * 2
                End If
            Case "WEEKLY"
                '//52 weeks PER YEAR
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = (TextBoxTerms.Text * 52)
                Else
                    ' A non-YEAR term counts 4 weeks per month, so 12 months gives 48, while a
                    ' 1-year term gives 52.
                    TextBoxNumberPayment.Text = terms_value * 4
                End If
            Case "QUARTERLY"
                '//4
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = TextBoxTerms.Text * 4
                Else
                    ' A non-YEAR term is divided into quarters and rounded, so 10 months gives
                    ' 3.33, which becomes 3.
                    TextBoxNumberPayment.Text = Math.Round(terms_value / 3, 0)
                End If

            Case "SEMI-ANNUAL"
                ' A YEAR term is read as years and any other term as months.
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = terms_value * 2
                Else
                    ' 18 months gives 3 payments; 8 months gives 1.33, which rounds to 1.
                    TextBoxNumberPayment.Text = Math.Round(terms_value / 6, 0)
                End If
            Case "ANNUAL"
                ' Rounded to a whole count; a term in months gives one payment a year.
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(terms_value, 0)
                Else
                    ' 24 months gives 2. For 30 months the 2.5 rounds to 2, because Math.Round
                    ' rounds halves to even.
                    TextBoxNumberPayment.Text = Math.Round(terms_value / 12, 0)
                End If
            Case "LUMPSUM"
                ' A lump sum is always a single payment, whatever the term.
                TextBoxNumberPayment.Text = 1
        End Select
    End Sub

    ''' <summary>
    ''' Changing the mode recomputes the payment count at once from the current term text.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Calculate_NumberPayment()
    End Sub

End Class
