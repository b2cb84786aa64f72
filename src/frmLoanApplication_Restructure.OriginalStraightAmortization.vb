' Rebuilds a loan's straight-line amortization schedule from the form's inputs and saves it in one
' database transaction on the shared connection. The routine deletes the loan's old schedule rows
' and works out per-payment principal, interest and service amounts from the mode, rate, term and
' count boxes. It then writes an opening row and one dated row per payment, and on the last
' payment updates the loan record. After the commit it refreshes the schedule grid and summary
' boxes; a failure rolls the work back and shows the error.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every statement runs through one command object on myConn, so its parameters are cleared
    ''' before each one. All rows share the running Balance: each payment row's balance is the
    ''' previous balance less that row's principal, interest and service parts.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        Dim CMD As New MySqlCommand
        Dim Amortization As Double = 0
        Dim dayint As Integer = 0

        Try
            Dim addon, deducted As String
            Dim dategrants, startpayments As Date
            Dim daypayment As String
            ' True while the next SEMI-MONTHLY date is the 15th and false while it is the month
            ' end; it flips after every row.
            Dim flag10mo15th As Boolean

            Dim maturitydate As Date
            Dim totalamortization, TotalLoanAmount, Loanamount, termvalue, numberpayment, Int, Prin, amortprin, Balance, serviceperpayment As Double
            Dim service As Boolean
            Dim serfeerate, servicefee, rate, amortint, Ser As Double
            Dim daypaymentsecondHalf As String
            ' True only until the first payment row is written, so SEMI-MONTHLY keeps payment 1 in
            ' the first-payment month and moves later 15ths into the next month.
            Dim monthpayment As Boolean

            Me.Cursor = Cursors.WaitCursor

            dategrants = DateTimePickerDateGranted.Value
            startpayments = DateTimePickerFirstPayment.Value
            ' The first payment's day of month, kept so MONTHLY dates can return to it after a
            ' short month.
            dayint = startpayments.Day
            CMD.Connection = myConn
            ' The transaction is plain SQL on the shared connection, so COMMIT or ROLLBACK covers
            ' a statement only if it runs on this same connection.
            CMD.CommandText = "START TRANSACTION"
            CMD.ExecuteNonQuery()
            ' The old rows are deleted before any text box is parsed, so a non-numeric entry
            ' raises only after the delete, and the Catch rolls the delete back.
            CMD.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@idloan", Loan_ID)
            CMD.Parameters.AddWithValue("@idproject", ProjectID)
            CMD.ExecuteNonQuery()
            Balance = CDbl(TextBoxLoanAmount.Text)
            TotalLoanAmount = 0
            servicefee = 0
            amortint = 0
            ' The rate becomes a fraction rounded to four places; for example, 1.23456 in the box
            ' gives 0.0123.
            rate = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            amortprin = 0
            addon = ""
            deducted = ""
            serfeerate = CDbl(TextBoxServiceFeeRate.Text) / 100
            Ser = 0


            Loanamount = CDbl(TextBoxLoanAmount.Text)
            termvalue = CDbl(TextBoxTerms.Text)
            numberpayment = CDbl(TextBoxNumberPayment.Text)
            service = CheckBoxServiceFeeAmortize.Checked
            totalamortization = 0
            Prin = 0
            Int = 0
            serviceperpayment = 0
            ' Deducted in advance: the charge held in servicefee is not spread into the schedule
            ' rows, whose interest is zero. It is only divided per payment into Int for the loan
            ' record.
            If RadioButtonDeductedInAdvance1.Checked = True Then
                ' The charge is loan × rate × term for MONTHLY, WEEKLY and SEMI-MONTHLY, and 12
                ' times that for QUARTERLY, SEMI-ANNUAL and ANNUAL. DAILY and LUMPSUM use loan ×
                ' rate × 12 × term / 360, so 10,000 at 0.02 with term 90 gives 600. Any other mode
                ' text leaves the charge at zero.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        servicefee = Loanamount * rate * CDbl(12) * (CDbl(termvalue) / 360)
                    Case "MONTHLY"
                        servicefee = Loanamount * rate * termvalue
                    Case "WEEKLY"
                        servicefee = Loanamount * rate * termvalue
                    Case "SEMI-MONTHLY"
                        servicefee = Loanamount * rate * termvalue
                    Case "QUARTERLY"
                        servicefee = Loanamount * rate * termvalue * 12
                    Case "SEMI-ANNUAL"
                        servicefee = Loanamount * rate * termvalue * 12
                    Case "ANNUAL"
                        servicefee = Loanamount * rate * termvalue * 12
                    Case "LUMPSUM"
                        servicefee = Loanamount * rate * CDbl(12) * (CDbl(termvalue) / 360)
                End Select
                amortint = 0
                ' Each principal is rounded to cents, so the rows may not add up to the loan
                ' exactly; the final row absorbs the difference.
                amortprin = Math.Round(Loanamount / CDbl(TextBoxNumberPayment.Text), 2)

                Amortization = Math.Round(amortprin + amortint, 2)
                addon = "0"
                deducted = "1"
                totalamortization = Amortization
                Prin = amortprin
                Int = Math.Round(servicefee / numberpayment, 2)
                Ser = Math.Round((((Loanamount * serfeerate)) / numberpayment), 2)
                serviceperpayment = Ser
                ' With the service fee amortized, the opening balance holds the whole fee and each
                ' row pays its share Ser. Otherwise Ser is zeroed, so the rows carry principal
                ' only.
                If service = False Then
                    Ser = 0
                Else
                    Balance = Math.Round(Loanamount + (Loanamount * serfeerate), 2)
                    totalamortization = Math.Round(amortprin + Ser, 2)
                End If
            Else
                ' Add-on uses the same charge formulas but adds the charge to the opening balance
                ' and spreads it evenly over the rows' interest. Example: MONTHLY, 12,000 at 0.02,
                ' term 12, 12 payments and a 1% service rate give a charge of 2,880. That makes
                ' interest 240, principal 1,000 and service 10, for a payment of 1,250 on an
                ' opening balance of 15,000.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        servicefee = Loanamount * rate * CDbl(12) * (CDbl(termvalue) / 360)
                    Case "MONTHLY"
                        servicefee = Loanamount * rate * termvalue
                    Case "WEEKLY"
                        servicefee = Loanamount * rate * termvalue
                    Case "SEMI-MONTHLY"
                        servicefee = Loanamount * rate * termvalue
                    Case "QUARTERLY"
                        servicefee = Loanamount * rate * termvalue * 12
                    Case "SEMI-ANNUAL"
                        servicefee = Loanamount * rate * termvalue * 12
                    Case "ANNUAL"
                        servicefee = Loanamount * rate * termvalue * 12
                    Case "LUMPSUM"
                        servicefee = Loanamount * rate * CDbl(12) * (CDbl(termvalue) / 360)
                End Select

                amortint = Math.Round(servicefee / numberpayment, 2)
                amortprin = Math.Round(Loanamount / numberpayment, 2)
                Ser = Math.Round((((Loanamount * serfeerate)) / numberpayment), 2)
                serviceperpayment = Ser


                If service = True Then
                    Amortization = Math.Round(amortprin + amortint + Ser, 2)
                    Balance = Math.Round(Loanamount + servicefee + (Loanamount * serfeerate), 2)
                Else
                    Amortization = Math.Round(amortprin + amortint, 2)
                    Balance = Math.Round(Loanamount + servicefee, 2)
                End If

                ' These text flags are stored on the loan record to mark which method produced the
                ' schedule.
                addon = "1"
                deducted = "0"
                totalamortization = Amortization
                Prin = amortprin
                Int = amortint
                If service = False Then
                    Ser = 0
                End If
            End If
            ' The opening balance is kept as the loan's total before the loop starts reducing
            ' Balance.
            TotalLoanAmount = Balance

            ' Row 0 records only the opening balance on the grant date; its amounts are zero and
            ' the service column is not set.
            CMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance)" &
                " values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@idproject", ProjectID)
            CMD.Parameters.AddWithValue("@idloan", Loan_ID)
            CMD.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            CMD.Parameters.AddWithValue("@balance", Balance)
            CMD.ExecuteNonQuery()
            flag10mo15th = False
            ' A first payment on day 15 or earlier starts SEMI-MONTHLY on the 15th; a later day
            ' starts on the month end.
            If dayint <= 15 Then
                flag10mo15th = True
            End If
            daypayment = "15"
            daypaymentsecondHalf = "31"
            monthpayment = True
            ' Comparing the counter with numberpayment catches the last payment. That pass writes
            ' its own row and the loan update, then leaves the loop, so the shared insert below
            ' serves only the earlier payments.
            For i As Integer = 1 To CInt(numberpayment)
                If i = CDbl(numberpayment) Then
                    ' With a single payment the date stays the first-payment date, even for
                    ' SEMI-MONTHLY.
                    If numberpayment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                startpayments = startpayments.AddDays(1)
                            Case "MONTHLY"
                                startpayments = startpayments.AddMonths(1)
                                ' The date is rebuilt with the original day so it does not drift
                                ' after AddMonths clamps a short month. If that day does not
                                ' exist, the month's last day is used instead. Example: day 31 in
                                ' February gives Feb 28 or 29, and March returns to 31. The date
                                ' is built from its year, month and day numbers, so the regional
                                ' date order does not matter.
                                If dayint > Date.DaysInMonth(Year(startpayments), Month(startpayments)) Then
                                    maturitydate = New Date(Year(startpayments), Month(startpayments), 1)
                                    maturitydate = maturitydate.AddMonths(1)
                                    maturitydate = maturitydate.AddDays(-1)
                                    startpayments = maturitydate
                                Else
                                    startpayments = New Date(Year(startpayments), Month(startpayments), dayint)
                                End If
                            Case "WEEKLY"
                                startpayments = startpayments.AddDays(7)
                            Case "SEMI-MONTHLY"

                                ' Because monthpayment is already false by the last payment, a
                                ' 15th falls in the following month. A month end is the last day
                                ' of the current month, matching the steps for earlier payments.
                                If flag10mo15th = True Then
                                    maturitydate = New Date(Year(startpayments), Month(startpayments), CInt(daypayment))
                                    If monthpayment = False Then
                                        maturitydate = maturitydate.AddMonths(1)
                                    End If
                                    startpayments = maturitydate
                                Else
                                    ' A month shorter than 31 days takes its last day: the first
                                    ' of the month, plus one month, less one day. A start in
                                    ' April, for example, gives April 30.
                                    If CInt(daypaymentsecondHalf) > Date.DaysInMonth(Year(startpayments), Month(startpayments)) Then
                                        maturitydate = New Date(Year(startpayments), Month(startpayments), 1)
                                        If monthpayment = False Then
                                            maturitydate = maturitydate.AddMonths(1)
                                        End If
                                        maturitydate = maturitydate.AddDays(-1)
                                        startpayments = maturitydate
                                    Else
                                        maturitydate = New Date(Year(startpayments), Month(startpayments), CInt(daypaymentsecondHalf))
                                        startpayments = maturitydate
                                    End If
                                End If
                            Case "QUARTERLY"
                                startpayments = startpayments.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                startpayments = startpayments.AddMonths(6)
                            Case "ANNUAL"
                                startpayments = startpayments.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM advances the date by the term value taken as a number of
                                ' days.
                                startpayments = startpayments.AddDays(termvalue)

                        End Select
                    End If
                    If service = True Then
                        ' The last principal is adjusted so this row clears the remaining balance
                        ' exactly. Example: 10,000 over 3 payments with no interest or service has
                        ' a principal of 3,333.33 and leaves 3,333.34 after two rows. The last
                        ' principal becomes 3,333.33 − (3,333.33 − 3,333.34) = 3,333.34, and the
                        ' balance reaches 0.
                        amortprin = Math.Round(amortprin - ((amortprin + amortint + Ser) - Balance), 2)
                        Balance = Math.Round((Balance - amortprin - amortint - Ser), 2)
                        Amortization = Math.Round(amortprin + amortint + Ser, 2)
                    Else
                        amortprin = Math.Round(amortprin - ((amortprin + amortint) - Balance), 2)
                        Balance = Math.Round((Balance - amortprin - amortint), 2)
                        Amortization = Math.Round(amortprin + amortint, 2)
                    End If

                    CMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance)" &
                        " values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("@idproject", ProjectID)
                    CMD.Parameters.AddWithValue("@idloan", Loan_ID)
                    CMD.Parameters.AddWithValue("@pay_order", i)
                    CMD.Parameters.AddWithValue("@date_payment", Format(startpayments, "yyyy-MM-dd"))
                    CMD.Parameters.AddWithValue("@amount", Amortization)
                    CMD.Parameters.AddWithValue("@service", Ser)
                    CMD.Parameters.AddWithValue("@interest", amortint)
                    CMD.Parameters.AddWithValue("@principal", amortprin)
                    CMD.Parameters.AddWithValue("@balance", Balance)
                    CMD.ExecuteNonQuery()
                    ' The last payment date becomes the maturity stored on the loan.
                    maturitydate = startpayments
                    ' The loan record gets the opening balance, the per-payment figures computed
                    ' before the loop rather than the adjusted last row, and the method flags. Ser
                    ' is zero here when the fee is not amortized.
                    CMD.CommandText = "UPDATE loan l" &
                        " SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted" &
                        " WHERE l.idloan= @idloan"
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    CMD.Parameters.AddWithValue("@amortization", totalamortization)
                    CMD.Parameters.AddWithValue("@principal", Prin)
                    CMD.Parameters.AddWithValue("@interest", Int)
                    CMD.Parameters.AddWithValue("@service_fee", Ser)
                    CMD.Parameters.AddWithValue("@maturity", Format(maturitydate, "yyyy-MM-dd"))
                    CMD.Parameters.AddWithValue("@addon", addon)
                    CMD.Parameters.AddWithValue("@deducted", deducted)
                    CMD.Parameters.AddWithValue("@idloan", Loan_ID)
                    CMD.ExecuteNonQuery()
                    ' This is set only after the final row and the loan update are written; the
                    ' commit still follows after the loop.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                ElseIf (i > 1) OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    ' Every payment after the first is one period after the previous date. Payment 1
                    ' keeps the first-payment date, except SEMI-MONTHLY, which moves it to the 15th
                    ' or month end.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            startpayments = startpayments.AddDays(1)
                        ' The same day-keeping step as in the last-payment branch, applied to
                        ' every earlier payment.
                        Case "MONTHLY"
                            startpayments = startpayments.AddMonths(1)
                            If dayint > Date.DaysInMonth(Year(startpayments), Month(startpayments)) Then
                                maturitydate = New Date(Year(startpayments), Month(startpayments), 1)
                                maturitydate = maturitydate.AddMonths(1)
                                maturitydate = maturitydate.AddDays(-1)
                                startpayments = maturitydate
                            Else
                                startpayments = New Date(Year(startpayments), Month(startpayments), dayint)
                            End If
                        Case "WEEKLY"
                            startpayments = startpayments.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' Payment 1, while monthpayment is still true, lands on the 15th of
                            ' the first-payment month. Example: a first payment on March 3 gives
                            ' March 15, March 31, April 15, April 30.
                            If flag10mo15th = True Then
                                maturitydate = New Date(Year(startpayments), Month(startpayments), CInt(daypayment))
                                If monthpayment = False Then
                                    maturitydate = maturitydate.AddMonths(1)
                                End If
                                startpayments = maturitydate
                            Else
                                ' A first payment after the 15th starts on that month's last day.
                                ' Example: February 20 in a non-leap year gives February 28, then
                                ' March 15.
                                If CInt(daypaymentsecondHalf) > Date.DaysInMonth(Year(startpayments), Month(startpayments)) Then
                                    maturitydate = New Date(Year(startpayments), Month(startpayments), 1)
                                    maturitydate = maturitydate.AddMonths(1)
                                    maturitydate = maturitydate.AddDays(-1)
                                    startpayments = maturitydate
                                Else
                                    maturitydate = New Date(Year(startpayments), Month(startpayments), CInt(daypaymentsecondHalf))
                                    startpayments = maturitydate
                                End If
                            End If
                        Case "QUARTERLY"
                            startpayments = startpayments.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            startpayments = startpayments.AddMonths(6)
                        Case "ANNUAL"
                            startpayments = startpayments.AddMonths(12)
                        Case "LUMPSUM"
                            startpayments = startpayments.AddDays(termvalue)
                    End Select
                End If

                ' An earlier payment pays the even principal, interest and service. Ser and
                ' amortint are zero wherever a branch zeroed them, so the amount matches that
                ' branch's payment.
                Amortization = Math.Round(amortprin + amortint + Ser, 2)
                Balance = Math.Round((Balance - amortprin - amortint - Ser), 2)

                CMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance)" &
                    " values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@idproject", ProjectID)
                CMD.Parameters.AddWithValue("@idloan", Loan_ID)
                CMD.Parameters.AddWithValue("@pay_order", i)
                CMD.Parameters.AddWithValue("@date_payment", Format(startpayments, "yyyy-MM-dd"))
                CMD.Parameters.AddWithValue("@amount", Amortization)
                CMD.Parameters.AddWithValue("@service", Ser)
                CMD.Parameters.AddWithValue("@interest", amortint)
                CMD.Parameters.AddWithValue("@principal", amortprin)
                CMD.Parameters.AddWithValue("@balance", Balance)
                CMD.ExecuteNonQuery()
                ' The half-month flag flips after each row, so SEMI-MONTHLY dates alternate
                ' between the 15th and the month end.
                If flag10mo15th = True Then
                    flag10mo15th = False
                Else
                    flag10mo15th = True
                End If
                If monthpayment = True Then
                    monthpayment = False
                End If
            Next


            ' The commit is reached only after the delete, every row and the loan update have
            ' succeeded.
            CMD.CommandText = "COMMIT"
            CMD.Parameters.Clear()
            CMD.ExecuteNonQuery()
            ' The grid is refreshed from the committed rows before the summary boxes are filled.
            FillData_Amortization()


            ' The summary boxes show the per-payment figures from before the loop, with two
            ' decimals and digit grouping.
            TextBoxAmortization.Text = FormatNumber(totalamortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(Prin, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(Int, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(Ser, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' After the loop, startpayments holds the last payment date.
            DateTimePickerMaturityDate.Value = startpayments
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
        Catch ex As Exception
            Try
                ' A failed rollback is swallowed, so the user still sees the original error
                ' message.
                CMD.CommandText = "ROLLBACK"
                CMD.Parameters.Clear()
                CMD.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' This runs after both success and failure, releasing the command and restoring the
            ' cursor set at the start.
            CMD.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
