' Rebuilds one loan's instalment schedule in the amort table and writes its totals to the loan
' row. The loan amount, rate, terms, number of payments, payment mode and service-fee options are
' read from the form's controls. The principal is split evenly across the payments. Interest is
' either deducted in advance, where the rows carry no interest, or added on, where each row
' carries an equal share. The delete, the inserts and the loan update run between START
' TRANSACTION and COMMIT on myConn. The final instalment absorbs rounding so the balance ends at
' zero, and any exception rolls everything back.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Math


Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    Private Sub CalculateAmort_Straight_ORIG2()

        ' One command object carries every statement. Its parameters are cleared before each reuse
        ' so that names from the previous statement do not linger.
        Dim cmd As New MySqlCommand
        Dim Amortization As Double = 0
        Dim day_number As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Later payment dates are advanced from this value. Its day of month is kept so
            ' MONTHLY dates can return to that day, and it also chooses where SEMI-MONTHLY starts.
            Dim AmortizationDateFirstPayment As Date = DateTimePickerFirstPayment.Value
            day_number = AmortizationDateFirstPayment.Day

            ' The transaction is opened with plain SQL on myConn. Every later statement must
            ' therefore run through this same connection to belong to it.
            cmd.Connection = myConn
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()

            ' The loan's existing schedule is removed first, so a recalculation replaces rows
            ' instead of adding to them. The removal is undone if anything below fails.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan " & _
            "AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()


            Dim total_loanAmount As Double
            Dim orig_totalLoanAmount As Double = 0
            Dim net_proceed As Double = 0
            Dim InterestAmount As Double = 0
            Dim InterestRate As Double
            Dim PrincipalAmount As Double = 0
            Dim AddOn As String = ""
            Dim deduction As String = ""
            Dim service_fee_rate As Double
            Dim serviceFee_deducted_advance As Double = 0
            Dim LAmount As Double
            Dim LoanTerms As Double
            Dim NumberPayment As Double

            ' This starts equal to LAmount and is turned into the running balance. After the
            ' interest block it holds the opening balance, and inside the loop it is reduced by
            ' each instalment.
            total_loanAmount = CDbl(TextBoxLoanAmount.Text)

            ' The percent text is turned into a fraction rounded to four decimals, so "1.23456"
            ' becomes 0.0123.
            InterestRate = Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            service_fee_rate = CDbl(TextBoxServiceFeeRate.Text) / 100

            LAmount = CDbl(TextBoxLoanAmount.Text)
            LoanTerms = CDbl(TextBoxTerms.Text)
            NumberPayment = CDbl(TextBoxNumberPayment.Text)
            Dim serviceFee_amortized As Boolean = CheckBoxServiceFeeAmortize.Checked

            Dim total_AmortAmount As Double = 0
            Dim total_PrincipalAmount As Double = 0
            Dim total_InterestAmount As Double = 0

            ' In the deducted-in-advance case, the interest is worked out only for the loan
            ' summary. The instalment rows themselves carry principal and, when amortized, the
            ' service fee.
            If RadioButtonDeductedInAdvance1.Checked = True Then
                'Interest computation on per payment mode

                Select Case ComboBoxModePayment.Text
                    ' DAILY and LUMPSUM scale the rate by 12 over a 360-day year. For example,
                    ' 10000 at 0.02 over 90 terms gives 10000 × 0.02 × 12 × 90 / 360 = 600. A mode
                    ' text matching no case leaves net_proceed at 0.
                    Case "DAILY"
                        net_proceed = (LAmount * InterestRate * 12) * (LoanTerms / 360)
                    Case "MONTHLY"
                        net_proceed = LAmount * InterestRate * LoanTerms
                    Case "WEEKLY"
                        net_proceed = LAmount * InterestRate * LoanTerms
                    Case "SEMI-MONTHLY"
                        net_proceed = LAmount * InterestRate * LoanTerms
                    Case "QUARTERLY"
                        ' QUARTERLY, SEMI-ANNUAL and ANNUAL multiply the terms by 12. The MONTHLY,
                        ' WEEKLY and SEMI-MONTHLY cases above do not.
                        net_proceed = LAmount * InterestRate * LoanTerms * 12
                    Case "SEMI-ANNUAL"
                        net_proceed = LAmount * InterestRate * LoanTerms * 12
                    Case "ANNUAL"
                        net_proceed = LAmount * InterestRate * LoanTerms * 12
                    Case "LUMPSUM"
                        net_proceed = LAmount * InterestRate * 12 * (LoanTerms / 360)
                End Select

                '----end of Interest computation
                InterestAmount = 0
                ' The per-instalment principal is rounded to cents, and any remainder is settled
                ' by the final instalment. For example, 1000 over 3 payments gives 333.33 here.
                PrincipalAmount = Round(LAmount / CDbl(TextBoxNumberPayment.Text), 2)
                Amortization = Round(PrincipalAmount + InterestAmount, 2)
                deduction = "1"
                AddOn = "0"


                total_AmortAmount = Amortization
                total_PrincipalAmount = PrincipalAmount
                ' The loan record receives an average interest per payment even though every
                ' instalment row is written with interest 0.
                total_InterestAmount = Round(net_proceed / NumberPayment, 2)

                ' The service fee is spread evenly over the payments. For example, 12000 at 1%
                ' over 12 payments gives 10 per payment.
                serviceFee_deducted_advance = Round(LAmount * service_fee_rate / NumberPayment, 2)

                If serviceFee_amortized = False Then
                    serviceFee_deducted_advance = 0
                Else
                    ' Only the fee is added to the opening balance here. The interest is left out
                    ' because it was taken in advance.
                    total_loanAmount = Round(LAmount + (LAmount * service_fee_rate), 2)
                    total_AmortAmount = Round(PrincipalAmount + serviceFee_deducted_advance, 2)
                End If
            Else

                'Interest computation 
                If interest_type = "YEAR" Then
                    ' A yearly rate over YEAR, MONTH or DAY terms; any other rate is per term
                    ' unit.
                    Select Case terms_type
                        ' A YEAR-type rate is applied to the terms after converting them to years.
                        Case "YEAR"
                            net_proceed = Round(LAmount * InterestRate * LoanTerms, 2)
                        Case "MONTH"
                            ' Month terms become years rounded to two decimals, so 18 becomes 1.5
                            ' and 10 becomes 0.83. LoanTerms keeps this converted value, and the
                            ' LUMPSUM date step later adds LoanTerms days.
                            LoanTerms = Round(LoanTerms / 12, 2)
                            net_proceed = Round(LAmount * InterestRate * LoanTerms, 2)
                        Case "DAY"
                            ' Day terms are rounded to whole days and taken over a 360-day year.
                            ' For example, 10000 at 0.12 over 90 days gives 10000 × 0.12 × 0.25 =
                            ' 300.
                            LoanTerms = Round(LoanTerms, 0)
                            net_proceed = Round(LAmount * InterestRate * (LoanTerms / 360), 2)
                    End Select
                Else
                    net_proceed = Round(LAmount * InterestRate * LoanTerms, 2)
                End If


                '----end of Interest computation
                InterestAmount = Round(net_proceed / NumberPayment, 2)
                ' As an example, 12000 at a per-term rate of 0.02 over 12 terms and 12 payments
                ' gives net_proceed 2880. That yields interest 240 and principal 1000 per
                ' instalment.
                PrincipalAmount = Round(LAmount / NumberPayment, 2)

                serviceFee_deducted_advance = Round(LAmount * service_fee_rate / NumberPayment, 2)


                ' Continuing that example with a 1% fee: the fee is 10 per instalment, so each
                ' instalment is 1000 + 240 + 10 = 1250. The opening balance is 12000 + 2880 + 120
                ' = 15000, which is exactly 12 × 1250.
                If serviceFee_amortized = True Then
                    Amortization = Round(PrincipalAmount + InterestAmount + serviceFee_deducted_advance, 2)
                    total_loanAmount = Round(LAmount + net_proceed + (LAmount * service_fee_rate), 2)
                Else
                    Amortization = Round(PrincipalAmount + InterestAmount, 2)
                    total_loanAmount = Round(LAmount + net_proceed, 2)
                End If

                ' These flags are stored on the loan row as the addon and deducted columns. The
                ' other branch stores them in the opposite way.
                deduction = "0"
                AddOn = "1"

                total_AmortAmount = Amortization
                total_PrincipalAmount = PrincipalAmount
                total_InterestAmount = InterestAmount


                ' Zeroing the fee here is still needed even though the amortization already
                ' excluded it. The loop adds serviceFee_deducted_advance to every instalment and
                ' subtracts it from the balance.
                If serviceFee_amortized = False Then
                    serviceFee_deducted_advance = 0
                End If
            End If


            ' The opening balance is saved because total_loanAmount is reduced in the loop. The
            ' loan row and the total text box need the starting figure.
            orig_totalLoanAmount = total_loanAmount


            Dim DateLoopPayment As New Date


            ' Pay order 0 is an opening row dated at the grant date. It has zero amounts and the
            ' full starting balance, from which the instalment rows count down.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", total_loanAmount)
            cmd.ExecuteNonQuery()

            ' When the first payment falls on or before the 15th, SEMI-MONTHLY starts on the 15th;
            ' otherwise it starts at the month end. The flag is flipped after every non-final
            ' instalment, but it is read only in the SEMI-MONTHLY cases.
            Dim _13th_day As Boolean = False
            If day_number <= 15 Then
                _13th_day = True
            End If

            'this were use to identify every 28/30/31 day of month of payment
            Dim supposed_day_typeA As String = "15"
            Dim supposed_day_typeB As String = "31"
            ' This stays True only during the first instalment. That keeps the first SEMI-MONTHLY
            ' date in the first payment's own month; later 15th dates move one month ahead.
            Dim counter As Boolean = True


            Dim i As Integer
            ' Each pass writes one instalment. The pass where i reaches NumberPayment writes the
            ' last row, updates the loan and leaves the loop.
            For i = 1 To NumberPayment
                If i = NumberPayment Then
                    ' With a single payment the date is not moved, so the first-payment date
                    ' becomes the maturity.
                    If NumberPayment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(1)

                                ' AddMonths clamps to the month's length, so Jan 31 becomes Feb 28
                                ' and would stay at 28 from then on. Rebuilding the date from
                                ' day_number restores the first payment's day each month, and
                                ' falls back to the last day when that day does not exist. The
                                ' month-day-year text is read so whatever the regional format.
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(day_number) + "-" + Year(AmortizationDateFirstPayment).ToString) Then
                                    Dim newDate As Date
                                    newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-01-" + Year(AmortizationDateFirstPayment).ToString)
                                    newDate = newDate.AddMonths(1)
                                    newDate = newDate.AddDays(-1)
                                    AmortizationDateFirstPayment = newDate
                                Else
                                    AmortizationDateFirstPayment = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(day_number) + "-" + Year(AmortizationDateFirstPayment).ToString)
                                End If
                            Case "WEEKLY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddDays(7)
                            Case "SEMI-MONTHLY"

                                ' By this point counter is already False, because the date only
                                ' moves here when there is more than one payment. A 15th date
                                ' therefore always lands in the following month.
                                If _13th_day = True Then
                                    Dim newDate As Date
                                    newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + supposed_day_typeA + "-" + Year(AmortizationDateFirstPayment).ToString)
                                    If counter = False Then
                                        newDate = newDate.AddMonths(1)
                                    End If
                                    AmortizationDateFirstPayment = newDate
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(supposed_day_typeB) + "-" + Year(AmortizationDateFirstPayment).ToString) Then
                                        Dim newDate As Date
                                        newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-01-" + Year(AmortizationDateFirstPayment).ToString)
                                        ' For a month without a 31st, the first of the month plus
                                        ' one month minus one day gives that month's last day. For
                                        ' example, February 1 becomes February 28 or 29.
                                        If counter = False Then
                                            newDate = newDate.AddMonths(1)
                                        End If
                                        newDate = newDate.AddDays(-1)
                                        AmortizationDateFirstPayment = newDate
                                    Else
                                        Dim newDate As Date
                                        newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(supposed_day_typeB) + "-" + Year(AmortizationDateFirstPayment).ToString)
                                        AmortizationDateFirstPayment = newDate
                                    End If
                                End If

                            Case "QUARTERLY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(12)
                            ' LUMPSUM moves the date by LoanTerms days, using whatever value the
                            ' interest block left in LoanTerms.
                            Case "LUMPSUM"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddDays(LoanTerms)
                        End Select
                    End If

                    If serviceFee_amortized = True Then
                        ' The principal is set to the remaining balance minus this instalment's
                        ' interest and fee, so the balance below ends at zero. For example, 1000
                        ' over 3 payments with no interest leaves 333.34 after two payments of
                        ' 333.33. The last principal then becomes 333.33 - (333.33 - 333.34) =
                        ' 333.34.
                        PrincipalAmount = Round(PrincipalAmount - (PrincipalAmount + InterestAmount + serviceFee_deducted_advance - total_loanAmount), 2)
                        total_loanAmount = Round(total_loanAmount - PrincipalAmount - InterestAmount - serviceFee_deducted_advance, 2)
                        Amortization = Round(PrincipalAmount + InterestAmount + serviceFee_deducted_advance, 2)
                    Else
                        PrincipalAmount = Round(PrincipalAmount - (PrincipalAmount + InterestAmount - total_loanAmount), 2)
                        total_loanAmount = Round(total_loanAmount - PrincipalAmount - InterestAmount, 2)
                        Amortization = Round(PrincipalAmount + InterestAmount, 2)
                    End If


                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(AmortizationDateFirstPayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", Amortization)
                    cmd.Parameters.AddWithValue("@service", serviceFee_deducted_advance)
                    cmd.Parameters.AddWithValue("@interest", InterestAmount)
                    cmd.Parameters.AddWithValue("@principal", PrincipalAmount)
                    cmd.Parameters.AddWithValue("@balance", total_loanAmount)
                    cmd.ExecuteNonQuery()

                    DateLoopPayment = AmortizationDateFirstPayment
                    ' The loan row receives the summary figures rather than the last instalment's:
                    ' the opening total, the regular amortization, principal, interest and fee per
                    ' payment. The final payment date is stored as maturity.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", orig_totalLoanAmount)
                    cmd.Parameters.AddWithValue("@amortization", total_AmortAmount)
                    cmd.Parameters.AddWithValue("@principal", total_PrincipalAmount)
                    cmd.Parameters.AddWithValue("@interest", total_InterestAmount)
                    cmd.Parameters.AddWithValue("@service_fee", serviceFee_deducted_advance)
                    cmd.Parameters.AddWithValue("@maturity", Format(DateLoopPayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", AddOn)
                    cmd.Parameters.AddWithValue("@deducted", deduction)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()
                    ' Setting the dialog result does not stop this method. The commit, the refresh
                    ' and the message below still run.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves it
                    ' to the 15th or the month end.
                    If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        ' These date steps match the final-instalment steps above. A change to one
                        ' block has to be repeated in the other to keep dates consistent.
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(1)

                                ' This uses the same day-restoring rebuild as the final
                                ' instalment. For example, with a first payment on January 31,
                                ' February becomes February 28 or 29, and March returns to March
                                ' 31.
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(day_number) + "-" + Year(AmortizationDateFirstPayment).ToString) Then
                                    Dim newDate As Date
                                    newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-01-" + Year(AmortizationDateFirstPayment).ToString)
                                    newDate = newDate.AddMonths(1)
                                    newDate = newDate.AddDays(-1)
                                    AmortizationDateFirstPayment = newDate
                                Else
                                    AmortizationDateFirstPayment = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(day_number) + "-" + Year(AmortizationDateFirstPayment).ToString)
                                End If

                            Case "WEEKLY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddDays(7)
                            Case "SEMI-MONTHLY"

                                ' As a trace, a first payment on January 10 gives January 15,
                                ' January 31, February 15, February 28 or 29, and March 15. A
                                ' first payment on January 20 starts at January 31 and then goes
                                ' to February 15.
                                If _13th_day = True Then
                                    Dim newDate As Date
                                    newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + supposed_day_typeA + "-" + Year(AmortizationDateFirstPayment).ToString)
                                    If counter = False Then
                                        newDate = newDate.AddMonths(1)
                                    End If
                                    AmortizationDateFirstPayment = newDate
                                Else

                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(supposed_day_typeB) + "-" + Year(AmortizationDateFirstPayment).ToString) Then

                                        Dim newDate As Date

                                        newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-01-" + Year(AmortizationDateFirstPayment).ToString)

                                        ' Here one month is always added, so the result is the
                                        ' last day of the current month.
                                        newDate = newDate.AddMonths(1)
                                        newDate = newDate.AddDays(-1)
                                        AmortizationDateFirstPayment = newDate
                                    Else
                                        Dim newDate As Date
                                        newDate = ToDateMdy(Microsoft.VisualBasic.Right("00" + Month(AmortizationDateFirstPayment).ToString, 2) + "-" + CStr(supposed_day_typeB) + "-" + Year(AmortizationDateFirstPayment).ToString)
                                        AmortizationDateFirstPayment = newDate
                                    End If
                                End If

                            Case "QUARTERLY"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddMonths(12)
                            Case "LUMPSUM"
                                AmortizationDateFirstPayment = AmortizationDateFirstPayment.AddDays(LoanTerms)

                        End Select
                    End If

                    ' The fee is included for both interest types. In the deducted-in-advance case
                    ' this replaces the earlier amortization, which had left the fee out.
                    Amortization = Round(PrincipalAmount + InterestAmount + serviceFee_deducted_advance, 2)
                    total_loanAmount = Round(total_loanAmount - PrincipalAmount - InterestAmount - serviceFee_deducted_advance, 2)
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(AmortizationDateFirstPayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", Amortization)
                    cmd.Parameters.AddWithValue("@service", serviceFee_deducted_advance)
                    cmd.Parameters.AddWithValue("@interest", InterestAmount)
                    cmd.Parameters.AddWithValue("@principal", PrincipalAmount)
                    cmd.Parameters.AddWithValue("@balance", total_loanAmount)
                    cmd.ExecuteNonQuery()

                    ' The flag alternates so that SEMI-MONTHLY dates switch between the 15th and
                    ' the month end on each instalment.
                    If _13th_day = True Then
                        _13th_day = False
                    Else
                        _13th_day = True
                    End If


                    If counter = True Then
                        counter = False
                    End If
                End If
            Next


            ' The rows and the loan update become visible together only at this commit.
            ' FillData_Amortization runs only after it.
            cmd.CommandText = "COMMIT"
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()
            Call FillData_Amortization()

            ' After the loop, Amortization holds the final instalment's amount. That amount can
            ' differ from the regular one by the rounding the last row absorbed.
            TextBoxAmortization.Text = FormatNumber(Amortization, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(total_PrincipalAmount, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(total_InterestAmount, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(serviceFee_deducted_advance, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(orig_totalLoanAmount, 2, TriState.True, TriState.True)

            ' The maturity picker takes the last instalment's date, which is the same value stored
            ' as maturity on the loan row.
            DateTimePickerMaturityDate.Value = AmortizationDateFirstPayment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' Any failure ends here, including non-numeric text in a CDbl conversion. The delete
            ' and the rows already written are rolled back.
            Try
                ' The rollback has its own Try so that a failure while rolling back does not hide
                ' the original error message shown next.
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' The command is disposed whether the run succeeds or fails. The cursor is restored
            ' from the wait cursor in both cases.
            cmd.Dispose()
            Me.Cursor = Cursors.Default

        End Try
    End Sub
End Class
