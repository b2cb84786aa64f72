' Rebuilds the straight-line repayment schedule for the loan open in this form, saves it to MySQL
' in one transaction and updates the loan row with its headline figures. Amounts and dates are
' read from the form's text boxes, date pickers, radio button, check box and payment-mode combo
' box. The principal, add-on interest and an optional service fee are split evenly over the
' payments, and each row reduces a running balance. After COMMIT the method reloads the grid
' through FillData_Amortization and copies the per-payment figures back to the form. The
' connection in myConn must already be open, and Loan_ID and ProjectID must be set.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole repayment schedule for this loan and updates the loan's totals. Row 0
    ''' holds the opening balance, and rows 1 to N are the instalments. The last row takes all
    ''' rounding leftovers so the balance ends at zero. A blank or non-numeric input makes CDbl
    ''' throw; the Catch block rolls the schedule back and reports it.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        ' One command object runs every statement, START TRANSACTION and COMMIT included, so all
        ' of them share myConn's session. Its parameters are cleared before each reuse.
        Dim SQLCommand As New MySqlCommand
        ' Day keeps the first payment's day of the month so that MONTHLY can go back to it each
        ' month. For example, a first payment on the 31st falls back to the 30th in April and
        ' returns to the 31st in May.
        Dim Day As Integer = 0
        ' Holds the full amount of the current instalment (principal + interest, plus the
        ' amortized fee if any), which is written to amount.
        Dim totalService As Double = 0

        Try
            ' The Finally block restores the cursor on both success and failure.
            Me.Cursor = Cursors.WaitCursor
            Dim firstPaymentDay As Boolean
            Dim payorder_15, payorder_31 As String
            Dim date_maturity, date_granted, date_first_payment, Temp_Date As Date
            Dim id_interest, id_service_deduct As String
            Dim serviceAmortized As Boolean
            Dim str_date As String
            Dim ServiceFeePayment, TotalServiceFeePayment As Double

            date_granted = DateTimePickerDateGranted.Value
            date_first_payment = DateTimePickerFirstPayment.Value
            ' Day is read before the loop, because date_first_payment is overwritten as each
            ' payment date advances.
            Day = date_first_payment.Day
            SQLCommand.Connection = myConn
            ' The transaction is opened with plain SQL on the shared connection. Any exception
            ' from here on, including a CDbl failure below, reaches the ROLLBACK in the Catch
            ' block.
            SQLCommand.CommandText = "START TRANSACTION"
            SQLCommand.ExecuteNonQuery()
            ' Clears earlier rows for this loan and project first, so running this again replaces
            ' the schedule instead of adding a second copy; an error before the COMMIT rolls back.
            SQLCommand.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            SQLCommand.Parameters.Clear()
            SQLCommand.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            SQLCommand.Parameters.AddWithValue("@idproject", ProjectID)
            SQLCommand.ExecuteNonQuery()

            Dim Loan_Total_Amount, Amort_Per_Payment, Addon_Principal, Addon_Interest, PrincipalPayment, ServiceFee_Percent, Service_Deduct, Number_Payments_Terms, NetLoanProceed,
                InterestPayment, LoanAmount, Interest_Percentage, amortized_interest, interest_temp, Terms_In_Days, TotalAmortization, addons_temp, deducts_temp As Double
            Dim period As Integer

            NetLoanProceed = CDbl(TextBoxLoanAmount.Text)
            Loan_Total_Amount = 0
            addons_temp = 0
            amortized_interest = 0
            ' The rate is entered as a percent. Rounding to four decimals keeps two decimal places
            ' of a percent, so 2.25 becomes 0.0225.
            Interest_Percentage = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            Amort_Per_Payment = 0
            id_interest = ""
            id_service_deduct = ""
            ' The service fee rate is also entered as a percent but is not rounded; only the
            ' amounts derived from it are rounded.
            ServiceFee_Percent = CDbl(TextBoxServiceFeeRate.Text) / 100
            Service_Deduct = 0
            TotalServiceFeePayment = 0

            LoanAmount = CDbl(TextBoxLoanAmount.Text)
            ' Terms_In_Days is used only by LUMPSUM, to move the payment date by that many days.
            Terms_In_Days = CDbl(TextBoxTerms.Text)
            Number_Payments_Terms = CDbl(TextBoxNumberPayment.Text)
            serviceAmortized = CheckBoxServiceFeeAmortize.Checked

            Addon_Principal = 0
            Addon_Interest = 0
            interest_temp = 0
            deducts_temp = 0

            ' These two strings are stored as "1"/"0" flags in loan.addon and loan.deducted. The
            ' add-on option sets addon to 1; any other choice sets deducted to 1.
            If RadioButtonAddOn1.Checked Then
                id_interest = "1"
                id_service_deduct = "0"
            Else
                id_interest = "0"
                id_service_deduct = "1"
            End If


            '<<< Compute Amortization =========== 
            Amort_Per_Payment = Math.Round(LoanAmount / Number_Payments_Terms, 2)

            ' The principal per payment is rounded to cents, so 10,000 over 3 payments gives
            ' 3,333.33 and the last row absorbs the 0.01. Interest from Compute_TotalInterest is
            ' spread the same way, so 1,000 over 3 gives 333.33.
            addons_temp = Compute_TotalInterest()
            amortized_interest = Math.Round(addons_temp / Number_Payments_Terms, 2)

            Loan_Total_Amount = LoanAmount
            ' Only in add-on mode is interest added to the amount owed. Otherwise interest per row
            ' is forced to 0, so it never appears in the schedule or its balance.
            If RadioButtonAddOn1.Checked Then
                Loan_Total_Amount = LoanAmount + addons_temp
            Else
                amortized_interest = 0.0
            End If

            ' An amortized fee is split evenly per payment and its rounded total is added to the
            ' amount owed. For example, 10,000 at 3% over 3 payments gives a 300 total and 100 per
            ' row.
            If CheckBoxServiceFeeAmortize.Checked Then
                Service_Deduct = Math.Round((LoanAmount * ServiceFee_Percent) / Number_Payments_Terms, 2)
                TotalServiceFeePayment = Math.Round(LoanAmount * ServiceFee_Percent, 2)
                Loan_Total_Amount = Loan_Total_Amount + TotalServiceFeePayment
            Else
                Service_Deduct = 0.0
            End If

            ' From here NetLoanProceed is the running balance. It starts at the full amount owed,
            ' which row 0 shows.
            NetLoanProceed = Loan_Total_Amount

            ' These per-payment figures are captured before the loop because the last iteration
            ' changes Amort_Per_Payment. The loan row and the form therefore get the regular
            ' instalment, not the adjusted final one.
            TotalAmortization = Math.Round((Amort_Per_Payment + amortized_interest + Service_Deduct), 2)
            PrincipalPayment = Amort_Per_Payment
            InterestPayment = amortized_interest
            ServiceFeePayment = Service_Deduct

            ' Row 0 is dated on the grant date, has pay_order 0 and zero amounts, and carries the
            ' opening balance. Its service column is not set here.
            SQLCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            SQLCommand.Parameters.Clear()
            SQLCommand.Parameters.AddWithValue("@idproject", ProjectID)
            SQLCommand.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            SQLCommand.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            SQLCommand.Parameters.AddWithValue("@balance", CStr(Loan_Total_Amount))
            SQLCommand.ExecuteNonQuery()

            ' True when the first payment falls in the first half of the month. SEMI-MONTHLY
            ' alternates between the 15th and month-end from this flag, which is toggled after
            ' each regular row.
            firstPaymentDay = False
            If Day <= 15 Then
                firstPaymentDay = True
            End If
            ' These hold day numbers that are placed into date strings; they are not pay_order
            ' values.
            payorder_15 = "15"
            payorder_31 = "31"
            Dim firstPayment As Boolean
            firstPayment = True

            ' Period 1 uses the picked first payment date as it is, and every later period steps
            ' from the previous period's date. With zero payments the loop never runs, so only row
            ' 0 is committed and the loan row is left unchanged.
            For period = 1 To Number_Payments_Terms
                ' The final instalment is handled separately so it can clear the leftover balance.
                ' With a single payment the date is not advanced and stays on the first payment
                ' date.
                If period = Number_Payments_Terms Then
                    If Number_Payments_Terms > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                date_first_payment = date_first_payment.AddDays(1)
                            Case "MONTHLY"
                                date_first_payment = date_first_payment.AddMonths(1)
                                ' After AddMonths the code tries to rebuild the date on the
                                ' original Day as a month-day-year string. If that day does not
                                ' exist, it takes the 1st of the month, adds a month and subtracts
                                ' a day, giving the month's last day. For example, Day 31 in
                                ' February gives Feb 28 or 29.
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & Day & "-" & Year(date_first_payment).ToString) Then
                                    str_date = Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-01-" & Year(date_first_payment).ToString
                                    date_maturity = ToDateMdy(str_date)
                                    date_maturity = date_maturity.AddMonths(1)
                                    date_maturity = date_maturity.AddDays(-1)
                                    date_first_payment = date_maturity
                                Else
                                    date_first_payment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & Day & "-" & Year(date_first_payment).ToString)
                                End If
                            Case "WEEKLY"
                                date_first_payment = date_first_payment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Example with a first payment on Jan 10: period 2 goes to Jan 31,
                                ' period 3 to Feb 15 (the 15th plus a month) and period 4 to Feb
                                ' 28. Starting on Jan 20 instead, period 2 goes to Feb 15.
                                If firstPaymentDay Then
                                    date_maturity = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & payorder_15 & "-" & Year(date_first_payment).ToString)
                                    If Not firstPayment Then date_maturity = date_maturity.AddMonths(1)
                                    date_first_payment = date_maturity
                                Else
                                    ' The 31st is tried first. If the month is shorter, the date
                                    ' comes from the first of the month plus a month minus a day,
                                    ' which is the last day of the same month.
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & payorder_31 & "-" & Year(date_first_payment).ToString) Then
                                        str_date = Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-01-" & Year(date_first_payment).ToString
                                        date_maturity = ToDateMdy(str_date)
                                        If Not firstPayment Then date_maturity = date_maturity.AddMonths(1)
                                        date_maturity = date_maturity.AddDays(-1)
                                        date_first_payment = date_maturity
                                    Else
                                        date_maturity = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & payorder_31 & "-" & Year(date_first_payment).ToString)
                                        date_first_payment = date_maturity
                                    End If
                                End If
                            Case "QUARTERLY"
                                date_first_payment = date_first_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                date_first_payment = date_first_payment.AddMonths(6)
                            Case "ANNUAL"
                                date_first_payment = date_first_payment.AddMonths(12)
                            ' A lump-sum step moves the date by the whole term in days.
                            Case "LUMPSUM"
                                date_first_payment = date_first_payment.AddDays(Terms_In_Days)
                        End Select
                    End If

                    ' The principal is recomputed as balance − interest − fee, so this row brings
                    ' the balance to exactly 0. For example, 10,000 over 3 with no interest or fee
                    ' leaves 3,333.34 after two rows: P becomes 3,333.33 − (3,333.33 − 3,333.34) =
                    ' 3,333.34, and the balance becomes 0.
                    If serviceAmortized Then
                        Amort_Per_Payment = Math.Round(Amort_Per_Payment - ((Amort_Per_Payment + amortized_interest + Service_Deduct) - NetLoanProceed), 2)
                        NetLoanProceed = Math.Round(NetLoanProceed - Amort_Per_Payment - amortized_interest - Service_Deduct, 2)
                        totalService = Math.Round(Amort_Per_Payment + amortized_interest + Service_Deduct, 2)
                    Else
                        ' Without an amortized fee Service_Deduct is 0, so the fee is left out of
                        ' both the adjustment and the amount.
                        Amort_Per_Payment = Math.Round(Amort_Per_Payment - ((Amort_Per_Payment + amortized_interest) - NetLoanProceed), 2)
                        NetLoanProceed = Math.Round(NetLoanProceed - Amort_Per_Payment - amortized_interest, 2)
                        totalService = Math.Round(Amort_Per_Payment + amortized_interest, 2)
                    End If

                    SQLCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    SQLCommand.Parameters.Clear()
                    SQLCommand.Parameters.AddWithValue("@idproject", ProjectID)
                    SQLCommand.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    SQLCommand.Parameters.AddWithValue("@pay_order", CStr(period))
                    SQLCommand.Parameters.AddWithValue("@date_payment", Format(date_first_payment, "yyyy-MM-dd"))
                    SQLCommand.Parameters.AddWithValue("@amount", CStr(totalService))
                    ' The service column gets the regular per-row fee even on this adjusted row,
                    ' and gets 0 when the fee is not amortized.
                    SQLCommand.Parameters.AddWithValue("@service", CStr(Service_Deduct))
                    SQLCommand.Parameters.AddWithValue("@interest", CStr(amortized_interest))
                    SQLCommand.Parameters.AddWithValue("@principal", CStr(Amort_Per_Payment))
                    SQLCommand.Parameters.AddWithValue("@balance", CStr(NetLoanProceed))
                    SQLCommand.ExecuteNonQuery()

                    ' The last row's date becomes the loan's maturity.
                    Temp_Date = date_first_payment
                    ' Update Loan ===
                    SQLCommand.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    SQLCommand.Parameters.Clear()
                    SQLCommand.Parameters.AddWithValue("@total_loan_amount", CStr(Loan_Total_Amount))
                    SQLCommand.Parameters.AddWithValue("@amortization", CStr(TotalAmortization))
                    SQLCommand.Parameters.AddWithValue("@principal", CStr(PrincipalPayment))
                    SQLCommand.Parameters.AddWithValue("@interest", CStr(InterestPayment))
                    SQLCommand.Parameters.AddWithValue("@service_fee", CStr(ServiceFeePayment))
                    SQLCommand.Parameters.AddWithValue("@maturity", Format(Temp_Date, "yyyy-MM-dd"))
                    SQLCommand.Parameters.AddWithValue("@addon", id_interest)
                    SQLCommand.Parameters.AddWithValue("@deducted", id_service_deduct)
                    SQLCommand.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    SQLCommand.ExecuteNonQuery()

                    ' For a form shown with ShowDialog, setting DialogResult also closes the form.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' This guard is what keeps period 1 on the picked first payment date.
                    If period > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                date_first_payment = date_first_payment.AddDays(1)
                            Case "MONTHLY"
                                date_first_payment = date_first_payment.AddMonths(1)
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & Day & "-" & Year(date_first_payment).ToString) Then
                                    str_date = Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-01-" & Year(date_first_payment).ToString
                                    date_maturity = ToDateMdy(str_date)
                                    date_maturity = date_maturity.AddMonths(1)
                                    date_maturity = date_maturity.AddDays(-1)
                                    date_first_payment = date_maturity
                                Else
                                    date_first_payment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & Day & "-" & Year(date_first_payment).ToString)
                                End If
                            Case "WEEKLY"
                                date_first_payment = date_first_payment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If firstPaymentDay Then
                                    date_maturity = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & payorder_15 & "-" & Year(date_first_payment).ToString)
                                    If Not firstPayment Then date_maturity = date_maturity.AddMonths(1)
                                    date_first_payment = date_maturity
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & payorder_31 & "-" & Year(date_first_payment).ToString) Then
                                        str_date = Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-01-" & Year(date_first_payment).ToString
                                        date_maturity = ToDateMdy(str_date)
                                        If Not firstPayment Then date_maturity = date_maturity.AddMonths(1)
                                        date_maturity = date_maturity.AddDays(-1)
                                        date_first_payment = date_maturity
                                    Else
                                        date_maturity = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(date_first_payment).ToString, 2) & "-" & payorder_31 & "-" & Year(date_first_payment).ToString)
                                        date_first_payment = date_maturity
                                    End If
                                End If
                            Case "QUARTERLY"
                                date_first_payment = date_first_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                date_first_payment = date_first_payment.AddMonths(6)
                            Case "ANNUAL"
                                date_first_payment = date_first_payment.AddMonths(12)
                            Case "LUMPSUM"
                                date_first_payment = date_first_payment.AddDays(Terms_In_Days)
                        End Select
                    End If

                    ' A regular row pays the rounded principal, interest and fee, and the balance
                    ' drops by the same sum. Each value is rounded to cents every time, so
                    ' rounding errors do not build up before the final row.
                    totalService = Math.Round(Amort_Per_Payment + amortized_interest + Service_Deduct, 2)
                    NetLoanProceed = Math.Round(NetLoanProceed - Amort_Per_Payment - amortized_interest - Service_Deduct, 2)
                    SQLCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    SQLCommand.Parameters.Clear()
                    SQLCommand.Parameters.AddWithValue("@idproject", ProjectID)
                    SQLCommand.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    SQLCommand.Parameters.AddWithValue("@pay_order", CStr(period))
                    SQLCommand.Parameters.AddWithValue("@date_payment", Format(date_first_payment, "yyyy-MM-dd"))
                    SQLCommand.Parameters.AddWithValue("@amount", CStr(totalService))
                    SQLCommand.Parameters.AddWithValue("@service", CStr(Service_Deduct))
                    SQLCommand.Parameters.AddWithValue("@interest", CStr(amortized_interest))
                    SQLCommand.Parameters.AddWithValue("@principal", CStr(Amort_Per_Payment))
                    SQLCommand.Parameters.AddWithValue("@balance", CStr(NetLoanProceed))
                    SQLCommand.ExecuteNonQuery()

                    ' The half-month flag flips after every regular row. Only SEMI-MONTHLY reads
                    ' it, so other modes are unaffected.
                    If firstPaymentDay Then
                        firstPaymentDay = False
                    Else
                        firstPaymentDay = True
                    End If

                    ' From now on SEMI-MONTHLY steps move forward a month when they go back to an
                    ' earlier day number.
                    If firstPayment Then
                        firstPayment = False
                    End If
                End If
            Next

            ' COMMIT makes the delete, the inserts and the loan update take effect together.
            SQLCommand.CommandText = "COMMIT"
            SQLCommand.Parameters.Clear()
            SQLCommand.ExecuteNonQuery()

            ' The grid is reloaded only after COMMIT, so it shows the stored rows.
            FillData_Amortization()

            ' The text boxes show the regular first-row figures, not the final adjusted
            ' instalment.
            TextBoxAmortization.Text = FormatNumber(TotalAmortization, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(PrincipalPayment, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(InterestPayment, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(ServiceFeePayment, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(Loan_Total_Amount, 2, TriState.True, TriState.True)
            ' After the loop date_first_payment holds the last payment date, which the maturity
            ' picker receives.
            DateTimePickerMaturityDate.Value = date_first_payment

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)

        Catch ex As Exception
            ' The rollback has its own Try, so a failure there (for example, a lost connection)
            ' does not replace the original error in the message.
            Try
                SQLCommand.Parameters.Clear()
                SQLCommand.CommandText = "ROLLBACK"
                SQLCommand.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' The Finally block runs on both paths, disposing the command and restoring the cursor
            ' even after a failed rollback.
            SQLCommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
