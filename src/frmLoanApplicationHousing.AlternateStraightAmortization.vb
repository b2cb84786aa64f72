' Rebuilds the straight-line payment schedule of one loan in the amort table, then writes the
' resulting figures back to the loan row and to the form. The whole rebuild runs between START
' TRANSACTION and COMMIT on the shared connection myConn, and it begins by deleting the loan's
' existing rows, so an exception anywhere in the Try sends a ROLLBACK instead. Per-instalment
' amounts are worked out once, with interest either deducted in advance or added on. A pay_order 0
' row then holds the opening balance, and one row per instalment follows, with dates stepped by
' the payment mode. The last instalment absorbs rounding and also triggers the loan-row update.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    Private Sub CalculateAmort_Straight_ORIG2()

        ' One command object is reused for every statement, with its parameters cleared before
        ' each use, and it is disposed in Finally.
        Dim cmd As MySqlCommand = New MySqlCommand
        Dim PaymentAmount As Double = 0, intDateOfMonth As Integer = 0

            Try
                Me.Cursor = Cursors.WaitCursor

                'date granted
                Dim dtgranted As Date
                dtgranted = DateTimePickerDateGranted.Value

                'first payment 
                Dim dtfirstpayment As Date
                dtfirstpayment = DateTimePickerFirstPayment.Value
                ' intDateOfMonth is the day that every MONTHLY date is pinned back to. A value of
                ' 15 or less also starts SEMI-MONTHLY schedules on the 15th rather than at the
                ' month end.
                intDateOfMonth = dtfirstpayment.Day

                ' START TRANSACTION and the DELETE run before any text field is read with CDbl, so
                ' a non-numeric entry later throws into the Catch, and its ROLLBACK brings the
                ' deleted rows back.
                cmd.Connection = myConn
                cmd.CommandText = "START TRANSACTION"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.ExecuteNonQuery()

                'computation start here
                Dim BalOfLoan As Double = CDbl(TextBoxLoanAmount.Text)
                Dim LoanAmount As Double = 0
                Dim IntDeductAmt As Double = 0
                Dim monthly_interest As Double = 0
                ' The percentage becomes a fraction rounded to four places, so 1.2345 becomes
                ' 0.0123 and any finer digits are dropped.
                Dim IntRate As Double = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
                Dim PrinAmort As Double = 0
                Dim addOnPayment As String = "", DeductedPayment As String = ""
                ' ServFeeRate is also a fraction. The total fee is the loan amount times this
                ' rate, and it is later split evenly over the payments.
                Dim ServFeeRate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100, ServFeeAmount As Double = 0

                Dim amount_item_loan As Double = CDbl(TextBoxLoanAmount.Text)
                Dim amount_terms As Double = CDbl(TextBoxTerms.Text)
                ' amount_payment is the instalment count, the divisor for every per-instalment
                ' figure and the upper bound of the loop below.
                Dim amount_payment As Double = CDbl(TextBoxNumberPayment.Text)
                Dim amount_serv_amort As Boolean = CheckBoxServiceFeeAmortize.Checked

                Dim amount_amort As Double = 0, amount_principal As Double = 0
                Dim amount_interest As Double = 0
                Dim amount_serv_fee As Double = 0

                ' When this option is checked, interest is computed for the whole term and taken
                ' up front; otherwise it is added on and spread over the instalments.
                If RadioButtonDeductedInAdvance1.Checked = True Then

                    ' The mode text picks the interest formula. DAILY and LUMPSUM make the rate
                    ' yearly (times 12) over a 360-day year, so 100,000 at 2% for 90 terms gives
                    ' 100,000 × 0.02 × 12 × 90 / 360 = 6,000. QUARTERLY, SEMI-ANNUAL and ANNUAL
                    ' multiply by a further 12, and the other three use rate times terms. An
                    ' unlisted mode leaves IntDeductAmt at zero.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            IntDeductAmt = amount_item_loan * IntRate * (12) * (amount_terms / 360)
                        Case "MONTHLY"
                            IntDeductAmt = amount_item_loan * IntRate * amount_terms
                        Case "WEEKLY"
                            IntDeductAmt = amount_item_loan * IntRate * amount_terms
                        Case "SEMI-MONTHLY"
                            IntDeductAmt = amount_item_loan * IntRate * amount_terms
                        Case "QUARTERLY"
                            IntDeductAmt = amount_item_loan * IntRate * amount_terms * 12
                        Case "SEMI-ANNUAL"
                            IntDeductAmt = amount_item_loan * IntRate * amount_terms * 12
                        Case "ANNUAL"
                            IntDeductAmt = amount_item_loan * IntRate * amount_terms * 12
                        Case "LUMPSUM"
                            IntDeductAmt = amount_item_loan * IntRate * (12) * (amount_terms / 360)
                    End Select

                    ' Interest is taken up front, so instalments carry no interest and the
                    ' balance starts at the loan amount, plus the whole service fee when it is
                    ' amortized. amount_interest is only the
                    ' per-instalment share kept on the loan row, e.g. 14,400 over 12 payments is
                    ' 1,200.
                    monthly_interest = 0
                    PrinAmort = Math.Round(amount_item_loan / CDbl(TextBoxNumberPayment.Text), 2)

                    PaymentAmount = Math.Round(PrinAmort + monthly_interest, 2)
                    addOnPayment = "0"
                    DeductedPayment = "1"

                    amount_amort = PaymentAmount
                    amount_principal = PrinAmort
                    amount_interest = Math.Round(IntDeductAmt / amount_payment, 2)
                    ' The fee share per instalment is the total fee divided by the count: 100,000
                    ' with a 2% fee over 12 payments gives 2,000 / 12 = 166.67.
                    ServFeeAmount = Math.Round((amount_item_loan * ServFeeRate) / amount_payment, 2)
                    amount_serv_fee = ServFeeAmount

                    If amount_serv_amort = True Then
                        PaymentAmount = Math.Round(PrinAmort + monthly_interest + ServFeeAmount, 2)
                        amount_amort = PaymentAmount
                        ' The balance starts at the loan plus the whole fee, e.g. 100,000 + 2,000
                        ' = 102,000; interest stays out because it was already deducted.
                        BalOfLoan = Math.Round(amount_item_loan + (amount_item_loan * ServFeeRate), 2)
                    End If

                    ' Zeroing happens after the share was copied to amount_serv_fee, so the rows
                    ' inserted below and the loan row's service_fee get 0, and BalOfLoan stays at
                    ' the bare loan amount.
                    If amount_serv_amort = False Then
                        ServFeeAmount = 0
                    End If

                Else

                    ' IntRate is annual here. MONTH terms become years rounded to two places, so
                    ' 18 becomes 1.5 and 10 becomes 0.83. DAY terms use a 360-day year. Example:
                    ' 100,000 at 12% gives 18,000 for 18 months and 3,000 for 90 days. Any other
                    ' interest_type is a rate per term unit.
                    If interest_type = "YEAR" Then
                        ' A terms_type other than these three leaves IntDeductAmt at zero.
                        Select Case (terms_type)
                            Case "YEAR"

                                IntDeductAmt = Math.Round(((amount_item_loan * IntRate) * amount_terms), 2)

                            Case "MONTH"

                                ' amount_terms is overwritten here with the year value, and the
                                ' LUMPSUM date steps further down read this overwritten value.
                                amount_terms = Math.Round(amount_terms / 12, 2)
                                IntDeductAmt = Math.Round(((amount_item_loan * IntRate) * amount_terms), 2)

                            Case "DAY"

                                amount_terms = Math.Round(amount_terms, 0)
                                IntDeductAmt = Math.Round(((amount_item_loan * IntRate) * (amount_terms / 360)), 2)

                        End Select
                    Else
                        IntDeductAmt = Math.Round(((amount_item_loan * IntRate) * amount_terms), 2)
                    End If

                    ' In the add-on example, 100,000 at 12% for 18 months gives 18,000 interest.
                    ' Over 18 payments that is 1,000 interest and 5,555.56 principal per
                    ' instalment.
                    monthly_interest = Math.Round(IntDeductAmt / amount_payment, 2)
                    PrinAmort = Math.Round(amount_item_loan / amount_payment, 2)
                    ServFeeAmount = Math.Round((amount_item_loan * ServFeeRate) / amount_payment, 2)
                    amount_serv_fee = ServFeeAmount

                    If amount_serv_amort = True Then
                        PaymentAmount = Math.Round(PrinAmort + monthly_interest + ServFeeAmount, 2)
                        ' The opening balance is everything to be repaid: in the example above,
                        ' 100,000 + 18,000 = 118,000, plus the whole fee when it is amortized.
                        BalOfLoan = Math.Round(amount_item_loan + IntDeductAmt + (amount_item_loan * ServFeeRate), 2)
                    Else
                        PaymentAmount = Math.Round(PrinAmort + monthly_interest, 2)
                        BalOfLoan = Math.Round(amount_item_loan + IntDeductAmt, 2)
                    End If

                    ' The two flags are stored as the strings "1" and "0" in the loan row's addon
                    ' and deducted columns.
                    addOnPayment = "1"
                    DeductedPayment = "0"

                    amount_amort = PaymentAmount
                    amount_principal = PrinAmort
                    amount_interest = monthly_interest

                    If amount_serv_amort = False Then
                        ServFeeAmount = 0
                    End If

                End If

                ' LoanAmount keeps the opening balance because BalOfLoan is reduced row by row in
                ' the loop. It becomes total_loan_amount and the displayed total.
                LoanAmount = BalOfLoan

                'INSERT TO TABLE AMORT (INSERT AT BEGINNING BALANCE)
                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
                ' The pay_order 0 row is dated at the grant date and carries only the opening
                ' balance, with amount, interest and principal written as '0'.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@balance", BalOfLoan)
                cmd.ExecuteNonQuery()

                ' SemiType1 decides whether the next SEMI-MONTHLY date goes to the 15th (True) or
                ' to the month end (False), and it flips after each regular row.
                Dim SemiType1 As Boolean = False

                If intDateOfMonth <= 15 Then
                    SemiType1 = True
                End If

                Dim BeginSemiDate As String = "15"
                Dim EndSemiDate As String = "31"
                ' Semi_Date is True only while row 1 is built. Once it is False, a move to the
                ' 15th also moves one month forward, because the month of the current date already
                ' had its 15th.
                Dim Semi_Date As Boolean = True

                ' The loop writes rows 1 to amount_payment and leaves by Exit For on the last one.
                ' With zero payments its body never runs, so only the opening row is committed and
                ' the loan row is left unchanged.
                For i As Integer = 1 To amount_payment

                    ' The last instalment has its own branch so that it can close the balance
                    ' exactly and update the loan row.
                    If i = amount_payment Then
                        ' With a single payment the date is not stepped, so for every mode that
                        ' payment falls on the first-payment date.
                        If amount_payment > 1 Then
                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    dtfirstpayment = dtfirstpayment.AddDays(1)
                                Case "MONTHLY"
                                    dtfirstpayment = dtfirstpayment.AddMonths(1)
                                    ' Same stepping as the regular rows below. Each date string is
                                    ' built month-day-year and read so whatever the regional
                                    ' format.
                                    If Not IsDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & intDateOfMonth & "-" & Year(dtfirstpayment).ToString) Then
                                        Dim tempdate_month As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-01-" & Year(dtfirstpayment).ToString)
                                        tempdate_month = tempdate_month.AddMonths(1)
                                        tempdate_month = tempdate_month.AddDays(-1)
                                        dtfirstpayment = tempdate_month
                                    Else
                                        dtfirstpayment = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & intDateOfMonth & "-" & Year(dtfirstpayment).ToString)
                                    End If
                                Case "WEEKLY"
                                    dtfirstpayment = dtfirstpayment.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    If SemiType1 = True Then
                                        Dim tempdate As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & BeginSemiDate & "-" & Year(dtfirstpayment).ToString)
                                        If Semi_Date = False Then
                                            tempdate = tempdate.AddMonths(1)
                                        End If
                                        dtfirstpayment = tempdate
                                    Else
                                        If Not IsDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & EndSemiDate & "-" & Year(dtfirstpayment).ToString) Then
                                            Dim tempdate As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-01-" & Year(dtfirstpayment).ToString)
                                            If Semi_Date = False Then
                                                tempdate = tempdate.AddMonths(1)
                                            End If
                                            tempdate = tempdate.AddDays(-1)
                                            dtfirstpayment = tempdate
                                        Else
                                            Dim tempdate As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & EndSemiDate & "-" & Year(dtfirstpayment).ToString)
                                            dtfirstpayment = tempdate
                                        End If
                                    End If
                                Case "QUARTERLY"
                                    dtfirstpayment = dtfirstpayment.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    dtfirstpayment = dtfirstpayment.AddMonths(6)
                                Case "ANNUAL"
                                    dtfirstpayment = dtfirstpayment.AddMonths(12)
                                Case "LUMPSUM"
                                    ' LUMPSUM steps by amount_terms days, which is the value left
                                    ' after any MONTH-to-years rounding above.
                                    dtfirstpayment = dtfirstpayment.AddDays(amount_terms)
                            End Select
                        End If

                        If amount_serv_amort = True Then
                            ' Algebraically this sets the principal to the remaining balance minus
                            ' interest and fee, so the balance ends at 0 and all rounding lands on
                            ' this row. Example: 100,000 deducted over 3 payments uses 33,333.33
                            ' twice and leaves 33,333.34, which becomes the last principal and
                            ' payment.
                            PrinAmort = Math.Round(PrinAmort - ((PrinAmort + monthly_interest + ServFeeAmount) - BalOfLoan), 2)
                            BalOfLoan = Math.Round(BalOfLoan - PrinAmort - monthly_interest - ServFeeAmount, 2)
                            PaymentAmount = Math.Round(PrinAmort + monthly_interest + ServFeeAmount, 2)
                        Else
                            PrinAmort = Math.Round(PrinAmort - ((PrinAmort + monthly_interest) - BalOfLoan), 2)
                            BalOfLoan = Math.Round(BalOfLoan - PrinAmort - monthly_interest, 2)
                            PaymentAmount = Math.Round(PrinAmort + monthly_interest, 2)
                        End If

                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                        cmd.Parameters.AddWithValue("@pay_order", i)
                        cmd.Parameters.AddWithValue("@date_payment", Format(dtfirstpayment, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", PaymentAmount)
                        cmd.Parameters.AddWithValue("@service", ServFeeAmount)
                        cmd.Parameters.AddWithValue("@interest", monthly_interest)
                        cmd.Parameters.AddWithValue("@principal", PrinAmort)
                        cmd.Parameters.AddWithValue("@balance", BalOfLoan)
                        cmd.ExecuteNonQuery()

                        ' The maturity date is the date of the last instalment.
                        Dim dtmaturity As Date = dtfirstpayment

                        ' This update is reached only on the last instalment. It writes
                        ' LoanAmount, the maturity date and the per-instalment figures fixed
                        ' before the loop, and it is keyed by idloan alone.
                        cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@total_loan_amount", LoanAmount)
                        cmd.Parameters.AddWithValue("@amortization", amount_amort)
                        cmd.Parameters.AddWithValue("@principal", amount_principal)
                        cmd.Parameters.AddWithValue("@interest", amount_interest)
                        cmd.Parameters.AddWithValue("@service_fee", ServFeeAmount)
                        cmd.Parameters.AddWithValue("@maturity", Format(dtmaturity, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@addon", addOnPayment)
                        cmd.Parameters.AddWithValue("@deducted", DeductedPayment)
                        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                        cmd.ExecuteNonQuery()

                        ' When the form is shown with ShowDialog, setting DialogResult hides it
                        ' once the handler returns; the commit and display code below still run
                        ' first.
                        DialogResult = DialogResult.OK

                        Exit For
                    Else

                        ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves
                        ' it to the 15th or the month end.
                        If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    dtfirstpayment = dtfirstpayment.AddDays(1)
                                Case "MONTHLY"
                                    dtfirstpayment = dtfirstpayment.AddMonths(1)
                                    ' Re-pinning to intDateOfMonth stops month-end schedules from
                                    ' drifting. From 31 Jan the next dates are the last day of
                                    ' February and then 31 Mar, whereas AddMonths alone would
                                    ' carry the 28th or 29th forward.
                                    If Not IsDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & intDateOfMonth & "-" & Year(dtfirstpayment).ToString) Then
                                        Dim tempdate_month As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-01-" & Year(dtfirstpayment).ToString)
                                        tempdate_month = tempdate_month.AddMonths(1)
                                        tempdate_month = tempdate_month.AddDays(-1)
                                        dtfirstpayment = tempdate_month
                                    Else
                                        dtfirstpayment = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & intDateOfMonth & "-" & Year(dtfirstpayment).ToString)
                                    End If
                                Case "WEEKLY"
                                    dtfirstpayment = dtfirstpayment.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    If SemiType1 = True Then
                                        ' Trace for a first payment on 10 Jan: row 1 goes to 15
                                        ' Jan, row 2 to 31 Jan, row 3 to 15 Feb and row 4 to the
                                        ' last day of February.
                                        Dim tempdate As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & BeginSemiDate & "-" & Year(dtfirstpayment).ToString)
                                        If Semi_Date = False Then
                                            tempdate = tempdate.AddMonths(1)
                                        End If
                                        dtfirstpayment = tempdate
                                    Else
                                        ' For a start after the 15th, e.g. 20 Feb, row 1 goes to
                                        ' the last day of February. An invalid 31st is replaced by
                                        ' the 1st of the month, plus one month, minus one day.
                                        If Not IsDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & EndSemiDate & "-" & Year(dtfirstpayment).ToString) Then
                                            Dim tempdate As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-01-" & Year(dtfirstpayment).ToString)
                                            tempdate = tempdate.AddMonths(1)
                                            tempdate = tempdate.AddDays(-1)
                                            dtfirstpayment = tempdate
                                        Else
                                            Dim tempdate As Date = ToDateMdy(Strings.Right("00" & Month(dtfirstpayment).ToString, 2) & "-" & EndSemiDate & "-" & Year(dtfirstpayment).ToString)
                                            dtfirstpayment = tempdate
                                        End If
                                    End If
                                Case "QUARTERLY"
                                    dtfirstpayment = dtfirstpayment.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    dtfirstpayment = dtfirstpayment.AddMonths(6)
                                Case "ANNUAL"
                                    dtfirstpayment = dtfirstpayment.AddMonths(12)
                                Case "LUMPSUM"
                                    dtfirstpayment = dtfirstpayment.AddDays(amount_terms)
                            End Select
                        End If

                        ' Regular rows take the full instalment off a balance that already
                        ' includes the interest and any amortized fee, so the balance falls by the
                        ' payment amount each row.
                        PaymentAmount = Math.Round(PrinAmort + monthly_interest + ServFeeAmount, 2)
                        BalOfLoan = Math.Round(BalOfLoan - PrinAmort - monthly_interest - ServFeeAmount, 2)

                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                        cmd.Parameters.AddWithValue("@pay_order", i)
                        cmd.Parameters.AddWithValue("@date_payment", Format(dtfirstpayment, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", PaymentAmount)
                        cmd.Parameters.AddWithValue("@service", ServFeeAmount)
                        cmd.Parameters.AddWithValue("@interest", monthly_interest)
                        cmd.Parameters.AddWithValue("@principal", PrinAmort)
                        cmd.Parameters.AddWithValue("@balance", BalOfLoan)
                        cmd.ExecuteNonQuery()

                        ' Flipping after each row alternates SEMI-MONTHLY dates between the 15th
                        ' and the month end; the other modes ignore this flag.
                        If SemiType1 = True Then
                            SemiType1 = False
                        Else
                            SemiType1 = True
                        End If

                        ' Semi_Date changes once, after the first row, and stays False from then
                        ' on.
                        If Semi_Date = True Then
                            Semi_Date = False
                        End If

                    End If
                Next

                ' The COMMIT makes the delete, the opening row, every instalment and the loan
                ' update permanent together.
                cmd.Parameters.Clear()
                cmd.CommandText = "COMMIT"
                cmd.ExecuteNonQuery()

                ' The refresh and the field updates run only after the COMMIT has succeeded; an
                ' error in the COMMIT goes to the Catch instead.
                FillData_Amortization()

                ' amount_amort is the regular instalment stored on the loan row; PaymentAmount
                ' holds the last, adjusted one. ServFeeAmount is zero when the fee is not
                ' amortized.
                TextBoxAmortization.Text = FormatNumber(amount_amort, 2, TriState.True, TriState.True)
                TextBoxPrincipal.Text = FormatNumber(amount_principal, 2, TriState.True, TriState.True)
                TextBoxInterest.Text = FormatNumber(amount_interest, 2, TriState.True, TriState.True)
                TextBoxServiceFee.Text = FormatNumber(ServFeeAmount, 2, TriState.True, TriState.True)
                TextBoxTotalLoanAmount.Text = FormatNumber(LoanAmount, 2, TriState.True, TriState.True)
                ' dtfirstpayment now holds the last instalment date, the same value that was
                ' written as maturity.
                DateTimePickerMaturityDate.Value = dtfirstpayment
                MsgBox("Amortization created successfully.", vbInformation, Me.Text)


            Catch ex As Exception
                Try
                    ' The ROLLBACK has its own Try with an empty Catch, so a second failure does
                    ' not replace the original error, whose message is shown next.
                    cmd.CommandText = "ROLLBACK"
                    cmd.Parameters.Clear()
                    cmd.ExecuteNonQuery()
                Catch
                End Try
                MsgBox(ex.Message)

            Finally
                cmd.Dispose()
                ' The cursor is restored whether or not the rebuild succeeded.
                Me.Cursor = Cursors.Default
            End Try
    End Sub

End Class
