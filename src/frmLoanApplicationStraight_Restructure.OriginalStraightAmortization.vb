' Builds a straight-loan payment schedule for the loan identified by Loan_ID and ProjectID from
' the values entered on the form, and saves it. The method reads the amount, rate, term, payment
' count and payment mode. It splits each payment into principal, interest and service fee, then
' steps each payment date forward from the first-payment picker according to the mode. All
' database writes happen in one transaction on myConn: the loan's amort rows are replaced, and the
' loan record is updated when the last row is written. After the commit, the schedule view is
' refilled and the per-payment figures, total and maturity date are written back to the form.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    ' Creates the amortization data for straight loans
    ''' <summary>
    ''' Rebuilds the straight-loan schedule for Loan_ID. It deletes the existing amort rows, stores
    ''' a pay_order 0 row with the opening balance, then one row per payment. The last row absorbs
    ''' the rounding and also updates the loan totals. Running it again replaces the schedule
    ''' instead of adding to it.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        ' One command object runs every statement, including START TRANSACTION, COMMIT and
        ' ROLLBACK. This keeps them all on myConn's session, which is why Parameters.Clear comes
        ' before each new statement.
        Dim MyCommand As New MySqlCommand
        Dim total As Double = 0
        ' Anchor day taken from the first payment date. Monthly rows return to this day each
        ' month, and a value of 15 or less starts the semi-monthly cycle on the 15th.
        Dim paydate1 As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dateGrantedx As Date
            Dim paymentDate As Date
            Dim firstDate As Date

            Dim ModePayment15 As String
            Dim LoanID As String

            Dim Mode15 As Boolean
            Dim MaturityDate As Date

            Dim AddOn As String
            Dim Deducted As String

            dateGrantedx = DateTimePickerDateGranted.Value
            paymentDate = DateTimePickerFirstPayment.Value

            paydate1 = paymentDate.Day

            MyCommand.Connection = myConn

            ' The form's text is converted to Double here and below. Non-numeric input throws
            ' before the transaction starts and is handled by the Catch block.
            Dim balance As Double = TextBoxLoanAmount.Text
            Dim totalLoanAmt As Double = 0
            Dim interestAmt As Double = 0.0
            Dim interestPayment As Double = 0
            ' The rate becomes a fraction rounded to four places. For example, 2.5 becomes 0.025,
            ' and 1.23456 becomes 0.0123.
            Dim InterestPerAnnum As Double = Math.Round(TextBoxInterestRate.Text / 100, 4)
            Dim principalPayment As Double = 0
            AddOn = ""
            Deducted = ""
            Dim serviceFeeRate As Double = TextBoxServiceFeeRate.Text / 100
            Dim serviceFeeAmount As Double = 0
            Dim ctr As Integer
            Dim amt As Double = TextBoxLoanAmount.Text
            Dim term As Double = TextBoxTerms.Text
            Dim noPay As Double = TextBoxNumberPayment.Text
            ' Decides whether the service fee is charged in every row and included in the opening
            ' balance.
            Dim amortFee As Boolean = CheckBoxServiceFeeAmortize.Checked
            Dim AccumulatedAmort As Double = 0
            Dim AccumulatedPrin As Double = 0.0
            Dim AccumulatedInterest As Double = 0.0
            Dim TotalServiceFeeAmt As Double = 0.0

            MyCommand.CommandText = "START TRANSACTION"
            MyCommand.ExecuteNonQuery()
            MyCommand.Parameters.Clear()
            ' Deleting before inserting is what makes a rerun replace the schedule rather than
            ' duplicate pay_order values.
            MyCommand.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            MyCommand.Parameters.AddWithValue("@idloan", Loan_ID)
            MyCommand.Parameters.AddWithValue("@idproject", ProjectID)
            MyCommand.ExecuteNonQuery()

            ' Deducted in advance means interest is taken up front. Rows carry no interest and the
            ' balance is the loan amount plus any amortized fee.
            If RadioButtonDeductedInAdvance1.Checked = True Then

                ' The mode text must match exactly. Any other text leaves interestAmt at 0 and,
                ' later on, leaves the dates unchanged. With amt 12000, rate 0.02 and term 6,
                ' MONTHLY gives 1440; with term 90, DAILY gives 12000*0.02*12*0.25 = 720.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        interestAmt = amt * InterestPerAnnum * 12 * (term / 360)
                    Case "MONTHLY"
                        interestAmt = amt * InterestPerAnnum * term
                    Case "WEEKLY"
                        interestAmt = amt * InterestPerAnnum * term
                    Case "SEMI-MONTHLY"
                        interestAmt = amt * InterestPerAnnum * term
                    Case "QUARTERLY"
                        interestAmt = amt * InterestPerAnnum * term * 12
                    Case "SEMI-ANNUAL"
                        interestAmt = amt * InterestPerAnnum * term * 12
                    Case "ANNUAL"
                        interestAmt = amt * InterestPerAnnum * term * 12
                    Case "LUMPSUM"
                        interestAmt = amt * InterestPerAnnum * 12 * (term / 360)
                End Select

                interestPayment = 0
                ' Each row carries only principal, so the regular payment equals the loan amount
                ' divided by the number of payments.
                principalPayment = Math.Round(amt / TextBoxNumberPayment.Text, 2)
                total = Math.Round(principalPayment + interestPayment, 2)
                AddOn = "0"
                Deducted = "1"

                AccumulatedAmort = total
                AccumulatedPrin = principalPayment
                ' The loan record and the form still show a per-payment share of the up-front
                ' interest, even though the rows store zero interest.
                AccumulatedInterest = Math.Round(interestAmt / noPay, 2)
                ' The fee per payment is always computed; it is only cleared below when the fee is
                ' not amortized.
                serviceFeeAmount = Math.Round(amt * serviceFeeRate / noPay, 2)
                TotalServiceFeeAmt = serviceFeeAmount

                If amortFee = False Then
                    serviceFeeAmount = 0.0
                Else
                    ' Without an amortized fee, balance keeps the loan amount read from the form.
                    balance = Math.Round(amt + (amt * serviceFeeRate), 2)
                End If
                AccumulatedAmort = Math.Round(principalPayment + interestPayment + serviceFeeAmount, 2)

            Else

                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        interestAmt = amt * InterestPerAnnum * 12 * (term / 360)
                    Case "MONTHLY"
                        interestAmt = amt * InterestPerAnnum * term
                    Case "WEEKLY"
                        interestAmt = amt * InterestPerAnnum * term
                    Case "SEMI-MONTHLY"
                        interestAmt = amt * InterestPerAnnum * term
                    Case "QUARTERLY"
                        interestAmt = amt * InterestPerAnnum * term * 12
                    Case "SEMI-ANNUAL"
                        interestAmt = amt * InterestPerAnnum * term * 12
                    Case "ANNUAL"
                        interestAmt = amt * InterestPerAnnum * term * 12
                    Case "LUMPSUM"
                        interestAmt = amt * InterestPerAnnum * 12 * (term / 360)

                End Select


                ' Add-on case: interest is spread evenly across payments. For amt 12000,
                ' interestAmt 1440 and 6 payments, each row is 2000 principal plus 240 interest,
                ' for 2240.
                interestPayment = Math.Round(interestAmt / noPay, 2)
                principalPayment = Math.Round(amt / noPay, 2)
                serviceFeeAmount = Math.Round(amt * serviceFeeRate / noPay, 2)
                TotalServiceFeeAmt = serviceFeeAmount
                If amortFee = True Then
                    total = Math.Round(principalPayment + interestPayment + serviceFeeAmount, 2)
                    ' The opening balance includes all interest (and the fee, if amortized)
                    ' because every row subtracts the whole payment, not just the principal.
                    balance = Math.Round(amt + interestAmt + (amt * serviceFeeRate), 2)
                Else
                    total = Math.Round(principalPayment + interestPayment, 2)
                    balance = Math.Round(amt + interestAmt, 2)

                End If
                AddOn = "1"
                Deducted = "0"
                AccumulatedAmort = total
                AccumulatedPrin = principalPayment
                AccumulatedInterest = interestPayment
                ' The fee is cleared after total is set, so the rows and the loan record store
                ' zero service when the fee is not amortized.
                If amortFee = False Then
                    serviceFeeAmount = 0.0
                End If
            End If

            ' Keeps the opening balance for the loan record and the form before the loop reduces
            ' balance.
            totalLoanAmt = balance

            MyCommand.Parameters.Clear()
            ' Row 0 holds only the opening balance, dated the grant date; amount, interest and
            ' principal are zero.
            MyCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            MyCommand.Parameters.AddWithValue("@idproject", ProjectID)
            MyCommand.Parameters.AddWithValue("@idloan", Loan_ID)
            MyCommand.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            MyCommand.Parameters.AddWithValue("@balance", balance)
            MyCommand.ExecuteNonQuery()

            ' In the semi-monthly mode, z15 picks the next target: the 15th when True, the end of
            ' the month when False. It flips after each regular row.
            Dim z15 As Boolean = False
            If paydate1 <= 15 Then
                z15 = True
            End If
            ' These two strings are day-of-month parts used to build semi-monthly dates, "15" and
            ' "31".
            ModePayment15 = "15"
            LoanID = "31"

            ' True only until the first regular row has been written. While it is True, a
            ' semi-monthly step to the 15th stays in the current month.
            Mode15 = True
            For ctr = 1 To noPay
                If ctr = noPay Then
                    ' With a single payment, that row keeps the first payment date with no step.
                    If noPay > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                paymentDate = paymentDate.AddDays(1)
                            Case "MONTHLY"
                                paymentDate = paymentDate.AddMonths(1)
                                ' The date strings are month-day-year and are read so whatever the
                                ' regional format. For example, an anchor of 31 in April fails
                                ' here and becomes Apr 1 + 1 month - 1 day = Apr 30.
                                If Not IsDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & paydate1 & "-" & Year(paymentDate).ToString) Then
                                    firstDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-01" & "-" & Year(paymentDate).ToString)
                                    firstDate = firstDate.AddMonths(1)
                                    firstDate = firstDate.AddDays(-1)
                                    paymentDate = firstDate
                                Else
                                    paymentDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & paydate1 & "-" & Year(paymentDate).ToString)
                                End If
                            Case "WEEKLY"
                                paymentDate = paymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If z15 = True Then
                                    ' Trace for a first payment on Jan 10: row 1 goes to Jan 15,
                                    ' row 2 to Jan 31, row 3 to Jan 15 then plus one month, which
                                    ' is Feb 15.
                                    paymentDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & ModePayment15 & "-" & Year(paymentDate).ToString)
                                    If Mode15 = False Then
                                        paymentDate = paymentDate.AddMonths(1)
                                    End If
                                Else
                                    ' When day 31 does not exist in the month, the date falls back
                                    ' to the first of the month minus one day, plus one month when
                                    ' Mode15 is False. For Feb, that gives Feb 1 + 1 month - 1 day
                                    ' = the last day of Feb.
                                    If Not IsDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & LoanID & "-" & Year(paymentDate).ToString) Then
                                        firstDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-01" & "-" & Year(paymentDate).ToString)
                                        If Mode15 = False Then
                                            firstDate = firstDate.AddMonths(1)
                                        End If
                                        firstDate = firstDate.AddDays(-1)
                                        paymentDate = firstDate
                                    Else
                                        paymentDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & LoanID & "-" & Year(paymentDate).ToString)
                                    End If
                                End If
                            Case "QUARTERLY"
                                paymentDate = paymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                paymentDate = paymentDate.AddMonths(6)
                            Case "ANNUAL"
                                paymentDate = paymentDate.AddMonths(12)
                            Case "LUMPSUM"
                                paymentDate = paymentDate.AddDays(term)
                        End Select
                    End If

                    If amortFee = True Then
                        ' The last row absorbs rounding by adjusting the principal so the balance
                        ' ends at zero. Example: amt 10000 with 3 payments and interest 600 gives
                        ' principal 3333.33, interest 200 and balance 10600. After two rows the
                        ' balance is 3533.34, so the principal becomes 3333.33 - (3533.33 -
                        ' 3533.34) = 3333.34, the total becomes 3533.34 and the balance becomes 0.
                        principalPayment = Math.Round(principalPayment - (principalPayment + interestPayment + serviceFeeAmount - balance), 2)
                        balance = Math.Round(balance - principalPayment - interestPayment - serviceFeeAmount, 2)
                        total = Math.Round(principalPayment + interestPayment + serviceFeeAmount, 2)
                    Else
                        principalPayment = Math.Round(principalPayment - (principalPayment + interestPayment - balance), 2)
                        balance = Math.Round(balance - principalPayment - interestPayment, 2)
                        total = Math.Round(principalPayment + interestPayment, 2)
                    End If

                    MyCommand.Parameters.Clear()
                    MyCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    MyCommand.Parameters.AddWithValue("@idproject", ProjectID)
                    MyCommand.Parameters.AddWithValue("@idloan", Loan_ID)
                    MyCommand.Parameters.AddWithValue("@pay_order", ctr)
                    MyCommand.Parameters.AddWithValue("@date_payment", Format(paymentDate, "yyyy-MM-dd"))
                    MyCommand.Parameters.AddWithValue("@amount", total)
                    MyCommand.Parameters.AddWithValue("@service", serviceFeeAmount)
                    MyCommand.Parameters.AddWithValue("@interest", interestPayment)
                    MyCommand.Parameters.AddWithValue("@principal", principalPayment)
                    MyCommand.Parameters.AddWithValue("@balance", balance)
                    MyCommand.ExecuteNonQuery()
                    ' The date of the final row is stored on the loan as its maturity.
                    MaturityDate = paymentDate


                    MyCommand.Parameters.Clear()
                    ' The loan update runs only while writing the last row, inside the same
                    ' transaction. principal, interest and service_fee are stored as regular
                    ' per-payment amounts; amortization is the regular payment, which includes the
                    ' fee only when the fee is amortized.
                    MyCommand.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    MyCommand.Parameters.AddWithValue("@total_loan_amount", totalLoanAmt)
                    MyCommand.Parameters.AddWithValue("@amortization", AccumulatedAmort)
                    MyCommand.Parameters.AddWithValue("@principal", AccumulatedPrin)
                    MyCommand.Parameters.AddWithValue("@interest", AccumulatedInterest)
                    MyCommand.Parameters.AddWithValue("@service_fee", serviceFeeAmount)
                    MyCommand.Parameters.AddWithValue("@maturity", Format(MaturityDate, "yyyy-MM-dd"))
                    MyCommand.Parameters.AddWithValue("@addon", AddOn)
                    MyCommand.Parameters.AddWithValue("@deducted", Deducted)
                    MyCommand.Parameters.AddWithValue("@idloan", Loan_ID)
                    MyCommand.ExecuteNonQuery()
                    ' DialogResult becomes OK only here. If the payment count is below 1, the loop
                    ' body never runs: only row 0 is committed and the loan record is left
                    ' unchanged.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' Row 1 normally keeps the picker's first payment date. Only the semi-monthly
                    ' mode moves it, snapping it to the 15th or the month end.
                    If ctr > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                paymentDate = paymentDate.AddDays(1)
                            Case "MONTHLY"
                                paymentDate = paymentDate.AddMonths(1)
                                If Not IsDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & paydate1 & "-" & Year(paymentDate).ToString) Then
                                    firstDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-01" & "-" & Year(paymentDate).ToString)
                                    firstDate = firstDate.AddMonths(1)
                                    firstDate = firstDate.AddDays(-1)
                                    paymentDate = firstDate
                                Else
                                    paymentDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & paydate1 & "-" & Year(paymentDate).ToString)
                                End If
                            Case "WEEKLY"
                                paymentDate = paymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If z15 = True Then
                                    paymentDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & ModePayment15 & "-" & Year(paymentDate).ToString)
                                    If Mode15 = False Then
                                        paymentDate = paymentDate.AddMonths(1)
                                    End If
                                Else
                                    If Not IsDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & LoanID & "-" & Year(paymentDate).ToString) Then
                                        firstDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-01" & "-" & Year(paymentDate).ToString)
                                        ' Unlike the final-row branch, this one always adds a
                                        ' month to the first, so an invalid day 31 always lands on
                                        ' the last day of the current month.
                                        firstDate = firstDate.AddMonths(1)
                                        firstDate = firstDate.AddDays(-1)
                                        paymentDate = firstDate
                                    Else
                                        paymentDate = ToDateMdy(Strings.Right("00" & Month(paymentDate).ToString, 2) & "-" & LoanID & "-" & Year(paymentDate).ToString)
                                    End If
                                End If
                            Case "QUARTERLY"
                                paymentDate = paymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                paymentDate = paymentDate.AddMonths(6)
                            Case "ANNUAL"
                                paymentDate = paymentDate.AddMonths(12)
                            Case "LUMPSUM"
                                paymentDate = paymentDate.AddDays(term)
                        End Select
                    End If
                    ' Regular rows all have the same amount, and the balance falls by the whole
                    ' payment. With 12000 at 2240 per row, the balance goes 13440, 11200, 8960 and
                    ' so on.
                    total = Math.Round(principalPayment + interestPayment + serviceFeeAmount, 2)
                    balance = Math.Round(balance - principalPayment - interestPayment - serviceFeeAmount, 2)

                    MyCommand.Parameters.Clear()
                    MyCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    MyCommand.Parameters.AddWithValue("@idproject", ProjectID)
                    MyCommand.Parameters.AddWithValue("@idloan", Loan_ID)
                    MyCommand.Parameters.AddWithValue("@pay_order", ctr)
                    MyCommand.Parameters.AddWithValue("@date_payment", Format(paymentDate, "yyyy-MM-dd"))
                    MyCommand.Parameters.AddWithValue("@amount", total)
                    MyCommand.Parameters.AddWithValue("@service", serviceFeeAmount)
                    MyCommand.Parameters.AddWithValue("@interest", interestPayment)
                    MyCommand.Parameters.AddWithValue("@principal", principalPayment)
                    MyCommand.Parameters.AddWithValue("@balance", balance)
                    MyCommand.ExecuteNonQuery()
                    ' Alternates the semi-monthly target between the 15th and the month end for
                    ' the next row.
                    If z15 = True Then
                        z15 = False
                    Else
                        z15 = True
                    End If

                    ' Cleared after the first regular row, so later steps to the 15th advance to
                    ' the next month.
                    If Mode15 = True Then
                        Mode15 = False
                    End If

                End If
            Next

            ' The commit runs only after every row and the loan update have succeeded.
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "COMMIT"
            MyCommand.ExecuteNonQuery()


            ' Called after the commit, before the summary text boxes are filled.
            FillData_Amortization()
            ' Shows the amount of the last row, which can differ by a cent from the regular
            ' payment because of the rounding adjustment.
            TextBoxAmortization.Text = FormatNumber(total, 2, TriState.True, TriState.True)
            ' Principal, interest and fee shown on the form are the regular per-payment values,
            ' matching what was stored on the loan.
            TextBoxPrincipal.Text = FormatNumber(AccumulatedPrin, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(AccumulatedInterest, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(serviceFeeAmount, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(totalLoanAmt, 2, TriState.True, TriState.True)
            ' paymentDate still holds the last row's date, which is the same as the stored
            ' maturity.
            DateTimePickerMaturityDate.Value = paymentDate
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            ' The statements that ran before the failure are rolled back and the message is
            ' reported.
            Try
                ' A failure during rollback is swallowed so that the original error message is the
                ' one reported.
                MyCommand.CommandText = "ROLLBACK"
                MyCommand.Parameters.Clear()
                MyCommand.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so the command is released and the cursor restored
            ' either way.
            MyCommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
