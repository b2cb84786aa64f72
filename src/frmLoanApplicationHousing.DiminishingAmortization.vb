' Builds and stores the diminishing-balance repayment schedule of a housing loan, and holds two
' form handlers. CreateAmortizationDiminishing reads the service fee and gets the level payment
' from CalcAmort. It then replaces the loan's amort rows inside one MySQL transaction, using one
' reused command whose values SetAmortParameters binds for each row. After the commit it writes
' the payment and maturity date back to the form and saves the loan record through the form's data
' adapter. The handlers keep the interest-method radio buttons and checkbox consistent and open
' the loan printing form with its font settings.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an opening row 0, then one row per month, or two per month for SEMI-MONTHLY. Every
    ''' row but the last pays the fixed amortization: interest on the running balance, with the rest
    ''' going to principal. The last row pays off whatever balance remains, plus its interest.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, _
                                       ByVal LoanId As String, ByVal myLoanAmount As Double, _
                                       ByVal myInterestRate As Double, _
                                       ByVal DateGranted As Date, ByVal myTerms As Integer, _
                                       ByVal FirstHalfDate_Str As String, ByVal SecondHalfDate_Str As String, ByVal amortization_org As Double)
        ' One command object carries the delete and every insert. Each use clears and rebinds its
        ' parameters, and Finally disposes it.
        Dim cmd As New MySqlCommand
        Dim myTrans As MySqlTransaction = Nothing
        Dim i As Integer
        Dim day1stPayment As Integer
        Dim BalanceBegining As Double
        Dim princ, totprinci, tototinterest, interest, monthlyInterest, amortization As Double
        Dim CreateDate As Date
        Dim MatureDate As Date

        totprinci = 0
        tototinterest = 0

        CreateDate = FirstPaymentDate
        day1stPayment = FirstPaymentDate.Day

        Dim FirstHalf As Boolean = False

        ' Day 15 still counts as the first half. FirstHalf picks which half-month day the first
        ' SEMI-MONTHLY row uses, and it then alternates row by row.
        If day1stPayment <= 15 Then
            FirstHalf = True
        End If

        amortization = 0

        Dim nFirstPayment As Boolean

        Dim LoanAmountX As Double
        Dim tempDate, tempDate2, tempDate3 As Date
        Dim interestX2 As Double
        Dim amortX As Double
        Dim BalanceX As Double
        Dim balanceX2 As Double
        Try
            Me.Cursor = Cursors.WaitCursor

            ' CDbl throws on empty or non-numeric text. This runs before the delete below, so the
            ' existing schedule is kept and the Catch shows the message.
            interestX2 = CDbl(TextBoxServiceFeeFixAmt.Text)

            cmd.Connection = myConn
            ' The delete and all inserts share this transaction, so the schedule is replaced as a
            ' whole or not at all.
            myTrans = myConn.BeginTransaction()
            cmd.Transaction = myTrans
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", LoanId)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            i = 0

            BalanceBegining = System.Math.Round(myLoanAmount, 2)
            interest = 0

            monthlyInterest = 0

            If myModePayment = "SEMI-MONTHLY" Then
                monthlyInterest = myInterestRate / 24 / 100
            Else
                monthlyInterest = myInterestRate / 12 / 100
            End If

            princ = 0
            MatureDate = FirstPaymentDate

            nFirstPayment = True
            LoanAmountX = 0

            amortX = 0
            ' LoanAmountX holds the service fee from here on. It is either spread per row, added
            ' to the principal, or both, depending on the two checkboxes.
            LoanAmountX = interestX2
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The fee is split over the number of rows, so each row's service share is
                ' fee / rows. For example, 1,200 over 12 monthly rows gives 100 per row.
                If myModePayment = "SEMI-MONTHLY" Then
                    ' SEMI-MONTHLY has two rows per term, so the fee is divided by twice the
                    ' terms.
                    amortX = System.Math.Round(LoanAmountX / (myTerms * 2), 2)
                Else
                    amortX = System.Math.Round(LoanAmountX / myTerms, 2)
                End If
            End If

            BalanceX = 0
            BalanceX = System.Math.Round(BalanceBegining + LoanAmountX, 2)
            balanceX2 = 0
            balanceX2 = System.Math.Round(amortization + amortX, 2)
            If CheckBoxServiceFeeAddOn.Checked = True Then
                ' With add-on, the fee joins the principal and is repaid through the level payment
                ' with interest. For example, a 100,000 loan with a 1,200 fee is scheduled on
                ' 101,200.
                BalanceBegining = System.Math.Round(BalanceBegining + LoanAmountX, 2)
            End If
            ' This is called before myTerms is doubled, so CalcAmort always receives months. For
            ' example, 120,000 at 12% over 12 months gives 10,661.85; SEMI-MONTHLY stores half of
            ' that per row.
            amortization = System.Math.Round(CalcAmort(BalanceBegining, myTerms, myModePayment, myInterestRate), 2)

            'INSERT FIRST ROW IN AMMORT TABLE  WITH BALANCE OLD LOAN
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
            ' Row 0 records only the starting balance on the grant date, with zero amounts.
            ' Passing Nothing for service leaves out @service, matching this SQL, which has no
            ' service column.
            SetAmortParameters(cmd, LoanId, "0", Format(DateGranted, "yyyy-MM-dd"), "0", "0", "0", Nothing, CStr(BalanceBegining))
            cmd.ExecuteNonQuery()

            If myModePayment = "SEMI-MONTHLY" Then
                ' From here on, myTerms counts schedule rows rather than months.
                myTerms = myTerms * 2
            End If
            For i = 1 To myTerms
                Dim y As Integer
                Dim x2 As Integer
                ' The final row uses its own date and payoff logic, then leaves the loop.
                If i = myTerms Then
                    If myModePayment <> "SEMI-MONTHLY" Then

                        ' On the last monthly row the month advances, unless it is also the first
                        ' row. With one term, the only instalment falls in the month of the first
                        ' payment date.
                        If Not nFirstPayment Then
                            CreateDate = CreateDate.AddMonths(1)
                        End If
                        Dim S As String = ""

                        If RadioButtonPayroll.Checked = True Then
                            S = CreateDate.Month & "/" & SecondHalfDate_Str & "/" & CreateDate.Year
                            ' These date strings put the month first, and IsDateMdy and ToDateMdy
                            ' read them so whatever the regional format.
                            If IsDateMdy(S) = True Then
                                CreateDate = ToDateMdy(CreateDate.Month & "/" & SecondHalfDate_Str & "/" & CreateDate.Year)

                            Else
                                ' This is the fallback when the chosen day does not exist in the
                                ' month. It builds the 1st, adds a month and subtracts a day,
                                ' which gives the month's last day. For example, payroll day 31 in
                                ' a 30-day month lands on the 30th.
                                Dim tempstr1 As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2)
                                Dim tempstr2 As String = "-01-"
                                y = Year(CreateDate)
                                Dim tempstr3 As String = y.ToString

                                Dim tempstr As String = tempstr1 & tempstr2 & tempstr3

                                tempDate = ToDateMdy(tempstr)
                                tempDate = tempDate.AddMonths(1)
                                tempDate = tempDate.AddDays(-1)
                                CreateDate = tempDate
                            End If

                        Else
                            S = CreateDate.Month & "/" & day1stPayment.ToString & "/" & CreateDate.Year
                            If IsDateMdy(S) = True Then
                                CreateDate = ToDateMdy(CreateDate.Month & "/" & day1stPayment.ToString & "/" & CreateDate.Year)
                            Else
                                Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & "01-" & Year(CreateDate).ToString()
                                tempDate2 = ToDateMdy(tempstr)
                                tempDate2 = tempDate2.AddMonths(1)
                                tempDate2 = tempDate2.AddDays(-1)
                                CreateDate = tempDate2
                            End If
                        End If
                    Else
                        If FirstHalf = True Then

                            ' The last SEMI-MONTHLY row is never the first row, since there are at
                            ' least two rows, so a first-half date here always moves to the next
                            ' month.
                            Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(CreateDate).ToString()
                            tempDate2 = ToDateMdy(tempstr)
                            tempDate2 = tempDate2.AddMonths(1)
                            CreateDate = tempDate2

                        Else
                            Dim s As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(CreateDate).ToString()

                            If IsDateMdy(s) = False Then
                                Dim tempstr1 As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2)
                                Dim tempstr2 As String = "-01-"
                                x2 = Year(CreateDate)
                                Dim tempstr3 As String = x2.ToString

                                Dim tempstr As String = tempstr1 & tempstr2 & tempstr3
                                tempDate3 = ToDateMdy(tempstr)
                                tempDate3 = tempDate3.AddMonths(1)
                                tempDate3 = tempDate3.AddDays(-1)
                                CreateDate = tempDate3
                            Else
                                Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(CreateDate).ToString()
                                tempDate3 = ToDateMdy(tempstr)
                                CreateDate = tempDate3
                            End If
                        End If
                    End If

                    ' The final principal is the whole remaining balance, so rounding drift is
                    ' absorbed and the balance ends at 0. The amount written is principal plus
                    ' interest, which can differ from the level amortization.
                    princ = BalanceBegining
                    totprinci = totprinci + princ

                    If myModePayment = "SEMI-MONTHLY" Then
                        interest = System.Math.Round(BalanceBegining * (myInterestRate / 100) * (1 / 24), 2)
                    Else
                        interest = System.Math.Round(BalanceBegining * (myInterestRate / 100) * (1 / 12), 2)
                    End If

                    tototinterest = tototinterest + interest
                    BalanceBegining = BalanceBegining - princ

                    If CheckBoxServiceFeeAmortize.Checked = True Then
                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                        SetAmortParameters(cmd, LoanId, CStr(i), Format(CreateDate, "yyyy-MM-dd"), CStr(System.Math.Round(princ + interest, 2)), CStr(interest), CStr(princ), CStr(amortX), CStr(BalanceBegining))
                        cmd.ExecuteNonQuery()
                    Else
                        cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                        SetAmortParameters(cmd, LoanId, CStr(i), Format(CreateDate, "yyyy-MM-dd"), CStr(System.Math.Round(princ + interest, 2)), CStr(interest), CStr(princ), Nothing, CStr(BalanceBegining))
                        cmd.ExecuteNonQuery()

                    End If

                    MatureDate = CreateDate
                    Me.DialogResult = DialogResult.OK

                    Exit For

                ElseIf i >= 1 Then
                    If myModePayment <> "SEMI-MONTHLY" Then
                        ' AddMonths clamps to a short month's end, but the day is then rebuilt
                        ' from the first payment date, so later months get it back. For example, a
                        ' first payment on the 31st lands on February's last day, then on March
                        ' 31.
                        If Not nFirstPayment Then
                            CreateDate = CreateDate.AddMonths(1)
                        End If
                        Dim S As String = ""

                        If RadioButtonPayroll.Checked = True Then
                            S = CreateDate.Month & "/" & SecondHalfDate_Str & "/" & CreateDate.Year
                            If IsDateMdy(S) = True Then
                                CreateDate = ToDateMdy(CreateDate.Month & "/" & SecondHalfDate_Str & "/" & CreateDate.Year)

                            Else

                                Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & "01-" & Year(CreateDate).ToString()
                                tempDate2 = ToDateMdy(tempstr)
                                tempDate2 = tempDate2.AddMonths(1)
                                tempDate2 = tempDate2.AddDays(-1)
                                CreateDate = tempDate2


                            End If

                        Else
                            S = CreateDate.Month & "/" & day1stPayment.ToString & "/" & CreateDate.Year
                            If IsDateMdy(S) = True Then
                                CreateDate = ToDateMdy(CreateDate.Month & "/" & day1stPayment.ToString & "/" & CreateDate.Year)
                            Else

                                Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & "01-" & Year(CreateDate).ToString()
                                tempDate2 = ToDateMdy(tempstr)
                                tempDate2 = tempDate2.AddMonths(1)
                                tempDate2 = tempDate2.AddDays(-1)
                                CreateDate = tempDate2
                            End If
                        End If


                        ' This is one month's interest on the current balance. For example,
                        ' 100,000 at 12% gives 1,000; with an amortization of 10,661.85, the
                        ' principal is 9,661.85.
                        interest = System.Math.Round(BalanceBegining * (myInterestRate / 100) * (1 / 12), 2)
                        tototinterest = tototinterest + interest

                        princ = System.Math.Round(amortization - interest, 2)
                        totprinci = totprinci + princ
                        ' The balance is rounded before and after the subtraction, keeping the
                        ' stored balances at two decimals.
                        BalanceBegining = System.Math.Round(System.Math.Round(BalanceBegining, 2) - princ, 2)

                        If CheckBoxServiceFeeAmortize.Checked = True Then
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            SetAmortParameters(cmd, LoanId, CStr(i), Format(CreateDate, "yyyy-MM-dd"), CStr(amortization), CStr(interest), CStr(princ), CStr(amortX), CStr(BalanceBegining))
                            cmd.ExecuteNonQuery()
                        Else
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            SetAmortParameters(cmd, LoanId, CStr(i), Format(CreateDate, "yyyy-MM-dd"), CStr(amortization), CStr(interest), CStr(princ), Nothing, CStr(BalanceBegining))
                            cmd.ExecuteNonQuery()
                        End If
                    Else
                        ' Dates alternate: first-half day of month M, second-half day of M, then
                        ' first-half day of M+1, and so on. A start after the 15th begins with the
                        ' second half.
                        If FirstHalf = True Then

                            Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Year(CreateDate).ToString()
                            tempDate2 = ToDateMdy(tempstr)
                            ' The first row stays in the first payment date's month. Each later
                            ' first-half row follows a second-half row of the previous month, so
                            ' it moves one month ahead.
                            If Not nFirstPayment Then
                                tempDate2 = tempDate2.AddMonths(1)
                            End If

                            CreateDate = tempDate2

                        Else
                            Dim s As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(CreateDate).ToString()

                            If IsDateMdy(s) = False Then
                                Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & "01-" & Year(CreateDate).ToString()
                                tempDate3 = ToDateMdy(tempstr)
                                tempDate3 = tempDate3.AddMonths(1)
                                tempDate3 = tempDate3.AddDays(-1)
                                CreateDate = tempDate3
                            Else
                                Dim tempstr As String = Microsoft.VisualBasic.Right("00" & Month(CreateDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Year(CreateDate).ToString()
                                tempDate3 = ToDateMdy(tempstr)
                                CreateDate = tempDate3
                            End If
                        End If

                        If myModePayment = "SEMI-MONTHLY" Then

                            ' This is half a month's interest. For example, 100,000 at 12% gives
                            ' 500.
                            interest = System.Math.Round(BalanceBegining * (myInterestRate / 100) * (1 / 24), 2)

                        Else
                            interest = System.Math.Round(BalanceBegining * (monthlyInterest / 100) * (1 / 12), 2)
                        End If

                        tototinterest = tototinterest + interest

                        princ = System.Math.Round(amortization - interest, 2)
                        totprinci = totprinci + princ
                        BalanceBegining = System.Math.Round(System.Math.Round(BalanceBegining, 2) - princ, 2)
                        If CheckBoxServiceFeeAmortize.Checked = True Then
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @service, @balance)"
                            SetAmortParameters(cmd, LoanId, CStr(i), Format(CreateDate, "yyyy-MM-dd"), CStr(amortization), CStr(interest), CStr(princ), CStr(amortX), CStr(BalanceBegining))
                            cmd.ExecuteNonQuery()

                        Else
                            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @interest, @principal, @balance)"
                            SetAmortParameters(cmd, LoanId, CStr(i), Format(CreateDate, "yyyy-MM-dd"), CStr(amortization), CStr(interest), CStr(princ), Nothing, CStr(BalanceBegining))
                            cmd.ExecuteNonQuery()
                        End If

                        ' Flipping FirstHalf after each row produces the two-dates-per-month
                        ' pattern.
                        If FirstHalf = True Then
                            FirstHalf = False
                        Else
                            FirstHalf = True
                        End If

                    End If


                End If
                ' nFirstPayment is cleared after the first row so that every later monthly row
                ' advances CreateDate by a month.
                If nFirstPayment = True Then
                    nFirstPayment = False

                End If
            Next
            myTrans.Commit()
            ' Clearing myTrans after the commit keeps a failure in the form update below from
            ' attempting a rollback in the Catch.
            myTrans = Nothing

            ' The displayed total is the loan amount passed in, without any add-on fee.
            TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2, True, True)


            TextBoxAmortization.Text = FormatNumber(amortization, 2, True, True)
            TextBoxCurrentAmortization.Text = FormatNumber(amortization, 2, True, True)
            ' The maturity date shown is the date of the last row written.
            DateTimePickerMaturityDate.Value = CreateDate
            Me.Validate()
            Me.myBindingSourceLoan.EndEdit()

            ' The loan record is saved outside the schedule transaction, after it has been
            ' committed.
            Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))


        Catch ex As Exception
            ' Rows written before a failure are rolled back.
            If myTrans IsNot Nothing Then myTrans.Rollback()
            MsgBox(ex.Message & "- Diminishing", MsgBoxStyle.OkOnly)
        Finally
            cmd.Dispose()
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub SetAmortParameters(ByVal cmd As MySqlCommand, ByVal LoanId As String, ByVal payOrder As String, _
                                   ByVal datePayment As String, ByVal amount As String, ByVal interestValue As String, _
                                   ByVal principalValue As String, ByVal serviceValue As String, ByVal balance As String)
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@idproject", ProjectID)
        cmd.Parameters.AddWithValue("@idloan", LoanId)
        cmd.Parameters.AddWithValue("@pay_order", payOrder)
        cmd.Parameters.AddWithValue("@date_payment", datePayment)
        cmd.Parameters.AddWithValue("@amount", amount)
        cmd.Parameters.AddWithValue("@interest", interestValue)
        cmd.Parameters.AddWithValue("@principal", principalValue)
        If serviceValue IsNot Nothing Then
            cmd.Parameters.AddWithValue("@service", serviceValue)
        End If
        cmd.Parameters.AddWithValue("@balance", balance)
    End Sub

    ''' <summary>
    ''' Uses the standard level-payment formula at a monthly rate, with payments due at the end of
    ''' each period. Pmt returns a negative figure for a positive present value, hence Abs; with a
    ''' zero rate it is simply the amount over the months. SEMI-MONTHLY halves the monthly payment
    ''' rather than recomputing it at a half-month rate.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, ByVal myTerms As Double, ByVal myModePayment As String, ByVal myInterestRate As Double) As Double
        Dim amortization As Double = 0

        Dim PresentValue As Double = myLoanAmount
        Dim NumberOfPeriods As Double = myTerms
        Dim RatePerPeriod As Double = 0
        Dim Payment As Double = 0
        RatePerPeriod = myInterestRate / 12 / 100
        Payment = System.Math.Abs(Pmt(RatePerPeriod, NumberOfPeriods, PresentValue, 0, DueDate.EndOfPeriod))

        If myModePayment = "SEMI-MONTHLY" Then

            Payment = System.Math.Round(Payment / 2, 2)

        End If
        amortization = Payment
        Return amortization
    End Function

    ''' <summary>
    ''' Checking Diminishing clears the other method buttons and makes Declining available but
    ''' unticked. Setting these controls raises their own change events.
    ''' </summary>
    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDiminishing.CheckedChanged
        If RadioButtonDiminishing.Checked Then
            RadioButtonAddOn1.Checked = False
            RadioButtonDeductedInAdvance1.Checked = False
            CheckBoxDeclining.Checked = False
            CheckBoxDeclining.Enabled = True
            RadioButtonStraight.Checked = False
        Else
            ' When Diminishing is unchecked, the form reverts to add-on with straight, and
            ' Declining is turned off and disabled.
            RadioButtonAddOn1.Checked = True
            RadioButtonDeductedInAdvance1.Checked = False
            RadioButtonStraight.Checked = True
            CheckBoxDeclining.Checked = False
            CheckBoxDeclining.Enabled = False
        End If

    End Sub

    Private Sub ButtonPrintLoan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrintLoan.Click
        ' Admins always pass. Other users need AddRight, or the click does nothing, with no
        ' message.
        If Not gbAdminStatus Then
            If Not AddRight Then
                Exit Sub
            End If
        End If
        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        fPrintingLoanApplication.doc_date_pass = GetServerDate()

        Dim PP As PRINTING_PARAMETERS
        PP = New PRINTING_PARAMETERS
        ' The new instance above is replaced by the returned parameters for the LOAN APPLICATION
        ' document.
        PP = GetPrintingParameters("LOAN APPLICATION")
        fPrintingLoanApplication.printing_font_size_pass = PP.printing_font_size
        fPrintingLoanApplication.printing_font_style_pass = PP.printing_font
        ' A font size left at its default value means printing has not been configured, so the
        ' user is told to set it up instead of the form opening.
        If PP.printing_font_size <> Nothing Then
            fPrintingLoanApplication.ShowDialog()
        Else
            MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Me.Text)
        End If

    End Sub

End Class
