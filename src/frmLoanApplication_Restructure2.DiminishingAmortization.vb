' Builds and stores a diminishing-balance payment schedule for the current loan, then saves the
' loan record. CreateAmortizationDiminishing deletes the loan's rows in the amort table and, in
' one transaction, writes an opening row and then one row per payment. It reads the form's fields
' ProjectID, myConn and interest_type, along with several checkboxes and text boxes. CalcAmort
' supplies one fixed payment amount from the Visual Basic Pmt function. Each row splits that
' amount into interest on the running balance and principal, and the last row takes whatever
' balance is left. The radio-button handler keeps the interest-method controls consistent, and the
' print handler opens the loan printout after a rights check.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

#Region "Diminishing"
    ''' <summary>
    ''' Writes the schedule for LoanId under ProjectID through the form's open connection. The
    ''' service-fee checkboxes decide how the fee is handled, RadioButtonPayroll decides the monthly
    ''' payment day, and interest_type decides whether myInterestRate is annual or per month.
    ''' FirstHalfDate_Str and SecondHalfDate_Str are day numbers placed into month-first date
    ''' strings.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, ByVal LoanId As String, ByVal myLoanAmount As Double, ByVal myInterestRate As Double, ByVal DateGranted As Date, ByVal myTerms As Integer, ByVal FirstHalfDate_Str As String, SecondHalfDate_Str As String, ByVal amortization_org As Double)

        Dim dtPayDate As Date
        Dim cmd As New MySqlCommand
        Dim myTrans As MySqlTransaction = Nothing
        Dim myAmort As Double
        Dim myAmortPrinc_Tot, myAmortIntr_Tot As Double
        Dim myAmortPrinc As Double
        Dim myAmortIntr As Double
        Dim myDate As Date
        myAmortPrinc_Tot = 0
        myAmortIntr_Tot = 0
        myDate = FirstPaymentDate
        Dim intDay As Integer
        ' intDay keeps the first payment's day so that a short month only shortens that one date.
        ' A first payment on Jan 31 gives Feb 28 or 29, then Mar 31 again, because each date is
        ' rebuilt from intDay rather than from the shortened date.
        intDay = FirstPaymentDate.Day
        Dim myCheckPayDay As Boolean
        myCheckPayDay = False
        ' For semi-monthly schedules, a first payment on day 15 or earlier starts the cycle on the
        ' first-half day, and a later day starts it on the second-half day.
        If intDay <= 15 Then
            myCheckPayDay = True
        End If
        myAmort = 0

        Try

            ' The Finally block puts the default cursor back whether the run succeeds or fails.
            Me.Cursor = Cursors.WaitCursor

            cmd.Connection = myConn

            Dim myServiceFee, myServiceFee_org, myServiceFeeAmortize As Double

            ' The fee text is converted before the DELETE below, so a non-numeric entry stops the
            ' run while this loan's existing rows are still in place.
            myServiceFee_org = CDbl(TextBoxServiceFeeFixAmt.Text)

            myTrans = myConn.BeginTransaction()
            cmd.Transaction = myTrans
            ' Clearing this loan's rows first lets the schedule be rebuilt on every run. Rows are
            ' then written in one transaction with the delete, so an exception partway rolls
            ' them back.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", LoanId)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            Dim indexPayment As Integer
            Dim indexRelease As Integer

            indexRelease = 0
            Dim myLoanAmount_temp, myInterest As Double
            ' The running balance is rounded to cents here and again after every payment, so every
            ' stored balance has two decimals.
            myLoanAmount_temp = Math.Round(myLoanAmount, 2)
            myInterest = 0
            Dim myInterestRate_MO As Double
            myInterestRate_MO = 0

            If myModePayment = "SEMI-MONTHLY" Then
                myInterestRate_MO = myInterestRate / 24 / 100
            Else
                myInterestRate_MO = myInterestRate / 12 / 100
            End If


            Dim myPrincipalAmort As Double = 0
            Dim currentDate As Date = FirstPaymentDate
            Dim asFirstPayment As Boolean = True

            myServiceFee = 0
            myServiceFeeAmortize = 0
            myServiceFee = myServiceFee_org

            'if amortization of service charge
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The fee is divided by the number of rows written: myTerms, or twice myTerms for
                ' semi-monthly. 600 over 12 monthly terms puts 50.00 on every row written.
                If myModePayment = "SEMI-MONTHLY" Then
                    myServiceFeeAmortize = Math.Round(myServiceFee / (myTerms * 2), 2)
                Else
                    myServiceFeeAmortize = Math.Round(myServiceFee / myTerms, 2)
                End If

            End If

            Dim myLoanAmount_org, myAmortization_org As Double
            myLoanAmount_org = 0
            myLoanAmount_org = Math.Round(myLoanAmount_temp + myServiceFee, 2)
            myAmortization_org = 0
            myAmortization_org = Math.Round(myAmort + myServiceFeeAmortize, 2)

            'if service charge is add on to amortization
            If CheckBoxServiceFeeAddOn.Checked = True Then
                myLoanAmount_temp = Math.Round(myLoanAmount_temp + myServiceFee_org, 2)
            End If

            ' myAmort is computed once and written as the amount of every payment row. Only its
            ' split between interest and principal changes from row to row.
            myAmort = Math.Round(CalcAmort(myLoanAmount_temp, myTerms, myModePayment, myInterestRate), 2)


            ' Row 0, dated DateGranted, records the opening balance with zero amount, interest and
            ' principal. Payments follow as pay_order 1 to n.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", LoanId)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateGranted, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", myLoanAmount_temp)
            cmd.ExecuteNonQuery()

            'convert terms to semi-monthly
            If myModePayment = "SEMI-MONTHLY" Then
                myTerms = (myTerms * 2)
            End If

            ' Each pass writes one row. The final index takes the first branch, and every other
            ' index takes the ElseIf, whose test always holds from 1 upward. With myTerms of zero
            ' or less, only row 0 is written and the maturity date stays at FirstPaymentDate.
            For indexPayment = 1 To myTerms
                If indexPayment = myTerms Then 'last payment

                    ' The final monthly date always steps a month from the previous row's date,
                    ' with no first-payment check, so a single-term loan pays a month after
                    ' FirstPaymentDate.
                    If Not myModePayment = "SEMI-MONTHLY" Then
                        myDate = myDate.AddMonths(1)
                        Dim FirstPaymentDate2 As String = ""
                        ' Payroll schedules pay on the SecondHalfDate_Str day each month, and
                        ' others pay on intDay.
                        If RadioButtonPayroll.Checked = True Then
                            FirstPaymentDate2 = myDate.Month & "/" & SecondHalfDate_Str & "/" & myDate.Year
                            If Not IsDateMdy(FirstPaymentDate2) Then
                                Dim myDayString As String = ""
                                ' When the day does not exist in that month, the last day is used
                                ' instead: the first of the month plus one month minus one day.
                                ' For April, 04-01 becomes 05-01 and then 04-30.
                                myDayString = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-01-" & Year(myDate).ToString
                                Dim myStringDate As Date = ToDateMdy(myDayString)
                                myStringDate = myStringDate.AddMonths(1)
                                myStringDate = myStringDate.AddDays(-1)
                                myDate = myStringDate
                            Else
                                myDate = ToDateMdy(myDate.Month & "/" & SecondHalfDate_Str & "/" & myDate.Year)
                            End If
                        Else
                            FirstPaymentDate2 = myDate.Month & "/" & intDay.ToString & "/" & myDate.Year
                            If Not IsDateMdy(FirstPaymentDate2) Then
                                Dim myDayString As String = ""
                                myDayString = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-01-" & Year(myDate).ToString
                                Dim myStringDate As Date = ToDateMdy(myDayString)
                                myStringDate = myStringDate.AddMonths(1)
                                myStringDate = myStringDate.AddDays(-1)
                                myDate = myStringDate
                            Else
                                myDate = ToDateMdy(myDate.Month & "/" & intDay.ToString & "/" & myDate.Year)
                            End If
                        End If
                    Else
                        ' This follows the same alternation as the semi-monthly branch below. A
                        ' first-half final date always moves a month on, because the row before it
                        ' fell on the second half of the previous month.
                        If myCheckPayDay = True Then
                            Dim myDateValue As Date
                            myDateValue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(myDate).ToString)
                            myDate = myDateValue
                            myDate = myDate.AddMonths(1)
                        Else
                            Dim myDateValue As String
                            myDateValue = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myDate).ToString

                            If Not IsDateMdy(myDateValue) Then
                                Dim myDayString As String = ""
                                myDayString = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-01" & "-" & Year(myDate).ToString
                                Dim myStringDate As Date = ToDateMdy(myDayString)
                                myStringDate = myStringDate.AddMonths(1)
                                myStringDate = myStringDate.AddDays(-1)
                                myDate = myStringDate
                            Else
                                myDateValue = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myDate).ToString
                                myDate = ToDateMdy(myDateValue)
                            End If
                        End If
                    End If

                    ' The final row clears the balance: principal is everything still owed, and
                    ' interest is whatever remains of myAmort, so rounding drift from earlier rows
                    ' lands here. With myAmort 888.49 and 880.00 still owed, interest is 8.49,
                    ' principal 880.00 and the balance 0.
                    myAmortPrinc = myLoanAmount_temp
                    myAmortPrinc_Tot = myAmortPrinc_Tot + myAmortPrinc

                    ' Both branches compute the same value.
                    If myModePayment = "SEMI-MONTHLY" Then
                        myAmortIntr = myAmort - myLoanAmount_temp
                    Else
                        myAmortIntr = myAmort - myLoanAmount_temp
                    End If

                    myAmortIntr_Tot = myAmortIntr_Tot + myAmortIntr


                    myLoanAmount_temp = Math.Round(myLoanAmount_temp - myAmortPrinc, 2)

                    If CheckBoxServiceFeeAmortize.Checked = True Then

                        ' Only this insert fills the service column, with the per-row fee. The
                        ' amount column holds myAmort without the fee.
                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", LoanId)
                        cmd.Parameters.AddWithValue("@pay_order", indexPayment)
                        cmd.Parameters.AddWithValue("@date_payment", Format(myDate, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", myAmort)
                        cmd.Parameters.AddWithValue("@interest", myAmortIntr)
                        cmd.Parameters.AddWithValue("@principal", myAmortPrinc)
                        cmd.Parameters.AddWithValue("@service", myServiceFeeAmortize)
                        cmd.Parameters.AddWithValue("@balance", myLoanAmount_temp)
                        cmd.ExecuteNonQuery()

                    Else

                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", LoanId)
                        cmd.Parameters.AddWithValue("@pay_order", indexPayment)
                        cmd.Parameters.AddWithValue("@date_payment", Format(myDate, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", myAmort)
                        cmd.Parameters.AddWithValue("@interest", myAmortIntr)
                        cmd.Parameters.AddWithValue("@principal", myAmortPrinc)
                        cmd.Parameters.AddWithValue("@balance", myLoanAmount_temp)
                        cmd.ExecuteNonQuery()

                    End If

                    dtPayDate = myDate

                    ' If the form was opened with ShowDialog, this value makes it close once the
                    ' current event handling ends. The rest of this method, including the commit
                    ' and the loan save, still runs first.
                    Me.DialogResult = DialogResult.OK

                    Exit For
                ElseIf indexPayment >= 1 Then

                    If Not myModePayment = "SEMI-MONTHLY" Then
                        ' The first row keeps FirstPaymentDate's month. Every later row steps one
                        ' month from the previous row's date before its day is set.
                        If asFirstPayment = False Then
                            myDate = myDate.AddMonths(1)
                        End If

                        Dim FirstPaymentDate2 As String = ""
                        If RadioButtonPayroll.Checked = True Then
                            FirstPaymentDate2 = myDate.Month & "/" & SecondHalfDate_Str & "/" & myDate.Year
                            If Not IsDateMdy(FirstPaymentDate2) Then
                                Dim myDayString As String = ""
                                myDayString = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-01-" & Year(myDate).ToString
                                Dim myStringDate As Date = ToDateMdy(myDayString)
                                myStringDate = myStringDate.AddMonths(1)
                                myStringDate = myStringDate.AddDays(-1)
                                myDate = myStringDate
                            Else
                                myDate = ToDateMdy(myDate.Month & "/" & SecondHalfDate_Str & "/" & myDate.Year)
                            End If
                        Else
                            FirstPaymentDate2 = myDate.Month & "/" & intDay.ToString & "/" & myDate.Year
                            ' A date string that IsDateMdy rejects, such as day 31 in a 30-day
                            ' month, falls back to the month's last day, as in the final-row
                            ' branch.
                            If Not IsDateMdy(FirstPaymentDate2) Then
                                Dim myDayString As String = ""
                                myDayString = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-01-" & Year(myDate).ToString
                                Dim myStringDate As Date = ToDateMdy(myDayString)
                                myStringDate = myStringDate.AddMonths(1)
                                myStringDate = myStringDate.AddDays(-1)
                                myDate = myStringDate
                            Else
                                myDate = ToDateMdy(myDate.Month & "/" & intDay.ToString & "/" & myDate.Year)
                            End If
                        End If

                        'GET THE AMORTIZATION PER PERIOD
                        If interest_type = "YEAR" Then
                            myAmortIntr = Math.Round(myLoanAmount_temp * (myInterestRate / 12 / 100), 2)
                        Else
                            myAmortIntr = Math.Round(myLoanAmount_temp * (myInterestRate / 100), 2)
                        End If

                        myAmortIntr_Tot = myAmortIntr_Tot + Math.Round(myAmortIntr, 2)

                        ' Principal is taken as the difference, so interest plus principal always
                        ' equals myAmort on these rows.
                        myAmortPrinc = Math.Round(myAmort - myAmortIntr, 2)
                        myAmortPrinc_Tot = myAmortPrinc_Tot + myAmortPrinc

                        myLoanAmount_temp = Math.Round(Math.Round(myLoanAmount_temp, 2) - myAmortPrinc, 2)

                        If CheckBoxServiceFeeAmortize.Checked = True Then

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", indexPayment)
                            cmd.Parameters.AddWithValue("@date_payment", Format(myDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmort)
                            cmd.Parameters.AddWithValue("@interest", myAmortIntr)
                            cmd.Parameters.AddWithValue("@principal", myAmortPrinc)
                            cmd.Parameters.AddWithValue("@service", myServiceFeeAmortize)
                            cmd.Parameters.AddWithValue("@balance", myLoanAmount_temp)
                            cmd.ExecuteNonQuery()

                        Else

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", indexPayment)
                            cmd.Parameters.AddWithValue("@date_payment", Format(myDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmort)
                            cmd.Parameters.AddWithValue("@interest", myAmortIntr)
                            cmd.Parameters.AddWithValue("@principal", myAmortPrinc)
                            cmd.Parameters.AddWithValue("@balance", myLoanAmount_temp)
                            cmd.ExecuteNonQuery()

                        End If
                    Else
                        ' Dates alternate between halves. A first-half date falls in the month
                        ' after the previous second-half date, and a second-half date falls in the
                        ' same month as the previous first-half date.
                        If myCheckPayDay = True Then
                            Dim myDateValue As String
                            ' These strings are month-first. ToDateMdy and IsDateMdy read them so
                            ' whatever the regional format.
                            myDateValue = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(myDate).ToString

                            Dim myDate2 As Date
                            myDate2 = ToDateMdy(myDateValue)
                            ' On the first row myDate is FirstPaymentDate, so the first-half date
                            ' stays in that month. With days 15 and 30 starting Jan 15, the rows
                            ' fall on Jan 15, Jan 30, Feb 15, Feb 28 or 29, Mar 15 and Mar 30.
                            If asFirstPayment = False Then
                                myDate2 = myDate2.AddMonths(1)
                            End If

                            myDate = myDate2
                        Else
                            Dim myDateValue As String
                            myDateValue = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myDate).ToString

                            ' A second-half day that the month lacks, such as 30 in February, is
                            ' replaced by that month's last day.
                            If Not IsDateMdy(myDateValue) Then
                                Dim myDayString As String = ""
                                myDayString = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-01" & "-" & Year(myDate).ToString
                                Dim myStringDate As Date = ToDateMdy(myDayString)
                                myStringDate = myStringDate.AddMonths(1)
                                myStringDate = myStringDate.AddDays(-1)
                                myDate = myStringDate
                            Else
                                myDateValue = Microsoft.VisualBasic.Right("00" & Month(myDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myDate).ToString
                                myDate = ToDateMdy(myDateValue)
                            End If
                        End If

                        'GET THE AMORTIZATION PER PERIOD
                        If myModePayment = "SEMI-MONTHLY" Then
                            ' An annual rate is split over 24 half-months, and a monthly rate is
                            ' halved.
                            If interest_type = "YEAR" Then
                                myAmortIntr = Math.Round(myLoanAmount_temp * (myInterestRate / 24 / 100), 2)
                            Else
                                myAmortIntr = Math.Round(myLoanAmount_temp * (myInterestRate / 2 / 100), 2)
                            End If
                        End If

                        myAmortIntr_Tot = myAmortIntr_Tot + Math.Round(myAmortIntr, 2)

                        myAmortPrinc = Math.Round(myAmort - myAmortIntr, 2)
                        myAmortPrinc_Tot = myAmortPrinc_Tot + myAmortPrinc

                        myLoanAmount_temp = Math.Round(myLoanAmount_temp - myAmortPrinc, 2)

                        If CheckBoxServiceFeeAmortize.Checked = True Then

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", indexPayment)
                            cmd.Parameters.AddWithValue("@date_payment", Format(myDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmort)
                            cmd.Parameters.AddWithValue("@interest", myAmortIntr)
                            cmd.Parameters.AddWithValue("@principal", myAmortPrinc)
                            cmd.Parameters.AddWithValue("@service", myServiceFeeAmortize)
                            cmd.Parameters.AddWithValue("@balance", myLoanAmount_temp)
                            cmd.ExecuteNonQuery()

                        Else

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", indexPayment)
                            cmd.Parameters.AddWithValue("@date_payment", Format(myDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmort)
                            cmd.Parameters.AddWithValue("@interest", myAmortIntr)
                            cmd.Parameters.AddWithValue("@principal", myAmortPrinc)
                            cmd.Parameters.AddWithValue("@balance", myLoanAmount_temp)
                            cmd.ExecuteNonQuery()

                        End If

                        ' The flag flips after each semi-monthly row so that the next row takes
                        ' the other half of the month.
                        If myCheckPayDay = True Then
                            myCheckPayDay = False
                        Else
                            myCheckPayDay = True
                        End If

                    End If
                End If

                ' The flag is cleared after the first pass, so only the first row skips the month
                ' step.
                If asFirstPayment = True Then
                    asFirstPayment = False
                End If

            Next
            ' The commit comes before the loan record is saved. After this point the Catch has no
            ' transaction to roll back, so a failure in the steps below leaves the new schedule in
            ' place.
            myTrans.Commit()
            myTrans = Nothing


            'if service charge is add on to amortization
            If CheckBoxServiceFeeAddOn.Checked = True Then
                ' The total shown is the myLoanAmount argument, plus the fee when it is added on.
                ' This matches the opening balance written to row 0.
                TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount + myServiceFee_org, 2, TriState.True, TriState.True, TriState.UseDefault)
            Else
                TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            End If

            TextBoxAmortization.Text = FormatNumber(myAmort, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxCurrentAmortization.Text = FormatNumber(myAmort, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' The maturity date is the date of the last row written.
            DateTimePickerMaturityDate.Value = myDate

            ' Validate and EndEdit push pending edits from the controls into the loan data before
            ' the adapter writes it to the database.
            Me.Validate()
            Me.myBindingSourceLoan.EndEdit()

            myAdapterLoan.Update(myDataSetLoan.Tables(0))

            RefreshLoan()

            MsgBox("Amortization schedule created successfully.", MsgBoxStyle.Information)


        Catch ex As Exception
            ' Any failure in the schedule lands here, and the message names this routine. The
            ' schedule rows not yet committed are rolled back.
            If myTrans IsNot Nothing Then myTrans.Rollback()
            MsgBox(ex.Message & "- Diminishing")
        Finally

            cmd.Dispose()
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Returns the level payment for the balance. The rate per period is myInterestRate/12/100 for
    ''' "YEAR" and myInterestRate/100 otherwise, halved for semi-monthly. The period count comes
    ''' from TextBoxNumberPayment, and non-numeric text there throws into the caller's Catch, which
    ''' rolls back the delete.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, ByVal myTerms As Double, ByVal myModePayment As String, ByVal myInterestRate As Double) As Double

        CalcAmort = 0

        Dim myPrincipalAmort As Double = myLoanAmount
        Dim myInterestAmort, myAmortizationDesired, myInterestRatePerMonth As Double
        myInterestAmort = 0
        myInterestRatePerMonth = 0
        myAmortizationDesired = 0

        If interest_type = "YEAR" Then
            myInterestRatePerMonth = myInterestRate / 12 / 100
        Else
            myInterestRatePerMonth = myInterestRate / 100
        End If

        Dim myTermNumber As Double = Math.Round(CDbl(TextBoxNumberPayment.Text), 2)

        If myModePayment = "SEMI-MONTHLY" Then
            myInterestRatePerMonth = myInterestRatePerMonth / 2
        End If

        ' Pmt returns a negative payment for a positive present value, and Math.Abs makes it
        ' positive. EndOfPeriod means each payment falls at the end of its period. For 10000.00 at
        ' 0.01 over 12 periods the result is 888.49.
        myAmortizationDesired = Math.Round(Math.Abs(Pmt(myInterestRatePerMonth, myTermNumber, myPrincipalAmort, 0, DueDate.EndOfPeriod)), 2)

        CalcAmort = myAmortizationDesired

    End Function

#End Region

    ''' <summary>
    ''' Checking diminishing clears add-on, deducted-in-advance and straight, and makes declining
    ''' available but unchecked. Unchecking it goes back to add-on with straight and disables
    ''' declining.
    ''' </summary>
    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDiminishing.CheckedChanged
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

    Private Sub ButtonPrintLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' Users who are not admins and lack AddRight return here without any message.
        If gbAdminStatus = False Then
            If AddRight = False Then
                Exit Sub
            End If
        End If

        ' These values are set before ShowDialog so that they are in place when the print dialog
        ' opens. The document date comes from the server, not the local clock.
        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        fPrintingLoanApplication.doc_date_pass = GetServerDate()

        fPrintingLoanApplication.ShowDialog()

    End Sub

End Class
