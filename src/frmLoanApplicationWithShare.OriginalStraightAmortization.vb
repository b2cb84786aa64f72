' Rebuilds the straight-line amortization schedule of the current loan inside one MySQL
' transaction on the shared connection myConn. The old amort rows for Loan_ID and ProjectID are
' deleted, a balance row 0 is written on the grant date, and then one row is written per payment.
' Inputs come from the form's text boxes, radio button, check box and payment-mode combo. Interest
' is either added on and spread over the installments or deducted in advance, and the service fee
' is spread only when its check box is ticked. The last installment takes whatever principal
' clears the balance and also writes the first-period figures and the maturity to the loan record.
' After COMMIT the grid is refilled and the summary boxes are set; any exception rolls the
' transaction back and its message is shown.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the schedule from the form's current inputs and expects myConn to be open, since
    ''' every statement runs on it.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()


        ' One command object serves every statement, so each step clears and refills its
        ' parameters before executing.
        Dim Command As New MySqlCommand

        ' Per-installment amount: set first to the first-period value, then recomputed for every
        ' row inside the loop.
        Dim amortization0 As Double = 0.0

        ' Day of month of the first payment, kept so MONTHLY dates can return to it after a
        ' shorter month.
        Dim day_payment As Integer = 0

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim date_granted As Date = DateTimePickerDateGranted.Value

            Dim d_payment As Date = DateTimePickerFirstPayment.Value

            day_payment = d_payment.Day

            Command.Connection = myConn
            ' The transaction is opened with plain SQL, so the COMMIT or ROLLBACK below must go
            ' over this same connection; if anything later fails, the DELETE is undone.
            Command.CommandText = "START TRANSACTION"
            Command.ExecuteNonQuery()
            ' Clearing the existing schedule first means a rerun replaces the rows rather than
            ' adding to them.
            Command.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            Command.Parameters.Clear()
            Command.Parameters.AddWithValue("@idloan", Loan_ID)
            Command.Parameters.AddWithValue("@idproject", ProjectID)
            Command.ExecuteNonQuery()

            ' Text converts implicitly to Double. Non-numeric input throws and is reported by the
            ' Catch, which rolls back the DELETE that has already run.
            Dim loan_amount As Double = Me.TextBoxLoanAmount.Text
            Dim total_loan_amount As Double = 0.0
            Dim total_interest As Double = 0.0
            Dim interest0 As Double = 0.0
            ' The entered percentage is rounded to six decimals, so 1.5 becomes 0.015. Each
            ' formula below scales it by a count of months: term, term × 12, or term / 30 for
            ' DAILY and LUMPSUM.
            Dim interest_decimal As Double = Math.Round(TextBoxInterestRate.Text / 100, 6)
            Dim principal0 As Double = 0.0


            Dim addon As String = ""
            Dim deducted As String = ""

            ' Fee rate as an unrounded fraction. The per-period fee is loan_amount × rate ÷
            ' payments, so 10,000 at 2% over 4 payments gives 50.00.
            Dim service_fee_rate As Double = Me.TextBoxServiceFeeRate.Text / 100.0

            Dim service_fee_decimal As Double = 0.0

            ' Running balance: it starts as the total to be repaid and is drawn down by each row.
            ' Term and payment count convert from text implicitly, like the loan amount.
            Dim loan_amount2 As Double = TextBoxLoanAmount.Text
            Dim term As Double = TextBoxTerms.Text
            Dim no_payment As Double = TextBoxNumberPayment.Text

            Dim check_service_fee As Boolean = CheckBoxServiceFeeAmortize.Checked

            Dim service_fee0 As Double = 0.0
            Dim principal1 As Double = 0.0
            Dim interest1 As Double = 0.0
            Dim service_fee_amortize As Double = 0.0

            ' Deducted-in-advance mode computes the interest only for reporting; the Else branch
            ' is add-on mode.
            If RadioButtonDeductedInAdvance1.Checked = True Then

                ' A mode text outside these cases leaves total_interest at zero.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        ' 10,000 at 2% for a term of 90 gives 10,000 × 0.02 × 12 × 0.25 = 600.
                        total_interest = loan_amount * interest_decimal * 12.0 * (term / 360.0)

                    Case "MONTHLY"
                        total_interest = loan_amount * interest_decimal * term

                    Case "WEEKLY"
                        total_interest = loan_amount * interest_decimal * term
                    Case "SEMI-MONTHLY"
                        total_interest = loan_amount * interest_decimal * term
                    Case "QUARTERLY"
                        ' These three modes multiply by term × 12, so a term of 2 applies the rate
                        ' 24 times.
                        total_interest = loan_amount * interest_decimal * term * 12.0
                    Case "SEMI-ANNUAL"
                        total_interest = loan_amount * interest_decimal * term * 12.0
                    Case "ANNUAL"
                        total_interest = loan_amount * interest_decimal * term * 12.0
                    Case "LUMPSUM"
                        total_interest = loan_amount * interest_decimal * 12.0 * (term / 360.0)

                End Select

                ' Interest is taken up front, so installments carry no interest and the starting
                ' balance stays the plain loan amount plus, when amortized, the whole fee.
                ' interest1 only reports the per-period share.
                interest0 = 0.0
                principal0 = Math.Round(loan_amount / TextBoxNumberPayment.Text, 2)
                amortization0 = Math.Round(principal0 + interest0, 2)
                addon = "0"
                deducted = "1"

                service_fee0 = amortization0
                principal1 = principal0
                ' This value is stored on the loan record and shown in the interest box, although
                ' every row carries interest0 of zero.
                interest1 = Math.Round(total_interest / no_payment, 2)
                service_fee_decimal = Math.Round(loan_amount * service_fee_rate / no_payment, 2)
                service_fee_amortize = service_fee_decimal

                ' Without the check box the fee is zeroed, so neither the rows nor the loan record
                ' carry a service amount.
                If check_service_fee = False Then
                    service_fee_decimal = 0.0
                Else
                    amortization0 = Math.Round(principal0 + interest0 + service_fee_decimal, 2)
                    ' The opening balance then includes the whole fee, so 10,000 at 2% becomes
                    ' 10,200.
                    loan_amount2 = Math.Round(loan_amount + loan_amount * service_fee_rate, 2)
                    service_fee0 = amortization0
                End If
            Else


                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        total_interest = loan_amount * interest_decimal * 12.0 * (term / 360.0)

                    Case "MONTHLY"
                        total_interest = loan_amount * interest_decimal * term

                    Case "WEEKLY"
                        total_interest = loan_amount * interest_decimal * term
                    Case "SEMI-MONTHLY"
                        total_interest = loan_amount * interest_decimal * term
                    Case "QUARTERLY"
                        total_interest = loan_amount * interest_decimal * term * 12.0
                    Case "SEMI-ANNUAL"
                        total_interest = loan_amount * interest_decimal * term * 12.0
                    Case "ANNUAL"
                        total_interest = loan_amount * interest_decimal * term * 12.0
                    Case "LUMPSUM"
                        total_interest = loan_amount * interest_decimal * 12.0 * (term / 360.0)

                End Select


                ' Add-on mode splits interest and principal evenly. With 10,000 at 1% MONTHLY, a
                ' term of 3 and 3 payments, interest0 is 100.00 and principal0 is 3,333.33.
                interest0 = Math.Round(total_interest / no_payment, 2)
                principal0 = Math.Round(loan_amount / no_payment, 2)
                service_fee_decimal = Math.Round(loan_amount * service_fee_rate / no_payment, 2)

                service_fee_amortize = service_fee_decimal

                If check_service_fee = True Then
                    amortization0 = Math.Round(principal0 + interest0 + service_fee_decimal, 2)
                    ' The opening balance is principal plus all interest and fee, 10,300 in that
                    ' example. Two installments of 3,433.33 then leave 3,433.34 for the last row.
                    loan_amount2 = Math.Round(loan_amount + total_interest + loan_amount * service_fee_rate, 2)
                Else
                    amortization0 = Math.Round(principal0 + interest0, 2)
                    loan_amount2 = Math.Round(loan_amount + total_interest, 2)
                End If
                addon = "1"
                deducted = "0"

                ' First-period values are frozen here for the loan record and summary boxes,
                ' before the last row changes principal0 and amortization0.
                service_fee0 = amortization0
                principal1 = principal0
                interest1 = interest0

                ' The fee is zeroed after the balance and amortization were set without it, so the
                ' loop rows subtract nothing for it.
                If check_service_fee = False Then
                    service_fee_decimal = 0.0
                End If
            End If
            ' Taken before the loop draws loan_amount2 down to zero. It includes interest only in
            ' add-on mode, and the fee whenever it is amortized.
            total_loan_amount = loan_amount2

            ' Row 0 holds the grant date and the opening balance with zero amounts, and it sets no
            ' service value.
            Command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            Command.Parameters.Clear()
            Command.Parameters.AddWithValue("@idproject", ProjectID)
            Command.Parameters.AddWithValue("@idloan", Loan_ID)
            Command.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            Command.Parameters.AddWithValue("@balance", loan_amount2)
            Command.ExecuteNonQuery()

            ' SEMI-MONTHLY alternates between the 15th and the month end; a first payment on day
            ' 15 or earlier starts on the 15th.
            Dim interval_15 As Boolean = False

            If day_payment <= 15 Then
                interval_15 = True
            End If

            Dim day_first_interval As String = "15"
            Dim day_second_interval As String = "31"
            ' True only until the first row is written; it keeps the 15th of the first month from
            ' being pushed a month ahead.
            Dim switch_cut_off As Boolean = True

            ' The Double count becomes an Integer bound. With zero payments the loop does not run,
            ' so only row 0 is committed and the loan record is left unchanged.
            For i As Integer = 1 To no_payment

                ' The last installment is handled apart and ends the loop, so the flag toggles at
                ' the bottom never run for it.
                If i = no_payment Then

                    ' With a single payment, the first-payment date is kept as the maturity.
                    If no_payment > 1 Then
                        Select Case Me.ComboBoxModePayment.Text
                            Case "DAILY"
                                d_payment = d_payment.AddDays(1)


                            Case "MONTHLY"

                                d_payment = d_payment.AddMonths(1)

                                If Not IsDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_payment & "-" & Year(d_payment).ToString) Then

                                    d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-01-" & Year(d_payment).ToString)
                                    d_payment = d_payment.AddMonths(1)
                                    d_payment = d_payment.AddDays(-1)

                                Else
                                    d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_payment & "-" & Year(d_payment).ToString)
                                End If

                            Case "WEEKLY"
                                d_payment = d_payment.AddDays(7)

                            Case "SEMI-MONTHLY"

                                If interval_15 = True Then

                                    d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_first_interval & "-" & Year(d_payment).ToString)

                                    ' With more than one payment, the first row has already
                                    ' cleared switch_cut_off, so this always moves to the next
                                    ' month.
                                    If switch_cut_off = False Then
                                        d_payment = d_payment.AddMonths(1)

                                    End If

                                Else

                                    If Not IsDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_second_interval & "-" & Year(d_payment).ToString) Then
                                        d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-01-" & Year(d_payment).ToString)

                                        If switch_cut_off = False Then
                                            d_payment = d_payment.AddMonths(1)

                                        End If

                                        d_payment = d_payment.AddDays(-1)

                                    Else
                                        d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_second_interval & "-" & Year(d_payment).ToString)
                                    End If

                                End If


                            Case "QUARTERLY"
                                d_payment = d_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                d_payment = d_payment.AddMonths(6)
                            Case "ANNUAL"
                                d_payment = d_payment.AddMonths(12)

                            Case "LUMPSUM"
                                ' LUMPSUM counts term as days here.
                                d_payment = d_payment.AddDays(term)
                        End Select
                    End If

                    If check_service_fee = True Then

                        ' The last principal is the balance minus interest and fee. In the 10,300
                        ' example the balance of 3,433.34 gives a principal of 3,333.34, a zero
                        ' balance and a last amount of 3,433.34.
                        principal0 = Math.Round(principal0 - (principal0 + interest0 + service_fee_decimal - loan_amount2), 2)
                        loan_amount2 = Math.Round(loan_amount2 - principal0 - interest0 - service_fee_decimal, 2)
                        amortization0 = Math.Round(principal0 + interest0 + service_fee_decimal, 2)
                    Else
                        ' Same settlement without the fee. In deducted mode interest0 is zero, so
                        ' the whole remaining balance becomes principal.
                        principal0 = Math.Round(principal0 - (principal0 + interest0 - loan_amount2), 2)
                        loan_amount2 = Math.Round(loan_amount2 - principal0 - interest0, 2)
                        amortization0 = Math.Round(principal0 + interest0, 2)
                    End If


                    ' This row carries the adjusted principal and amount, so it can differ by
                    ' cents from the earlier rows.
                    Command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    Command.Parameters.Clear()
                    Command.Parameters.AddWithValue("@idproject", ProjectID)
                    Command.Parameters.AddWithValue("@idloan", Loan_ID)
                    Command.Parameters.AddWithValue("@pay_order", i)
                    Command.Parameters.AddWithValue("@date_payment", Format(d_payment, "yyyy-MM-dd"))
                    Command.Parameters.AddWithValue("@amount", amortization0)
                    Command.Parameters.AddWithValue("@service", service_fee_decimal)
                    Command.Parameters.AddWithValue("@interest", interest0)
                    Command.Parameters.AddWithValue("@principal", principal0)
                    Command.Parameters.AddWithValue("@balance", loan_amount2)
                    Command.ExecuteNonQuery()


                    Dim maturity_d As Date = d_payment
                    ' Written once, with the last row, inside the same transaction.
                    ' total_loan_amount is the opening balance, not a sum of the rows.
                    Command.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    Command.Parameters.Clear()
                    Command.Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                    ' The loan's amortization column gets the first-period amount held in
                    ' service_fee0, not the adjusted last amount.
                    Command.Parameters.AddWithValue("@amortization", service_fee0)
                    Command.Parameters.AddWithValue("@principal", principal1)
                    Command.Parameters.AddWithValue("@interest", interest1)
                    ' This is zero when the fee is not amortized.
                    Command.Parameters.AddWithValue("@service_fee", service_fee_decimal)
                    Command.Parameters.AddWithValue("@maturity", Format(maturity_d, "yyyy-MM-dd"))
                    Command.Parameters.AddWithValue("@addon", addon)
                    Command.Parameters.AddWithValue("@deducted", deducted)
                    Command.Parameters.AddWithValue("@idloan", Loan_ID)
                    Command.ExecuteNonQuery()

                    ' Marks the form's result as OK; Exit For then goes straight to COMMIT.
                    Me.DialogResult = DialogResult.OK
                    Exit For
                End If

                ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves it
                ' to the 15th or the month end.
                If i > 1 OrElse Me.ComboBoxModePayment.Text = "SEMI-MONTHLY" Then


                Select Case Me.ComboBoxModePayment.Text
                    Case "DAILY"
                        d_payment = d_payment.AddDays(1)
                    Case "MONTHLY"

                        d_payment = d_payment.AddMonths(1)

                        ' AddMonths clamps to the month's last day, so the original day_payment is
                        ' put back when the month has it, else the month's last day is used. A
                        ' first payment on Jan 31 goes to Feb 28 or 29, then back to Mar 31. The
                        ' MM-dd-yyyy strings are read month first whatever the regional format.
                        If Not IsDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_payment & "-" & Year(d_payment).ToString) Then

                            d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-01-" & Year(d_payment).ToString)
                            d_payment = d_payment.AddMonths(1)
                            d_payment = d_payment.AddDays(-1)

                        Else
                            d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_payment & "-" & Year(d_payment).ToString)
                        End If

                    Case "WEEKLY"
                        d_payment = d_payment.AddDays(7)
                    Case "SEMI-MONTHLY"

                        ' Starting on or before the 15th, a first payment on Jan 10 gives Jan 15,
                        ' Jan 31, Feb 15, and then Feb 28 or 29.
                        If interval_15 = True Then

                            d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_first_interval & "-" & Year(d_payment).ToString)

                            ' After the first row the date sits at the previous month end, so
                            ' moving to the 15th also moves to the next month.
                            If switch_cut_off = False Then
                                d_payment = d_payment.AddMonths(1)

                            End If

                        Else


                            ' A month without a 31st falls back to its last day by going to the
                            ' 1st, a month ahead, then a day back, so April gives Apr 30.
                            If Not IsDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_second_interval & "-" & Year(d_payment).ToString) Then
                                d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-01-" & Year(d_payment).ToString)

                                d_payment = d_payment.AddMonths(1)

                                d_payment = d_payment.AddDays(-1)

                            Else
                                d_payment = ToDateMdy(Strings.Right("00" & Month(d_payment).ToString, 2) & "-" & day_second_interval & "-" & Year(d_payment).ToString)
                            End If
                        End If


                    Case "QUARTERLY"
                        d_payment = d_payment.AddMonths(3)
                    Case "SEMI-ANNUAL"
                        d_payment = d_payment.AddMonths(6)
                    Case "ANNUAL"
                        d_payment = d_payment.AddMonths(12)

                    Case "LUMPSUM"
                        d_payment = d_payment.AddDays(term)
                End Select
                End If

                ' Recomputed each row from the fixed per-period parts; the fee term is zero unless
                ' the fee is amortized.
                amortization0 = Math.Round(principal0 + interest0 + service_fee_decimal, 2)

                ' The balance falls by the whole installment, interest and fee included, and
                ' reaches exactly zero only through the last-row adjustment.
                loan_amount2 = Math.Round(loan_amount2 - principal0 - interest0 - service_fee_decimal, 2)

                Command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                Command.Parameters.Clear()
                Command.Parameters.AddWithValue("@idproject", ProjectID)
                Command.Parameters.AddWithValue("@idloan", Loan_ID)
                Command.Parameters.AddWithValue("@pay_order", i)
                Command.Parameters.AddWithValue("@date_payment", Format(d_payment, "yyyy-MM-dd"))
                Command.Parameters.AddWithValue("@amount", amortization0)
                Command.Parameters.AddWithValue("@service", service_fee_decimal)
                Command.Parameters.AddWithValue("@interest", interest0)
                Command.Parameters.AddWithValue("@principal", principal0)
                Command.Parameters.AddWithValue("@balance", loan_amount2)

                Command.ExecuteNonQuery()

                ' Flips the SEMI-MONTHLY half for the next row; other modes ignore both flags.
                If interval_15 = True Then
                    interval_15 = False
                Else
                    interval_15 = True
                End If


                If switch_cut_off = True Then
                    switch_cut_off = False
                End If


            Next
            ' Reached after Exit For, or when the loop had no rows. Commits the DELETE, row 0 and
            ' all installments together.
            Command.CommandText = "COMMIT"
            Command.Parameters.Clear()
            Command.ExecuteNonQuery()

            ' The grid refresh comes after COMMIT, once the rows are saved.
            FillData_Amortization()

            ' Amortization, principal and interest show the first-period values saved on the loan
            ' record.
            TextBoxAmortization.Text = FormatNumber(service_fee0, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(principal1, 2, TriState.True, TriState.True)

            TextBoxInterest.Text = FormatNumber(interest1, 2, TriState.True, TriState.True)
            ' Shows the per-period fee, which is zero when the fee is not amortized.
            TextBoxServiceFee.Text = FormatNumber(service_fee_decimal, 2, TriState.True, TriState.True)
            ' Opening balance from before the loop, matching what was saved as total_loan_amount.
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True)

            ' After a full loop this is the last row's date, the same maturity written to the loan
            ' record.
            DateTimePickerMaturityDate.Value = d_payment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)


        Catch ex As Exception
            ' Rolls back the DELETE and any inserted rows. A failing ROLLBACK is ignored, so the
            ' original error is still the one shown.
            Try
                Command.CommandText = "ROLLBACK"
                Command.Parameters.Clear()
                Command.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on both success and failure, so the wait cursor set at the start is restored
            ' either way.
            Command.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
