' Builds a diminishing-balance repayment schedule for a restructured loan, writes it to the amort
' table, and then refreshes the loan form. CreateAmortizationDiminishing replaces a loan's
' schedule inside one transaction. It deletes the old rows, gets the level installment from
' CalcAmort, and writes an opening row. It then writes one row per loop pass, charging interest on
' the remaining balance, and commits. Only after the commit are totals and the maturity date
' pushed back to the bound loan record. The other two handlers switch the interest-method controls
' and open the loan application printout when printing settings exist.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are keyed by LoanId together with the form's ProjectID. myTerms counts months, and for
    ''' SEMI-MONTHLY it is doubled into half-month installments only after the installment amount is
    ''' fixed. The day of FirstPaymentDate sets the monthly due day and also decides which half a
    ''' semi-monthly schedule starts on. FirstHalfDate_Str and SecondHalfDate_Str are day numbers
    ''' spliced into month-first date strings.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, ByVal LoanId As String, ByVal myLoanAmount As Double, ByVal myInterestRate As Double, ByVal DateGranted As Date, ByVal myTerms As Integer, ByVal FirstHalfDate_Str As String, ByVal SecondHalfDate_Str As String, ByVal amortization_org As Double)

        Dim cmd As New MySqlCommand
        Dim myTrans As MySqlTransaction = Nothing
        Dim amortization As Double
        Dim Totalinterest As Double
        Dim SubTotalAmortization As Double = 0

        Dim DueDate As Date
        Dim myDay As Integer

        Totalinterest = 0
        DueDate = FirstPaymentDate

        ' The day is kept from the first payment so each monthly due date is rebuilt from it. A
        ' short month only shortens that one date: Jan 31 gives Feb 28 and then Mar 31, not Mar
        ' 28.
        myDay = FirstPaymentDate.Day

        Dim isFirstHalf As Boolean = False
        ' Days 1 to 15 start a semi-monthly schedule on the first-half day, and days 16 and later
        ' start it on the second-half day.
        If myDay <= 15 Then
            isFirstHalf = True
        End If

        amortization = 0

        Dim months As Integer


        Try


            ' The Finally block restores the default cursor on both success and failure.
            Cursor = Cursors.WaitCursor

            cmd.Connection = myConn
            Dim serviceFee As Double
            ' CDbl throws on an empty or non-numeric fee box, and the Catch below reports it.
            ' It is read before the existing rows are removed, so such a failure leaves them intact.
            serviceFee = CDbl(TextBoxServiceFeeFixAmt.Text)

            ' The delete and every insert share this transaction, so any failure before Commit
            ' leaves the previous schedule in place.
            myTrans = myConn.BeginTransaction()
            cmd.Transaction = myTrans
            ' The whole previous schedule is removed, including the opening row, so running again
            ' replaces rows rather than appending to them.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", LoanId)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            Dim myexcelLine As Integer = 0


            Dim principal As Double

            Dim interest As Double
            Dim myMonthlyRate As Double

            principal = Math.Round(myLoanAmount, 2)
            interest = 0
            myMonthlyRate = 0

            If myModePayment = "SEMI-MONTHLY" Then
                myMonthlyRate = ((myInterestRate / 24) / 100)
            Else
                myMonthlyRate = ((myInterestRate / 12) / 100)
            End If

            Dim balance As Double = 0
            Dim DueDate2 As Date = FirstPaymentDate
            Dim firstRow As Boolean
            firstRow = True
            Dim pastDue As Double
            Dim pastInterest As Double
            pastInterest = 0
            pastDue = 0
            ' pastInterest holds the full fee. pastDue stays 0 unless the fee is amortized, and in
            ' that case the service column is not written.
            pastInterest = serviceFee
            If CheckBoxServiceFeeAmortize.Checked Then
                ' The amortized fee is divided by the installment count and stored on every row.
                ' For example, 600 over 12 monthly rows gives 50.00, or 25.00 over 24 semi-monthly rows.
                pastDue = Math.Round(pastInterest / If(myModePayment = "SEMI-MONTHLY", myTerms * 2, myTerms), 2)
            End If

            Dim principalPlusServiceFee As Double
            principalPlusServiceFee = 0
            principalPlusServiceFee = Math.Round((principal + pastInterest), 2)
            Dim amortizationPlusServiceFeeTotal As Double
            amortizationPlusServiceFeeTotal = 0
            amortizationPlusServiceFeeTotal = Math.Round((amortization + pastDue), 2)

            ' With the add-on box checked, the fee becomes part of the financed amount before the
            ' installment is computed. For example, 10000 plus a 500 fee is amortized as 10500 and
            ' shown as the opening balance.
            If CheckBoxServiceFeeAddOn.Checked Then
                principal = Math.Round((principal + pastInterest), 2)
            End If

            ' CalcAmort receives the month count before any doubling. For 12000 at 12% over 12
            ' months this gives 1066.19, and a semi-monthly schedule gets half of that, 533.09.
            amortization = Math.Round(CalcAmort(principal, myTerms, myModePayment, myInterestRate), 2)

            ' Row 0 records the grant date and the opening balance with zero amounts. Installment
            ' rows follow with pay_order 1 and upward.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", LoanId)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateGranted, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", principal)
            cmd.ExecuteNonQuery()

            ' The doubling comes after CalcAmort and row 0, so from here on the loop counts
            ' half-month installments.
            If myModePayment = "SEMI-MONTHLY" Then
                myTerms = myTerms * 2
            End If

            ' Inside the loop, principal holds the remaining balance and balance holds the
            ' principal part of the current installment.
            For months = 1 To myTerms


                ' The final installment is tested first so it always takes the closing branch,
                ' even on the first pass. With a single monthly installment, the due date stays
                ' in the first payment's month.
                If months = myTerms Then
                    If myModePayment <> "SEMI-MONTHLY" Then
                        Dim stringTest2 As String
                        If Not firstRow Then
                            ' The first installment keeps the month of FirstPaymentDate, and each
                            ' later one moves a month ahead before its day is rebuilt.
                            DueDate = DueDate.AddMonths(1)
                        End If
                        stringTest2 = ""
                        ' In payroll mode, monthly dates fall on the second-half payroll day
                        ' instead of the first payment's day.
                        If RadioButtonPayroll.Checked Then
                            stringTest2 = DueDate.Month & "/" & SecondHalfDate_Str & "/" & DueDate.Year
                            ' IsDateMdy and ToDateMdy read these strings month first, as they are
                            ' built, whatever the regional format.
                            If IsDateMdy(stringTest2) Then
                                DueDate = ToDateMdy(DueDate.Month & "/" & SecondHalfDate_Str & "/" & DueDate.Year)
                            Else
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                ' When the wanted day does not exist in the month, the date falls
                                ' back to the month's last day. For April this goes from 04-01 to
                                ' May 1, back one day to April 30.
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-01-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                myDate2 = myDate2.AddMonths(1)
                                myDate2 = myDate2.AddDays(-1)
                                DueDate = myDate2
                            End If
                        Else
                            stringTest2 = DueDate.Month & "/" & myDay.ToString & "/" & DueDate.Year
                            If IsDateMdy(stringTest2) Then
                                DueDate = ToDateMdy(DueDate.Month & "/" & myDay.ToString & "/" & DueDate.Year)
                            Else
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-01-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                myDate2 = myDate2.AddMonths(1)
                                myDate2 = myDate2.AddDays(-1)
                                DueDate = myDate2
                            End If
                        End If
                    Else
                        ' A final first-half date lands in the month after the previous due date,
                        ' and a final second-half date stays in the same month.
                        If isFirstHalf Then
                            Dim dateString2 As String
                            Dim myDate2 As Date
                            dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-" & FirstHalfDate_Str & "-" & Year(DueDate).ToString
                            myDate2 = ToDateMdy(dateString2)
                            myDate2 = myDate2.AddMonths(1)
                            DueDate = myDate2
                        Else
                            If IsDateMdy((Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-" & SecondHalfDate_Str & "-" & Year(DueDate).ToString) Then
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-" & SecondHalfDate_Str & "-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                DueDate = myDate2
                            Else
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-01-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                myDate2 = myDate2.AddMonths(1)
                                myDate2 = myDate2.AddDays(-1)
                                DueDate = myDate2
                            End If
                        End If
                    End If


                    ' The last row takes the whole remaining balance as its principal part, so the
                    ' closing balance is exactly 0 whatever rounding drift built up. Its amount is
                    ' that remainder plus interest and can differ from the regular installment.
                    balance = principal

                    SubTotalAmortization = SubTotalAmortization + balance
                    If myModePayment = "SEMI-MONTHLY" Then

                        ' Interest is one period's share of the annual rate on what is still owed.
                        ' For example, 500 at 12% semi-monthly gives 5.00.
                        interest = Math.Round(((principal * ((myInterestRate) / 100)) * (1 / 24)), 2)

                    Else
                        interest = Math.Round(((principal * ((myInterestRate) / 100)) * (1 / 12)), 2)

                    End If


                    Totalinterest = Totalinterest + interest
                    ' principal becomes 0 here and is written as the closing balance.
                    principal = principal - balance
                    If CheckBoxServiceFeeAmortize.Checked Then
                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", LoanId)
                        cmd.Parameters.AddWithValue("@pay_order", months)
                        cmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", Math.Round((balance + interest), 2))
                        cmd.Parameters.AddWithValue("@interest", interest)
                        cmd.Parameters.AddWithValue("@principal", balance)
                        cmd.Parameters.AddWithValue("@service", pastDue)
                        cmd.Parameters.AddWithValue("@balance", principal)
                        cmd.ExecuteNonQuery()
                    Else
                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@idproject", ProjectID)
                        cmd.Parameters.AddWithValue("@idloan", LoanId)
                        cmd.Parameters.AddWithValue("@pay_order", months)
                        cmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                        cmd.Parameters.AddWithValue("@amount", Math.Round((balance + interest), 2))
                        cmd.Parameters.AddWithValue("@interest", interest)
                        cmd.Parameters.AddWithValue("@principal", balance)
                        cmd.Parameters.AddWithValue("@balance", principal)
                        cmd.ExecuteNonQuery()
                    End If

                    Dim myCutOff As Date
                    myCutOff = DueDate

                    ' When the form was opened with ShowDialog, this makes it close once the
                    ' handler returns. Exit For only leaves the loop, so the Commit below still
                    ' runs.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For


                ElseIf months >= 1 Then
                    If myModePayment <> "SEMI-MONTHLY" Then
                        Dim stringTest2 As String
                        If Not firstRow Then
                            DueDate = DueDate.AddMonths(1)
                        End If
                        stringTest2 = ""
                        If RadioButtonPayroll.Checked Then
                            stringTest2 = DueDate.Month & "/" & SecondHalfDate_Str & "/" & DueDate.Year
                            If IsDateMdy(stringTest2) Then
                                DueDate = ToDateMdy(DueDate.Month & "/" & SecondHalfDate_Str & "/" & DueDate.Year)
                            Else
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-01-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                myDate2 = myDate2.AddMonths(1)
                                myDate2 = myDate2.AddDays(-1)
                                DueDate = myDate2
                            End If
                        Else
                            stringTest2 = DueDate.Month & "/" & myDay.ToString & "/" & DueDate.Year
                            If IsDateMdy(stringTest2) Then
                                DueDate = ToDateMdy(DueDate.Month & "/" & myDay.ToString & "/" & DueDate.Year)
                            Else
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-01-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                myDate2 = myDate2.AddMonths(1)
                                myDate2 = myDate2.AddDays(-1)
                                DueDate = myDate2
                            End If
                        End If
                        ' For the first monthly row of the 12000 example, interest is 12000 × 12 /
                        ' 100 / 12 = 120.00.
                        interest = Math.Round(((principal * ((myInterestRate) / 100)) * (1 / 12)), 2)

                        Totalinterest = Totalinterest + interest
                        ' The principal part is the fixed installment less interest, so 1066.19 −
                        ' 120.00 = 946.19. As the balance falls, interest shrinks and the
                        ' principal part grows.
                        balance = Math.Round(amortization - interest, 2)
                        SubTotalAmortization = SubTotalAmortization + balance

                        ' The result is rounded again so the remaining balance stays at two
                        ' decimals. Continuing the example, 12000 − 946.19 leaves 11053.81.
                        principal = Math.Round(Math.Round(principal, 2) - balance, 2)

                        If CheckBoxServiceFeeAmortize.Checked Then
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", months)
                            cmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                            ' Regular rows store the fixed installment as the amount, while the
                            ' last row stores its own computed total.
                            cmd.Parameters.AddWithValue("@amount", amortization)
                            cmd.Parameters.AddWithValue("@interest", interest)
                            cmd.Parameters.AddWithValue("@principal", balance)
                            cmd.Parameters.AddWithValue("@service", pastDue)
                            cmd.Parameters.AddWithValue("@balance", principal)
                            cmd.ExecuteNonQuery()
                        Else
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", months)
                            cmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", amortization)
                            cmd.Parameters.AddWithValue("@interest", interest)
                            cmd.Parameters.AddWithValue("@principal", balance)
                            cmd.Parameters.AddWithValue("@balance", principal)
                            cmd.ExecuteNonQuery()
                        End If
                    Else
                        ' The first-half date is placed in the month of the previous due date and
                        ' moved a month ahead, except on the first row. With a Mar 10 start and
                        ' days 10 and 25, the dates run Mar 10, Mar 25, Apr 10, Apr 25, and so on.
                        If isFirstHalf Then
                            Dim dateString2 As String
                            Dim myDate2 As Date
                            dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-" & FirstHalfDate_Str & "-" & Year(DueDate).ToString
                            myDate2 = ToDateMdy(dateString2)
                            If Not firstRow Then
                                myDate2 = myDate2.AddMonths(1)
                            End If
                            DueDate = myDate2
                        Else
                            ' A second-half date stays in the same month as the first-half date
                            ' before it. A day that the month lacks, such as 30 in February, falls
                            ' back to the last day of the month.
                            If IsDateMdy((Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-" & SecondHalfDate_Str & "-" & Year(DueDate).ToString) Then
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-" & SecondHalfDate_Str & "-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                DueDate = myDate2
                            Else
                                Dim dateString2 As String
                                Dim myDate2 As Date
                                dateString2 = (Microsoft.VisualBasic.Right("00" & Month(DueDate).ToString, 2)) & "-01-" & Year(DueDate).ToString
                                myDate2 = ToDateMdy(dateString2)
                                myDate2 = myDate2.AddMonths(1)
                                myDate2 = myDate2.AddDays(-1)
                                DueDate = myDate2
                            End If
                        End If

                        If myModePayment = "SEMI-MONTHLY" Then
                            ' In the semi-monthly example, the first interest is 12000 × 12 / 100
                            ' / 24 = 60.00, leaving a principal part of 533.09 − 60.00 = 473.09.
                            interest = Math.Round(((principal * ((myInterestRate) / 100)) * (1 / 24)), 2)
                        Else
                            interest = Math.Round(((principal * ((myMonthlyRate) / 100)) * (1 / 12)), 2)
                        End If

                        Totalinterest = Totalinterest + interest
                        balance = Math.Round(amortization - interest, 2)
                        SubTotalAmortization = SubTotalAmortization + balance

                        principal = Math.Round(Math.Round(principal, 2) - balance, 2)

                        If CheckBoxServiceFeeAmortize.Checked Then
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", months)
                            cmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", amortization)
                            cmd.Parameters.AddWithValue("@interest", interest)
                            cmd.Parameters.AddWithValue("@principal", balance)
                            cmd.Parameters.AddWithValue("@service", pastDue)
                            cmd.Parameters.AddWithValue("@balance", principal)
                            cmd.ExecuteNonQuery()
                        Else
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@idloan", LoanId)
                            cmd.Parameters.AddWithValue("@pay_order", months)
                            cmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                            cmd.Parameters.AddWithValue("@amount", amortization)
                            cmd.Parameters.AddWithValue("@interest", interest)
                            cmd.Parameters.AddWithValue("@principal", balance)
                            cmd.Parameters.AddWithValue("@balance", principal)
                            cmd.ExecuteNonQuery()
                        End If
                        ' The flag alternates after every semi-monthly row so the two halves take
                        ' turns. The final row reads it to pick its own half.
                        If isFirstHalf Then
                            isFirstHalf = False
                        Else
                            isFirstHalf = True
                        End If
                    End If
                End If
                ' This is cleared after the first pass, so only the first installment skips the
                ' month advance.
                If firstRow Then
                    firstRow = False
                End If
            Next
            myTrans.Commit()
            ' The transaction is cleared after Commit so that a later failure while updating the
            ' form or the loan row does not try to roll back work that is already committed.
            myTrans = Nothing


            ' The total shown is the amount passed in, so an add-on service fee is not included in
            ' it.
            TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxCurrentAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The maturity date is the last due date computed. If the loop never ran, because the
            ' terms were zero or negative, it stays at FirstPaymentDate.
            DateTimePickerMaturityDate.Value = DueDate

            ' Validate commits any pending edit in the focused control, and EndEdit then pushes
            ' the bound values into the dataset row before the adapter writes it. This write runs
            ' outside the schedule transaction.
            Validate()

            myBindingSourceLoan.EndEdit()

            myAdapterLoan.Update(myDataSetLoan.Tables(0))


        Catch ex As Exception
            ' myTrans is only non-null before Commit, so only an unfinished schedule is rolled
            ' back.
            If myTrans IsNot Nothing Then myTrans.Rollback()
            MsgBox(ex.Message + "- Diminishing")
        Finally
            ' Only the command is disposed here, and the shared connection myConn is left open for
            ' the form.
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Returns the level installment of a standard annuity at the annual rate divided by 12, over
    ''' myTerms months. For SEMI-MONTHLY the monthly payment is halved rather than recomputed at a
    ''' half-month rate.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, ByVal myTerms As Double, ByVal myModePayment As String, ByVal myInterestRate As Double) As Double


        Dim amort As Double = 0


        Dim PV, Pmt, Rate, nper As Double

        PV = myLoanAmount
        nper = myTerms


        Rate = 0
        Pmt = 0

        Rate = ((myInterestRate / 12) / 100)

        ' Financial.Pmt treats a positive present value as money received and returns a negative
        ' payment, so the sign is dropped.
        Pmt = Math.Abs(Financial.Pmt(Rate, nper, PV))


        If myModePayment = "SEMI-MONTHLY" Then
            ' The halved semi-monthly amount is rounded here, and the caller rounds the monthly
            ' result.
            Pmt = Math.Round(Pmt / 2, 2)
        End If

        amort = Pmt

        Return amort

    End Function

    ''' <summary>
    ''' Choosing diminishing clears the add-on, deducted-in-advance and straight options and makes
    ''' the declining box available but unchecked. Clearing it reselects add-on and straight and
    ''' locks the declining box off.
    ''' </summary>
    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonDiminishing.CheckedChanged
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
    ''' <summary>
    ''' Opens the loan application printout for the current loan and client, dated by the server
    ''' clock, with the font settings stored under "LOAN APPLICATION".
    ''' </summary>
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click

        ' Only an administrator or a user with the add right can print, and others are turned away
        ' silently.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        fPrintingLoanApplication.doc_date_pass = GetServerDate()


        Dim prntparam As New ModuleStructures.PRINTING_PARAMETERS

        prntparam = GetPrintingParameters("LOAN APPLICATION")

        fPrintingLoanApplication.printing_font_size_pass = prntparam.printing_font_size
        fPrintingLoanApplication.printing_font_style_pass = prntparam.printing_font

        ' A font size equal to its type's default value means the printing parameters were never
        ' set up, so the user is told to configure them instead of getting a printout.
        If Not prntparam.printing_font_size = Nothing Then
            fPrintingLoanApplication.ShowDialog()
        Else
            MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

    End Sub
End Class
