' Rebuilds a loan's straight-line payment schedule in the amort table from the form's amount,
' rate, terms, payment count and payment mode, then writes the totals back to the loan record and
' to the form. The one method first works out the per-payment principal, interest and service fee,
' choosing between interest deducted in advance and add-on interest. It then opens a transaction,
' deletes the loan's old rows, and inserts a row 0 holding the opening balance followed by one row
' per payment. Each payment date is stepped from the first payment date according to the payment
' mode, and the final row absorbs rounding so that the balance lands on zero. Everything is
' committed together, or a ROLLBACK is sent on any exception.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads its inputs from form controls and from the members myConn, Loan_ID, ProjectID,
    ''' interest_type and terms_type. The connection must already be open, because commands are
    ''' executed on it directly.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORIG2()

        'variables
        Dim thismonth As Integer
        Dim cmd1 As New MySqlCommand
        Dim total_amortization As Double = 0
        thismonth = 0

        Try
            Cursor = Cursors.WaitCursor
            Dim effectivity_date As Date = Me.DateTimePickerDateGranted.Value
            Dim payment_date As Date = Me.DateTimePickerFirstPayment.Value
            thismonth = payment_date.Day

            cmd1.Connection = myConn


            ' CDbl throws on blank or non-numeric text, and this runs before the DELETE below.
            Dim total_loan_amount As Double = CDbl(Me.TextBoxLoanAmount.Text)
            Dim total_loan_amount_due As Double = 0
            Dim total_loan_amount_with_interest As Double = 0
            Dim total_interest As Double = 0
            ' The percentage is turned into a fraction rounded to four places, so 1.5 becomes
            ' 0.015.
            Dim interest_rate As Double = Math.Round((CDbl(Me.TextBoxInterestRate.Text) / 100), 4)

            Dim principal_amort As Double = 0
            ' These are the flags written to the loan's addon and deducted columns; each branch
            ' below sets exactly one of them to "1".
            Dim str_addon, str_deducted As String
            str_addon = ""
            str_deducted = ""
            Dim service_fee_rate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            Dim total_service_fee As Double = 0

            ' Holds the same value as total_loan_amount, but this one stays fixed while
            ' total_loan_amount later becomes the running balance.
            Dim total_loan_amount_to_amortize As Double = CDbl(Me.TextBoxLoanAmount.Text)
            Dim terms As Double = CDbl(Me.TextBoxTerms.Text)
            Dim number_payment As Double = CDbl(Me.TextBoxNumberPayment.Text)
            Dim service_fee_amortize As Boolean = CheckBoxServiceFeeAmortize.Checked

            ' These keep the per-payment figures for the loan record and the form, separate from
            ' the loop's per-row values, which the final row adjusts.
            Dim total_amort As Double = 0
            Dim total_principal As Double = 0
            Dim total_interest2 As Double = 0
            Dim total_service_fee2 As Double = 0

            ' In the deducted-in-advance branch, interest is computed only for the loan record;
            ' the amort rows carry zero interest.
            If RadioButtonDeductedInAdvance1.Checked Then
                'ADDON INTEREST
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        ' The rate is scaled by 12 over a 360-day year: an amount of 10000 at 0.02
                        ' for 90 days gives 10000 * 0.02 * 12 * 0.25 = 600.
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * 12 * (terms / 360)
                    Case "MONTHLY"
                        ' Here the rate applies per term unit: 12000 at 0.02 for 6 terms gives
                        ' 1440. If the mode text matches no case, the interest stays 0.
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * terms
                    Case "WEEKLY"
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * terms
                    Case "SEMI-MONTHLY"
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * terms
                    Case "QUARTERLY"
                        ' For quarterly, semi-annual and annual modes, terms are multiplied by 12
                        ' before the rate is applied.
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * terms * 12
                    Case "SEMI-ANNUAL"
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * terms * 12
                    Case "ANNUAL"
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * terms * 12
                    Case "LUMPSUM"
                        total_loan_amount_with_interest = total_loan_amount_to_amortize * interest_rate * 12 * (terms / 360)
                End Select

                ' Zero interest keeps interest out of every amort row and out of the loop's
                ' balance arithmetic.
                total_interest = 0
                ' 12000 over 6 payments gives a principal of 2000 per row.
                principal_amort = Math.Round(total_loan_amount_to_amortize / CDbl(TextBoxNumberPayment.Text), 2)
                total_amortization = Math.Round(principal_amort + total_interest, 2)
                str_addon = "0"
                str_deducted = "1"

                total_amort = total_amortization
                total_principal = principal_amort
                ' The interest is spread per payment for the loan record only: 1440 / 6 = 240.
                total_interest2 = Math.Round(total_loan_amount_with_interest / number_payment, 2)
                ' The fee is charged per payment on the original amount: 10000 at 0.03 over 18
                ' payments gives 16.67.
                total_service_fee = Math.Round((total_loan_amount_to_amortize * service_fee_rate / number_payment), 2)

                total_service_fee2 = total_service_fee

                ' An unamortized fee is zeroed, so the rows, the balance and the loan's
                ' service_fee column carry none. Otherwise the opening balance includes the whole
                ' fee and each payment adds its share.
                If service_fee_amortize = False Then
                    total_service_fee = 0
                Else
                    total_loan_amount = Math.Round(total_loan_amount_to_amortize + (total_loan_amount_to_amortize * service_fee_rate), 2)
                    total_amort = Math.Round(principal_amort + total_service_fee, 2)
                End If

            Else

                ' A yearly rate over YEAR, MONTH or DAY terms; any other rate is per term unit.
                If interest_type = "YEAR" Then
                    Select Case terms_type
                        Case "YEAR"
                            total_loan_amount_with_interest = Math.Round((total_loan_amount_to_amortize * interest_rate * terms), 2)
                        Case "MONTH"
                            terms = Math.Round(terms / 12, 2)
                            ' Month terms become years: 18 becomes 1.5, so 10000 at 0.12 yields
                            ' 1800.
                            total_loan_amount_with_interest = Math.Round((total_loan_amount_to_amortize * interest_rate * terms), 2)
                        Case "DAY"
                            terms = Math.Round(terms, 0)
                            ' Day terms use a 360-day year: 90 days at 0.12 on 10000 gives 300.
                            total_loan_amount_with_interest = Math.Round((total_loan_amount_to_amortize * interest_rate * (terms / 360)), 2)

                    End Select
                Else
                    total_loan_amount_with_interest = Math.Round((total_loan_amount_to_amortize * interest_rate * terms), 2)
                End If

                ' With 1800 of interest over 18 payments, each row gets 100 interest and 555.56
                ' principal, or 655.56 before fees.
                total_interest = Math.Round((total_loan_amount_with_interest / number_payment), 2)
                principal_amort = Math.Round(total_loan_amount_to_amortize / number_payment, 2)
                total_service_fee = Math.Round((total_loan_amount_to_amortize * service_fee_rate / number_payment), 2)

                total_service_fee2 = total_service_fee

                If service_fee_amortize Then
                    total_amortization = Math.Round(principal_amort + total_interest + total_service_fee, 2)
                    ' The opening balance is the principal plus all interest plus the whole fee:
                    ' 10000 + 1800 + 300 = 12100 when the fee rate is 0.03.
                    total_loan_amount = Math.Round((total_loan_amount_to_amortize + total_loan_amount_with_interest + (total_loan_amount_to_amortize * service_fee_rate)), 2)
                Else
                    total_amortization = Math.Round(principal_amort + total_interest, 2)
                    ' Without an amortized fee, the opening balance in the example is 11800.
                    total_loan_amount = Math.Round(total_loan_amount_to_amortize + total_loan_amount_with_interest, 2)
                End If
                str_addon = "1"
                str_deducted = "0"

                total_amort = total_amortization
                total_principal = principal_amort
                total_interest2 = total_interest

                ' Zeroing here comes after total_amortization was already set, so it affects only
                ' the rows, the loop's balance arithmetic and the loan's service_fee column.
                If service_fee_amortize = False Then
                    total_service_fee = 0
                End If

            End If

            ' This is a snapshot of the opening total, taken because total_loan_amount turns into
            ' the running balance inside the loop.
            total_loan_amount_due = total_loan_amount

            'delete amort
            cmd1.CommandText = "START TRANSACTION"
            cmd1.ExecuteNonQuery()
            ' Removing the loan's existing rows first lets the schedule be regenerated from
            ' scratch on each run.
            cmd1.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd1.Parameters.Clear()
            cmd1.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd1.Parameters.AddWithValue("@idproject", ProjectID)
            cmd1.ExecuteNonQuery()

            'insert total loan
            cmd1.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            cmd1.Parameters.Clear()
            cmd1.Parameters.AddWithValue("@idproject", ProjectID)
            cmd1.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd1.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd1.Parameters.AddWithValue("@balance", total_loan_amount)
            cmd1.ExecuteNonQuery()


            'FIRST LOOP COUNTERS FOR SEMI-MONTHLY
            Dim SemiLoop_IsEven As Boolean = False

            ' A first payment on or before the 15th starts the semi-monthly cycle on the 15th; a
            ' later day starts it at month end.
            If thismonth <= 15 Then
                SemiLoop_IsEven = True
            End If
            Dim K15 = "15"
            Dim k31 = "31"

            ' This is true only until the first row is written. It keeps the first 15th in the
            ' starting month, while later 15ths follow a month-end row and move a month ahead.
            Dim MonthCounter As Boolean = True

            ' Every pass except the last falls through to the shared INSERT at the bottom of the
            ' loop. The last pass writes its own row, updates the loan and exits, so the loan
            ' record is updated only when at least one payment is scheduled.
            For MonthCounter1 As Integer = 1 To number_payment
                ' With a single payment the date is not stepped, so the only row falls on the
                ' first payment date.
                If MonthCounter1 = number_payment Then
                    If number_payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                payment_date = payment_date.AddDays(1)
                            Case "MONTHLY"
                                payment_date = payment_date.AddMonths(1)
                                ' The date is rebuilt with the original day because AddMonths
                                ' clamps. A Jan 31 start gives Feb 28 or 29, since "02-31" is
                                ' invalid and falls back to month end. In March, AddMonths gives
                                ' Mar 28 or 29, but "03-31" is valid, so the 31st returns.
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & thismonth & "-" & Year(payment_date).ToString) Then

                                    ' The first of the month plus one month minus one day gives
                                    ' the last day of that month.
                                    Dim dateval = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) + "-" + "01-" + Year(payment_date).ToString
                                    Dim dateval2 As New Date
                                    dateval2 = ToDateMdy(dateval)
                                    dateval2 = dateval2.AddMonths(1)

                                    dateval2 = dateval2.AddDays(-1)
                                    payment_date = dateval2
                                Else
                                    payment_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & thismonth & "-" & Year(payment_date).ToString)
                                End If
                            Case "WEEKLY"
                                payment_date = payment_date.AddDays(7)

                            Case "SEMI-MONTHLY"
                                'count = called every 15th day of the month
                                '      = called every last day of the month  
                                If SemiLoop_IsEven Then
                                    ' These month-first strings are read as MM-dd-yyyy whatever
                                    ' the regional format.
                                    Dim dateval = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & K15 & "-" & Year(payment_date).ToString
                                    Dim dateval2 As New Date
                                    dateval2 = ToDateMdy(dateval)

                                    If MonthCounter Then
                                    Else
                                        dateval2 = dateval2.AddMonths(1)
                                    End If
                                    payment_date = dateval2

                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & k31 & "-" & Year(payment_date).ToString) Then

                                        Dim dateval = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" + "01-" + Year(payment_date).ToString
                                        Dim dateval2 As New Date
                                        dateval2 = ToDateMdy(dateval)

                                        If MonthCounter Then
                                        Else
                                            dateval2 = dateval2.AddMonths(1)
                                        End If

                                        dateval2 = dateval2.AddDays(-1)
                                        payment_date = dateval2
                                    Else
                                        payment_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & k31 & "-" & Year(payment_date).ToString)
                                    End If

                                End If

                            Case "QUARTERLY"
                                payment_date = payment_date.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                payment_date = payment_date.AddMonths(6)
                            Case "ANNUAL"
                                payment_date = payment_date.AddMonths(12)
                            Case "LUMPSUM"
                                ' The date moves by terms days, using terms as it stands after any
                                ' rescaling in the add-on branch above.
                                payment_date = payment_date.AddDays(terms)
                        End Select
                    End If

                    If service_fee_amortize Then
                        ' The last row absorbs rounding by cutting the principal by however much
                        ' the regular payment overshoots the remaining balance. With 18 payments
                        ' of 655.56 on 11800, the balance after 17 rows is 655.48, so the
                        ' principal becomes 555.56 − 0.08 = 555.48, the amount 655.48, and the
                        ' balance 0.
                        principal_amort = Math.Round(principal_amort - ((principal_amort + total_interest + total_service_fee) - total_loan_amount), 2)
                        total_loan_amount = Math.Round(total_loan_amount - principal_amort - total_interest - total_service_fee, 2)
                        total_amortization = Math.Round(principal_amort + total_interest + total_service_fee, 2)
                    Else
                        ' The same adjustment is made without a fee term.
                        principal_amort = Math.Round(principal_amort - ((principal_amort + total_interest) - total_loan_amount), 2)
                        total_loan_amount = Math.Round(total_loan_amount - principal_amort - total_interest, 2)
                        total_amortization = Math.Round(principal_amort + total_interest, 2)

                    End If


                    cmd1.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd1.Parameters.Clear()
                    cmd1.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd1.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd1.Parameters.AddWithValue("@pay_order", MonthCounter1)
                    cmd1.Parameters.AddWithValue("@date_payment", Format(payment_date, "yyyy-MM-dd"))
                    cmd1.Parameters.AddWithValue("@amount", total_amortization)
                    cmd1.Parameters.AddWithValue("@service", total_service_fee)
                    cmd1.Parameters.AddWithValue("@interest", total_interest)
                    cmd1.Parameters.AddWithValue("@principal", principal_amort)
                    cmd1.Parameters.AddWithValue("@balance", total_loan_amount)
                    cmd1.ExecuteNonQuery()

                    ' The final row's date becomes the loan's maturity.
                    Dim mat_date As Date = payment_date

                    ' The loan gets the per-payment figures from before the loop, not the final
                    ' row's adjusted values, and its total_loan_amount column gets the opening
                    ' total.
                    cmd1.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    cmd1.Parameters.Clear()
                    cmd1.Parameters.AddWithValue("@total_loan_amount", total_loan_amount_due)
                    cmd1.Parameters.AddWithValue("@amortization", total_amort)
                    cmd1.Parameters.AddWithValue("@principal", total_principal)
                    cmd1.Parameters.AddWithValue("@interest", total_interest2)
                    cmd1.Parameters.AddWithValue("@service_fee", total_service_fee)
                    cmd1.Parameters.AddWithValue("@maturity", Format(mat_date, "yyyy-MM-dd"))
                    cmd1.Parameters.AddWithValue("@addon", str_addon)
                    cmd1.Parameters.AddWithValue("@deducted", str_deducted)
                    cmd1.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd1.ExecuteNonQuery()

                    ' Set only when the final row is reached; this reports success to a caller
                    ' that showed the form modally.
                    DialogResult = DialogResult.OK

                    Exit For
                Else
                    ' The date is stepped before each row is written, except on the first pass, where
                    ' only the semi-monthly schedule moves to its 15th or month-end date.
                    If MonthCounter1 > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                payment_date = payment_date.AddDays(1)
                            Case "MONTHLY"
                                payment_date = payment_date.AddMonths(1)
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & thismonth & "-" & Year(payment_date).ToString) Then

                                    Dim dateval = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" + "01-" + Year(payment_date).ToString
                                    Dim dateval2 As New Date
                                    dateval2 = ToDateMdy(dateval)
                                    dateval2 = dateval2.AddMonths(1)

                                    dateval2 = dateval2.AddDays(-1)
                                    payment_date = dateval2
                                Else
                                    payment_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & thismonth & "-" & Year(payment_date).ToString)
                                End If
                            Case "WEEKLY"
                                payment_date = payment_date.AddDays(7)

                            Case "SEMI-MONTHLY"
                                'count = called every 15th day of the month
                                '      = called every last day of the month  
                                If SemiLoop_IsEven Then
                                    ' For a Jan 10 start, the first row lands on Jan 15 and the
                                    ' next on Jan 31. After that the 15th is built from January
                                    ' again, so the month must be added.
                                    Dim dateval = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & K15 & "-" & Year(payment_date).ToString
                                    Dim dateval2 As New Date
                                    dateval2 = ToDateMdy(dateval)

                                    ' Only the first row keeps the current month. Every later 15th
                                    ' comes after a month-end row in the previous month, so Jan 31
                                    ' leads to Feb 15.
                                    If MonthCounter Then

                                    Else
                                        dateval2 = dateval2.AddMonths(1)
                                    End If

                                    payment_date = dateval2

                                Else
                                    ' A "31" date is invalid in shorter months, which then fall
                                    ' back to month end: after Feb 15, "02-31" fails and the row
                                    ' lands on Feb 28 or 29.
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & k31 & "-" & Year(payment_date).ToString) Then

                                        Dim dateval = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" + "01-" + Year(payment_date).ToString
                                        Dim dateval2 As New Date
                                        dateval2 = ToDateMdy(dateval)

                                        ' The month is always added here, because the first of the
                                        ' same month plus one month minus one day is that month's
                                        ' last day.
                                        dateval2 = dateval2.AddMonths(1)

                                        dateval2 = dateval2.AddDays(-1)
                                        payment_date = dateval2
                                    Else
                                        payment_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-" & k31 & "-" & Year(payment_date).ToString)
                                    End If
                                End If

                            Case "QUARTERLY"
                                payment_date = payment_date.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                payment_date = payment_date.AddMonths(6)
                            Case "ANNUAL"
                                payment_date = payment_date.AddMonths(12)
                            Case "LUMPSUM"
                                payment_date = payment_date.AddDays(terms)

                        End Select
                    End If
                End If

                ' Rows before the last are identical, and the balance drops by the full payment
                ' each time. In deducted mode total_interest is 0, so only the principal and any
                ' amortized fee come off.
                total_amortization = Math.Round(principal_amort + total_interest + total_service_fee, 2)
                total_loan_amount = Math.Round(total_loan_amount - principal_amort - total_interest - total_service_fee, 2)
                'insert
                cmd1.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                ' Parameters are cleared because cmd1 is reused for every statement, and leftover
                ' names from the previous command would otherwise remain.
                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@idproject", ProjectID)
                cmd1.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd1.Parameters.AddWithValue("@pay_order", MonthCounter1)
                cmd1.Parameters.AddWithValue("@date_payment", Format(payment_date, "yyyy-MM-dd"))
                cmd1.Parameters.AddWithValue("@amount", total_amortization)
                cmd1.Parameters.AddWithValue("@service", total_service_fee)
                cmd1.Parameters.AddWithValue("@interest", total_interest)
                cmd1.Parameters.AddWithValue("@principal", principal_amort)
                cmd1.Parameters.AddWithValue("@balance", total_loan_amount)
                cmd1.ExecuteNonQuery()

                ' The flag flips after every row, so a semi-monthly schedule alternates between
                ' the 15th and month end; other modes ignore it.
                If SemiLoop_IsEven = True Then
                    SemiLoop_IsEven = False
                Else
                    SemiLoop_IsEven = True
                End If
                If MonthCounter = True Then
                    MonthCounter = False
                End If

            Next

            ' If number_payment is below 1, the loop does not run, and only the deletion and row 0
            ' are committed.
            cmd1.CommandText = "COMMIT"
            cmd1.ExecuteNonQuery()

            ' The form shows the per-payment figures and the opening total, and the maturity
            ' picker gets the final row's date.
            FillData_Amortization()
            Me.TextBoxAmortization.Text = FormatNumber(total_amort, 2, True, True)
            Me.TextBoxPrincipal.Text = FormatNumber(total_principal, 2, True, True)
            Me.TextBoxInterest.Text = FormatNumber(total_interest2, 2, True, True)
            Me.TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, True, True)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount_due, 2, True, True)
            Me.DateTimePickerMaturityDate.Value = payment_date

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            ' The rollback sits in its own Try so that a failure there cannot replace the message
            ' of the exception that caused it.
            Try
                cmd1.CommandText = "ROLLBACK"
                cmd1.Parameters.Clear()
                cmd1.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' This runs on both the success and failure paths, releasing the command and restoring
            ' the cursor.
            cmd1.Dispose()
            Cursor = Cursors.Default

        End Try

    End Sub

End Class
