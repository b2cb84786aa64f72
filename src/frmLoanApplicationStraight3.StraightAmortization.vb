' Builds a straight-line repayment schedule for the current loan, writes it to the amort table,
' and then records the totals and maturity date on the loan row. CalculateAmort_Straight reads the
' amount, rates, terms, payment count and payment mode from the form. It splits principal, add-on
' interest and an optional service fee evenly over the payments and steps the due dates forward by
' the chosen mode. The delete, the inserts and the loan update all run on myConn between START
' TRANSACTION and COMMIT, and ROLLBACK is sent on any exception. The form's boxes and maturity
' picker are filled only after the commit.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    Private Sub CalculateAmort_Straight()
        ' myCMD is reused for every statement, so each step clears Parameters before adding its
        ' own.
        Dim myCMD As New MySqlCommand
        Dim myAmortization As Double = 0
        Dim myPayDay, increment As Integer
        increment = 0

        Try
            Cursor = Cursors.WaitCursor
            Dim DateGranted As Date = Me.DateTimePickerDateGranted.Value
            Dim DateFirstPayment As Date = Me.DateTimePickerFirstPayment.Value
            ' The day of the first payment is kept apart from the date, so monthly dates can
            ' return to it after a short month has pulled them back.
            myPayDay = DateFirstPayment.Day

            ' myConn must already be open. The transaction is plain SQL on this connection, so
            ' every later statement sent through myCMD runs inside it.
            myCMD.Connection = myConn
            myCMD.CommandText = "START TRANSACTION"
            myCMD.ExecuteNonQuery()

            ' Old rows for this loan and project are removed first, so running this again rebuilds
            ' the schedule instead of adding to it. A box that fails to parse below rolls it back.
            myCMD.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            myCMD.Parameters.Clear()
            myCMD.Parameters.AddWithValue("@idloan", Loan_ID)
            myCMD.Parameters.AddWithValue("@idproject", ProjectID)
            myCMD.ExecuteNonQuery()

            'LAOD LOAN DATA
            Dim LoanAmt As Double = CDbl(Me.TextBoxLoanAmount.Text)
            ' CDbl on the amount, rate, fee, terms and payment-count boxes throws on non-numeric
            ' text, which lands in the Catch.
            Dim emiAmount As Double = 0
            Dim emiTotal As Double = 0
            Dim Total As Double = 0
            Dim rate As Double = Math.Round(CDbl(Me.TextBoxInterestRate.Text) / 100, 4)
            Dim principal As Double = 0
            Dim AddOn As String = ""
            Dim Deducted As String = ""
            Dim subRate As Double = CDbl(Me.TextBoxServiceFeeRate.Text) / 100
            Dim subFee As Double = 0
            Dim subFeeTotal As Double = 0

            'AMORT PARAM
            Dim p As Double = CDbl(Me.TextBoxLoanAmount.Text)
            ' t is read only by LUMPSUM mode, where it is used as a count of days.
            Dim t As Double = CDbl(Me.TextBoxTerms.Text)
            Dim n As Double = CDbl(Me.TextBoxNumberPayment.Text)
            Dim isAmortizeFee As Boolean = CheckBoxServiceFeeAmortize.Checked
            Dim interest As Double = 0
            Dim serviceCharge As Double = 0
            Dim AccumulateAmortization As Double = 0
            Dim balance As Double = 0

            'CONFIGURE
            If RadioButtonAddOn1.Checked Then
                AddOn = "1"
                Deducted = "0"
            Else
                AddOn = "0"
                Deducted = "1"
            End If

            ' Principal per payment is rounded to cents, so the regular rows can drift from p by a
            ' few cents and the last row absorbs the difference. For example, p = 10000 and n = 3
            ' give 3333.33 per row.
            principal = Math.Round(p / n, 2)
            ' The interest total is spread evenly over the payments. If it came to 600 over 3
            ' payments, each row would carry 200.
            emiTotal = Compute_TotalInterest()
            emiAmount = Math.Round(emiTotal / n, 2)
            Total = p


            ' In add-on mode the interest goes into the balance and into every row. Otherwise
            ' per-row interest is zero and Total stays at the principal. AddOn and Deducted record
            ' which mode was used.
            If RadioButtonAddOn1.Checked = True Then
                Total = p + emiTotal
            Else
                emiAmount = 0
            End If

            If CheckBoxServiceFeeAmortize.Checked = True Then

                ' For example, p = 10000 at a 2% fee rate over 3 payments gives 66.67 per row, and
                ' 200 is added to Total.
                subFee = Math.Round(p * subRate / n, 2)
                subFeeTotal = Math.Round(p * subRate, 2)
                Total = Total + subFeeTotal
            Else
                subFee = 0
            End If

            ' From here on LoanAmt is the running balance. It starts at the full amount owed and
            ' drops by each row's full payment.
            LoanAmt = Total
            ' Row 0 marks the grant date and the opening balance, with zero amount, interest and
            ' principal.
            myCMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            myCMD.Parameters.Clear()
            myCMD.Parameters.AddWithValue("@idproject", ProjectID)
            myCMD.Parameters.AddWithValue("@idloan", Loan_ID)
            myCMD.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            myCMD.Parameters.AddWithValue("@balance", Total)
            myCMD.ExecuteNonQuery()

            '15th30th
            Dim bol15th30th As Boolean = False
            ' Semi-monthly dates alternate between the 15th and month end. The flag flips after
            ' every row, so a first pay day on or before the 15th makes row 2 fall on a month end,
            ' and a later first pay day makes row 2 fall on the next month's 15th.
            If myPayDay <= 15 Then bol15th30th = True
            Dim strDay15th As String = "15"
            Dim strDay30th As String = "31"
            '15th
            Dim is1stEntry As Boolean = True



            ' The limit n is converted to Integer. If it is zero the body never runs, so only row
            ' 0 is written and the loan row is not updated before the commit.
            For i As Integer = 1 To n
                ' The last row is handled on its own so its principal can be trimmed to clear the
                ' balance exactly.
                If i = n Then
                    ' With a single payment, the picked first date is also the maturity date.
                    If n > 1 Then
                        ' The same date rules as the regular rows below are repeated here, because
                        ' this branch leaves the loop before reaching them.
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                DateFirstPayment = DateFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                'CHECK NEXT MONTH IF HAS >= 28
                                DateFirstPayment = DateFirstPayment.AddMonths(1)
                                If myPayDay > Date.DaysInMonth(Year(DateFirstPayment), Month(DateFirstPayment)) Then
                                    Dim nextMonthFirstDay As String = Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString
                                    Dim nextEnternMonthFirstDay As Date = New Date(Year(DateFirstPayment), Month(DateFirstPayment), 1)
                                    'ADD ONE MONTH
                                    nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddMonths(1)
                                    'MINUS ONE DAY
                                    nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddDays(-1)
                                    DateFirstPayment = nextEnternMonthFirstDay
                                Else
                                    ' Example: with pay day 31, Jan 31 becomes Feb 28 (or 29).
                                    ' AddMonths then gives Mar 28, and this line restores Mar 31.
                                    DateFirstPayment = New Date(Year(DateFirstPayment), Month(DateFirstPayment), myPayDay)
                                End If
                            Case "WEEKLY"
                                DateFirstPayment = DateFirstPayment.AddDays(7)
                            Case "SEMI-MONTHLY"

                                '15TH
                                If bol15th30th = True Then
                                    ' Date strings are built in month-day-year order with a
                                    ' zero-padded month for ToDateMdy.
                                    Dim nextEnternMonth As Date = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & strDay15th & "-" & Year(DateFirstPayment).ToString())
                                    If is1stEntry = False Then
                                        ' is1stEntry is cleared after row 1, and this branch runs
                                        ' only from row 2 on, so the 15th always moves into the
                                        ' next month here.
                                        nextEnternMonth = nextEnternMonth.AddMonths(1)
                                    End If
                                    DateFirstPayment = nextEnternMonth
                                Else
                                    '30TH
                                    If Not IsDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & strDay30th & "-" & Year(DateFirstPayment).ToString) Then
                                        Dim nextMonthFirstDay As String = Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString
                                        Dim nextEnternMonthFirstDay As Date = ToDateMdy(nextMonthFirstDay)
                                        'ADD ONE MONTH
                                        If is1stEntry = False Then
                                            nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddMonths(1)
                                        End If
                                        'MINUS ONE DAY
                                        nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddDays(-1)
                                        DateFirstPayment = nextEnternMonthFirstDay
                                    Else
                                        Dim nextEnternMonth As Date = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & strDay30th & "-" & Year(DateFirstPayment).ToString())
                                        DateFirstPayment = nextEnternMonth

                                    End If
                                End If
                            Case "QUARTERLY"
                                DateFirstPayment = DateFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM adds the terms value as a number of days.
                                DateFirstPayment = DateFirstPayment.AddDays(t)
                        End Select
                    End If


                    If isAmortizeFee = True Then
                        ' Subtracting the overshoot (principal + interest + fee - balance) leaves
                        ' principal = balance - interest - fee, so the balance then ends at 0.
                        ' Example: balance 3533.34 with interest 200 and no fee gives principal
                        ' 3333.34, amount 3533.34 and balance 0.
                        principal = Math.Round(principal - (principal + emiAmount + subFee - LoanAmt), 2)
                        LoanAmt = Math.Round(LoanAmt - principal - emiAmount - subFee, 2)
                        myAmortization = Math.Round(principal + emiAmount + subFee, 2)
                    Else
                        ' subFee is zero whenever the fee is not amortized, so this branch gives
                        ' the same figures as the one above.
                        principal = Math.Round(principal - (principal + emiAmount - LoanAmt), 2)
                        LoanAmt = Math.Round(LoanAmt - principal - emiAmount, 2)
                        myAmortization = Math.Round(principal + emiAmount, 2)
                    End If

                    'SAVE AMORTIZATION
                    myCMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    myCMD.Parameters.Clear()
                    myCMD.Parameters.AddWithValue("@idproject", ProjectID)
                    myCMD.Parameters.AddWithValue("@idloan", Loan_ID)
                    myCMD.Parameters.AddWithValue("@pay_order", i)
                    myCMD.Parameters.AddWithValue("@date_payment", Format(DateFirstPayment, "yyyy-MM-dd"))
                    myCMD.Parameters.AddWithValue("@amount", myAmortization)
                    myCMD.Parameters.AddWithValue("@service", subFee)
                    myCMD.Parameters.AddWithValue("@interest", emiAmount)
                    myCMD.Parameters.AddWithValue("@principal", principal)
                    myCMD.Parameters.AddWithValue("@balance", LoanAmt)
                    myCMD.ExecuteNonQuery()

                    ' The last row's date becomes the loan's maturity date.
                    Dim MaturityDate As Date = DateFirstPayment

                    ' The loan row stores the last row's principal and amount as trimmed above,
                    ' together with the per-row interest and fee.
                    myCMD.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    myCMD.Parameters.Clear()
                    myCMD.Parameters.AddWithValue("@total_loan_amount", Total)
                    myCMD.Parameters.AddWithValue("@amortization", myAmortization)
                    myCMD.Parameters.AddWithValue("@principal", principal)
                    myCMD.Parameters.AddWithValue("@interest", emiAmount)
                    myCMD.Parameters.AddWithValue("@service_fee", subFee)
                    myCMD.Parameters.AddWithValue("@maturity", Format(MaturityDate, "yyyy-MM-dd"))
                    myCMD.Parameters.AddWithValue("@addon", AddOn)
                    myCMD.Parameters.AddWithValue("@deducted", Deducted)
                    myCMD.Parameters.AddWithValue("@idloan", Loan_ID)
                    myCMD.ExecuteNonQuery()
                    ' This is set only when the last row is written, so a loop that never runs
                    ' leaves the dialog result unchanged.
                    DialogResult = Windows.Forms.DialogResult.OK
                    ' Leaving the loop here keeps the shared insert below from writing the last
                    ' row a second time.
                    Exit For

                ElseIf i > 1 Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            DateFirstPayment = DateFirstPayment.AddDays(1)
                        Case "MONTHLY"
                            'CHECK NEXT MONTH IF HAS >= 28
                            DateFirstPayment = DateFirstPayment.AddMonths(1)
                            ' The pay day is used only when it exists in
                            ' that month. Otherwise the last day of the month is used, built as
                            ' the first of the month plus one month minus one day.
                            If myPayDay > Date.DaysInMonth(Year(DateFirstPayment), Month(DateFirstPayment)) Then
                                Dim nextMonthFirstDay = Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString
                                Dim nextEnternMonthFirstDay As Date = New Date(Year(DateFirstPayment), Month(DateFirstPayment), 1)
                                'ADD ONE MONTH
                                nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddMonths(1)
                                'MINUS ONE DAY
                                nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddDays(-1)
                                DateFirstPayment = nextEnternMonthFirstDay
                            Else
                                DateFirstPayment = New Date(Year(DateFirstPayment), Month(DateFirstPayment), myPayDay)
                            End If
                        Case "WEEKLY"
                            DateFirstPayment = DateFirstPayment.AddDays(7)
                        Case "SEMI-MONTHLY"

                            '15TH
                            If bol15th30th = True Then
                                Dim nextEnternMonth As Date = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & strDay15th & "-" & Year(DateFirstPayment).ToString())
                                ' As in the last-row branch, is1stEntry is already False by row 2,
                                ' so the month is always added here.
                                If is1stEntry = False Then
                                    nextEnternMonth = nextEnternMonth.AddMonths(1)
                                End If
                                DateFirstPayment = nextEnternMonth
                            Else
                                '30TH
                                If Not IsDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & strDay30th & "-" & Year(DateFirstPayment).ToString) Then
                                    Dim nextMonthFirstDay = Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString

                                    Dim nextEnternMonthFirstDay As Date = ToDateMdy(nextMonthFirstDay)
                                    'ADD ONE MONTH
                                    If is1stEntry = False Then
                                        nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddMonths(1)
                                    End If
                                    'MINUS ONE DAY
                                    nextEnternMonthFirstDay = nextEnternMonthFirstDay.AddDays(-1)
                                    DateFirstPayment = nextEnternMonthFirstDay
                                Else
                                    Dim nextEnternMonth As Date = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & strDay30th & "-" & Year(DateFirstPayment).ToString())
                                    DateFirstPayment = nextEnternMonth
                                End If
                            End If

                        Case "QUARTERLY"
                            DateFirstPayment = DateFirstPayment.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            DateFirstPayment = DateFirstPayment.AddMonths(6)
                        Case "ANNUAL"
                            DateFirstPayment = DateFirstPayment.AddMonths(12)
                        Case "LUMPSUM"
                            DateFirstPayment = DateFirstPayment.AddDays(t)
                    End Select
                End If

                ' Every regular row pays the same principal, interest and fee, and the balance
                ' drops by their sum. Example: 3333.33 + 200 gives 3533.33, taking 10600 to
                ' 7066.67 and then to 3533.34.
                myAmortization = Math.Round(principal + emiAmount + subFee, 2)

                LoanAmt = Math.Round(LoanAmt - principal - emiAmount - subFee, 2)

                'SAVE AMORTIZATION
                myCMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                myCMD.Parameters.Clear()
                myCMD.Parameters.AddWithValue("@idproject", ProjectID)
                myCMD.Parameters.AddWithValue("@idloan", Loan_ID)
                myCMD.Parameters.AddWithValue("@pay_order", i)
                myCMD.Parameters.AddWithValue("@date_payment", Format(DateFirstPayment, "yyyy-MM-dd"))
                myCMD.Parameters.AddWithValue("@amount", myAmortization)
                myCMD.Parameters.AddWithValue("@service", subFee)
                myCMD.Parameters.AddWithValue("@interest", emiAmount)
                myCMD.Parameters.AddWithValue("@principal", principal)
                myCMD.Parameters.AddWithValue("@balance", LoanAmt)
                myCMD.ExecuteNonQuery()

                'CONTROL SEMI-MONTHLY

                If bol15th30th = True Then
                    bol15th30th = False
                Else
                    bol15th30th = True

                End If

                If is1stEntry = True Then
                    is1stEntry = False
                End If

            Next

            ' Reached only if every statement above ran; an exception rolls them back in the Catch.
            myCMD.CommandText = "COMMIT"
            ' Clearing leaves none of the last insert's parameters attached to COMMIT.
            myCMD.Parameters.Clear()
            myCMD.ExecuteNonQuery()

            ' This runs only after a successful commit.
            Me.FillData_Amortization()
            ' The boxes show the last row's figures, which can differ by a few cents from the
            ' earlier rows.
            Me.TextBoxAmortization.Text = FormatNumber(myAmortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxPrincipal.Text = FormatNumber(principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxInterest.Text = FormatNumber(emiAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxServiceFee.Text = FormatNumber(subFee, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(Total, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' DateFirstPayment now holds the last row's date.
            Me.DateTimePickerMaturityDate.Value = DateFirstPayment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            Try
                ' A failing ROLLBACK is swallowed so that the original error message is the one
                ' shown.
                myCMD.CommandText = "ROLLBACK"
                myCMD.Parameters.Clear()
                myCMD.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed; myConn is left open here.
            myCMD.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
