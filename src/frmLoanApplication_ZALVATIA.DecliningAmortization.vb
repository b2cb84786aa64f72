' Builds a declining-balance amortization schedule for the loan on this form and stores it. It
' also holds keystroke filters for the two rate boxes, cancel and release toggles, and a routine
' that re-enables buttons. CalculateAmort_Declining sends every statement through one command on
' the shared connection myConn, between START TRANSACTION and COMMIT. It deletes the loan's old
' amort rows, writes a row 0 with the opening balance, then writes one row per payment and updates
' the loan record before committing. The two KeyPress handlers share the decimal_point field.
' CancelTran and ReleaseLoan flip a status checkbox and save it through SaveDataTable.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA
    Inherits Form

    Private Sub CalculateAmort_Declining()
        ' Disposed in Finally; myConn itself is left as it is.
        Dim cmd As New MySqlCommand
        Dim Amortization As Double = 0
        Dim C_date As Integer = 0
        Try
            Cursor = Cursors.WaitCursor

            Dim DateCome As Date
            Dim DateStart As Date
            DateStart = DateTimePickerDateGranted.Value
            DateCome = DateTimePickerFirstPayment.Value

            ' C_date keeps the first payment's day of month, and MONTHLY dates snap back to it. A
            ' schedule starting Jan 31 runs Jan 31, Feb 28 (or 29), Mar 31 rather than drifting to
            ' the 28th, because Feb 28 plus a month is Mar 28, which then snaps to 31.
            C_date = DateCome.Day
            cmd.Connection = myConn
            ' The transaction opens before the DELETE and before the text boxes below are read. A
            ' conversion error in those boxes therefore reaches the Catch, and its ROLLBACK undoes
            ' the deletion.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            ' The parameters are added once and reused by the DELETE, every INSERT and the final
            ' UPDATE, since all of them run on this one command.
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' Existing schedule rows for this loan and project are removed first, so recomputing
            ' replaces the schedule instead of adding to it; an error before the COMMIT rolls back.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.ExecuteNonQuery()

            Dim PayNumber As Integer = 0
            ' CDbl throws on empty or non-numeric text; such input lands in the Catch after the
            ' DELETE, so the old rows are restored.
            Dim balance As Double = CDbl(TextBoxLoanAmount.Text)
            Dim TotalWithInterest As Double = 0
            Dim TotalInterest As Double = 0
            Dim InterestPerPayment As Double = 0
            ' The rate is entered as a percentage, so 12 becomes 0.12. Only yearly interest with
            ' monthly terms is divided down, giving 0.12 / 12 = 0.01 per period. Every other
            ' combination, including DAY terms, keeps the entered rate as the per-period rate.
            Dim InterestRate As Double = CDbl(TextBoxInterestRate.Text) / 100
            Select Case interest_type
                Case "YEAR"
                    Select Case terms_type
                        Case "YEAR"
                            InterestRate = InterestRate
                        Case "MONTH"
                            InterestRate = InterestRate / 12
                        Case "DAY"

                    End Select
            End Select

            ' frmla_loantotal is the fixed principal per payment, and after the loop it holds the
            ' last row's principal.
            Dim frmla_loantotal As Double = 0
            Dim f_C_M_interest_rate As String = ""
            Dim f_C_M_num_of_pay As String = ""


            ' The service fee rate is a percentage of the loan amount, so 2 on 12,000 gives a
            ' 240.00 fee.
            Dim ServiceFeeRate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            Dim AmountServiceFeeValue As Double = 0
            Dim ServiceFeeValue As Double = 0

            ' terms is read only by LUMPSUM, which adds it as a number of days per step.
            Dim loan_amount As Double = CDbl(TextBoxLoanAmount.Text)
            Dim terms As Double = CDbl(TextBoxTerms.Text)
            Dim Number_Of_Payments As Double = CDbl(TextBoxNumberPayment.Text)
            Dim service_fee_amortize As Boolean = CheckBoxServiceFeeAmortize.Checked

            Dim total_interest As Double = 0
            Dim total_service_fee As Double = 0
            Dim total_fees As Double = 0
            Dim total_add_on As Double = 0

            Dim LastPaymentDate As Date

            ' Exactly one of the two flags is "1": addon when RadioButtonAddOn1 is checked,
            ' deducted otherwise. They are only stored, in the final UPDATE of the loan record.
            If RadioButtonAddOn1.Checked = True Then
                f_C_M_interest_rate = "1"
                f_C_M_num_of_pay = "0"
            Else
                f_C_M_interest_rate = "0"
                f_C_M_num_of_pay = "1"
            End If

            'COMPUTE

            'monthly principal payment
            frmla_loantotal = Math.Round((loan_amount) / Number_Of_Payments, 2)

            'total interest
            TotalInterest = Compute_TotalInterest()
            InterestPerPayment = Math.Round(TotalInterest / Number_Of_Payments, 2)

            'monthly amort
            TotalWithInterest = loan_amount
            ' Add-on interest stays out of the total to be repaid: every row pays interest on the
            ' balance, so the add-on total in it would be billed again as principal.
            If RadioButtonAddOn1.Checked = False Then
                InterestPerPayment = 0

            End If

            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The shares are rounded separately: 2% on 12,000 over 12 payments gives 20.00 per
                ' payment and 240.00 in total. When the fee doesn't divide evenly, the last row
                ' absorbs the difference in its principal, which is the remaining balance less one
                ' share.
                AmountServiceFeeValue = Math.Round((loan_amount * ServiceFeeRate) / Number_Of_Payments, 2)
                ServiceFeeValue = Math.Round(loan_amount * ServiceFeeRate, 2)
                TotalWithInterest += ServiceFeeValue
            Else
                AmountServiceFeeValue = 0
            End If

            ' The running balance starts from the total, which includes the amortized service fee
            ' when that option is set.
            balance = TotalWithInterest
            'first Payment

            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0','" & Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd") & "','0','0','0','" & TotalWithInterest & "')"
            ' Row 0 is dated on the grant date, carries no payment, and records the opening
            ' balance: the loan plus any amortized fee.
            cmd.ExecuteNonQuery()

            Dim qty_monthly As Boolean = False
            ' qty_monthly picks the half of the month for a SEMI-MONTHLY payment: true means the
            ' 15th, false the month's end. It starts true for a first-payment day from 1 to 15 and
            ' flips after each row. A Jan 10 start gives Jan 15, Jan 31, Feb 15, Feb 28/29; a Jan
            ' 20 start gives Jan 31, Feb 15, Feb 28/29.
            If C_date <= 15 Then
                qty_monthly = True
            End If

            ' A month without a 31st ends on its last day instead, through the first-of-month,
            ' plus one month, minus one day step below.
            Dim halfMonth As String = "15"
            Dim halfMonthLAST As String = "31"
            ' firstTime keeps the first MONTHLY or SEMI-MONTHLY row in the first-payment month.
            ' The other modes advance on every pass, so their first row falls one period after the
            ' first-payment date.
            Dim firstTime As Boolean = True

            ' With zero payments the body never runs. Only the DELETE and row 0 are committed, and
            ' the loan record is not updated.
            For PayNumber = 1 To Number_Of_Payments
                ' The last payment takes its own branch: it advances the date, closes the balance,
                ' writes the row, updates the loan and leaves the loop. The code further down
                ' handles every earlier payment.
                If PayNumber = Number_Of_Payments Then
                    ' With a single payment the date is not advanced, so that payment falls on the
                    ' first-payment date itself.
                    If Number_Of_Payments > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                DateCome = DateCome.AddDays(1)
                            Case "MONTHLY"
                                DateCome = DateCome.AddMonths(1)
                                ' When IsDateMdy rejects the MM-dd-yyyy string for C_date in this
                                ' month, the month's last day is used instead. For 31 in April,
                                ' Apr 1 plus one month minus one day gives Apr 30.
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & C_date & "-" & Year(DateCome).ToString) Then
                                    Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-01-" & Year(DateCome).ToString)
                                    Semi = Semi.AddMonths(1)
                                    Semi = Semi.AddDays(-1)
                                    DateCome = Semi
                                Else
                                    DateCome = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & C_date & "-" & Year(DateCome).ToString)
                                End If

                            Case "WEEKLY"
                                DateCome = DateCome.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' This uses the same alternation as the earlier rows. A 15th turn
                                ' moves to the next month's 15th, otherwise the date goes to this
                                ' month's end. No firstTime check is needed, because with more
                                ' than one payment this is never the first pass.
                                If qty_monthly Then
                                    Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & halfMonth & "-" & Year(DateCome).ToString)
                                    Semi = Semi.AddMonths(1)
                                    DateCome = Semi
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & halfMonthLAST & "-" & Year(DateCome).ToString) Then
                                        Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-01-" & Year(DateCome).ToString)
                                        Semi = Semi.AddMonths(1)
                                        Semi = Semi.AddDays(-1)
                                        DateCome = Semi
                                    Else
                                        Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & halfMonthLAST & "-" & Year(DateCome).ToString)
                                        DateCome = Semi
                                    End If

                                End If
                            Case "QUARTERLY"
                                DateCome = DateCome.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DateCome = DateCome.AddMonths(6)
                            Case "ANNUAL"
                                DateCome = DateCome.AddMonths(12)
                            Case "LUMPSUM"
                                DateCome = DateCome.AddDays(terms)

                        End Select
                    End If


                    If service_fee_amortize Then
                        ' On the last payment the principal becomes whatever balance is left less
                        ' this payment's fee, so the balance ends at exactly zero and absorbs the
                        ' rounding of the fixed principal. For 10,000 over 3 payments, the first
                        ' two take 3,333.33 and the last takes 3,333.34.
                        frmla_loantotal = Math.Round(frmla_loantotal - (frmla_loantotal - balance) - AmountServiceFeeValue, 2)
                        ' Interest is charged on the balance before this payment comes off, as in
                        ' every other row.
                        InterestPerPayment = Math.Round((balance) * InterestRate, 2)
                        ' As in the earlier rows, the halving is keyed on the position in the mode
                        ' list, not on its text.
                        If ComboBoxModePayment.SelectedIndex = 2 Then InterestPerPayment = Math.Round((InterestPerPayment / 2), 2)
                        balance = Math.Round((balance) - (frmla_loantotal) - AmountServiceFeeValue, 2)
                        Amortization = Math.Round(frmla_loantotal + InterestPerPayment + AmountServiceFeeValue, 2)
                    Else
                        ' Without an amortized fee, the principal is simply the remaining balance,
                        ' so the balance ends at 0. Remaining 1,000.00 at 1% gives principal
                        ' 1,000.00, interest 10.00 and a payment of 1,010.00.
                        frmla_loantotal = Math.Round(frmla_loantotal - (frmla_loantotal - balance), 2)
                        InterestPerPayment = Math.Round((balance) * InterestRate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then InterestPerPayment = Math.Round((InterestPerPayment / 2), 2)
                        balance = Math.Round((balance) - (frmla_loantotal), 2)
                        Amortization = Math.Round(frmla_loantotal + InterestPerPayment, 2)
                    End If

                    ' With the fee amortized, the balance is also 0: remaining 1,020.00 less
                    ' principal 1,000.00 less share 20.00.
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,'" & PayNumber & "','" & Format(DateCome, "yyyy-MM-dd") & "','" & Amortization & "','" & AmountServiceFeeValue & "','" & InterestPerPayment & "','" & frmla_loantotal & "','" & balance & "')"
                    cmd.ExecuteNonQuery()


                    LastPaymentDate = DateCome
                    ' The loan record takes TotalWithInterest and this last row's figures, not the
                    ' first row's, and its maturity is the last payment date.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount='" & TotalWithInterest & "', l.amortization='" & Amortization & "', l.principal='" & frmla_loantotal & "', l.interest='" & InterestPerPayment & "', l.service_fee='" & AmountServiceFeeValue & "', l.maturity='" & Format(LastPaymentDate, "yyyy-MM-dd") & "', l.addon='" & f_C_M_interest_rate & "', l.deducted='" & f_C_M_num_of_pay & "' WHERE l.idloan=@idloan"
                    cmd.ExecuteNonQuery()

                    ' This runs only when the last payment is reached, so with zero payments
                    ' DialogResult is left unchanged.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                ' PayNumber starts at 1, so this block runs for every row before the last.
                If PayNumber >= 1 Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            DateCome = DateCome.AddDays(1)
                        Case "MONTHLY"
                            ' On the first pass the month is kept and the day snaps to C_date,
                            ' which is already the picked day. The first row is therefore dated on
                            ' the first-payment date.
                            If Not firstTime Then
                                DateCome = DateCome.AddMonths(1)
                            End If

                            If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & C_date & "-" & Year(DateCome).ToString) Then

                                Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-01-" & Year(DateCome).ToString)
                                Semi = Semi.AddMonths(1)
                                Semi = Semi.AddDays(-1)
                                DateCome = Semi
                            Else
                                DateCome = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & C_date & "-" & Year(DateCome).ToString)
                            End If

                        Case "WEEKLY"
                            DateCome = DateCome.AddDays(7)
                        Case "SEMI-MONTHLY"

                            If qty_monthly Then
                                Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & halfMonth & "-" & Year(DateCome).ToString)
                                ' On the first pass, the 15th of the first-payment month is used
                                ' even when the picked day is earlier, so a Jan 3 pick pays on Jan
                                ' 15.
                                If Not firstTime Then
                                    Semi = Semi.AddMonths(1)
                                End If
                                DateCome = Semi
                            Else
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & halfMonthLAST & "-" & Year(DateCome).ToString) Then

                                    Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-01-" & Year(DateCome).ToString)
                                    Semi = Semi.AddMonths(1)
                                    Semi = Semi.AddDays(-1)
                                    DateCome = Semi
                                Else
                                    Dim Semi As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateCome).ToString, 2) & "-" & halfMonthLAST & "-" & Year(DateCome).ToString)
                                    DateCome = Semi
                                End If

                            End If

                        Case "QUARTERLY"
                            DateCome = DateCome.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            DateCome = DateCome.AddMonths(6)
                        Case "ANNUAL"
                            DateCome = DateCome.AddMonths(12)
                        Case "LUMPSUM"
                            DateCome = DateCome.AddDays(terms)
                    End Select
                End If
                ' This is declining-balance interest: the per-period rate times the balance before
                ' this payment. For 12,000 over 12 payments at 1%, row 1 is 120.00 interest plus
                ' 1,000.00 principal, row 2 is 110.00 plus 1,000.00, and so on down.
                InterestPerPayment = Math.Round((balance) * InterestRate, 2)
                ' With the third entry of the mode list (SEMI-MONTHLY) selected, the monthly
                ' interest is halved; the service share is already per payment.
                If ComboBoxModePayment.SelectedIndex = 2 Then
                    InterestPerPayment = Math.Round((InterestPerPayment / 2), 2)
                End If

                ' The payment takes its principal and its service share off the balance, which
                ' holds the amortized fee.
                Amortization = Math.Round(frmla_loantotal + InterestPerPayment + AmountServiceFeeValue, 2)
                ' With a 20.00 fee share, 12,240.00 drops by 1,020.00 per row, so 11 rows leave
                ' 1,020.00 for the last-payment branch.
                balance = Math.Round((balance) - (frmla_loantotal) - AmountServiceFeeValue, 2)

                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,'" & PayNumber & "','" & Format(DateCome, "yyyy-MM-dd") & "','" & Amortization & "','" & AmountServiceFeeValue & "','" & InterestPerPayment & "','" & frmla_loantotal & "','" & balance & "')"
                cmd.ExecuteNonQuery()

                ' The flip happens in every mode, but only SEMI-MONTHLY reads it.
                If qty_monthly Then
                    qty_monthly = False
                Else
                    qty_monthly = True
                End If

                If firstTime Then
                    firstTime = False
                End If
            Next

            ' This is reached only when every statement succeeded. The loan UPDATE ran inside the
            ' last iteration, so it commits together with the rows.
            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()

            ' Runs after COMMIT. The boxes then show the last row's payment, principal, interest
            ' and fee share, along with the total.
            FillData_Amortization()
            TextBoxAmortization.Text = FormatNumber(Amortization, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(frmla_loantotal, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(InterestPerPayment, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(AmountServiceFeeValue, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(TotalWithInterest, 2, TriState.True, TriState.True)

            ' The maturity is the last computed date; if the loop never ran, it stays at the
            ' first-payment date.
            DateTimePickerMaturityDate.Value = DateCome

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            ' The nested Try keeps a failing ROLLBACK from hiding the original error, whose
            ' message is shown next.
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Digits, backspace (8) and the point (46) pass; the character of any other key is cleared. A
    ''' point is also cleared when the text already holds one.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Try
            If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
                e.KeyChar = ""
            End If

            ''next validation for DECIMAL POINT
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If

                Dim MaxNumOfDecimalPlaces As Integer = 4

                If TextBoxInterestRate.Text.Length > MaxNumOfDecimalPlaces Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - MaxNumOfDecimalPlaces
                    TextBoxInterestRate.SelectionLength = MaxNumOfDecimalPlaces
                End If
            End If

            ' InStr is 1-based and returns 0 when there is no point, so decimal_point is False
            ' only when the caret sits before an existing point. For 12.5 the point is at 3: caret
            ' 2 gives False, caret 3 or 4 gives True. Text without a point always gives True.
            Dim NumCharPosFirst As Integer = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            Dim NumCharPosLast As Integer = TextBoxInterestRate.SelectionStart

            If NumCharPosLast < NumCharPosFirst Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub
    ''' <summary>
    ''' Applies the same filter to the service fee box. It writes the same decimal_point field, so
    ''' the flag reflects whichever of the two boxes last received a key.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Try
            If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
                e.KeyChar = ""
            End If

            ''next validation for DECIMAL POINT
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If

                Dim MaxNumOfDecimalPlaces As Integer = 4

                If TextBoxServiceFeeRate.Text.Length > MaxNumOfDecimalPlaces Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - MaxNumOfDecimalPlaces
                    TextBoxServiceFeeRate.SelectionLength = MaxNumOfDecimalPlaces
                End If
            End If

            ' The same caret test as the interest box, against this box's text.
            Dim NumCharPosFirst As Integer = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            Dim NumCharPosLast As Integer = TextBoxServiceFeeRate.SelectionStart

            If NumCharPosLast < NumCharPosFirst Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub
    ''' <summary>
    ''' Only admins may toggle cancellation, and posted documents are left alone. The checkbox is
    ''' flipped before SaveDataTable, and the success message appears only when that call returns
    ''' True.
    ''' </summary>
    Private Sub CancelTran()
        If Not gbAdminStatus Then Return
        If CheckBoxPosted.Checked = True Then Return
        Try
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' The checkbox keeps its new state whatever SaveDataTable returns.
                    CheckBoxCancelled.Checked = False
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    ' DoEvents lets pending window messages run, so the wait cursor shows before
                    ' the save.
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Text)
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same toggle pattern as CancelTran for the released flag, but without the admin
    ''' check; only a posted document blocks it.
    ''' </summary>
    Private Sub ReleaseLoan()
        If CheckBoxPosted.Checked Then Return
        Try
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' As in CancelTran, the flag is changed before the save and is not restored
                    ' here if SaveDataTable returns False.
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Re-enables the client, co-maker navigator and record buttons; nothing in this routine
    ''' disables them.
    ''' </summary>
    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
    End Sub

End Class
