' Builds and saves a diminishing-balance amortization schedule for one loan into the amort table,
' with a daily and a weekly variant, then writes the payment amount and maturity date back to the
' loan record. Each builder deletes the loan's rows, inserts a row 0 holding the opening balance
' on the grant date, then inserts one row per payment, where interest comes from the running
' balance and the fixed amount comes from CalcAmort. CalcAmort converts the rate to a per-period
' rate and applies Pmt. Both builders and CalcAmort read the payment count from
' TextBoxNumberPayment and the rate basis from interest_type. myConn must already be open, since a
' transaction is begun on it.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmLoanApplicationStraight2New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Daily variant: payment rows are one day apart, and each row's interest is the month's
    ''' interest on the balance divided by 30. The myTerms argument sizes the amortized service fee,
    ''' but it is then overwritten from TextBoxNumberPayment before the loop runs.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing_Daily(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, ByVal LoanId As String, ByVal myLoanAmount As Double, ByVal myInterestRate As Double, ByVal DateGranted As Date, ByVal myTerms As Integer, ByVal FirstHalfDate_Str As String, ByVal SecondHalfDate_Str As String, ByVal amortization_org As Double)
        Dim myCmd As New MySqlCommand
        Dim amort, interest, payment As Double
        Dim balance_amortizable As Double = 0
        Dim interest_amortizable As Double = 0
        Dim first_date_payment, last_date_payment As Date
        Dim FirstHalfDate As Date
        Dim day_first_date_payment As Integer
        Dim FirstHalfDay As Boolean = False
        first_date_payment = FirstPaymentDate
        day_first_date_payment = FirstPaymentDate.Day
        If day_first_date_payment <= 15 Then
            FirstHalfDay = True
        End If
        amort = 0
        Dim myTrans As MySqlTransaction = Nothing
        Try
            Cursor = Cursors.WaitCursor
            myCmd.Connection = myConn
            myTrans = myConn.BeginTransaction()
            myCmd.Transaction = myTrans
            myCmd.Parameters.AddWithValue("@idloan", LoanId)
            myCmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' Existing rows are removed first so a rebuild replaces the schedule instead of
            ' appending to it. The delete and inserts run in one transaction, so an exception
            ' midway rolls them all back before the catch shows the message.
            myCmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            myCmd.ExecuteNonQuery()
            Dim Y As Integer
            Dim X As Integer = 0
            Dim Balance, PrincipalPayment As Double
            Dim TotalPayment As Double
            Dim FirstPaymentDate1 As Date
            Dim bypassPayment As Boolean
            ' Every later amount is rounded to two decimals after each step, so stored values stay
            ' whole cents.
            Balance = Math.Round(myLoanAmount, 2)
            interest = 0
            TotalPayment = 0
            PrincipalPayment = 0
            FirstPaymentDate1 = FirstPaymentDate
            bypassPayment = True
            Dim ServiceFee, ServiceFeeAmortized, ServiceFeeTotal As Double
            ServiceFeeTotal = 0
            ' This runs after the DELETE above. An empty or non-numeric fee box therefore throws
            ' here, and the catch rolls the DELETE back.
            ServiceFee = CDbl(TextBoxServiceFeeFixAmt.Text)
            ServiceFeeAmortized = 0
            ServiceFeeTotal = ServiceFee
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The fee is spread evenly over the passed-in myTerms. For example, a fee of 300
                ' over 12 terms puts 25.00 in the service column of each row.
                ServiceFeeAmortized = Math.Round(ServiceFeeTotal / myTerms, 2)
            End If
            Dim tempBalance As Double = 0
            tempBalance = Math.Round(Balance + ServiceFeeTotal, 2)
            Dim tempAmortization As Double = 0
            tempAmortization = Math.Round(amort + ServiceFeeAmortized, 2)
            ' With add-on, the fee joins the balance before the payment is computed, so the fee is
            ' repaid with interest. For example, a loan of 10000 with a fee of 300 gives a balance
            ' of 10300.
            If CheckBoxServiceFeeAddOn.Checked Then
                Balance = Math.Round(Balance + ServiceFee, 2)
            End If
            ' CDbl first lets text such as "12.0" parse. CInt then rounds to the nearest whole
            ' number, with halves going to even. Empty text throws here, and the delete is rolled
            ' back.
            myTerms = CInt(CDbl(TextBoxNumberPayment.Text))
            amort = Math.Round(CalcAmort(Balance, myTerms, myModePayment, myInterestRate), 2)
            ' Row 0 carries the opening balance with zero amounts on the grant date. Payment rows
            ' start at pay_order 1.
            myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0','" & Format(DateGranted, "yyyy-MM-dd") & "','0','0','0','" & Balance & "')"
            myCmd.ExecuteNonQuery()
            For X = 1 To myTerms
                ' On the final row the principal is the whole remaining balance, so the balance
                ' ends at exactly 0 and any rounding drift from earlier rows lands here. The
                ' interest is whatever is left of the fixed amount, so the amount column matches
                ' the other rows.
                If X = myTerms Then
                    ' With a single payment this branch runs on the first pass, so that row is
                    ' dated one day after FirstPaymentDate.
                    first_date_payment = first_date_payment.AddDays(1)
                    PrincipalPayment = Balance
                    balance_amortizable = balance_amortizable + PrincipalPayment
                    If myModePayment = "SEMI-MONTHLY" Then
                        interest = amort - Balance
                    Else
                        interest = amort - Balance
                    End If
                    interest_amortizable = interest_amortizable + interest
                    Balance = Math.Round(Balance - PrincipalPayment, 2)
                    If CheckBoxServiceFeeAmortize.Checked = True Then
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & ServiceFeeAmortized & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    Else
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    End If
                    last_date_payment = first_date_payment

                    ' If the form was shown with ShowDialog, this closes it once the method
                    ' returns. The commit and the screen updates below still run first.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If
                If X >= 1 Then
                    ' bypassPayment is True only on the first pass, so row 1 is dated
                    ' FirstPaymentDate itself. Row 2 then falls one day later, row 3 two days
                    ' later, and so on.
                    If bypassPayment = False Then
                        first_date_payment = first_date_payment.AddDays(1)
                    End If

                    ' "YEAR" treats the rate as annual and turns it into a monthly rate; any other
                    ' value takes the rate as already monthly. For example, a balance of 10000 at
                    ' 36 with "YEAR" gives 300.00 for the month and 10.00 for the day.
                    If interest_type = "YEAR" Then
                        interest = Math.Round(Balance * ((myInterestRate / 12) / 100), 2)
                    Else
                        interest = Math.Round(Balance * (myInterestRate / 100), 2)
                    End If
                    ' The monthly interest is rounded before it is divided. CalcAmort instead
                    ' divides the rate by 30 and rounds it to six places, so the two can differ
                    ' slightly; the final row absorbs the difference.
                    interest = Math.Round(interest / 30, 2)
                    interest_amortizable = interest_amortizable + Math.Round(interest, 2)
                    ' The principal is the fixed amount less this period's interest. As the
                    ' balance falls, the interest shrinks and the principal grows.
                    PrincipalPayment = Math.Round(amort - interest, 2)
                    balance_amortizable = balance_amortizable + PrincipalPayment
                    Balance = Math.Round(Math.Round(Balance, 2) - PrincipalPayment, 2)
                    If CheckBoxServiceFeeAmortize.Checked = True Then
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & ServiceFeeAmortized & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    Else
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    End If
                End If
                If bypassPayment Then
                    bypassPayment = False
                End If
            Next X
            ' The commit comes before the form and adapter updates. Clearing myTrans afterwards
            ' keeps the catch from rolling back a committed transaction if those later steps
            ' throw.
            myTrans.Commit()
            myTrans = Nothing
            If CheckBoxServiceFeeAddOn.Checked = True Then
                ' With add-on, the shown total includes the fee, matching the balance in row 0.
                TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount + ServiceFee, 2, TriState.True, TriState.True, TriState.UseDefault)
            Else
                TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            End If
            TextBoxAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxCurrentAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The maturity date is the date of the last row written.
            DateTimePickerMaturityDate.Value = first_date_payment
            ' Validate and EndEdit push pending control edits into the dataset, so the adapter
            ' below saves the new amounts in the loan row.
            Validate()
            myBindingSourceLoan.EndEdit()
            myAdapterLoan.Update(myDataSetLoan.Tables(0))
            Call RefreshLoan()
            MsgBox("Amortization schedule created successfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            ' The rollback runs only while the transaction is still open, which covers failures in
            ' the fee parse, the payment count or any insert.
            If myTrans IsNot Nothing Then myTrans.Rollback()
            MsgBox(ex.Message & "- Diminishing")
        Finally
            myCmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Weekly variant: identical to the daily one, except that rows are seven days apart and the
    ''' monthly interest is divided by 4 instead of 30.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing_Weekly(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, ByVal LoanId As String, ByVal myLoanAmount As Double, ByVal myInterestRate As Double, ByVal DateGranted As Date, ByVal myTerms As Integer, ByVal FirstHalfDate_Str As String, ByVal SecondHalfDate_Str As String, ByVal amortization_org As Double)
        Dim myCmd As New MySqlCommand
        Dim amort, interest, payment As Double
        Dim balance_amortizable As Double = 0
        Dim interest_amortizable As Double = 0
        Dim first_date_payment, last_date_payment As Date
        Dim FirstHalfDate As Date
        Dim day_first_date_payment As Integer
        Dim FirstHalfDay As Boolean = False
        first_date_payment = FirstPaymentDate
        day_first_date_payment = FirstPaymentDate.Day
        If day_first_date_payment <= 15 Then
            FirstHalfDay = True
        End If
        amort = 0
        Dim myTrans As MySqlTransaction = Nothing
        Try
            Cursor = Cursors.WaitCursor
            myCmd.Connection = myConn
            myTrans = myConn.BeginTransaction()
            myCmd.Transaction = myTrans
            myCmd.Parameters.AddWithValue("@idloan", LoanId)
            myCmd.Parameters.AddWithValue("@idproject", ProjectID)
            myCmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            myCmd.ExecuteNonQuery()
            Dim Y As Integer
            Dim X As Integer = 0
            Dim Balance, PrincipalPayment As Double
            Dim TotalPayment As Double
            Dim FirstPaymentDate1 As Date
            Dim bypassPayment As Boolean
            Balance = Math.Round(myLoanAmount, 2)
            interest = 0
            TotalPayment = 0
            PrincipalPayment = 0
            FirstPaymentDate1 = FirstPaymentDate
            bypassPayment = True
            Dim ServiceFee, ServiceFeeAmortized, ServiceFeeTotal As Double
            ServiceFeeTotal = 0
            ServiceFee = CDbl(TextBoxServiceFeeFixAmt.Text)
            ServiceFeeAmortized = 0
            ServiceFeeTotal = ServiceFee
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ServiceFeeAmortized = Math.Round(ServiceFeeTotal / myTerms, 2)
            End If
            Dim tempBalance As Double = 0
            tempBalance = Math.Round(Balance + ServiceFeeTotal, 2)
            Dim tempAmortization As Double = 0
            tempAmortization = Math.Round(amort + ServiceFeeAmortized, 2)
            If CheckBoxServiceFeeAddOn.Checked Then
                Balance = Math.Round(Balance + ServiceFee, 2)
            End If
            myTerms = CInt(CDbl(TextBoxNumberPayment.Text))
            amort = Math.Round(CalcAmort(Balance, myTerms, myModePayment, myInterestRate), 2)
            myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0','" & Format(DateGranted, "yyyy-MM-dd") & "','0','0','0','" & Balance & "')"
            myCmd.ExecuteNonQuery()
            For X = 1 To myTerms
                If X = myTerms Then
                    first_date_payment = first_date_payment.AddDays(7)
                    PrincipalPayment = Balance
                    balance_amortizable = balance_amortizable + PrincipalPayment
                    If myModePayment = "SEMI-MONTHLY" Then
                        interest = amort - Balance
                    Else
                        interest = amort - Balance
                    End If
                    interest_amortizable = interest_amortizable + interest
                    Balance = Math.Round(Balance - PrincipalPayment, 2)
                    If CheckBoxServiceFeeAmortize.Checked = True Then
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & ServiceFeeAmortized & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    Else
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    End If
                    last_date_payment = first_date_payment

                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If
                If X >= 1 Then
                    If bypassPayment = False Then
                        first_date_payment = first_date_payment.AddDays(7)
                    End If

                    If interest_type = "YEAR" Then
                        interest = Math.Round(Balance * ((myInterestRate / 12) / 100), 2)
                    Else
                        interest = Math.Round(Balance * (myInterestRate / 100), 2)
                    End If
                    ' Monthly interest becomes weekly interest by dividing by 4. For example,
                    ' 300.00 for the month gives 75.00 for the week. CalcAmort divides the rate by
                    ' 4 to match.
                    interest = Math.Round(interest / 4, 2)
                    interest_amortizable = interest_amortizable + Math.Round(interest, 2)
                    PrincipalPayment = Math.Round(amort - interest, 2)
                    balance_amortizable = balance_amortizable + PrincipalPayment
                    Balance = Math.Round(Math.Round(Balance, 2) - PrincipalPayment, 2)
                    If CheckBoxServiceFeeAmortize.Checked = True Then
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & ServiceFeeAmortized & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    Else
                        myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'" & X & "','" & Format(first_date_payment, "yyyy-MM-dd") & "','" & amort & "','" & interest & "','" & PrincipalPayment & "','" & Balance & "')"
                        myCmd.ExecuteNonQuery()
                    End If
                End If
                If bypassPayment Then
                    bypassPayment = False
                End If
            Next X
            myTrans.Commit()
            myTrans = Nothing
            If CheckBoxServiceFeeAddOn.Checked = True Then
                TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount + ServiceFee, 2, TriState.True, TriState.True, TriState.UseDefault)
            Else
                TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            End If
            TextBoxAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxCurrentAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True, TriState.UseDefault)
            DateTimePickerMaturityDate.Value = first_date_payment
            Validate()
            myBindingSourceLoan.EndEdit()
            myAdapterLoan.Update(myDataSetLoan.Tables(0))
            Call RefreshLoan()
            MsgBox("Amortization schedule created successfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            If myTrans IsNot Nothing Then myTrans.Rollback()
            MsgBox(ex.Message & "- Diminishing")
        Finally
            myCmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the fixed payment per period, rounded to cents. The number of periods is read from
    ''' TextBoxNumberPayment, not from the myTerms argument.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, ByVal myTerms As Double, ByVal myModePayment As String, ByVal myInterestRate As Double) As Double
        CalcAmort = 0
        Dim amort As Double
        Dim PresentValue As Double = myLoanAmount
        Dim Rate As Double
        Dim payment As Double = 0
        Rate = 0
        amort = 0
        If interest_type = "YEAR" Then
            Rate = (myInterestRate / 12) / 100
        Else
            Rate = myInterestRate / 100
        End If
        payment = Math.Round(CDbl(TextBoxNumberPayment.Text), 2)
        ' SEMI-MONTHLY halves the monthly rate, DAILY divides it by 30 and WEEKLY divides it by 4;
        ' any other mode keeps the monthly rate. For example, 36 with "YEAR" gives 0.03 per month,
        ' 0.001 per day and 0.0075 per week.
        If myModePayment = "SEMI-MONTHLY" Then
            Rate = Rate / 2
        ElseIf myModePayment = "DAILY" Then
            Rate = Math.Round(Rate / 30, 6)
        ElseIf myModePayment = "WEEKLY" Then
            Rate = Math.Round(Rate / 4, 6)
        End If
        ' Pmt returns a negative payment for a positive present value under its cash-flow sign
        ' convention, so Abs makes the amount positive. For example, 10000 at 0.03 over 12 periods
        ' gives 1004.62.
        amort = Math.Round(Math.Abs(Pmt(Rate, payment, PresentValue)), 2)
        CalcAmort = amort

    End Function


    ''' <summary>
    ''' Checking Diminishing clears the other interest-method options and enables CheckBoxDeclining.
    ''' Unchecking it selects AddOn1 and Straight again and clears and disables CheckBoxDeclining.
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


    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' Returns silently unless the user is an admin or holds the add right.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        ' The loan, client and document date are handed over through fields on
        ' fPrintingLoanApplication, which must be set before it is shown modally.
        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        fPrintingLoanApplication.doc_date_pass = GetServerDate()
        fPrintingLoanApplication.ShowDialog()
    End Sub

End Class
