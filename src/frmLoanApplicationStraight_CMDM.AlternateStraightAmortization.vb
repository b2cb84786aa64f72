' Builds a straight-line loan amortization schedule from the form's inputs and writes it to the
' amort table inside one MySQL transaction on the shared myConn connection. It then saves the
' summary figures to the loan row and shows them on the form. The single method deletes the loan's
' old rows and splits the loan amount, the total interest and the optional service fee into equal
' rounded installments. It writes a pay_order 0 row holding the starting balance, then one row per
' installment while stepping the payment date by the chosen mode. The last installment absorbs
' rounding so the balance ends at zero, and its step also writes the loan update; any exception
' rolls the transaction back.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Besides the form controls, reads the class members Loan_ID, ProjectID, interest_type and
    ''' terms_type. myConn must already be open, since every statement runs on it without opening
    ''' it.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORIG2()

        ' One command object carries every statement, so all of them share the transaction begun
        ' below. Its parameters are cleared before each statement because the statements use
        ' different parameter sets.
        Dim cmd As New MySqlCommand
        Dim amort_amount As Double = 0
        Dim i As Integer
        Dim day_payment As Integer = 0

        Try


            ' The Finally block restores the default cursor on success and on failure alike.
            Me.Cursor = Cursors.WaitCursor


            Dim date_granted As Date = DateTimePickerDateGranted.Value
            Dim date_payment As Date = DateTimePickerFirstPayment.Value
            day_payment = date_payment.Day


            ' The transaction is started with plain SQL text on this command, and it ends with the
            ' COMMIT or ROLLBACK text further down.
            cmd.Connection = myConn
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()

            ' This clears any previous schedule so the inserts below rebuild it from pay_order 0.
            ' It runs before any input is parsed, so a bad number reaches the Catch after the
            ' delete, and the Catch rolls the delete back.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            ' CDbl throws on empty or non-numeric text, which sends control to the Catch and its
            ' rollback.
            Dim loan_amount As Double = CDbl(TextBoxLoanAmount.Text)
            Dim total_loan_amount As Double = 0
            Dim loan_balance As Double = 0
            Dim int_paid As Double = 0
            ' The percent is turned into a fraction rounded to 4 places, so 2.5 becomes 0.025 and
            ' 1.23456 becomes 0.0123.
            Dim int_rate As Double = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            Dim principal_paid As Double = 0
            Dim addon As String = ""
            Dim deducted As String = ""
            Dim service_fee_amount As Double = 0
            ' The fee rate is not rounded, so 1.5 becomes 0.015.
            Dim service_fee_rate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100

            '------------------------------

            Dim jloan_amount As Double = CDbl(TextBoxLoanAmount.Text)
            ' jterms is the term count used for interest. It is also the day count LUMPSUM adds to
            ' the payment date further down.
            Dim jterms As Double = CDbl(TextBoxTerms.Text)
            Dim jmode_payment As String
            Dim jnumber_payment As Double = CDbl(TextBoxNumberPayment.Text)
            ' When checked, the service fee is spread over the installments and added to the
            ' starting balance.
            Dim jservice_fee_check As Boolean = CheckBoxServiceFeeAmortize.Checked
            Dim jtotal_amortization As Double = 0
            Dim jprincipal_paid As Double = 0
            Dim jint_paid As Double = 0
            Dim jtotal_service_fee_amort As Double = 0
            '------------------------------
            If RadioButtonDeductedInAdvance1.Checked = True Then


                'modified 20160325
                Select Case ComboBoxModePayment.Text
                    ' Here loan_balance holds the total interest, not a balance. It only feeds the
                    ' interest figure saved on the loan, while each row's interest stays 0. DAILY
                    ' and LUMPSUM treat jterms as days over a 360-day year times 12, so 10000 at
                    ' 0.02 for 90 days gives 10000*0.02*12*0.25 = 600. A mode text that matches no
                    ' case leaves it at 0.
                    Case "DAILY"
                        loan_balance = jloan_amount * int_rate * 12 * (jterms / 360)
                    ' MONTHLY, WEEKLY and SEMI-MONTHLY use rate times terms, so 10000 at 0.02 for
                    ' 6 terms gives 1200.
                    Case "MONTHLY"
                        loan_balance = jloan_amount * int_rate * jterms
                    Case "WEEKLY"
                        loan_balance = jloan_amount * int_rate * jterms
                    Case "SEMI-MONTHLY"
                        loan_balance = jloan_amount * int_rate * jterms
                    Case "QUARTERLY"
                        ' QUARTERLY, SEMI-ANNUAL and ANNUAL multiply by 12 as well, so 10000 at
                        ' 0.02 for 1 term gives 2400.
                        loan_balance = jloan_amount * int_rate * jterms * 12
                    Case "SEMI-ANNUAL"
                        loan_balance = jloan_amount * int_rate * jterms * 12
                    Case "ANNUAL"
                        loan_balance = jloan_amount * int_rate * jterms * 12
                    Case "LUMPSUM"
                        loan_balance = jloan_amount * int_rate * 12 * (jterms / 360)
                End Select

                int_paid = 0
                ' Rows carry no interest in this branch, so each installment is the principal
                ' share alone. For example, 10000 over 6 payments gives 1666.67, and the 0.02
                ' overshoot is taken back in the final row.
                principal_paid = Math.Round(jloan_amount / CDbl(TextBoxNumberPayment.Text), 2)
                amort_amount = Math.Round(principal_paid + int_paid, 2)
                addon = "0"
                deducted = "1"
                jtotal_amortization = amort_amount
                jprincipal_paid = principal_paid
                ' The loan record gets interest per installment even though the rows carry none,
                ' for example 1200 / 6 = 200.
                jint_paid = Math.Round((loan_balance / jnumber_payment), 2) 'modified
                ' The fee per installment is the whole fee split evenly, so 10000 at 0.01 over 6
                ' payments gives 16.67.
                service_fee_amount = Math.Round((jloan_amount * service_fee_rate / jnumber_payment), 2)
                jtotal_service_fee_amort = service_fee_amount
                ' When the fee is not amortized, the rows and the loan record carry a fee of 0.
                ' When it is amortized, the starting balance includes the whole fee.
                If jservice_fee_check = False Then
                    service_fee_amount = 0
                Else
                    ' The starting balance becomes the amount plus the whole fee, so 10000 at 0.01
                    ' gives 10100. Row amounts are recomputed in the loop and include the fee
                    ' there.
                    loan_amount = Math.Round(jloan_amount + (jloan_amount * service_fee_rate), 2)
                    jtotal_amortization = Math.Round(principal_paid + service_fee_amount, 2)
                End If

            Else



                'modified 20150825
                If interest_type = "YEAR" Then
                    ' With interest_type YEAR the rate is annual. MONTH terms become years rounded
                    ' to 2 places, so 7 months gives 0.58. DAY terms use a 360-day year. Any other
                    ' interest_type is a rate per term unit.
                    Select Case terms_type
                        Case "YEAR"
                            loan_balance = Math.Round(jloan_amount * int_rate * jterms, 2)
                        Case "MONTH"
                            ' jterms is overwritten with years here, and that changed value is
                            ' what LUMPSUM adds as days when stepping dates.
                            jterms = Math.Round((jterms / 12), 2)
                            loan_balance = Math.Round(jloan_amount * int_rate * jterms, 2)
                        Case "DAY"
                            ' Math.Round rounds halves to even, so 44.5 days becomes 44 and 45.5
                            ' becomes 46.
                            jterms = Math.Round(jterms, 0)
                            loan_balance = Math.Round(jloan_amount * int_rate * (jterms / 360), 2)
                    End Select
                Else
                    ' A terms_type that matches no case above leaves loan_balance, the total
                    ' interest, at 0.
                    loan_balance = Math.Round(jloan_amount * int_rate * jterms, 2)
                End If
                ' Interest and principal are each split evenly. For example, 10000 at 0.02 for 6
                ' terms gives 1200 interest, so each installment has 200 interest and 1666.67
                ' principal.
                int_paid = Math.Round(loan_balance / jnumber_payment, 2)
                principal_paid = Math.Round(jloan_amount / jnumber_payment, 2)
                service_fee_amount = Math.Round((jloan_amount * service_fee_rate / jnumber_payment), 2)
                jtotal_service_fee_amort = service_fee_amount


                If jservice_fee_check = True Then
                    'Modified service fee amortization
                    amort_amount = Math.Round(principal_paid + int_paid + service_fee_amount, 2)
                    ' The starting balance is principal plus total interest plus the whole fee.
                    ' With the numbers above and a 0.01 fee, that is 10000 + 1200 + 100 = 11300,
                    ' and each row is 1666.67 + 200 + 16.67 = 1883.34.
                    loan_amount = Math.Round(jloan_amount + loan_balance + (jloan_amount * service_fee_rate), 2)
                Else
                    amort_amount = Math.Round(principal_paid + int_paid, 2)
                    loan_amount = Math.Round(jloan_amount + loan_balance, 2)
                End If


                ' The flags are saved on the loan as the strings "1" and "0" to mark which
                ' interest method built the schedule.
                addon = "1"
                deducted = "0"
                jtotal_amortization = amort_amount
                jprincipal_paid = principal_paid
                jint_paid = int_paid

                ' The fee is zeroed only after amort_amount and loan_amount are set, so an
                ' unamortized fee never enters the rows, the balance or the saved service_fee.
                If jservice_fee_check = False Then
                    service_fee_amount = 0
                End If

            End If


            ' The starting balance is kept here because loan_amount is then reduced row by row.
            ' The loan record and the text box need the full figure.
            total_loan_amount = loan_amount
            'INSERT VALUE FOR DAY 0 OF AMORTIZATION

            '1 .INSERT ALL AMORTIZATION (INCLUDING DAY 0)

            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            ' Row 0 is dated on the grant date and carries only the starting balance, giving the
            ' schedule its opening line.
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", loan_amount)
            cmd.ExecuteNonQuery()


            ' var_15th picks which half of the month the next SEMI-MONTHLY date falls on. It
            ' starts on the 15th when the first payment day is 15 or earlier, and it flips after
            ' every row.
            Dim var_15th As Boolean = False
            If day_payment <= 15 Then
                var_15th = True
            End If
            ' Day 31 is tried first. Months that lack it fall back to their last day.
            Dim from_15th As String = "15"
            Dim from_30th As String = "31"
            ' flag_bimonth is True only while the first row is built, so the first SEMI-MONTHLY
            ' date stays in the first-payment month.
            Dim flag_bimonth As Boolean = True

            ' If the number of payments is 0, the loop body never runs. Only row 0 is then
            ' written, and the loan record is not updated before the commit.
            For i = 1 To jnumber_payment


                ' The final installment is handled on its own and ends the loop. With a single
                ' payment the date is not stepped, so it falls on the first-payment date.
                ' Otherwise, outside SEMI-MONTHLY, the first installment falls on the first-payment
                ' date and each later one is one step after the previous date.
                If i = jnumber_payment Then

                    ' The steps in this block repeat the loop's date stepping below, because the
                    ' final row exits before reaching it.
                    If jnumber_payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                date_payment = date_payment.AddDays(1)
                            Case "MONTHLY"
                                date_payment = date_payment.AddMonths(1)
                                ' The original payment day is rebuilt after AddMonths so it does
                                ' not drift. Starting Jan 31, AddMonths gives Feb 28; "02-31" is
                                ' rejected, so the last day of February is used. From there
                                ' AddMonths gives Mar 28, and "03-31" restores Mar 31.
                                Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & day_payment & "-" & Year(date_payment).ToString
                                If Not IsDateMdy(str_date) Then

                                    str_date = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                    Dim new_date As Date = ToDateMdy(str_date)
                                    new_date = new_date.AddMonths(1)
                                    new_date = new_date.AddDays(-1)
                                    date_payment = new_date

                                Else
                                    ' The month-first String is read month first whatever the
                                    ' regional format, as with IsDateMdy and ToDateMdy above.
                                    date_payment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & day_payment & "-" & Year(date_payment).ToString)
                                End If
                            Case "WEEKLY"
                                date_payment = date_payment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                'MODIFY JUNE 25, 2008
                                If var_15th = True Then
                                    'Changed February 22, 2008.
                                    Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & from_15th & "-" & Year(date_payment).ToString
                                    Dim new_date As Date = ToDateMdy(str_date)
                                    ' flag_bimonth is always False by now when more than one
                                    ' payment exists, because the first row cleared it. The month
                                    ' is therefore advanced.
                                    If flag_bimonth = False Then
                                        new_date = new_date.AddMonths(1)
                                    End If
                                    date_payment = new_date
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & from_30th & "-" & Year(date_payment).ToString) Then

                                        Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                        Dim new_date As Date = ToDateMdy(str_date)

                                        If flag_bimonth = False Then
                                            new_date = new_date.AddMonths(1)
                                        End If
                                        new_date = new_date.AddDays(-1)
                                        date_payment = new_date
                                    Else
                                        Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & from_30th & "-" & Year(date_payment).ToString
                                        Dim new_date As Date = ToDateMdy(str_date)
                                        date_payment = new_date
                                    End If
                                End If
                            Case "QUARTERLY"
                                date_payment = date_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                date_payment = date_payment.AddMonths(6)
                            Case "ANNUAL"
                                date_payment = date_payment.AddMonths(12)
                            Case "LUMPSUM"
                                ' Each LUMPSUM step adds jterms days.
                                date_payment = date_payment.AddDays(jterms)
                        End Select
                    End If
                    '----------

                    'computation of balance ------------------------------
                    'remove the service fee computation to computation of the balance

                    If jservice_fee_check = True Then
                        ' The final principal is cut by however much a regular row would overshoot
                        ' the remaining balance. From 11300, five rows of 1883.34 leave 1883.30.
                        ' The principal becomes 1666.67 - (1883.34 - 1883.30) = 1666.63, so the
                        ' balance ends at 0 and the row is 1883.30.
                        principal_paid = Math.Round(principal_paid - ((principal_paid + int_paid + service_fee_amount) - loan_amount), 2)
                        loan_amount = Math.Round(loan_amount - principal_paid - int_paid - service_fee_amount, 2)
                        amort_amount = Math.Round(principal_paid + int_paid + service_fee_amount, 2)
                    Else
                        ' The same adjustment without the fee. For 10000 over 6 rows of 1666.67,
                        ' 1666.65 remains, so the last principal becomes 1666.65 and the balance
                        ' becomes 0.
                        principal_paid = Math.Round(principal_paid - ((principal_paid + int_paid) - loan_amount), 2)
                        loan_amount = Math.Round(loan_amount - principal_paid - int_paid, 2)
                        amort_amount = Math.Round(principal_paid + int_paid, 2)
                    End If

                    '-----------------------------------------------------
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(date_payment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", amort_amount)
                    ' service is the per-installment fee, or 0 when the fee is not amortized.
                    cmd.Parameters.AddWithValue("@service", service_fee_amount)
                    cmd.Parameters.AddWithValue("@interest", int_paid)
                    cmd.Parameters.AddWithValue("@principal", principal_paid)
                    cmd.Parameters.AddWithValue("@balance", loan_amount)
                    cmd.ExecuteNonQuery()

                    ' The last row's date is saved on the loan as its maturity.
                    Dim date_last_payment As Date = date_payment
                    ' The loan row is matched on idloan alone.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                    ' These are the regular installment figures set before the loop, not the
                    ' adjusted final ones.
                    cmd.Parameters.AddWithValue("@amortization", jtotal_amortization)
                    cmd.Parameters.AddWithValue("@principal", jprincipal_paid)
                    cmd.Parameters.AddWithValue("@interest", jint_paid)
                    cmd.Parameters.AddWithValue("@service_fee", service_fee_amount)
                    cmd.Parameters.AddWithValue("@maturity", Format(date_last_payment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", addon)
                    cmd.Parameters.AddWithValue("@deducted", deducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()
                    ' If the form was shown with ShowDialog, this lets it close with OK once the
                    ' method returns.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    ' Exit For skips the common row code below, which would otherwise insert a
                    ' second row for this pay_order.
                    Exit For
                End If

                ' For other modes the first row uses the first-payment date as picked, and later
                ' rows step from the previous date. SEMI-MONTHLY steps even the first row so it
                ' lands on the 15th or the month end.
                If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    '----------
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            date_payment = date_payment.AddDays(1)
                        Case "MONTHLY"
                            date_payment = date_payment.AddMonths(1)

                            ' The original payment day is restored, falling back to the month's
                            ' last day when the month lacks that day, as in the final-row branch.
                            Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & day_payment & "-" & Year(date_payment).ToString
                            If Not IsDateMdy(str_date) Then
                                str_date = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                Dim new_date As Date = ToDateMdy(str_date)
                                new_date = new_date.AddMonths(1)
                                new_date = new_date.AddDays(-1)
                                date_payment = new_date
                            Else
                                date_payment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & day_payment & "-" & Year(date_payment).ToString)
                            End If
                        Case "WEEKLY"
                            date_payment = date_payment.AddDays(7)
                        ' Trace with a first payment on Jan 10: row 1 falls on Jan 15 and row 2 on
                        ' Jan 31. Row 3 is the 15th of January plus a month, Feb 15. For row 4,
                        ' "02-31" fails, so Feb 1 plus a month minus a day gives the end of
                        ' February.
                        Case "SEMI-MONTHLY"
                            'MODIFY JUNE 25, 2008
                            If var_15th = True Then
                                'Changed February 22, 2008.
                                Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & from_15th & "-" & Year(date_payment).ToString
                                Dim new_date As Date = ToDateMdy(str_date)
                                If flag_bimonth = False Then
                                    new_date = new_date.AddMonths(1)
                                End If
                                date_payment = new_date
                                'End 2008 02 21

                            Else
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & from_30th & "-" & Year(date_payment).ToString) Then

                                    Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                    Dim new_date As Date = ToDateMdy(str_date)

                                    ' Adding a month to the first day and then subtracting a day
                                    ' gives the last day of the current month, for example Apr 30
                                    ' from Apr 1.
                                    new_date = new_date.AddMonths(1)

                                    new_date = new_date.AddDays(-1)
                                    date_payment = new_date
                                Else
                                    Dim str_date As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & from_30th & "-" & Year(date_payment).ToString
                                    Dim new_date As Date = ToDateMdy(str_date)
                                    date_payment = new_date
                                End If
                            End If
                        Case "QUARTERLY"
                            date_payment = date_payment.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            date_payment = date_payment.AddMonths(6)
                        Case "ANNUAL"
                            date_payment = date_payment.AddMonths(12)
                        Case "LUMPSUM"
                            ' Each LUMPSUM step adds jterms days, as in the final-row branch.
                            date_payment = date_payment.AddDays(jterms)
                    End Select
                End If

                ' The fee is 0 when not amortized, so this single formula serves both cases. The
                ' balance drops by the full row amount each time.
                amort_amount = Math.Round(principal_paid + int_paid + service_fee_amount, 2)
                loan_amount = Math.Round(loan_amount - principal_paid - int_paid - service_fee_amount, 2)

                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", i)
                cmd.Parameters.AddWithValue("@date_payment", Format(date_payment, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", amort_amount)
                cmd.Parameters.AddWithValue("@service", service_fee_amount)
                cmd.Parameters.AddWithValue("@interest", int_paid)
                cmd.Parameters.AddWithValue("@principal", principal_paid)
                cmd.Parameters.AddWithValue("@balance", loan_amount)
                cmd.ExecuteNonQuery()

                ' The half of the month alternates after every row. It is only read by
                ' SEMI-MONTHLY.
                If var_15th = True Then
                    var_15th = False
                Else
                    var_15th = True
                End If

                ' The flag is cleared once, so every SEMI-MONTHLY step after the first advances
                ' the month.
                If flag_bimonth = True Then
                    flag_bimonth = False
                End If
            Next
            ' The commit is reached only if every statement above succeeded. Any exception goes to
            ' the Catch instead.
            cmd.CommandText = "COMMIT"
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()

            ' FillData_Amortization runs only after the commit.
            FillData_Amortization()

            ' amort_amount now holds the final, adjusted installment, which can differ by cents
            ' from jtotal_amortization, the regular installment saved to the loan.
            TextBoxAmortization.Text = FormatNumber(jtotal_amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(jprincipal_paid, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(jint_paid, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' This shows the per-installment fee, not the total fee, and 0 when the fee is not
            ' amortized.
            TextBoxServiceFee.Text = FormatNumber(service_fee_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' After the final row, date_payment is that row's date, the same one saved as
            ' maturity.
            DateTimePickerMaturityDate.Value = date_payment

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' The rollback is wrapped in its own Try so that a failure during rollback does not
            ' hide the original error message shown next.
            Try
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed here. The shared connection myConn stays open.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
