' Rebuilds a loan's declining-balance amortization schedule in the amort table and writes the
' final row's figures and maturity date back to the loan row. The delete, all inserts and the loan
' update run in one transaction on the class's shared connection myConn, using Loan_ID, ProjectID,
' interest_type and terms_type from elsewhere in the class. Row 0 records the grant date and
' opening balance. Each later row charges interest on the balance left by the previous row, takes
' a fixed principal share and an optional fee share, and moves the date by the selected payment
' mode. The rest of the file holds keypress filters for the two rate boxes, which keep the shared
' decimal_point flag current, and cancel and release toggles that flip a checkbox and persist it
' through SaveDataTable.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits Form

    ''' <summary>
    ''' Steps run in a fixed order: open the transaction, delete the old rows, compute the per-row
    ''' amounts, insert row 0, insert one row per payment, update the loan, commit, then refresh the
    ''' grid and the summary boxes. Any exception before the commit sends control to the Catch,
    ''' which rolls everything back, so the old schedule stays in place.
    ''' </summary>
    Private Sub CalculateAmort_Declining()
        Dim mycon As New MySqlCommand
        Dim DaysInMonth As Boolean
        Dim net_amortization As Double = 0.0

        ' The day of the first payment date, kept apart from PaymentDate. Monthly rows rebuild
        ' their date from this day rather than from the previous row, so a short month does not
        ' pull later dates earlier.
        Dim DefaultMaturity_Day As Integer = 0

        Try
            Cursor = Cursors.WaitCursor
            Dim D4 As String
            Dim D5 As String
            Dim DateGranted As Date = DateTimePickerDateGranted.Value
            Dim DateGrantedMaturity As Date
            Dim PaymentDate As Date = DateTimePickerFirstPayment.Value

            ''get day from payment date
            DefaultMaturity_Day = PaymentDate.Day

            ' Transaction control is sent as plain SQL on myConn, so the transaction only covers
            ' statements that go through this same connection until COMMIT or ROLLBACK.
            mycon.Connection = myConn
            ' The delete and the new rows are one transaction: a failure below rolls the delete back.
            mycon.CommandText = "START TRANSACTION"
            mycon.ExecuteNonQuery()

            ''delete existing AMORTIZATION
            mycon.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            mycon.Parameters.Clear()
            mycon.Parameters.AddWithValue("@idloan", Loan_ID)
            mycon.Parameters.AddWithValue("@idproject", ProjectID)
            mycon.ExecuteNonQuery()

            Dim number_payment As Integer = 0
            ' The text is converted to Double implicitly. A non-numeric entry throws here, after
            ' the DELETE has already run, and the Catch rolls that delete back.
            Dim LoanAmount As Double = TextBoxLoanAmount.Text
            Dim Total_Loan_Amount As Double = 0.0
            Dim interestRateYear As Double = 0.0
            Dim total_interest As Double = 0.0
            Dim InterestType_Rate As Double = CDbl(TextBoxInterestRate.Text) / 100

            ''query RATE TYPE
            Select Case interest_type
                Case "YEAR"
                    Select Case terms_type
                        Case "YEAR"

                        Case "MONTH"
                            InterestType_Rate = InterestType_Rate / 12
                        Case "DAY"

                    End Select
            End Select

            Dim principal As Double = 0
            Dim D1 As String = "" '' For ADD ON
            Dim D2 As String = "" ''FOR DEDUCTED
            Dim interest_rate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            Dim total_service_fee As Double = 0
            Dim fee_deducted As Double = 0.0

            Dim LoanAmount2 As Double = TextBoxLoanAmount.Text
            Dim TotalTerms As Double = TextBoxTerms.Text
            Dim TotalPayments As Double = TextBoxNumberPayment.Text
            Dim Amortize As Boolean = CheckBoxServiceFeeAmortize.Checked
            Dim TotalPayment As Double = 0.0
            Dim TotalDeduction As Double = 0.0
            Dim TotalPrincipal As Double = 0.0
            Dim TotalInterest As Double = 0.0

            ' D1 and D2 are stored as the loan's addon and deducted flags. Exactly one of them is
            ' "1", depending on the add-on radio button.
            If RadioButtonAddOn1.Checked = True Then
                D1 = "1"
                D2 = "0"
            Else
                D1 = "0"
                D2 = "1"
            End If

            ' The same principal is used on every row except the last. Example: 10,000 over 3
            ' payments gives 3,333.33.
            principal = Math.Round(LoanAmount2 / TotalPayments, 2)
            interestRateYear = Compute_TotalInterest()
            total_interest = Math.Round(interestRateYear / TotalPayments, 2)
            Total_Loan_Amount = LoanAmount2
            ' Add-on loans too leave the total interest out of the total loan amount: every row
            ' pays interest on the balance, so the add-on total in it would be billed again as
            ' principal.
            If RadioButtonAddOn1.Checked = False Then
                total_interest = 0
            End If
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' Example: 10,000 at a 3% fee over 3 payments gives 100.00 per row, and 300.00 is
                ' added to the total loan amount, making 10,300.00.
                total_service_fee = Math.Round((LoanAmount2 * interest_rate) / TotalPayments, 2)
                fee_deducted = Math.Round(LoanAmount2 * interest_rate, 2)
                Total_Loan_Amount = Total_Loan_Amount + fee_deducted
            Else
                total_service_fee = 0
            End If
            ' The running balance starts from the total loan amount, so an amortized fee is part
            ' of the balance that interest is charged on. Each row takes its principal and its fee
            ' off the balance.
            LoanAmount = Total_Loan_Amount

            ' Row 0 has pay_order 0, the grant date, zero amount, interest and principal, and the
            ' full total loan amount as its balance, so the schedule starts from the opening
            ' balance.
            mycon.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            mycon.Parameters.Clear()
            mycon.Parameters.AddWithValue("@idproject", ProjectID)
            mycon.Parameters.AddWithValue("@idloan", Loan_ID)
            mycon.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            mycon.Parameters.AddWithValue("@balance", Total_Loan_Amount)
            mycon.ExecuteNonQuery()

            DaysInMonth = False

            ' For semi-monthly mode this picks the first row's slot. A first payment on day 1 to
            ' 15 starts on the 15th; a later day starts at the month end. The flag is flipped
            ' after every row so the two slots alternate.
            If DefaultMaturity_Day <= 15 Then
                DaysInMonth = True
            End If

            Dim maturity_semi_month_15 As String = "15"
            Dim maturity_semi_month_31 As String = "31"
            Dim first_time As Boolean = True

            ' Rows 1 to n-1 go through the lower part of the loop. Row n enters the block below,
            ' writes the last row and the loan update, and leaves the loop.
            For number_payment = 1 To TotalPayments
                If number_payment = TotalPayments Then
                    ' A single-payment loan keeps the first payment date for its only row, because
                    ' the date is not moved here.
                    If TotalPayments > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                PaymentDate = PaymentDate.AddDays(1)
                            Case "MONTHLY"
                                PaymentDate = PaymentDate.AddMonths(1)
                                ' The final monthly row moves one month on, then goes back to the
                                ' first payment's day, or to the month end when that day does not
                                ' exist in the month.
                                D5 = Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & DefaultMaturity_Day & "-" & Year(PaymentDate).ToString
                                If Not IsDateMdy(D5) Then
                                    D4 = Strings.Right("00" & Month(PaymentDate).ToString, 2) & "-01-" & Year(PaymentDate).ToString
                                    DateGrantedMaturity = ToDateMdy(D4).AddMonths(1)
                                    DateGrantedMaturity = DateGrantedMaturity.AddDays(-1)
                                    PaymentDate = DateGrantedMaturity
                                Else
                                    PaymentDate = ToDateMdy(Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & DefaultMaturity_Day & "-" & Year(PaymentDate).ToString)
                                End If
                            Case "WEEKLY"
                                PaymentDate = PaymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' On the final row the 15th slot always moves to the next month's
                                ' 15th, because the first_time check used in the loop is not
                                ' applied here. The month-end slot stays in the current month.
                                If DaysInMonth Then
                                    DateGrantedMaturity = ToDateMdy(Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & maturity_semi_month_15 & "-" & Year(PaymentDate).ToString)
                                    DateGrantedMaturity = DateGrantedMaturity.AddMonths(1)
                                    PaymentDate = DateGrantedMaturity
                                Else
                                    D5 = Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & maturity_semi_month_31 & "-" & Year(PaymentDate).ToString
                                    If Not IsDateMdy(D5) Then
                                        D4 = Strings.Right("00" & Month(PaymentDate).ToString, 2) & "-01-" & Year(PaymentDate).ToString
                                        DateGrantedMaturity = ToDateMdy(D4).AddMonths(1)
                                        DateGrantedMaturity = DateGrantedMaturity.AddDays(-1)
                                        PaymentDate = DateGrantedMaturity
                                    Else
                                        DateGrantedMaturity = ToDateMdy((Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & maturity_semi_month_31 & "-" & Year(PaymentDate).ToString))
                                        PaymentDate = DateGrantedMaturity
                                    End If
                                End If
                            Case "QUARTERLY"
                                PaymentDate = PaymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                PaymentDate = PaymentDate.AddMonths(6)
                            Case "ANNUAL"
                                PaymentDate = PaymentDate.AddMonths(12)
                            Case "LUMPSUM"
                                PaymentDate = PaymentDate.AddDays(TotalTerms)
                        End Select
                    End If
                    ' The final row's interest is worked out as on the other rows: rounded, and
                    ' halved for semi-monthly.
                    total_interest = Math.Round(LoanAmount * InterestType_Rate, 2)
                    If ComboBoxModePayment.SelectedIndex = 2 Then
                        total_interest = Math.Round(total_interest / 2, 2)
                    End If
                    If Amortize Then
                        ' The final row's principal is whatever balance remains after this row's
                        ' fee, so the schedule always ends at zero and absorbs rounding. Example:
                        ' 10,000 over 3 payments gives 3,333.33 a row; after two rows 3,333.34 is
                        ' left, and that becomes the last principal.
                        principal = Math.Round(LoanAmount - total_service_fee, 2)
                        LoanAmount = Math.Round(LoanAmount - principal - total_service_fee, 2)
                        net_amortization = Math.Round(principal + total_interest + total_service_fee, 2)
                    Else
                        ' The expression reduces to the remaining balance, so the last principal
                        ' clears it and the stored balance becomes 0.
                        principal = Math.Round(principal - (principal - LoanAmount), 2)
                        LoanAmount = Math.Round(LoanAmount - principal, 2)
                        net_amortization = Math.Round(principal + total_interest, 2)
                    End If

                    ' The last row is written with the same columns as the regular rows.
                    mycon.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    mycon.Parameters.Clear()
                    mycon.Parameters.AddWithValue("@idproject", ProjectID)
                    mycon.Parameters.AddWithValue("@idloan", Loan_ID)
                    mycon.Parameters.AddWithValue("@pay_order", number_payment)
                    mycon.Parameters.AddWithValue("@date_payment", Format(PaymentDate, "yyyy-MM-dd"))
                    mycon.Parameters.AddWithValue("@amount", net_amortization)
                    mycon.Parameters.AddWithValue("@service", total_service_fee)
                    mycon.Parameters.AddWithValue("@interest", total_interest)
                    mycon.Parameters.AddWithValue("@principal", principal)
                    mycon.Parameters.AddWithValue("@balance", LoanAmount)
                    mycon.ExecuteNonQuery()

                    ''UPDATE LOAN 
                    Dim DateMaturity As Date = PaymentDate
                    ' The loan row receives the last schedule row's amortization, principal,
                    ' interest and fee, and its date as the maturity. The match is on idloan
                    ' alone.
                    mycon.CommandText = "UPDATE loan l SET" & _
                                    " l.total_loan_amount=@total_loan_amount," & _
                                    " l.amortization=@amortization," & _
                                    " l.principal=@principal," & _
                                    " l.interest=@interest," & _
                                    " l.service_fee=@service_fee," & _
                                    " l.maturity=@maturity," & _
                                    " l.addon=@addon," & _
                                    " l.deducted=@deducted" & _
                                    " WHERE l.idloan= @idloan"
                    mycon.Parameters.Clear()
                    mycon.Parameters.AddWithValue("@total_loan_amount", Total_Loan_Amount)
                    mycon.Parameters.AddWithValue("@amortization", net_amortization)
                    mycon.Parameters.AddWithValue("@principal", principal)
                    mycon.Parameters.AddWithValue("@interest", total_interest)
                    mycon.Parameters.AddWithValue("@service_fee", total_service_fee)
                    mycon.Parameters.AddWithValue("@maturity", Format(DateMaturity, "yyyy-MM-dd"))
                    mycon.Parameters.AddWithValue("@addon", D1)
                    mycon.Parameters.AddWithValue("@deducted", D2)
                    mycon.Parameters.AddWithValue("@idloan", Loan_ID)
                    mycon.ExecuteNonQuery()

                    ' When the form was opened with ShowDialog, setting DialogResult closes it
                    ' once the current event handler returns.
                    DialogResult = Windows.Forms.DialogResult.OK
                    ' Leaving here keeps the regular insert below from running for the last
                    ' payment. Without it, a second row with the same pay_order would be written.
                    Exit For
                End If
                ' The first row falls on the first payment date; semi-monthly moves it to the 15th
                ' or the month end of that month.
                If number_payment > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    ' Daily, weekly, quarterly, semi-annual, annual and lumpsum steps add to the
                    ' previous row's date. Lumpsum adds the number of terms as days.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            PaymentDate = PaymentDate.AddDays(1)
                        Case "MONTHLY"
                            If Not first_time Then
                                PaymentDate = PaymentDate.AddMonths(1)
                            End If
                            ' The date string is month-day-year, read month first whatever the
                            ' regional format. When that day does not exist in the month,
                            ' IsDate fails and the month's last day is used, found as the first of
                            ' the month plus one month minus one day. Example: day 31 in February
                            ' 2024 gives 29 Feb. March goes back to the 31st because the day comes
                            ' from the first payment date, not from the previous row.
                            D5 = Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & DefaultMaturity_Day & "-" & Year(PaymentDate).ToString
                            If Not IsDateMdy(D5) Then
                                D4 = Strings.Right("00" & Month(PaymentDate).ToString, 2) & "-01-" & Year(PaymentDate).ToString
                                DateGrantedMaturity = ToDateMdy(D4).AddMonths(1)
                                DateGrantedMaturity = DateGrantedMaturity.AddDays(-1)
                                PaymentDate = DateGrantedMaturity
                            Else
                                PaymentDate = ToDateMdy(Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & DefaultMaturity_Day & "-" & Year(PaymentDate).ToString)
                            End If
                        Case "WEEKLY"
                            PaymentDate = PaymentDate.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' Example for a first payment on 10 Jan 2024: row 1 falls on 15 Jan,
                            ' row 2 on 31 Jan, row 3 on 15 Feb and row 4 on 29 Feb, because
                            ' 02-31-2024 is not a date and the month end is used instead.
                            If DaysInMonth Then
                                DateGrantedMaturity = ToDateMdy(Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & maturity_semi_month_15 & "-" & Year(PaymentDate).ToString)
                                If Not first_time Then
                                    DateGrantedMaturity = DateGrantedMaturity.AddMonths(1)
                                End If
                                PaymentDate = DateGrantedMaturity
                            Else
                                ' Example for a first payment on 20 Jan 2024: row 1 falls on 31
                                ' Jan, then row 2 moves to the 15th and, since first_time is now
                                ' False, on to 15 Feb.
                                D5 = Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & maturity_semi_month_31 & "-" & Year(PaymentDate).ToString
                                If Not IsDateMdy(D5) Then
                                    D4 = Strings.Right("00" & Month(PaymentDate).ToString, 2) & "-01-" & Year(PaymentDate).ToString
                                    DateGrantedMaturity = ToDateMdy(D4).AddMonths(1)
                                    DateGrantedMaturity = DateGrantedMaturity.AddDays(-1)
                                    PaymentDate = DateGrantedMaturity
                                Else
                                    DateGrantedMaturity = ToDateMdy((Strings.Right("00" & Month(PaymentDate).ToString(), 2) & "-" & maturity_semi_month_31 & "-" & Year(PaymentDate).ToString))
                                    PaymentDate = DateGrantedMaturity
                                End If
                            End If
                        Case "QUARTERLY"
                            PaymentDate = PaymentDate.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            PaymentDate = PaymentDate.AddMonths(6)
                        Case "ANNUAL"
                            PaymentDate = PaymentDate.AddMonths(12)
                        Case "LUMPSUM"
                            PaymentDate = PaymentDate.AddDays(TotalTerms)
                    End Select
                End If

                ' Interest declines with the balance. Example: 10,000 at 0.01 per month over 3
                ' payments with no fee. Row 1 has interest 100.00, amount 3,433.33 and balance
                ' 6,666.67. Row 2 has interest 66.67, amount 3,400.00 and balance 3,333.34. In the
                ' last row, interest is 33.33 and principal is 3,333.34.
                total_interest = Math.Round(LoanAmount * InterestType_Rate, 2)
                ' When the mode list's entry at index 2 (SEMI-MONTHLY) is selected, this row's
                ' interest is halved. The fee per row is already shared over the half-month
                ' payments.
                If ComboBoxModePayment.SelectedIndex = 2 Then
                    total_interest = Math.Round(total_interest / 2, 2)
                End If
                net_amortization = Math.Round(principal + total_interest + total_service_fee, 2)

                ' The fee share also comes off the balance, because the opening balance included
                ' the whole fee. Example from 10,300: 10,300.00 - 3,333.33 - 100.00 = 6,866.67.
                LoanAmount = Math.Round(LoanAmount - principal - total_service_fee, 2)

                mycon.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                mycon.Parameters.Clear()
                mycon.Parameters.AddWithValue("@idproject", ProjectID)
                mycon.Parameters.AddWithValue("@idloan", Loan_ID)
                mycon.Parameters.AddWithValue("@pay_order", number_payment)
                mycon.Parameters.AddWithValue("@date_payment", Format(PaymentDate, "yyyy-MM-dd"))
                mycon.Parameters.AddWithValue("@amount", net_amortization)
                mycon.Parameters.AddWithValue("@service", total_service_fee)
                mycon.Parameters.AddWithValue("@interest", total_interest)
                mycon.Parameters.AddWithValue("@principal", principal)
                mycon.Parameters.AddWithValue("@balance", LoanAmount)
                mycon.ExecuteNonQuery()
                ' Alternates the semi-monthly slot between the 15th and the month end for the next
                ' row.
                If DaysInMonth Then
                    DaysInMonth = False
                Else
                    DaysInMonth = True
                End If
                ' Cleared after the first row. From then on, monthly and semi-monthly steps move
                ' the date forward instead of staying in the first payment's month.
                If first_time = True Then
                    first_time = False
                End If
            Next

            ' Parameters left from the last insert are cleared before the bare COMMIT is sent on
            ' the same command.
            mycon.Parameters.Clear()
            mycon.CommandText = "COMMIT"
            mycon.ExecuteNonQuery()

            ' Runs after the commit, so it works with the rows just saved.
            Call FillData_Amortization()

            ' The summary boxes show the last row's amounts and the total loan amount. The
            ' maturity picker gets the last payment date.
            TextBoxAmortization.Text = FormatNumber(net_amortization, 2, True, True)
            TextBoxPrincipal.Text = FormatNumber(principal, 2, True, True)
            TextBoxInterest.Text = FormatNumber(total_interest, 2, True, True)
            TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, True, True)
            TextBoxTotalLoanAmount.Text = FormatNumber(Total_Loan_Amount, 2, True, True)
            DateTimePickerMaturityDate.Value = PaymentDate

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)

        Catch ex As Exception
            ' The rollback has its own Try, so a failure while rolling back does not replace the
            ' message of the original error.
            Try
                mycon.CommandText = "ROLLBACK"
                mycon.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed. The shared connection stays with the class.
            mycon.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lets only digits, backspace (8) and the period (46) through, allows at most one period, and
    ''' records in decimal_point whether the caret sits after the period.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Try
            ''FILTER ONLY NUMBER AND PERIOD
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If

            ' Runs after the filter above, so it only sees a period that was typed. A period is
            ' blanked when the text already holds one; InStr returns 0 when none is found, and any
            ' other position counts as True.
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If
                ' With more than four characters, the last four are selected, so a period that is
                ' let through replaces them.
                If TextBoxInterestRate.Text.Length > 4 Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - 4
                    TextBoxInterestRate.SelectionLength = 4

                End If
            End If

            ' InStr gives a 1-based position and SelectionStart a 0-based one, so the caret counts
            ' as before the period only when it lies left of it. Example: in "12.5" the period is
            ' at 3; caret 2 gives False and caret 3 gives True. With no period, period_location is
            ' 0 and the flag is always True. The text is read before the key is applied.
            Dim period_location As Integer
            Dim cursor_location As Integer
            period_location = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            cursor_location = TextBoxInterestRate.SelectionStart

            If cursor_location < period_location Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same filter, period handling and decimal_point update as the interest rate box,
    ''' to the service fee rate box.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Try
            ''FILTER ONLY NUMBER AND PERIOD
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If

            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If
                If TextBoxServiceFeeRate.Text.Length > 4 Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - 4
                    TextBoxServiceFeeRate.SelectionLength = 4

                End If
            End If

            Dim period_location As Integer
            Dim cursor_location As Integer
            period_location = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            cursor_location = TextBoxServiceFeeRate.SelectionStart

            If cursor_location < period_location Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Only admins can change the cancelled state, and never on a posted document. Each direction
    ''' asks for confirmation, sets the checkbox and saves through SaveDataTable.
    ''' </summary>
    Private Sub CancelTran()
        If Not gbAdminStatus Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        Try
            ''UNCANCEL
            If CheckBoxCancelled.Checked Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
                Exit Sub
            End If


            ''CANCEL
            If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                ' DoEvents lets the wait cursor appear before the save runs. The Finally restores
                ' the default cursor on every exit.
                Cursor = Cursors.WaitCursor
                Application.DoEvents()
                CheckBoxCancelled.Checked = True
                If SaveDataTable() Then
                    Cursor = Cursors.Default
                    MsgBox("Cancel successful.", MsgBoxStyle.Information, Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Works like CancelTran for the released checkbox, without the admin check. A posted document
    ''' is left unchanged.
    ''' </summary>
    Private Sub ReleaseLoan()
        If CheckBoxPosted.Checked Then Exit Sub

        Try
            ' An already released document can only be un-released here; Exit Sub keeps the
            ' release prompt from following.
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
                Exit Sub
            End If

            If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                Cursor = Cursors.WaitCursor
                Application.DoEvents()
                CheckBoxReleased.Checked = True
                If SaveDataTable() Then
                    Cursor = Cursors.Default
                    MsgBox("RELEASED successful.", MsgBoxStyle.Information, Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
