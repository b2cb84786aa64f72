' Rebuilds a restructured loan's diminishing-balance repayment schedule in the amort table and
' then writes the totals back to the loan form. CreateAmortizationDiminishing deletes the old rows
' and, in one MySQL transaction, inserts a pay-order-0 disbursement row and then one row per
' instalment. It takes the level instalment from CalcAmort and works out each period's interest
' again from the running balance. It relies on form-level state: myConn, ProjectID, the
' service-fee and payroll controls, and the loan binding source and adapter, which it saves after
' the commit. The two event handlers keep the interest-method options consistent and open the
' loan-application print form when print settings exist.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' myTerms arrives as a count of months, and FirstHalfDate_Str and SecondHalfDate_Str are
    ''' day-of-month strings that get spliced into dates. Each instalment pays the level amount, and
    ''' its interest is taken on the balance still owed. The last instalment clears whatever balance
    ''' remains.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, ByVal LoanId As String, ByVal myLoanAmount As Double, ByVal myInterestRate As Double, ByVal DateGranted As Date, ByVal myTerms As Integer, ByVal FirstHalfDate_Str As String, ByVal SecondHalfDate_Str As String, ByVal amortization_org As Double)
        Dim command As New MySqlCommand
        Dim myTrans As MySqlTransaction = Nothing
        Dim myAmort As Double = 0
        Dim myPaymentDate As Date
        Dim myPaymentDay As Integer

        Dim FirstHalfPayment As Boolean

        Dim InterestDueNow As Double
        Dim total_interest As Double
        Dim total_principal As Double = 0

        total_interest = 0
        myPaymentDate = FirstPaymentDate
        ' The original day is kept apart from myPaymentDate so that monthly dates can return to it
        ' after a short month. With a first payment on Jan 31, February falls back to its last
        ' day, and March goes back to the 31st.
        myPaymentDay = FirstPaymentDate.Day

        FirstHalfPayment = False
        ' A day of 15 or less marks the first half of the month. Semi-monthly schedules alternate
        ' halves starting from this flag.
        If myPaymentDay <= 15 Then
            FirstHalfPayment = True
        End If

        myAmort = 0

        Try
            Dim str3 As String
            Dim x As Integer
            Dim nextPaymentDate As Date
            Dim deductedPrincipal As Double
            Dim bCompute As Boolean
            Dim principalContituent As Double = 0

            Me.Cursor = Cursors.WaitCursor
            command.Connection = myConn
            ' Both parameters are bound once and reused by every statement run on this command, so
            ' the inserts below only splice in each row's own values.
            command.Parameters.AddWithValue("@idloan", LoanId)
            command.Parameters.AddWithValue("@idproject", ProjectID)

            Dim fixServiceFee As Double
            ' The fee is read before the DELETE, so a blank or non-numeric fee makes CDbl throw
            ' while the old schedule is still in place.
            fixServiceFee = CDbl(TextBoxServiceFeeFixAmt.Text)

            'DROP THE CURRENT AMORTIZATION
            myTrans = myConn.BeginTransaction()
            command.Transaction = myTrans
            command.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            ' The old schedule is removed before any new rows are written, in one transaction
            ' with them, so an exception later on rolls the delete and the rows back.
            command.ExecuteNonQuery()

            Dim payment_order As Integer = 0
            ' The running balance starts at the loan amount rounded to cents. Each row then
            ' reduces it.
            Dim loan_amount_temp As Double = Math.Round(myLoanAmount, 2)
            Dim interestRate As Double
            Dim constituentInterest As Double = 0
            Dim InterestRate2 As Double = 0
            If myModePayment = "SEMI-MONTHLY" Then
                InterestRate2 = myInterestRate / 24 / 100
            Else
                InterestRate2 = myInterestRate / 12 / 100
            End If

            Dim principalFDOut As Double = 0
            Dim dateStatus As Date = FirstPaymentDate
            bCompute = True


            'compute principal, interest and service fee
            Dim serviceFee As Double = 0
            Dim serviceFeeTotal As Double = 0
            serviceFee = fixServiceFee
            If CheckBoxServiceFeeAmortize.Checked Then
                ' The fee is spread over the number of instalments: semi-monthly rows are twice
                ' the month count. A 600.00 fee over 12 months puts 25.00 on each of the 24 rows.
                If myModePayment = "SEMI-MONTHLY" Then
                    serviceFeeTotal = Math.Round(serviceFee / (myTerms * 2), 2)
                Else
                    serviceFeeTotal = Math.Round(serviceFee / myTerms, 2)
                End If
            End If

            Dim principalTotal As Double = 0
            principalTotal = Math.Round(loan_amount_temp + serviceFee, 2)

            Dim amortization_temp As Double = 0
            amortization_temp = Math.Round(myAmort + serviceFeeTotal, 2)

            ' With add-on selected, the fee joins the financed balance before the instalment is
            ' worked out, so interest is charged on it too. For example, 10,000.00 plus a 600.00
            ' fee is scheduled as 10,600.00.
            If CheckBoxServiceFeeAddOn.Checked Then
                loan_amount_temp = Math.Round(loan_amount_temp + serviceFee, 2)
            End If
            'computeMonthly principal amortization Add On, principal interest constituent

            myAmort = Math.Round(CalcAmort(loan_amount_temp, myTerms, myModePayment, myInterestRate), 2)

            'insert principal first disbursement
            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0','" & Format(DateGranted, "yyyy-MM-dd") & "','0','0','0','" & loan_amount_temp & "')"
            ' Row 0 records the disbursement on DateGranted with zero amount, interest and
            ' principal. Its balance is the starting point the instalment rows count down from.
            command.ExecuteNonQuery()

            'check terms, process terms
            If myModePayment = "SEMI-MONTHLY" Then
                ' From here on myTerms counts rows rather than months, so 12 months becomes 24
                ' semi-monthly rows.
                myTerms = myTerms * 2
            End If
            For x = 1 To myTerms Step 1
                ' The final instalment is built on its own. It takes the whole remaining balance
                ' as principal, so the balance ends at zero and the final amount absorbs the
                ' rounding drift of the level instalments.
                If x = myTerms Then
                    If myModePayment <> "SEMI-MONTHLY" Then
                        If bCompute = False Then
                            ' bCompute is True only on the first pass, so the first instalment
                            ' stays in FirstPaymentDate's month and every later one moves a month
                            ' on. On a one-month loan this last row is also the first, so it does
                            ' not move.
                            myPaymentDate = myPaymentDate.AddMonths(1)
                        End If
                        Dim myPaymentDateText As String = ""
                        ' Payroll schedules fall on the second-half day. Other schedules return to
                        ' the day of the first payment. A day the month lacks gives the month's
                        ' last day instead.
                        If RadioButtonPayroll.Checked = True Then
                            myPaymentDateText = myPaymentDate.Month & "/" & SecondHalfDate_Str & "/" & myPaymentDate.Year
                            If IsDateMdy(myPaymentDateText) = True Then
                                myPaymentDate = ToDateMdy(myPaymentDate.Month & "/" & SecondHalfDate_Str & "/" & myPaymentDate.Year)
                            Else
                                ' The first of the month plus one month minus one day gives the
                                ' last day. From 02-01-2024 this yields Feb 29, 2024.
                                Dim DateDate As String = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-01-" & Year(myPaymentDate).ToString
                                Dim myMonthLastDay As Date = ToDateMdy(DateDate)
                                myMonthLastDay = myMonthLastDay.AddMonths(1)
                                myMonthLastDay = myMonthLastDay.AddDays(-1)
                                myPaymentDate = myMonthLastDay
                            End If
                        Else
                            myPaymentDateText = myPaymentDate.Month & "/" & myPaymentDay.ToString & "/" & myPaymentDate.Year
                            If IsDateMdy(myPaymentDateText) = True Then
                                myPaymentDate = ToDateMdy(myPaymentDate.Month & "/" & myPaymentDay.ToString & "/" & myPaymentDate.Year)
                            Else
                                Dim DateDate As String = "00" & Month(myPaymentDate).ToString
                                DateDate = Strings.Right(DateDate, 2) & "-01-" & Year(myPaymentDate).ToString
                                Dim myMonthLastDay As Date = ToDateMdy(DateDate)
                                myMonthLastDay = myMonthLastDay.AddMonths(1)
                                myMonthLastDay = myMonthLastDay.AddDays(-1)
                                myPaymentDate = myMonthLastDay
                            End If
                        End If

                    Else
                        ' On the final semi-monthly row, a first-half payment always goes to next
                        ' month's first-half day, because the row before it was the current
                        ' month's second half.
                        If FirstHalfPayment Then
                            ' ToDateMdy and IsDateMdy read these month-day-year strings so
                            ' whatever the regional format.
                            ' The first-half day is not checked with IsDateMdy, so it must exist in
                            ' every month or ToDateMdy throws.
                            str3 = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(myPaymentDate).ToString
                            Dim firstHalfDate As Date = ToDateMdy(str3)
                            firstHalfDate = firstHalfDate.AddMonths(1)
                            myPaymentDate = firstHalfDate
                        Else
                            str3 = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myPaymentDate).ToString

                            ' If the second-half day does not exist in this month, such as 30 in
                            ' February, the month's last day is used.
                            If IsDateMdy(str3) = False Then
                                Dim DateDate As String = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-01-" & Year(myPaymentDate).ToString
                                Dim firstHalfDate As Date = ToDateMdy(DateDate)
                                firstHalfDate = firstHalfDate.AddMonths(1)
                                firstHalfDate = firstHalfDate.AddDays(-1)
                                myPaymentDate = firstHalfDate
                            Else
                                str3 = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myPaymentDate).ToString
                                Dim firstHalfDate As Date = ToDateMdy(str3)
                                myPaymentDate = firstHalfDate
                            End If
                        End If

                    End If
                    'get first/recent value of principal amortization interest; constituent
                    principalContituent = loan_amount_temp
                    principalFDOut += principalContituent

                    'compute last constituentInterest
                    If myModePayment = "SEMI-MONTHLY" Then
                        ' The factor is 1/24, so semi-monthly interest is balance × annual rate /
                        ' 24. The monthly branch uses 1/12.
                        constituentInterest = Math.Round(loan_amount_temp * (myInterestRate / 100) * 0.041666666666666664, 2)
                    Else
                        constituentInterest = Math.Round(loan_amount_temp * (myInterestRate / 100) * 0.08333333333333333, 2)
                    End If

                    total_interest = total_interest + constituentInterest
                    'compute last principalOut
                    loan_amount_temp = loan_amount_temp - principalContituent

                    'insert last principal, interest out of a grace period: balance should be zero 
                    If CheckBoxServiceFeeAmortize.Checked Then
                        ' Here the amount is the principal plus interest rather than myAmort, and
                        ' the balance written is 0. The service column carries the per-instalment
                        ' fee share, which is not included in the amount.
                        command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject,@idloan,'" & x & "','" & Format(myPaymentDate, "yyyy-MM-dd") & "','" & Math.Round(principalContituent + constituentInterest, 2) & "','" & constituentInterest & "','" & principalContituent & "','" & serviceFeeTotal & "','" & loan_amount_temp & "')"
                        command.ExecuteNonQuery()
                    Else
                        command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'" & x & "','" & Format(myPaymentDate, "yyyy-MM-dd") & "','" & Math.Round(principalContituent + constituentInterest, 2) & "','" & constituentInterest & "','" & principalContituent & "','" & loan_amount_temp & "')"
                        command.ExecuteNonQuery()
                    End If

                    nextPaymentDate = myPaymentDate

                    'set this out form loop
                    DialogResult = Windows.Forms.DialogResult.OK
                    ' Leaving here keeps myPaymentDate at the final instalment date, which is
                    ' shown afterward as the maturity date. The form's DialogResult has just been
                    ' set to OK.
                    Exit For
                End If
                'start process if start is greater than zero from loop
                If x >= 1 Then
                    'compute constituentinterest and principalconstituents
                    If myModePayment <> "SEMI-MONTHLY" Then
                        ' Monthly rows follow the same date rules as the final row: no move on the
                        ' first pass, one month on each later pass, and the day clamped to the
                        ' month's end.
                        If bCompute = False Then
                            myPaymentDate = myPaymentDate.AddMonths(1)
                        End If


                        Dim myPaymentDateText As String = ""
                        If RadioButtonPayroll.Checked = True Then
                            myPaymentDateText = myPaymentDate.Month & "/" & SecondHalfDate_Str & "/" & myPaymentDate.Year
                            If IsDateMdy(myPaymentDateText) = True Then
                                myPaymentDate = ToDateMdy(myPaymentDate.Month & "/" & SecondHalfDate_Str & "/" & myPaymentDate.Year)
                            Else
                                Dim DateDate As String = "00" & Month(myPaymentDate).ToString
                                DateDate = Strings.Right(DateDate, 2) & "-01-" & Year(myPaymentDate).ToString
                                Dim myMonthLastDay As Date = ToDateMdy(DateDate)
                                myMonthLastDay = myMonthLastDay.AddMonths(1)
                                myMonthLastDay = myMonthLastDay.AddDays(-1)
                                myPaymentDate = myMonthLastDay
                            End If
                        Else
                            myPaymentDateText = myPaymentDate.Month & "/" & myPaymentDay.ToString & "/" & myPaymentDate.Year
                            If IsDateMdy(myPaymentDateText) = True Then
                                myPaymentDate = ToDateMdy(myPaymentDate.Month & "/" & myPaymentDay.ToString & "/" & myPaymentDate.Year)
                            Else
                                Dim DateDate As String = "00" & Month(myPaymentDate).ToString
                                DateDate = Strings.Right(DateDate, 2) & "-01-" & Year(myPaymentDate).ToString
                                Dim myMonthLastDay As Date = ToDateMdy(DateDate)
                                myMonthLastDay = myMonthLastDay.AddMonths(1)
                                myMonthLastDay = myMonthLastDay.AddDays(-1)
                                myPaymentDate = myMonthLastDay
                            End If
                        End If

                        ' Take 12,000.00 at 12% over 12 months, with an instalment of 1,066.19.
                        ' The first row has interest 120.00, principal 946.19 and balance
                        ' 11,053.81. Later rows keep the same amount while interest falls and
                        ' principal rises.
                        constituentInterest = Math.Round(loan_amount_temp * (myInterestRate / 100) * 0.08333333333333333, 2)
                        total_interest = total_interest + constituentInterest
                        principalContituent = Math.Round(myAmort - constituentInterest, 2)
                        principalFDOut = principalFDOut + principalContituent
                        ' The balance is rounded before and after the subtraction, so stored
                        ' balances stay at whole cents.
                        loan_amount_temp = Math.Round(Math.Round(loan_amount_temp, 2) - principalContituent, 2)


                        'insert principal,interest out of a grace period: balance should not be zero 
                        'insert amortization table
                        If CheckBoxServiceFeeAmortize.Checked Then
                            ' Non-final rows store the level instalment myAmort as the amount. The
                            ' per-row fee share goes only in the service column.
                            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject,@idloan,'" & x & "','" & Format(myPaymentDate, "yyyy-MM-dd") & "','" & myAmort & "','" & constituentInterest & "','" & principalContituent & "','" & serviceFeeTotal & "','" & loan_amount_temp & "')"
                            command.ExecuteNonQuery()
                        Else
                            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'" & x & "','" & Format(myPaymentDate, "yyyy-MM-dd") & "','" & myAmort & "','" & constituentInterest & "','" & principalContituent & "','" & loan_amount_temp & "')"
                            command.ExecuteNonQuery()
                        End If
                    Else
                        ' A first-half row takes the first-half day of the current month and moves
                        ' it a month ahead, except on the very first row. With 15 and 30 as the
                        ' days, the sequence runs Jan 15, Jan 30, Feb 15, Feb 29 or 28, Mar 15.
                        If FirstHalfPayment Then
                            str3 = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(myPaymentDate).ToString
                            Dim firstHalfDate As Date = ToDateMdy(str3)
                            If bCompute = False Then
                                firstHalfDate = firstHalfDate.AddMonths(1)
                            End If
                            myPaymentDate = firstHalfDate
                        Else
                            ' A second-half row stays in the current month, because the first-half
                            ' row before it has already moved into that month.
                            str3 = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myPaymentDate).ToString

                            If IsDateMdy(str3) = False Then
                                Dim DateDate As String = "00" & Month(myPaymentDate).ToString
                                DateDate = Strings.Right(DateDate, 2) & "-01-" & Year(myPaymentDate).ToString
                                Dim firstHalfDate As Date = ToDateMdy(DateDate)
                                firstHalfDate = firstHalfDate.AddMonths(1)
                                firstHalfDate = firstHalfDate.AddDays(-1)
                                myPaymentDate = firstHalfDate
                            Else
                                str3 = Strings.Right("00" & Month(myPaymentDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(myPaymentDate).ToString
                                Dim firstHalfDate As Date = ToDateMdy(str3)
                                myPaymentDate = firstHalfDate
                            End If
                        End If

                        If myModePayment = "SEMI-MONTHLY" Then
                            ' Take the same 12,000.00 at 12%, paid semi-monthly with an instalment
                            ' of 533.09. The first row has interest 60.00, principal 473.09 and
                            ' balance 11,526.91.
                            constituentInterest = Math.Round(loan_amount_temp * (myInterestRate / 100) * 0.041666666666666664, 2)
                        Else
                            constituentInterest = Math.Round(loan_amount_temp * (InterestRate2 / 100) * 0.08333333333333333, 2)
                        End If

                        total_interest = total_interest + constituentInterest


                        principalContituent = Math.Round(myAmort - constituentInterest, 2)
                        principalFDOut = principalFDOut + principalContituent
                        loan_amount_temp = Math.Round(Math.Round(loan_amount_temp, 2) - principalContituent, 2)

                        'insert principal, interest out of a grace period: balance should be not zero 
                        If CheckBoxServiceFeeAmortize.Checked Then
                            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject,@idloan,'" & x & "','" & Format(myPaymentDate, "yyyy-MM-dd") & "','" & myAmort & "','" & constituentInterest & "','" & principalContituent & "','" & serviceFeeTotal & "','" & loan_amount_temp & "')"
                            command.ExecuteNonQuery()
                        Else
                            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'" & x & "','" & Format(myPaymentDate, "yyyy-MM-dd") & "','" & myAmort & "','" & constituentInterest & "','" & principalContituent & "','" & loan_amount_temp & "')"
                            command.ExecuteNonQuery()
                        End If

                        ' Flipping the flag after every row makes the halves alternate. The final
                        ' row reads the flag left by the row before it.
                        If FirstHalfPayment Then
                            FirstHalfPayment = False
                        Else
                            FirstHalfPayment = True
                        End If

                    End If

                End If


                ' Clearing the flag after the first row makes every later row move its date
                ' forward.
                If bCompute Then
                    bCompute = False


                End If
            Next
            ' The commit runs only after every row is written. myTrans is cleared so that a
            ' failure in the UI update or save below does not try to roll back a committed
            ' transaction.
            myTrans.Commit()
            myTrans = Nothing

            'total up the result
            TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, TriState.True, TriState.True)
            ' The total shows the loan amount before any add-on fee. Both amortization boxes show
            ' the level instalment without the service-fee share.
            TextBoxAmortization.Text = FormatNumber(myAmort, 2, TriState.True, TriState.True)
            TextBoxCurrentAmortization.Text = FormatNumber(myAmort, 2, TriState.True, TriState.True)
            ' The maturity date is the date of the final instalment row.
            DateTimePickerMaturityDate.Value = myPaymentDate

            Me.Validate()
            myBindingSourceLoan.EndEdit()
            ' The loan record is saved outside the transaction. If this save fails, the committed
            ' schedule stays in place and the error is reported through the Catch.
            myAdapterLoan.Update(myDataSetLoan.Tables(0))

        Catch myerror As Exception
            ' A rollback happens only while the transaction is still open, and it undoes the
            ' DELETE together with any rows already inserted.
            If myTrans IsNot Nothing Then myTrans.Rollback()
            ' The suffix shows which schedule builder raised the message.
            MsgBox(myerror.Message & "- Diminishing")
        Finally
            ' This cleanup runs on both success and failure, so the cursor never stays as the wait
            ' cursor.
            command.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Computes the level instalment with VB's Pmt, using a monthly rate over myTerms months. Pmt
    ''' returns a negative payment for a positive principal, hence Math.Abs. For 12,000.00 at 12%
    ''' over 12 months, the rate is 0.01 and the result is about 1,066.19.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, ByVal myTerms As Double, ByVal myModePayment As String, ByVal myInterestRate As Double) As Double
        CalcAmort = 0
        Dim principal As Double = myLoanAmount
        Dim nper As Double = myTerms
        Dim interestRate As Double = 0
        Dim result As Double = 0
        interestRate = myInterestRate / 12 / 100
        result = Math.Abs(Pmt(interestRate, nper, principal))

        ' The semi-monthly instalment is half the monthly payment, not a payment worked out over
        ' twice as many periods. About 1,066.185 / 2 gives 533.09.
        If myModePayment = "SEMI-MONTHLY" Then
            result = Math.Round(result / 2, 2)
        End If

        CalcAmort = result
    End Function

    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDiminishing.CheckedChanged
        ' Choosing diminishing clears the other interest options and enables the declining
        ' checkbox. Unchecking it falls back to add-on with straight, and clears and disables
        ' declining.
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
        ' Printing is open to administrators and to users with AddRight. For anyone else the click
        ' does nothing.
        If gbAdminStatus = True Or AddRight = True Then
            fPrintingLoanApplication.idloan_pass = Loan_ID
            fPrintingLoanApplication.idclient_pass = Client_ID
            ' The document date is taken from GetServerDate, not from the local clock.
            fPrintingLoanApplication.doc_date_pass = GetServerDate()

            Dim myPRINTING_PARAMETERS As ModuleStructures.PRINTING_PARAMETERS
            myPRINTING_PARAMETERS = New ModuleStructures.PRINTING_PARAMETERS
            myPRINTING_PARAMETERS = GetPrintingParameters("LOAN APPLICATION")
            fPrintingLoanApplication.printing_font_size_pass = myPRINTING_PARAMETERS.printing_font_size
            fPrintingLoanApplication.printing_font_style_pass = myPRINTING_PARAMETERS.printing_font
            ' The print form opens only when a font size is set up for LOAN APPLICATION. In VB,
            ' comparing with vbNullString treats Nothing and an empty string alike.
            If myPRINTING_PARAMETERS.printing_font_size <> vbNullString Then
                fPrintingLoanApplication.ShowDialog()
            Else
                MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Me.Text)
            End If

        End If
    End Sub

End Class
