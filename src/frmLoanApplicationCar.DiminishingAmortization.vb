' Builds a car loan's diminishing-balance repayment schedule in the amort table, and also holds
' two form event handlers. CreateAmortizationDiminishing reads the service-fee box, then works
' inside one MySQL transaction on the form's myConn. In it, it deletes the loan's old rows, gets a
' fixed instalment from CalcAmort, writes an opening row, then writes one row per instalment with
' interest on the falling balance. After committing, it fills the amount, amortization and
' maturity controls and saves the bound loan record. The "SEMI-MONTHLY" mode string decides the
' period rate, the instalment count and how due dates alternate between the two day-of-month
' strings. The remaining handlers keep the interest-method options consistent and open the loan
' application print dialog.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects myConn to be open, because BeginTransaction is called on it. myTerms arrives as a
    ''' count of months. FirstHalfDate_Str and SecondHalfDate_Str are day-of-month strings spliced
    ''' into date strings. Every row is keyed by LoanId and the form's ProjectID, so rerunning this
    ''' replaces the whole schedule for that loan.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, ByVal LoanId As String, ByVal myLoanAmount As Double, ByVal myInterestRate As Double, ByVal DateGranted As Date, ByVal myTerms As Integer, ByVal FirstHalfDate_Str As String, ByVal SecondHalfDate_Str As String, ByVal amortization_org As Double)

        ' new amortization
        ' deduct principal from loan balance then multiply balance to interest rate to get interest.

        Dim myBoolIsFirstDateFifteen As Boolean
        ' Every non-payroll monthly due date is rebuilt from this day. So a day clipped to month
        ' end in a short month comes back in longer months.
        Dim selected_day_as_int As Integer
        Dim selected_start_payment_date_in_month As Date
        Dim datLastPayment As Date
        Dim cmd As New MySqlCommand
        Dim myTrans As MySqlTransaction = Nothing
        Dim myAmortization As Double
        Dim mdTotalInterest As Double
        Dim mdTotalPrincipalCol As Double = 0.0
        ' Kept so the thread culture can be put back both after commit and in Finally.
        Dim mySavedCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture

        Dim myInterest As Double
        mdTotalInterest = 0.0
        selected_start_payment_date_in_month = FirstPaymentDate
        selected_day_as_int = FirstPaymentDate.Day
        myBoolIsFirstDateFifteen = False
        ' A first payment on day 1 to 15 starts the semi-monthly alternation on the first-half
        ' day. Day 16 or later starts it on the second-half day.
        If selected_day_as_int <= 15 Then
            myBoolIsFirstDateFifteen = True
        End If
        myAmortization = 0
        Try

            Me.Cursor = Cursors.WaitCursor

            Dim ServiceFeeEntered As Double = CDbl(TextBoxServiceFeeFixAmt.Text)
            cmd.Connection = myConn
            ' The delete and every insert share this transaction. A failure partway through the
            ' loop therefore restores the previous schedule instead of leaving a partial one.
            myTrans = myConn.BeginTransaction()
            cmd.Transaction = myTrans
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", LoanId)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()
            Dim LoopCount As Integer = 0

            Dim nLoanAmount, nInterestDue, nInterestPercentageDue, nRollingBalancePayment, nPrincipalPayment As Double

            ' Rounded to cents before any use, so every later balance starts from a two-decimal
            ' figure.
            nLoanAmount = Math.Round(myLoanAmount, 2)
            nInterestDue = 0
            nInterestPercentageDue = 0
            If myModePayment = "SEMI-MONTHLY" Then ' Semi monthly
                nInterestPercentageDue = myInterestRate / 24 / 100
            Else
                nInterestPercentageDue = myInterestRate / 12 / 100
            End If
            nRollingBalancePayment = 0
            Dim mySelectedDate As Date

            mySelectedDate = FirstPaymentDate ' get the first date
            Dim boolIsFirstMonth As Boolean = True
            Dim ServiceFee, nServiceFeeAmort, DeductedServiceFee As Double
            nServiceFeeAmort = 0.0

            ' The fee box is read before the loan's old rows are deleted, so an empty or
            ' non-numeric entry leaves the existing schedule in place.
            ServiceFee = ServiceFeeEntered
            ' Stays 0 unless the amortize box is checked. In that case rows are written without
            ' the service column.
            DeductedServiceFee = 0.0
            nServiceFeeAmort = ServiceFee 'for deduction 
            If CheckBoxServiceFeeAmortize.Checked Then
                ' The fee is split over the instalment count, twice the month count for
                ' semi-monthly. The share is stored in the service column of every row and is not
                ' added to amount or principal.
                DeductedServiceFee = Math.Round(nServiceFeeAmort / If(myModePayment = "SEMI-MONTHLY", myTerms * 2, myTerms), 2) 'for deduction which  goes to principal
            End If

            Dim nPrincipalOrg As Double = 0
            Dim mServiceFeeAmort_Total As Double = 0
            nPrincipalOrg = Math.Round(nLoanAmount + nServiceFeeAmort, 2)
            mServiceFeeAmort_Total = Math.Round(myAmortization + DeductedServiceFee, 2)
            ' With add-on, the fee joins the financed balance, so it earns interest and raises the
            ' instalment from CalcAmort. Both boxes may be checked. Then the fee is financed and
            ' also shown as a per-row service share.
            If CheckBoxServiceFeeAddOn.Checked Then
                nLoanAmount = Math.Round(nLoanAmount + nServiceFeeAmort, 2)
            End If

            ' Example: 10000 at 12% over 12 months gives 888.49 monthly. Semi-monthly gives
            ' 888.4879 / 2, rounded to 444.24.
            myAmortization = Math.Round(CalcAmort(nLoanAmount, myTerms, myModePayment, myInterestRate), 2)

            ' The pay_order 0 row marks the grant. It has the grant date, zero amounts, and the
            ' opening balance including any add-on fee.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, 0, @date_payment, 0, 0, 0, @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", LoanId)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateGranted, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", nLoanAmount)
            cmd.ExecuteNonQuery()


            ' Terms are doubled only here, after CalcAmort has used the month count. From here
            ' on myTerms counts instalments, not months.
            If myModePayment = "SEMI-MONTHLY" Then
                myTerms = myTerms * 2
            End If

            ' Due dates below are built as month-first strings, then read by IsDate, CDate and
            ' implicit String-to-Date assignment. These follow the current culture, so the
            ' invariant culture keeps the month-first reading fixed.
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
            ' Each pass picks a due date, charges one period's interest on the balance before
            ' payment, and takes instalment minus interest as principal. The last pass is handled
            ' separately so it clears the balance.
            For x_looper As Integer = 1 To myTerms

                If x_looper = myTerms Then

                    If myModePayment <> "SEMI-MONTHLY" Then
                        ' The final monthly instalment advances one month unless it is also the
                        ' first.
                        If boolIsFirstMonth = False Then mySelectedDate = mySelectedDate.AddMonths(1)
                        Dim myChkDate As String
                        myChkDate = ""
                        ' With payroll dates, each monthly instalment falls on the second-half
                        ' day. Otherwise it falls on the first payment's day. A day the month
                        ' lacks falls back to the month's last day.
                        If RadioButtonPayroll.Checked Then

                            myChkDate = mySelectedDate.Month & "/" & SecondHalfDate_Str & "/" & mySelectedDate.Year
                            If IsDate(myChkDate) Then ' kis lage di pa busisi, biro ma check date if may valid
                                mySelectedDate = mySelectedDate.Month & "/" & SecondHalfDate_Str & "/" & mySelectedDate.Year
                            Else

                                Dim varMonth As String = Microsoft.VisualBasic.Right("00" & Month(mySelectedDate).ToString, 2)
                                Dim varMonth2nd As String = "-01-"
                                Dim varYear As String = Year(mySelectedDate)

                                Dim varFullDate As String = varMonth & varMonth2nd & varYear
                                ' "MM-01-yyyy" plus one month minus one day gives the month's last
                                ' day. For example, "02-01-2024" becomes Mar 1, then Feb 29.
                                Dim dt As Date = CDate(varFullDate)
                                dt = dt.AddMonths(1)
                                dt = dt.AddDays(-1)
                                mySelectedDate = dt

                            End If
                        Else
                            myChkDate = mySelectedDate.Month & "/" & selected_day_as_int.ToString & "/" & mySelectedDate.Year
                            If IsDate(myChkDate) Then
                                mySelectedDate = mySelectedDate.Month & "/" & selected_day_as_int.ToString & "/" & mySelectedDate.Year
                            Else
                                Dim varMonth As String = "00"
                                Dim varMonth2nd As String = Microsoft.VisualBasic.Right(varMonth & Month(mySelectedDate).ToString, 2) & "-01-" & Year(mySelectedDate).ToString
                                Dim dt As Date = CDate(varMonth2nd)
                                dt = dt.AddMonths(1)
                                dt = dt.AddDays(-1)
                                mySelectedDate = dt
                            End If
                        End If

                    Else ' I think Semi monthly
                        ' There is no first-instalment check here. With the month count doubled,
                        ' the last semi-monthly pass is never the first, so a first-half date
                        ' always moves to the next month.
                        If myBoolIsFirstDateFifteen Then ' if 15 hiya semi monthly date, if 15 man sa initial, kay 15th mao tah amo 15th jod ang monthly nga payment nga ka bulan
                            Dim varGetNewDate As String() = New String() {Microsoft.VisualBasic.Right("00" & Month(mySelectedDate).ToString, 2), "-", FirstHalfDate_Str, "-", Year(mySelectedDate).ToString}
                            ' FirstHalfDate_Str is spliced in unchecked. A day that doesn't form a
                            ' valid date makes CDate throw, which leads to the rollback in the
                            ' catch.
                            Dim dNewDate As Date = CDate(String.Join("", varGetNewDate))

                            dNewDate = dNewDate.AddMonths(1)
                            mySelectedDate = dNewDate

                        Else ' kung ang initial date 30th ani mao tah dapat amo gamiton sa 30th tanan nga payment sa monthly
                            Dim varGetNewDate As String() = New String() {Microsoft.VisualBasic.Right("00" & Month(mySelectedDate).ToString, 2), "-", SecondHalfDate_Str, "-", Year(mySelectedDate).ToString}
                            If IsDate(String.Join("", varGetNewDate)) = False Then ' katong 30th kung February man gud na kasagaran kay mahaw ngon mao ni nga part mag buot ani
                                Dim varMonth As String = Microsoft.VisualBasic.Right("00" & Month(mySelectedDate).ToString, 2) & "-01-" & Year(mySelectedDate).ToString
                                Dim dt As Date = CDate(varMonth)
                                dt = dt.AddMonths(1)
                                dt = dt.AddDays(-1)
                                mySelectedDate = dt

                            Else
                                Dim dNewDate_II As Date = CDate(String.Join("", varGetNewDate))
                                mySelectedDate = dNewDate_II

                            End If

                        End If
                    End If

                    ' last payment takes the whole remaining balance
                    nPrincipalPayment = nLoanAmount
                    ' Taking the whole balance absorbs the rounding drift of earlier rows, so the
                    ' closing balance is exactly 0. The last amount is therefore principal plus
                    ' interest and can differ from myAmortization.
                    mdTotalPrincipalCol += nPrincipalPayment
                    If myModePayment = "SEMI-MONTHLY" Then ' Semi monthly
                        ' Interest here is one period's charge on the remaining balance, at the
                        ' same per-period rate as the earlier rows.
                        myInterest = Math.Round(nLoanAmount * (myInterestRate / 100) * (1 / 24), 2)
                    Else
                        myInterest = Math.Round(nLoanAmount * (myInterestRate / 100) * (1 / 12), 2)
                    End If
                    mdTotalInterest += myInterest
                    nLoanAmount -= nPrincipalPayment
                    ' When the fee is amortized, the last row also carries its service share, so
                    ' every instalment row has the same share.
                    If CheckBoxServiceFeeAmortize.Checked Then

                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", LoanId)
                        cmd.Parameters.AddWithValue("@pay_order", x_looper)
                        cmd.Parameters.AddWithValue("@date_payment", Format(mySelectedDate, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", Math.Round(nPrincipalPayment + myInterest, 2))
                        cmd.Parameters.AddWithValue("@interest", myInterest)
                        cmd.Parameters.AddWithValue("@principal", nPrincipalPayment)
                        cmd.Parameters.AddWithValue("@service", DeductedServiceFee)
                        cmd.Parameters.AddWithValue("@balance", nLoanAmount)
                        cmd.ExecuteNonQuery()
                    Else

                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", LoanId)
                        cmd.Parameters.AddWithValue("@pay_order", x_looper)
                        cmd.Parameters.AddWithValue("@date_payment", Format(mySelectedDate, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", Math.Round(nPrincipalPayment + myInterest, 2))
                        cmd.Parameters.AddWithValue("@interest", myInterest)
                        cmd.Parameters.AddWithValue("@principal", nPrincipalPayment)
                        cmd.Parameters.AddWithValue("@balance", nLoanAmount)
                        cmd.ExecuteNonQuery()
                    End If

                    datLastPayment = mySelectedDate 'last payment
                    ' Set only when the final instalment is written. With zero terms the loop
                    ' never runs, so only the opening row exists and DialogResult is untouched.
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Exit For

                ElseIf x_looper >= 1 Then

                    If myModePayment <> "SEMI-MONTHLY" Then
                        ' The first instalment stays in the first payment's month. Each later one
                        ' advances a month before the day is reapplied.
                        If boolIsFirstMonth = False Then
                            mySelectedDate = mySelectedDate.AddMonths(1)
                        End If

                        Dim myChkDate As String
                        myChkDate = ""
                        If RadioButtonPayroll.Checked Then

                            myChkDate = mySelectedDate.Month & "/" & SecondHalfDate_Str & "/" & mySelectedDate.Year ' kis lage di pa busisi, biro ma check date if may valid
                            If IsDate(myChkDate) Then
                                mySelectedDate = mySelectedDate.Month & "/" & SecondHalfDate_Str & "/" & mySelectedDate.Year
                            Else
                                Dim varMonth As String = "00"
                                Dim varMonth2nd As String = Microsoft.VisualBasic.Right(varMonth & Month(mySelectedDate).ToString, 2) & "-01-" & Year(mySelectedDate).ToString
                                Dim dt As Date = CDate(varMonth2nd)
                                dt = dt.AddMonths(1)
                                dt = dt.AddDays(-1)
                                mySelectedDate = dt

                            End If
                        Else
                            ' Example: first payment Jan 31 2024, non-payroll. Jan 31 plus one
                            ' month is Feb 29, and "2/31/2024" fails, so Feb 29 is kept. Feb 29
                            ' plus one month is Mar 29, and "3/31/2024" is valid, giving Mar 31.
                            myChkDate = mySelectedDate.Month & "/" & selected_day_as_int.ToString & "/" & mySelectedDate.Year
                            If IsDate(myChkDate) Then
                                mySelectedDate = mySelectedDate.Month & "/" & selected_day_as_int.ToString & "/" & mySelectedDate.Year
                            Else
                                Dim varMonth As String = "00"
                                Dim varMonth2nd As String = Microsoft.VisualBasic.Right(varMonth & Month(mySelectedDate).ToString, 2) & "-01-" & Year(mySelectedDate).ToString
                                Dim dt As Date = CDate(varMonth2nd)
                                dt = dt.AddMonths(1)
                                dt = dt.AddDays(-1)
                                mySelectedDate = dt

                            End If
                        End If

                        ' Example: a 10000 balance at 12% gives 10000 × 0.12 / 12 = 100.00
                        ' interest. Principal is 888.49 − 100.00 = 788.49, and the balance falls
                        ' to 9211.51.
                        myInterest = Math.Round(nLoanAmount * (myInterestRate / 100) * (1 / 12), 2)
                        mdTotalInterest += myInterest


                        ' As the balance falls, interest shrinks and principal grows inside the
                        ' same fixed instalment.
                        nPrincipalPayment = Math.Round(myAmortization - myInterest, 2)
                        mdTotalPrincipalCol += nPrincipalPayment ' kini nga column

                        ' Rounded every pass so each stored balance is in cents. Rows then chain
                        ' exactly: the previous balance minus principal equals this balance.
                        nLoanAmount = Math.Round(Math.Round(nLoanAmount, 2) - nPrincipalPayment, 2)
                        If CheckBoxServiceFeeAmortize.Checked Then

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", x_looper)
                            cmd.Parameters.AddWithValue("@date_payment", Format(mySelectedDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmortization)
                            cmd.Parameters.AddWithValue("@interest", myInterest)
                            cmd.Parameters.AddWithValue("@principal", nPrincipalPayment)
                            cmd.Parameters.AddWithValue("@service", DeductedServiceFee)
                            cmd.Parameters.AddWithValue("@balance", nLoanAmount)
                            cmd.ExecuteNonQuery()
                        Else

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", x_looper)
                            cmd.Parameters.AddWithValue("@date_payment", Format(mySelectedDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmortization)
                            cmd.Parameters.AddWithValue("@interest", myInterest)
                            cmd.Parameters.AddWithValue("@principal", nPrincipalPayment)
                            cmd.Parameters.AddWithValue("@balance", nLoanAmount)
                            cmd.ExecuteNonQuery()
                        End If

                    Else ' Semi Monthly
                        ' Example: a first payment of Jan 15 with days "15" and "30" gives Jan 15,
                        ' Jan 30, Feb 15, Feb 29 (since "02-30-2024" fails), Mar 15, and so on.
                        If myBoolIsFirstDateFifteen Then

                            Dim varGetNewDate As String() = New String() {Microsoft.VisualBasic.Right("00" & Month(mySelectedDate).ToString, 2), "-", FirstHalfDate_Str, "-", Year(mySelectedDate).ToString}
                            Dim dNewDate As Date = CDate(String.Join("", varGetNewDate))

                            ' Only the first-half instalment moves the month forward, except on
                            ' the very first pass. The second-half instalment that follows stays
                            ' in that same month.
                            If boolIsFirstMonth = False Then
                                dNewDate = dNewDate.AddMonths(1)
                            End If


                            mySelectedDate = dNewDate

                        Else

                            Dim varGetNewDate As String() = New String() {Microsoft.VisualBasic.Right("00" & Month(mySelectedDate).ToString, 2), "-", SecondHalfDate_Str, "-", Year(mySelectedDate).ToString}
                            ' A second-half day the month lacks falls back to the month's last
                            ' day, as "02-30-2024" becomes Feb 29.
                            If IsDate(String.Join("", varGetNewDate)) = False Then

                                Dim varMonth As String = "00"
                                Dim varMonth2nd As String = Microsoft.VisualBasic.Right(varMonth & Month(mySelectedDate).ToString, 2) & "-01-" & Year(mySelectedDate).ToString
                                Dim dt As Date = CDate(varMonth2nd)
                                dt = dt.AddMonths(1)
                                dt = dt.AddDays(-1)
                                mySelectedDate = dt

                            Else

                                Dim dNewDate As Date = CDate(String.Join("", varGetNewDate))
                                mySelectedDate = dNewDate

                            End If

                        End If
                        If myModePayment = "SEMI-MONTHLY" Then ' Semi monthly
                            ' The factor equals 1/24. Example: 10000 at 12% gives 50.00 interest.
                            ' Principal is 444.24 − 50.00 = 394.24, and the balance falls to
                            ' 9605.76.
                            myInterest = Math.Round(nLoanAmount * (myInterestRate / 100) * 0.041666666666666664, 2)
                        Else
                            myInterest = Math.Round(nLoanAmount * (nInterestPercentageDue / 100) * (1 / 12), 2)
                        End If

                        mdTotalInterest += myInterest

                        nPrincipalPayment = Math.Round(myAmortization - myInterest, 2)
                        mdTotalPrincipalCol += nPrincipalPayment ' kini nga column


                        nLoanAmount = Math.Round(Math.Round(nLoanAmount, 2) - nPrincipalPayment, 2)

                        If CheckBoxServiceFeeAmortize.Checked Then

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", x_looper)
                            cmd.Parameters.AddWithValue("@date_payment", Format(mySelectedDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmortization)
                            cmd.Parameters.AddWithValue("@interest", myInterest)
                            cmd.Parameters.AddWithValue("@principal", nPrincipalPayment)
                            cmd.Parameters.AddWithValue("@service", DeductedServiceFee)
                            cmd.Parameters.AddWithValue("@balance", nLoanAmount)
                            cmd.ExecuteNonQuery()
                        Else

                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", x_looper)
                            cmd.Parameters.AddWithValue("@date_payment", Format(mySelectedDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", myAmortization)
                            cmd.Parameters.AddWithValue("@interest", myInterest)
                            cmd.Parameters.AddWithValue("@principal", nPrincipalPayment)
                            cmd.Parameters.AddWithValue("@balance", nLoanAmount)
                            cmd.ExecuteNonQuery()
                        End If
                        ' Flipped after each non-final semi-monthly row, so first-half and
                        ' second-half days alternate.
                        If myBoolIsFirstDateFifteen Then
                            myBoolIsFirstDateFifteen = False
                        Else
                            myBoolIsFirstDateFifteen = True
                        End If
                    End If
                End If

                ' Cleared after the first pass, so the month advances on every later monthly pass
                ' and first-half semi-monthly pass.
                If boolIsFirstMonth Then
                    boolIsFirstMonth = False
                End If

            Next
            myTrans.Commit()
            ' Cleared so that a failure in the loan save below does not try to roll back a
            ' schedule already committed. Those amort rows stay.
            myTrans = Nothing
            System.Threading.Thread.CurrentThread.CurrentCulture = mySavedCulture

            ' Shows the myLoanAmount argument, which excludes any add-on fee, while the opening
            ' amort row holds the balance including it.
            TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, True, True, )
            TextBoxAmortization.Text = FormatNumber(myAmortization, 2, True, True, )
            TextBoxCurrentAmortization.Text = FormatNumber(myAmortization, 2, True, True, )
            ' The maturity date is the last instalment's date. If no pass ran, it stays the first
            ' payment date.
            DateTimePickerMaturityDate.Value = mySelectedDate

            ' Validate commits pending control edits, and EndEdit pushes them into the bound row.
            ' The adapter then writes the loan table outside the amort transaction.
            Validate()
            myBindingSourceLoan.EndEdit()

            myAdapterLoan.Update(myDataSetLoan.Tables(0))
        Catch ex As Exception
            ' Any failure, including a bad fee entry or a database error, is shown rather than
            ' rethrown. Rows written before the failure are rolled back.
            If myTrans IsNot Nothing Then myTrans.Rollback()
            MsgBox(ex.Message & "- Diminishing")
        Finally
            ' Runs on failure too, so the invariant culture never stays on the UI thread after
            ' this method.
            System.Threading.Thread.CurrentThread.CurrentCulture = mySavedCulture
            cmd.Dispose()

            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Always uses the monthly rate over myTerms months, whatever the mode. Semi-monthly does not
    ''' price 24 periods; it halves the monthly payment. With a zero rate, Pmt returns the loan
    ''' divided by the terms.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, ByVal myTerms As Double, ByVal myModePayment As String, ByVal myInterestRate As Double) As Double
        Dim myAmort As Double = 0
        Dim mypmt, myPV, myNPer, myRelnStep As Double
        ' step 1 : principal
        '   = myloanamount
        ' step 2 myRateStep = myInterestRate / 12 / 100

        myPV = myLoanAmount
        myNPer = myTerms
        myRelnStep = 0
        mypmt = 0
        myRelnStep = myInterestRate / 12 / 100
        ' Pmt returns a negative payment for a positive present value, so Abs gives the
        ' instalment. Payments are due at period end with no future value.
        mypmt = System.Math.Abs(Microsoft.VisualBasic.Financial.Pmt(myRelnStep, myNPer, myPV, 0, Microsoft.VisualBasic.DueDate.EndOfPeriod))


        If myModePayment = "SEMI-MONTHLY" Then ' Semi monthly
            ' Only the semi-monthly result is rounded here. The monthly one is rounded by the
            ' caller.
            mypmt = Math.Round(mypmt / 2, 2)
        End If

        myAmort = mypmt

        Return myAmort
    End Function

    ''' <summary>
    ''' Checking diminishing clears the add-on, deducted-in-advance and straight options, and leaves
    ''' declining unchecked but available. Unchecking it selects add-on and straight, and unchecks
    ''' and disables declining.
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
        ' Without admin status or AddRight, the click does nothing and shows no message.
        If gbAdminStatus Or AddRight = True Then

            ' Loan, client and server date are handed to the print form through its pass fields
            ' before it is shown.
            fPrintingLoanApplication.idloan_pass = Loan_ID
            fPrintingLoanApplication.idclient_pass = Client_ID
            fPrintingLoanApplication.doc_date_pass = GetServerDate()
            Dim myPrintPara As PRINTING_PARAMETERS = New PRINTING_PARAMETERS

            myPrintPara = GetPrintingParameters("LOAN APPLICATION")
            fPrintingLoanApplication.printing_font_size_pass = myPrintPara.printing_font_size
            fPrintingLoanApplication.printing_font_style_pass = myPrintPara.printing_font

            ' Setup counts as done only when the font size differs from its type's default value.
            ' Otherwise the user is asked to configure loan application printing, and the dialog
            ' is not shown.
            If myPrintPara.printing_font_size <> Nothing Then
                fPrintingLoanApplication.ShowDialog()

            Else
                MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Text)
            End If


        End If

    End Sub

End Class
