' Builds an equal-instalment repayment schedule for one loan from the form's inputs and writes it
' to the amort table. It also stores the loan's totals and maturity date on the loan row. All work
' runs in one MySQL transaction on myConn. The method deletes the loan's old rows and works out
' the per-instalment principal, interest and service fee. It then inserts an opening row 0 holding
' the starting balance, followed by one row per payment, with dates stepped by the payment mode.
' The last instalment absorbs rounding so the balance ends at zero, and it triggers the loan-row
' update; success commits and copies the totals to the form, and any exception rolls back and
' shows the message.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    Private Sub CalculateAmort_Straight_ORIG2()
        ' One command object is reused for every statement, with its parameters cleared before
        ' each, so every write goes through myConn inside the same transaction.
        Dim cmd As New MySqlCommand
        Dim amortization As Double = 0.0

        Dim first_payment_day As Integer = 0
        Try

            Dim second_date As String

            '1st LOAN
            Dim mDateGranted, mFirstPayment As Date

            Dim firstdate_15_31 As Boolean
            Dim tempDay_15_31 As String
            Dim tempDay_end_month As String
            Dim tempDay_first_schedule As Boolean
            Dim tempDate_15_31 As Date
            Dim tempDate_end_month As String


            ' The wait cursor is set before any work, and the Finally block restores it whether
            ' the method succeeds or fails.
            Cursor = Cursors.WaitCursor

            mDateGranted = Me.DateTimePickerDateGranted.Value
            mFirstPayment = Me.DateTimePickerFirstPayment.Value
            ' The day chosen on the picker is kept so that MONTHLY stepping can return to it after
            ' a short month has clamped the date.
            first_payment_day = mFirstPayment.Day


            'Regular Payment(not advance interest)

            cmd.Connection = myConn

            ' Old rows for this loan and project are removed first, so a rerun replaces the
            ' schedule instead of adding to it. This runs in a transaction, so input that fails to
            ' convert below rolls the delete back.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            'first_schedule, first, scond , 15 or 31

            Dim orig_balance, principal, interest_rate, interest_amount, interest_payment As Double
            Dim total_loan_amount, terms, service_fee_rate, service_fee_total As Double
            Dim Terms_number As Double
            Dim PAY_ORDER_NO As Integer
            Dim mnew_date_pay As Date
            Dim interest_display, interest_account_code As String
            Dim service_fee_deduced As Boolean
            Dim total_interest, total_amortization, total_service_fee, total_principal, total_balance As Double
            ' The text boxes convert implicitly. Empty or non-numeric input throws to the Catch,
            ' which rolls the DELETE above back.
            total_balance = TextBoxLoanAmount.Text
            total_loan_amount = 0.0
            interest_amount = 0.0
            interest_payment = 0.0
            ' The percentage text becomes a fraction rounded to six places; for example, 1.5 gives
            ' 0.015.
            interest_rate = System.Math.Round((TextBoxInterestRate.Text) / 100, 6)
            principal = 0.0

            interest_display = ""
            interest_account_code = ""

            ' The service fee rate is also a fraction of the loan, so 2 gives 0.02, and it is not
            ' rounded.
            service_fee_rate = (TextBoxServiceFeeRate.Text) / 100
            total_service_fee = 0.0

            orig_balance = TextBoxLoanAmount.Text
            terms = TextBoxTerms.Text
            ' Terms_number is the number of instalments and drives both the per-row division and
            ' the loop, while terms is the length used in the interest formulas.
            Terms_number = TextBoxNumberPayment.Text

            ' When checked, each instalment carries its share of the fee and the whole fee is
            ' added to the opening balance; when clear, the fee is computed but zeroed before it
            ' reaches the rows.
            service_fee_deduced = CheckBoxServiceFeeAmortize.Checked

            total_amortization = 0
            total_principal = 0
            total_interest = 0
            service_fee_total = 0
            ' Deducted in advance means the rows carry principal only, plus any amortized fee. In
            ' this branch interest_amount feeds only the per-instalment interest stored on the
            ' loan row.
            If RadioButtonDeductedInAdvance1.Checked = True Then

                ' A mode not listed leaves interest_amount at 0. DAILY and LUMPSUM treat terms as
                ' days on a 360-day year: 10,000 at 2% for 90 days gives 10,000 × 0.02 × 12 × 0.25
                ' = 600. MONTHLY, WEEKLY and SEMI-MONTHLY multiply by terms directly, and
                ' QUARTERLY and longer multiply by terms × 12.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        interest_amount = (orig_balance * interest_rate * 12 * (terms / 360))
                    Case "MONTHLY"
                        interest_amount = (orig_balance * interest_rate * terms)
                    Case "WEEKLY"
                        interest_amount = (orig_balance * interest_rate * terms)
                    Case "SEMI-MONTHLY"
                        interest_amount = (orig_balance * interest_rate * terms)
                    Case "QUARTERLY"
                        interest_amount = (orig_balance * interest_rate * (terms) * 12)
                    Case "SEMI-ANNUAL"
                        interest_amount = (orig_balance * interest_rate * (terms) * 12)
                    Case "ANNUAL"
                        interest_amount = (orig_balance * interest_rate * (terms) * 12)
                    Case "LUMPSUM"
                        interest_amount = (orig_balance * interest_rate * 12 * (terms / 360))
                End Select

                interest_payment = 0.0
                ' Principal per instalment is rounded to cents; for example, 1,000 over 3 payments
                ' gives 333.33, and the last row takes up the leftover cent.
                principal = System.Math.Round((orig_balance / TextBoxNumberPayment.Text), 2)

                amortization = System.Math.Round((principal + interest_payment), 2)
                interest_display = "0"
                interest_account_code = "1"

                total_amortization = amortization
                total_principal = principal
                ' This is the per-instalment interest for the loan row, e.g. 600 over 6 payments
                ' gives 100, even though every schedule row records interest 0 in this branch.
                total_interest = System.Math.Round((interest_amount / Terms_number), 2)
                ' This is the fee per instalment; for example, 12,000 at 2% over 12 payments gives
                ' 20.
                total_service_fee = System.Math.Round((orig_balance * service_fee_rate / Terms_number), 2)
                service_fee_total = total_service_fee
                'Service fee to be deduced before Gross
                If service_fee_deduced = False Then
                    total_service_fee = 0
                Else
                    ' The rows pay the fee, so the balance starts at the loan plus the fee.
                    total_balance = System.Math.Round((orig_balance + (orig_balance * service_fee_rate)), 2)
                    ' The regular payment stored on the loan row then includes the fee; when the
                    ' box is clear, the fee is dropped and the payment is principal alone.
                    total_amortization = System.Math.Round((principal + total_service_fee), 2)
                End If
            Else
                'interest on arrears
                If interest_type = "YEAR" Then
                    ' A yearly rate over YEAR, MONTH or DAY terms; any other rate is per term unit.
                    Select Case terms_type

                        ' A terms_type other than YEAR, MONTH or DAY leaves interest_amount at 0.
                        Case "YEAR"

                            interest_amount = System.Math.Round((orig_balance * interest_rate * terms), 2)
                        Case "MONTH"
                            ' Months become years, e.g. 7 months gives 7/12, and 10,000 at 12%
                            ' gives 700. terms stays in months.
                            interest_amount = System.Math.Round((orig_balance * interest_rate * (terms / 12)), 2)
                        Case "DAY"
                            ' Day counts are rounded to whole days, e.g. 10,000 at 12% for 90 days
                            ' gives 300, and LUMPSUM later adds this same rounded terms to the
                            ' date.
                            terms = System.Math.Round(terms, 0)
                            interest_amount = System.Math.Round((orig_balance * interest_rate * (terms / 360)), 2)
                    End Select

                Else
                    ' This is the rate times terms; for example, 10,000 at 1.5% for 6 terms gives
                    ' 900.
                    interest_amount = System.Math.Round((orig_balance * interest_rate * terms), 2)
                End If


                ' Interest and principal are split evenly and rounded per instalment: 10,000 at
                ' 12% yearly over 12 months gives 1,200 interest, so each instalment has 100
                ' interest and 833.33 principal.
                interest_payment = System.Math.Round((interest_amount / Terms_number), 2)
                principal = System.Math.Round((orig_balance / Terms_number), 2)
                total_service_fee = System.Math.Round((orig_balance * service_fee_rate / Terms_number), 2)
                service_fee_total = total_service_fee
                ' Without the fee, the example gives 933.33 per payment and an opening balance of
                ' 11,200. With the fee amortized, each payment adds the fee share and the balance
                ' adds the full fee.
                If service_fee_deduced = True Then
                    amortization = System.Math.Round((principal + interest_payment + total_service_fee), 2)
                    total_balance = System.Math.Round((orig_balance + interest_amount + (orig_balance * service_fee_rate)), 2)
                Else
                    amortization = System.Math.Round((principal + interest_payment), 2)
                    total_balance = System.Math.Round((orig_balance + interest_amount), 2)
                End If


                ' Interest here is added on top of the loan, so addon is 1 and deducted is 0, the
                ' reverse of the advance branch.
                interest_display = "1"
                interest_account_code = "0"

                total_amortization = amortization
                total_principal = principal
                total_interest = interest_payment
                ' Zeroing the fee here keeps it out of every row and out of the loan row's
                ' service_fee when it is not amortized.
                If service_fee_deduced = False Then
                    total_service_fee = 0
                End If
            End If
            ' The opening balance, which is the loan plus any added interest and fee, is kept as
            ' the loan total before the loop starts reducing total_balance.
            total_loan_amount = total_balance
            'Particular, Date, Amount, Balance
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            ' Dates are passed to MySQL as yyyy-MM-dd text.
            cmd.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", total_balance)
            cmd.ExecuteNonQuery()
            firstdate_15_31 = False



            ' For SEMI-MONTHLY, a first payment on or before the 15th starts the schedule on the
            ' 15th, and a later day starts it on the month end; the flag then alternates after
            ' each row.
            If first_payment_day <= 15 Then
                firstdate_15_31 = True


            End If

            ' These strings are the day parts for the semi-monthly text dates.
            ' tempDay_first_schedule stays True only until the first row is written, so the first
            ' 15th lands in the current month.
            tempDay_15_31 = "15"
            tempDay_end_month = "31"
            tempDay_first_schedule = True

            ' With zero payments the loop does not run, so only row 0 is written and the loan row
            ' is not updated.
            For PAY_ORDER_NO = 1 To Terms_number

                ' The last instalment steps its date only when there is more than one payment; it
                ' then absorbs rounding and updates the loan row.
                If PAY_ORDER_NO = Terms_number Then
                    If Terms_number > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                mFirstPayment = mFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                ' AddMonths clamps to the month's last day, so the date is rebuilt
                                ' from the original day. Starting Jan 31, February gives Feb 28
                                ' because the Feb 31 text is rejected, and March returns to Mar
                                ' 31.
                                mFirstPayment = mFirstPayment.AddMonths(1)


                                'If terms day is 29,30,31 then define it to last day of Month
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & first_payment_day & "-" & Year(mFirstPayment).ToString) Then
                                    ' The first of the month, plus one month, minus one day gives
                                    ' that month's last day.
                                    second_date = Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-01-" & Year(mFirstPayment).ToString
                                    tempDate_15_31 = ToDateMdy(second_date)
                                    tempDate_15_31 = tempDate_15_31.AddMonths(1)
                                    tempDate_15_31 = tempDate_15_31.AddDays(-1)

                                    mFirstPayment = tempDate_15_31
                                Else
                                    ' The text is built month first and read so whatever the
                                    ' regional format.
                                    mFirstPayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & first_payment_day & "-" & Year(mFirstPayment).ToString)
                                End If
                            Case "WEEKLY"
                                mFirstPayment = mFirstPayment.AddDays(7)
                            Case "SEMI-MONTHLY"

                                ' This uses the same 15th and month-end stepping as the other
                                ' rows, driven by the flags the previous row left.
                                If firstdate_15_31 = True Then
                                    'FIRST DAY OF PAYMENT IS 15 and SCHEDULE IS 31

                                    tempDate_15_31 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & tempDay_15_31 & "-" & Year(mFirstPayment).ToString)
                                    If tempDay_first_schedule = False Then
                                        tempDate_15_31 = tempDate_15_31.AddMonths(1)

                                    End If

                                    mFirstPayment = tempDate_15_31

                                Else
                                    'FIRST DAY OF PAYMENT IS 31 and SCHEDULE IS 15



                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & tempDay_end_month & "-" & Year(mFirstPayment).ToString) Then
                                        tempDate_end_month = Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-01-" & Year(mFirstPayment).ToString

                                        tempDate_15_31 = ToDateMdy(tempDate_end_month)
                                        tempDate_15_31 = tempDate_15_31.AddMonths(1)
                                        tempDate_15_31 = tempDate_15_31.AddDays(-1)

                                        mFirstPayment = tempDate_15_31
                                    Else
                                        tempDate_15_31 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & tempDay_end_month & "-" & Year(mFirstPayment).ToString)
                                        mFirstPayment = tempDate_15_31
                                    End If
                                End If

                            Case "QUARTERLY"
                                mFirstPayment = mFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                mFirstPayment = mFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                mFirstPayment = mFirstPayment.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM adds terms to the date as a number of days.
                                mFirstPayment = mFirstPayment.AddDays(terms)
                        End Select

                    End If

                    If service_fee_deduced = True Then
                        ' Principal is cut by what a normal payment would overpay, so the balance
                        ' ends at 0. For example, 1,000 over 3 with no interest leaves 333.34
                        ' after two rows, and 333.33 - (333.33 - 333.34) gives a final principal
                        ' of 333.34.
                        principal = System.Math.Round(principal - ((principal + interest_payment + total_service_fee) - total_balance), 2)
                        total_balance = System.Math.Round(total_balance - principal - interest_payment - total_service_fee, 2)
                        amortization = System.Math.Round(principal + interest_payment + total_service_fee, 2)
                    Else
                        principal = System.Math.Round(principal - ((principal + interest_payment) - total_balance), 2)
                        total_balance = System.Math.Round(total_balance - principal - interest_payment, 2)
                        amortization = System.Math.Round(principal + interest_payment, 2)
                    End If

                    ' The final row carries the adjusted principal and amount, so it can differ by
                    ' a few cents from the regular rows.
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", PAY_ORDER_NO)
                    cmd.Parameters.AddWithValue("@date_payment", Format(mFirstPayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", amortization)
                    cmd.Parameters.AddWithValue("@service", total_service_fee)
                    cmd.Parameters.AddWithValue("@interest", interest_payment)
                    cmd.Parameters.AddWithValue("@principal", principal)
                    cmd.Parameters.AddWithValue("@balance", total_balance)
                    cmd.ExecuteNonQuery()

                    mnew_date_pay = mFirstPayment
                    ' The loan row gets the regular per-instalment figures, the opening total and
                    ' the last date as maturity, and it is matched by idloan alone.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                    cmd.Parameters.AddWithValue("@amortization", total_amortization)
                    cmd.Parameters.AddWithValue("@principal", total_principal)
                    cmd.Parameters.AddWithValue("@interest", total_interest)
                    cmd.Parameters.AddWithValue("@service_fee", total_service_fee)
                    cmd.Parameters.AddWithValue("@maturity", Format(mnew_date_pay, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", interest_display)
                    cmd.Parameters.AddWithValue("@deducted", interest_account_code)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()

                    ' DialogResult marks success for a modal caller, and Exit For leaves the loop;
                    ' the commit and form updates below still run.
                    DialogResult = System.Windows.Forms.DialogResult.OK
                    Exit For
                Else

                    'repayment

                    ' The first instalment keeps the chosen first-payment date; only SEMI-MONTHLY
                    ' steps for it, to anchor on the 15th or the month end.
                    If PAY_ORDER_NO > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                mFirstPayment = mFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                mFirstPayment = mFirstPayment.AddMonths(1)


                                'If terms day is 29,30,31 then define it to last day of Month
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & first_payment_day & "-" & Year(mFirstPayment).ToString) Then
                                    second_date = Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-01-" & Year(mFirstPayment).ToString
                                    tempDate_15_31 = ToDateMdy(second_date)
                                    tempDate_15_31 = tempDate_15_31.AddMonths(1)
                                    tempDate_15_31 = tempDate_15_31.AddDays(-1)

                                    mFirstPayment = tempDate_15_31
                                Else
                                    mFirstPayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & first_payment_day & "-" & Year(mFirstPayment).ToString)
                                End If
                            Case "WEEKLY"
                                mFirstPayment = mFirstPayment.AddDays(7)
                            Case "SEMI-MONTHLY"

                                ' Trace from Jan 10: Jan 15, Jan 31, Feb 15, then Feb 28 or 29.
                                ' After the first row, the 15th is moved a month on because the
                                ' previous date is the prior month's end.
                                If firstdate_15_31 = True Then
                                    'FIRST DAY OF PAYMENT IS 15 and SCHEDULE IS 31

                                    tempDate_15_31 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & tempDay_15_31 & "-" & Year(mFirstPayment).ToString)
                                    If tempDay_first_schedule = False Then
                                        tempDate_15_31 = tempDate_15_31.AddMonths(1)

                                    End If

                                    mFirstPayment = tempDate_15_31

                                Else
                                    'FIRST DAY OF PAYMENT IS 31 and SCHEDULE IS 15



                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & tempDay_end_month & "-" & Year(mFirstPayment).ToString) Then
                                        ' A month without a 31st gets its own last day instead,
                                        ' e.g. April 30.
                                        tempDate_end_month = Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-01-" & Year(mFirstPayment).ToString

                                        tempDate_15_31 = ToDateMdy(tempDate_end_month)
                                        tempDate_15_31 = tempDate_15_31.AddMonths(1)
                                        tempDate_15_31 = tempDate_15_31.AddDays(-1)

                                        mFirstPayment = tempDate_15_31
                                    Else
                                        tempDate_15_31 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(mFirstPayment).ToString, 2) & "-" & tempDay_end_month & "-" & Year(mFirstPayment).ToString)
                                        mFirstPayment = tempDate_15_31
                                    End If
                                End If

                            Case "QUARTERLY"
                                ' QUARTERLY and longer add months to the previous date, so a
                                ' clamped day such as Apr 30 from Jan 31 stays 30 afterwards.
                                mFirstPayment = mFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                mFirstPayment = mFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                mFirstPayment = mFirstPayment.AddMonths(12)
                            Case "LUMPSUM"
                                mFirstPayment = mFirstPayment.AddDays(terms)
                        End Select

                    End If

                    ' Regular rows pay the same principal, interest and fee each time, and the
                    ' balance falls by exactly that amount.
                    amortization = System.Math.Round(principal + interest_payment + total_service_fee, 2)
                    total_balance = System.Math.Round((total_balance - principal - interest_payment - total_service_fee), 2)
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", PAY_ORDER_NO)
                    cmd.Parameters.AddWithValue("@date_payment", Format(mFirstPayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", amortization)
                    cmd.Parameters.AddWithValue("@service", total_service_fee)
                    cmd.Parameters.AddWithValue("@interest", interest_payment)
                    cmd.Parameters.AddWithValue("@principal", principal)
                    cmd.Parameters.AddWithValue("@balance", total_balance)
                    cmd.ExecuteNonQuery()

                    ' The semi-monthly anchor alternates between the 15th and the month end after
                    ' every row, while other modes ignore it.
                    If firstdate_15_31 = True Then
                        firstdate_15_31 = False
                    Else
                        firstdate_15_31 = True
                    End If

                    ' After the first row, any return to the 15th moves into the next month.
                    If tempDay_first_schedule = True Then
                        tempDay_first_schedule = False
                    End If

                End If


            Next

            ' Ends the transaction started before the DELETE.
            cmd.CommandText = "COMMIT"
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()

            ' This point is reached only when every statement above succeeded and the transaction
            ' is committed.
            FillData_Amortization()
            ' Shows the regular payment, as stored on the loan row, not the adjusted last row.
            Me.TextBoxAmortization.Text = FormatNumber(total_amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxPrincipal.Text = FormatNumber(total_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxInterest.Text = FormatNumber(total_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' After the loop, mFirstPayment holds the last instalment's date, the same value
            ' stored as maturity; with a single payment it is the first-payment date.
            Me.DateTimePickerMaturityDate.Value = mFirstPayment
            MsgBox("Amortization created successfully.", vbInformation, Text)

        Catch ex As Exception
            ' The rollback has its own Try, so an error while rolling back is ignored and the
            ' original message is still shown.
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)

        Finally
            ' This runs on both paths, so the command is disposed and the cursor restored even
            ' after an error.
            cmd.Dispose()
            Cursor = Cursors.Default

        End Try

    End Sub


End Class
