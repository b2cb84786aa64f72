' Builds a diminishing-balance repayment schedule for the loan on this form and stores it in the
' amort table, and also handles the interest-type toggle and the print button.
' CreateAmortizationDiminishing clears the loan's old rows and asks CalcAmort for a level payment.
' It then writes a row 0 holding the opening balance and one row per installment, all in one
' transaction on the shared connection myConn. Each installment's interest is charged on the
' running balance, the rest of the level payment reduces principal, and the final row takes
' whatever balance is left. After commit the method shows the payment and maturity date on the
' form and saves the loan record through its binding source and adapter.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the amort rows for LoanId under ProjectID. myTerms is a count of months, and any
    ''' myModePayment other than "SEMI-MONTHLY" is scheduled monthly. FirstHalfDate_Str and
    ''' SecondHalfDate_Str are day-of-month strings for the two pay days of a month. Only the last
    ''' installment sets DialogResult to OK, so a run that fails or writes no installments leaves it
    ''' as it was.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing(ByVal myModePayment As String, _
                                    ByVal FirstPaymentDate As Date, _
                                    ByVal LoanId As String, _
                                    ByVal myLoanAmount As Double, _
                                    ByVal myInterestRate As Double, _
                                    ByVal DateGranted As Date, _
                                    ByVal myTerms As Integer, _
                                    ByVal FirstHalfDate_Str As String, _
                                    ByVal SecondHalfDate_Str As String, ByVal amortization_org As Double)
        ' One command object serves every statement. Its parameters are added once and only their
        ' values are swapped by name for each row, so the names added later must match those used
        ' in the loop.
        Dim mycmd As New MySqlCommand
        Dim myTrans As MySqlTransaction = Nothing
        Dim amortization As Double
        Dim totalPrincipal As Double = 0.0
        Dim totalInterest As Double = 0.0
        Dim nextPaymentDate As Date
        Dim nextPayDate_int As Integer
        Dim isFirstPaymentDateOfTheMonth As Boolean
        ' Dates are rebuilt from this value one installment at a time, each step starting from the
        ' date the previous row used.
        nextPaymentDate = FirstPaymentDate
        ' Keeps the day of the first payment. Monthly schedules that are not payroll-based pin
        ' every later row to this day, for example the 10th of each month.
        nextPayDate_int = FirstPaymentDate.Day

        ' A first payment on day 1 to 15 starts a semi-monthly schedule in the first half of the
        ' month, and a later day starts it in the second half. For example, day 20 makes the first
        ' row a second-half date.
        isFirstPaymentDateOfTheMonth = False
        If nextPayDate_int <= 15 Then
            isFirstPaymentDateOfTheMonth = True
        End If
        amortization = 0.0
        Try
            Me.Cursor = Cursors.WaitCursor
            ' BeginTransaction below needs myConn to be open already. The delete and every insert
            ' share this transaction, so they stand or fall together.
            mycmd.Connection = myConn
            Dim serviceFeeEntered As Double = CDbl(TextBoxServiceFeeFixAmt.Text)
            myTrans = myConn.BeginTransaction()
            mycmd.Transaction = myTrans
            ' The old schedule is removed first so a rerun replaces rows instead of duplicating
            ' them. If anything later fails, the rollback brings the old rows back.
            mycmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            mycmd.Parameters.AddWithValue("@idloan", LoanId)
            mycmd.Parameters.AddWithValue("@idproject", ProjectID)
            mycmd.ExecuteNonQuery()
            Dim amortizationPayDateSeq As Integer = 0

            Dim myPrincipalBalance As Double
            Dim myInterestAmount As Double
            Dim myInterestRatePerPeriod As Double
            Dim amortizationPayDate As Date
            Dim myPDate As String
            Dim amortizationPayDate_Cal As Date
            Dim testDate As String
            Dim PD1 As Date
            Dim DueDateAddMonths As Date
            Dim GetDueDate As Date
            Dim AddAdd As Date
            Dim DueDateAdd As Date
            Dim FindDueDate As Date
            Dim GetDueAdd As Date

            ' INITIALIZE AMOUNTS
            myPrincipalBalance = Math.Round(myLoanAmount, 2)
            ' Interest is computed per row from the running balance, so no total interest is fixed
            ' in advance.
            myInterestAmount = 0.0
            ' GET INTEREST RATE PER PERIOD
            myInterestRatePerPeriod = 0.0
            ' This is the annual percentage turned into a fraction per period. For example, 12%
            ' paid monthly gives 0.01, and paid semi-monthly gives 0.005.
            If myModePayment = "SEMI-MONTHLY" Then
                myInterestRatePerPeriod = (myInterestRate / 24) / 100
            Else
                myInterestRatePerPeriod = (myInterestRate / 12) / 100
            End If

            Dim myPrinipalAmount As Double = 0.0

            ' GET AMORTIZATION DATES
            amortizationPayDate = FirstPaymentDate
            ' Stays True until the first installment is written. Monthly dates, and semi-monthly
            ' first-half dates, only move ahead a month after that, so the first row stays in
            ' FirstPaymentDate's month.
            Dim bFirst As Boolean = True

            Dim addServiceFee As Double
            Dim fixServiceFee As Double
            Dim currentServiceFee As Double

            Dim addLoanAmountSF As Double
            Dim addAmortizationSF As Double

            ' The fee box is read before the old schedule is deleted. An empty or non-numeric
            ' entry throws there; the catch only reports it.
            fixServiceFee = serviceFeeEntered
            addServiceFee = 0.0

            addServiceFee = fixServiceFee
            currentServiceFee = 0.0

            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The fee is spread over the number of rows. Example: 600 over 12 monthly terms gives
                ' 50.00 on each row that carries a service amount.
                If myModePayment = "SEMI-MONTHLY" Then
                    ' Semi-monthly schedules have twice as many rows. For example, a 600 fee over
                    ' 12 months gives 25.00 per row.
                    currentServiceFee = Math.Round(addServiceFee / (myTerms * 2), 2)
                Else
                    currentServiceFee = Math.Round(addServiceFee / myTerms, 2)
                End If
            End If
            addLoanAmountSF = 0.0
            addLoanAmountSF = Math.Round(myPrincipalBalance + addServiceFee, 2)
            addAmortizationSF = 0.0
            addAmortizationSF = Math.Round(amortization + currentServiceFee, 2)
            ' With add-on, the fee joins the balance before the payment is computed, so it bears
            ' interest and raises every installment. For example, 10,000 plus a 600 fee starts the
            ' schedule at 10,600.
            If CheckBoxServiceFeeAddOn.Checked = True Then
                myPrincipalBalance = Math.Round(myPrincipalBalance + addServiceFee, 2)
            End If


            ' CalcAmort gets the month count and the possibly fee-increased balance. Example:
            ' 10,000 at 12% over 12 months gives 888.49 per month.
            amortization = Math.Round(CalcAmort(myPrincipalBalance, myTerms, myModePayment, myInterestRate), 2)

            ' Row 0 records the grant date and the opening balance with zero amounts. Its
            ' statement uses only the four parameters that exist at this point.
            mycmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            mycmd.Parameters.AddWithValue("@date_payment", Format(DateGranted, "yyyy-MM-dd"))
            mycmd.Parameters.AddWithValue("@balance", myPrincipalBalance)
            mycmd.ExecuteNonQuery()
            ' The remaining parameters are added only after row 0 is written, so the loop can set
            ' them by name. @service is always present but is used only by the statements that
            ' list a service column.
            mycmd.Parameters.AddWithValue("@pay_order", 0)
            mycmd.Parameters.AddWithValue("@amount", 0.0)
            mycmd.Parameters.AddWithValue("@interest", 0.0)
            mycmd.Parameters.AddWithValue("@principal", 0.0)
            mycmd.Parameters.AddWithValue("@service", 0.0)

            If myModePayment = "SEMI-MONTHLY" Then
                ' Terms are doubled only after CalcAmort has used the monthly count. CalcAmort
                ' expects months and halves the payment itself, so moving this earlier would
                ' change the payment.
                myTerms *= 2
            End If
            With mycmd
                ' Every installment except the last takes the Else branch. The last one takes the
                ' If branch and leaves the loop with Exit For. With myTerms of 0, CalcAmort's Pmt
                ' call has already failed, because Pmt rejects zero periods, and the catch reports
                ' it.
                For amortizationPayDateSeq = 1 To myTerms
                    ' GET LAST ITEM
                    If amortizationPayDateSeq = myTerms Then
                        ' Monthly dating moves ahead one month from the previous row, except when
                        ' this is also the first row. It then pins the day either to the payroll
                        ' second-half day or to the first payment's day.
                        If myModePayment <> "SEMI-MONTHLY" Then
                            ' With a single term the only installment comes here and stays in
                            ' FirstPaymentDate's month.
                            If bFirst = False Then
                                amortizationPayDate = amortizationPayDate.AddMonths(1)
                            End If
                            myPDate = ""
                            If RadioButtonPayroll.Checked = True Then
                                myPDate = amortizationPayDate.Month & "/" & SecondHalfDate_Str & "/" & amortizationPayDate.Year
                                ' The date strings are month first, and IsDateMdy and ToDateMdy read
                                ' them so whatever the regional format. When
                                ' the requested day does not exist in that month, the date falls
                                ' back to the month's last day: first of the month, plus one
                                ' month, minus one day. Example: day 31 in a 30-day month gives
                                ' day 30.
                                If IsDateMdy(myPDate) Then
                                    amortizationPayDate = ToDateMdy(amortizationPayDate.Month & "/" & SecondHalfDate_Str & "/" & amortizationPayDate.Year)
                                Else
                                    ' Strings.Right("00" & month, 2) pads the month to two digits,
                                    ' so month 3 becomes "03", and the day is set to 01 to build
                                    ' the first of that month.
                                    amortizationPayDate_Cal = ToDateMdy(Strings.Right("00" + Month(amortizationPayDate).ToString, 2) & "-01-" & Year(amortizationPayDate).ToString)
                                    PD1 = amortizationPayDate_Cal
                                    DueDateAddMonths = PD1.AddMonths(1)
                                    GetDueDate = DueDateAddMonths.AddDays(-1)
                                    amortizationPayDate = GetDueDate
                                End If
                            Else
                                myPDate = amortizationPayDate.Month & "/" & nextPayDate_int.ToString & "/" & amortizationPayDate.Year
                                If IsDateMdy(myPDate) Then
                                    amortizationPayDate = ToDateMdy(amortizationPayDate.Month & "/" & nextPayDate_int.ToString & "/" & amortizationPayDate.Year)
                                Else
                                    testDate = Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-01-" & Year(amortizationPayDate).ToString
                                    AddAdd = ToDateMdy(testDate)
                                    DueDateAdd = AddAdd.AddMonths(1)
                                    FindDueDate = DueDateAdd.AddDays(-1)
                                    amortizationPayDate = FindDueDate
                                End If
                            End If
                        Else
                            ' In semi-monthly mode the flag says which half this row falls in. A
                            ' first-half row always moves to the next month, because the row
                            ' before it was the previous month's second half.
                            If isFirstPaymentDateOfTheMonth = True Then
                                ' There is no IsDateMdy check on the first-half day, so
                                ' FirstHalfDate_Str must be a day every month has. Otherwise ToDateMdy
                                ' throws and the catch ends the run.
                                amortizationPayDate = ToDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(amortizationPayDate).ToString)
                                amortizationPayDate = amortizationPayDate.AddMonths(1)
                            Else
                                ' Second-half rows stay in the same month as the previous
                                ' first-half row. When SecondHalfDate_Str is a day the month
                                ' lacks, such as 30 in February, the row falls on the month's last
                                ' day.
                                If IsDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(amortizationPayDate).ToString) = False Then
                                    amortizationPayDate_Cal = ToDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-01-" & Year(amortizationPayDate).ToString)
                                    PD1 = amortizationPayDate_Cal
                                    DueDateAddMonths = PD1.AddMonths(1)
                                    GetDueDate = DueDateAddMonths.AddDays(-1)
                                    amortizationPayDate = GetDueDate
                                Else
                                    amortizationPayDate = ToDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(amortizationPayDate).ToString)
                                End If
                            End If
                        End If
                        ' Unlike the other rows, the principal here is the leftover balance, not
                        ' the level payment minus interest.
                        myPrinipalAmount = myPrincipalBalance
                        totalPrincipal += myPrinipalAmount
                        If myModePayment = "SEMI-MONTHLY" Then
                            ' Interest is the balance times the annual rate divided by 24, or by
                            ' 12 for monthly. For example, a 1,000 balance at 12% gives 5.00
                            ' semi-monthly or 10.00 monthly.
                            myInterestAmount = Math.Round(myPrincipalBalance * (myInterestRate / 100) * (1 / 24), 2)
                        Else
                            myInterestAmount = Math.Round(myPrincipalBalance * (myInterestRate / 100) * (1 / 12), 2)
                        End If
                        totalInterest += myInterestAmount
                        myPrincipalBalance = myPrincipalBalance - myPrinipalAmount
                        If CheckBoxServiceFeeAmortize.Checked = True Then

                            mycmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            mycmd.Parameters("@pay_order").Value = amortizationPayDateSeq
                            mycmd.Parameters("@date_payment").Value = Format(amortizationPayDate, "yyyy-MM-dd")
                            ' The stored amount is principal plus interest, so the final row can
                            ' differ from the level payment shown on the form.
                            mycmd.Parameters("@amount").Value = Math.Round(myPrinipalAmount + myInterestAmount, 2)
                            mycmd.Parameters("@interest").Value = myInterestAmount
                            mycmd.Parameters("@principal").Value = myPrinipalAmount
                            mycmd.Parameters("@service").Value = currentServiceFee
                            mycmd.Parameters("@balance").Value = myPrincipalBalance
                            mycmd.ExecuteNonQuery()
                        Else
                            mycmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            mycmd.Parameters("@pay_order").Value = amortizationPayDateSeq
                            mycmd.Parameters("@date_payment").Value = Format(amortizationPayDate, "yyyy-MM-dd")
                            mycmd.Parameters("@amount").Value = Math.Round(myPrinipalAmount + myInterestAmount, 2)
                            mycmd.Parameters("@interest").Value = myInterestAmount
                            mycmd.Parameters("@principal").Value = myPrinipalAmount
                            mycmd.Parameters("@balance").Value = myPrincipalBalance
                            mycmd.ExecuteNonQuery()
                        End If

                        ' SAVE DATE

                        GetDueDate = amortizationPayDate
                        ' The loop stops here, so the loop variable never runs past myTerms.
                        DialogResult = System.Windows.Forms.DialogResult.OK
                        Exit For
                    Else
                        ' PAYMENT DATUE
                        ' SET NEXT PAYMENT
                        If amortizationPayDateSeq >= 1 Then
                            ' The same monthly date rules as on the last row apply here. The first
                            ' row keeps FirstPaymentDate's month, and every row after it moves
                            ' ahead exactly one month.
                            If myModePayment <> "SEMI-MONTHLY" Then
                                If bFirst = False Then
                                    amortizationPayDate = amortizationPayDate.AddMonths(1)
                                End If

                                myPDate = ""
                                If RadioButtonPayroll.Checked = True Then
                                    myPDate = amortizationPayDate.Month & "/" & SecondHalfDate_Str & "/" & amortizationPayDate.Year
                                    If IsDateMdy(myPDate) Then
                                        amortizationPayDate = ToDateMdy(amortizationPayDate.Month & "/" & SecondHalfDate_Str & "/" & amortizationPayDate.Year)
                                    Else
                                        testDate = Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-01-" & Year(amortizationPayDate).ToString
                                        PD1 = ToDateMdy(testDate)
                                        DueDateAddMonths = PD1.AddMonths(1)
                                        GetDueDate = DueDateAddMonths.AddDays(-1)
                                        amortizationPayDate = GetDueDate
                                    End If
                                Else
                                    myPDate = amortizationPayDate.Month & "/" & nextPayDate_int.ToString & "/" & amortizationPayDate.Year
                                    If IsDateMdy(myPDate) Then
                                        amortizationPayDate = ToDateMdy(amortizationPayDate.Month & "/" & nextPayDate_int.ToString & "/" & amortizationPayDate.Year)
                                    Else
                                        testDate = Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-01-" & Year(amortizationPayDate).ToString
                                        FindDueDate = ToDateMdy(testDate)
                                        DueDateAdd = FindDueDate.AddMonths(1)
                                        GetDueAdd = DueDateAdd.AddDays(-1)
                                        amortizationPayDate = GetDueAdd
                                    End If
                                End If

                                ' Example for 10,000 at 12% with a payment of 888.49: interest is
                                ' 100.00, principal is 788.49, and the new balance is 9,211.51.
                                ' The balance is rounded at each step so that stored rows add up
                                ' in cents.
                                myInterestAmount = Math.Round(myPrincipalBalance * (myInterestRate / 100) * (1 / 12), 2)
                                totalInterest += myInterestAmount
                                myPrinipalAmount = Math.Round(amortization - myInterestAmount, 2)
                                totalPrincipal += myPrinipalAmount
                                myPrincipalBalance = Math.Round(Math.Round(myPrincipalBalance, 2) - myPrinipalAmount, 2)
                                If CheckBoxServiceFeeAmortize.Checked = True Then

                                    mycmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                                    mycmd.Parameters("@pay_order").Value = amortizationPayDateSeq
                                    mycmd.Parameters("@date_payment").Value = Format(amortizationPayDate, "yyyy-MM-dd")
                                    ' Amount is the level payment itself. This equals interest
                                    ' plus principal, because principal was derived from it.
                                    mycmd.Parameters("@amount").Value = amortization
                                    mycmd.Parameters("@interest").Value = myInterestAmount
                                    mycmd.Parameters("@principal").Value = myPrinipalAmount
                                    mycmd.Parameters("@service").Value = currentServiceFee
                                    mycmd.Parameters("@balance").Value = myPrincipalBalance
                                    mycmd.ExecuteNonQuery()
                                Else
                                    mycmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                                    mycmd.Parameters("@pay_order").Value = amortizationPayDateSeq
                                    mycmd.Parameters("@date_payment").Value = Format(amortizationPayDate, "yyyy-MM-dd")
                                    mycmd.Parameters("@amount").Value = amortization
                                    mycmd.Parameters("@interest").Value = myInterestAmount
                                    mycmd.Parameters("@principal").Value = myPrinipalAmount
                                    mycmd.Parameters("@balance").Value = myPrincipalBalance
                                    mycmd.ExecuteNonQuery()
                                End If
                            Else
                                ' Semi-monthly rows alternate halves. Starting on day 10, the rows
                                ' run first half and then second half of the first month, then
                                ' first half of the next month, and so on. Only a first-half row
                                ' after the first one moves ahead a month.
                                If isFirstPaymentDateOfTheMonth = True Then
                                    amortizationPayDate = ToDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(amortizationPayDate).ToString)
                                    If bFirst = False Then
                                        amortizationPayDate = amortizationPayDate.AddMonths(1)
                                    End If
                                    amortizationPayDate = amortizationPayDate

                                Else
                                    ' When SecondHalfDate_Str is a day this month lacks, the row
                                    ' falls back to the month's last day, built from the first of
                                    ' the next month minus one day.
                                    If IsDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(amortizationPayDate).ToString) = False Then
                                        amortizationPayDate_Cal = ToDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-01-" & Year(amortizationPayDate).ToString)
                                        PD1 = amortizationPayDate_Cal
                                        DueDateAddMonths = PD1.AddMonths(1)
                                        GetDueDate = DueDateAddMonths.AddDays(-1)
                                        amortizationPayDate = GetDueDate
                                    Else
                                        amortizationPayDate = ToDateMdy(Strings.Right("00" & Month(amortizationPayDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(amortizationPayDate).ToString)
                                    End If
                                End If
                                If myModePayment = "SEMI-MONTHLY" Then
                                    ' Semi-monthly interest uses the annual rate over 24 periods.
                                    ' For example, 10,000 at 12% gives 50.00.
                                    myInterestAmount = Math.Round(myPrincipalBalance * (myInterestRate / 100) * (1 / 24), 2)
                                Else
                                    myInterestAmount = Math.Round(myPrincipalBalance * (myInterestRatePerPeriod / 100) * (1 / 12), 2)
                                End If
                                totalInterest += myInterestAmount
                                ' With 10,000 at 12% and the semi-monthly payment of 444.24 from
                                ' CalcAmort, the first row has 50.00 interest and 394.24
                                ' principal, leaving 9,605.76.
                                myPrinipalAmount = Math.Round(amortization - myInterestAmount, 2)
                                totalPrincipal += myPrinipalAmount
                                myPrincipalBalance = Math.Round(Math.Round(myPrincipalBalance, 2) - myPrinipalAmount, 2)
                                If CheckBoxServiceFeeAmortize.Checked = True Then

                                    mycmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                                    mycmd.Parameters("@pay_order").Value = amortizationPayDateSeq
                                    mycmd.Parameters("@date_payment").Value = Format(amortizationPayDate, "yyyy-MM-dd")
                                    mycmd.Parameters("@amount").Value = amortization
                                    mycmd.Parameters("@interest").Value = myInterestAmount
                                    mycmd.Parameters("@principal").Value = myPrinipalAmount
                                    mycmd.Parameters("@service").Value = currentServiceFee
                                    mycmd.Parameters("@balance").Value = myPrincipalBalance
                                    mycmd.ExecuteNonQuery()
                                Else
                                    mycmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                                    mycmd.Parameters("@pay_order").Value = amortizationPayDateSeq
                                    mycmd.Parameters("@date_payment").Value = Format(amortizationPayDate, "yyyy-MM-dd")
                                    mycmd.Parameters("@amount").Value = amortization
                                    mycmd.Parameters("@interest").Value = myInterestAmount
                                    mycmd.Parameters("@principal").Value = myPrinipalAmount
                                    mycmd.Parameters("@balance").Value = myPrincipalBalance
                                    mycmd.ExecuteNonQuery()
                                End If

                                ' The flag is flipped after every semi-monthly row so the next row
                                ' falls in the other half of the month.
                                If isFirstPaymentDateOfTheMonth = True Then
                                    isFirstPaymentDateOfTheMonth = False
                                Else
                                    isFirstPaymentDateOfTheMonth = True
                                End If
                            End If
                        End If

                        ' Cleared after the first installment, so every later row starts moving
                        ' ahead by a month.
                        If bFirst = True Then
                            bFirst = False
                        End If
                    End If

                Next
            End With
            ' The schedule is committed before the form is updated and the loan is saved. Clearing
            ' myTrans keeps the catch from calling Rollback on a committed transaction if the
            ' later save fails, and in that case the new schedule stays in the table.
            myTrans.Commit()
            myTrans = Nothing
            ' The total shows the loan amount as passed in, without an add-on fee, while the
            ' amortization shown is the payment on the fee-increased balance.
            TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, TriState.True, TriState.True)
            TextBoxAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True)
            TextBoxCurrentAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True)
            ' The maturity date is the date of the last row written. With one monthly term it is
            ' the first payment's month.
            DateTimePickerMaturityDate.Value = amortizationPayDate

            ' Validate and EndEdit push pending edits from bound controls into the dataset before
            ' the adapter writes its first table to the database.
            Me.Validate()
            Me.myBindingSourceLoan.EndEdit()
            Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))
        Catch ex As Exception
            ' Errors are shown, not rethrown. A failure before the last row is written leaves
            ' DialogResult unset by this method and rolls the schedule back.
            If myTrans IsNot Nothing Then myTrans.Rollback()
            ' The "- Diminishing" suffix tells the user which schedule builder raised the error.
            MsgBox(ex.Message + "- Diminishing")
            Exit Sub
        Finally
            ' Runs on success and on the catch's Exit Sub alike, so the cursor is always restored
            ' and the command released.
            mycmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns the level payment for a loan of myLoanAmount over myTerms months at the monthly
    ''' rate. Pmt gives a negative value for a positive present value, so the absolute value is
    ''' taken. For semi-monthly mode the monthly payment is halved, not recomputed at a semi-monthly
    ''' rate. For example, 888.4879 becomes 444.24.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, _
                        ByVal myTerms As Double, _
                        ByVal myModePayment As String, _
                        ByVal myInterestRate As Double) As Double
        CalcAmort = 0D
        Dim res As Double
        Dim pv As Double = myLoanAmount
        Dim nper As Double = myTerms
        Dim rate As Double
        rate = 0.0
        res = 0.0

        ' The rate is always monthly, whatever the payment mode. The semi-monthly figure comes
        ' only from halving below.
        rate = myInterestRate / 12 / 100
        res = Math.Abs(Pmt(rate, nper, pv))

        If myModePayment = "SEMI-MONTHLY" Then
            res = Math.Round(res / 2, 2)
        End If
        CalcAmort = res
    End Function

    ''' <summary>
    ''' Choosing diminishing clears the add-on, deducted-in-advance and straight choices, and it
    ''' enables the declining box while leaving it unchecked. Leaving diminishing restores add-on
    ''' and straight, and it disables and unchecks declining.
    ''' </summary>
    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonDiminishing.CheckedChanged
        If RadioButtonDiminishing.Checked = True Then
            RadioButtonAddOn1.Checked = False
            RadioButtonDeductedInAdvance1.Checked = False
            CheckBoxDeclining.Checked = False
            CheckBoxDeclining.Enabled = True
            RadioButtonStraight.Checked = False
        Else
            RadioButtonAddOn1.Checked = True
            RadioButtonDeductedInAdvance1.Checked = False
            RadioButtonStraight.Checked = True
            CheckBoxDeclining.Checked = False
            CheckBoxDeclining.Enabled = False
        End If
    End Sub

    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' Users who are neither admin nor hold the add right get no message; the click simply does
        ' nothing.
        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        ' The printing form is given the loan, the client and the server's date, not the local
        ' clock, before it is shown.
        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        fPrintingLoanApplication.doc_date_pass = GetServerDate()
        Dim myPP As PRINTING_PARAMETERS

        myPP = New PRINTING_PARAMETERS
        ' The saved print settings are looked up under the key "LOAN APPLICATION".
        myPP = GetPrintingParameters("LOAN APPLICATION")

        fPrintingLoanApplication.printing_font_size_pass = myPP.printing_font_size
        fPrintingLoanApplication.printing_font_style_pass = myPP.printing_font
        ' Comparing with Nothing tests against the type's default value, so an unset font size
        ' means printing has not been set up and a prompt is shown instead of the dialog.
        If myPP.printing_font_size <> Nothing Then
            fPrintingLoanApplication.ShowDialog()
        Else
            MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

End Class
