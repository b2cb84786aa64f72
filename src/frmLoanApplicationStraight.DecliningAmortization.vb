' Builds a loan's declining-balance payment schedule from the form's amount, rate, term, fee and
' payment-mode fields and writes it to the amort table. It then copies the last row's figures and
' maturity date into the loan record and the form. The schedule is rebuilt inside one transaction:
' old rows are deleted, an opening row and one row per payment are inserted, the loan is updated,
' and only then is the work committed, while any exception rolls it back. Each payment row charges
' interest on the running balance, so interest falls as the balance falls. The rest of the class
' filters keystrokes in the two rate boxes, toggles the cancelled and released flags through
' SaveDataTable, and enables or disables the editing buttons.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

    'amortization table
    Private Sub CalculateAmort_Declining()
        ' CMD is declared outside the Try because the Catch needs it to send ROLLBACK and the
        ' Finally disposes it. The one command object carries every statement on MyConn, from
        ' START TRANSACTION to COMMIT, so all of them run in the same session.
        Dim CMD As New MySqlCommand
        Dim total_amort As Double = 0.0
        Dim due_day As Integer = 0

        Try
            Dim stopper_day As Boolean
            Dim monthly_addon As String
            Dim monthly_deducted As String
            Dim payment_date As DateTime
            Dim due_day_convert As DateTime
            Dim new_due_day As String
            Dim temp_date As DateTime
            Dim principal, Interest_Day, loanAmount, number_payment, Interest_Year As Double
            Dim stopper As Boolean
            ' savings_acct ends up holding the interest rate for one period and savings_int the
            ' service fee for one row. Amortization holds the total to repay, not a per-row
            ' amount.
            Dim interest, days_term, balance, interest_due, savings_acct, principal_amort_result, savings_int, service_rate, comp_interest_result, Amortization, total_service As Double
            Dim pay_order As Integer
            Dim ms As String
            Dim tmp_date As DateTime
            Dim end_month_last, end_semi_last, change_month, change_semi As String

            Me.Cursor = Cursors.WaitCursor
            due_day_convert = DateTimePickerDateGranted.Value

            payment_date = DateTimePickerFirstPayment.Value 'this is for the date payment of the client
            due_day = payment_date.Day 'this is for the due day of paying the client per month, e.g. 20 the  the 20th of  the month

            CMD.Connection = MyConn
            ' The old schedule is removed first so a rebuild replaces rows instead of appending.
            ' This runs inside a transaction, so a failure below rolls the removal back.
            CMD.CommandText = "START TRANSACTION"
            CMD.ExecuteNonQuery()
            CMD.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@idloan", Loan_ID)
            CMD.Parameters.AddWithValue("@idproject", ProjectID)
            CMD.ExecuteNonQuery()

            pay_order = 0
            ' A non-numeric text box makes CDbl throw here, after the DELETE has run, so the Catch
            ' block's rollback is what keeps the old schedule.
            balance = CDbl(TextBoxLoanAmount.Text)
            Amortization = 0.0
            comp_interest_result = 0.0
            interest_due = 0.0
            ' The rate is entered as a percent, e.g. 12 becomes 0.12. Only a YEAR rate with MONTH
            ' terms is divided by 12 (giving 0.01). The YEAR/DAY case and any other interest_type
            ' keep the rate as entered.
            savings_acct = CDbl(TextBoxInterestRate.Text) / 100
            If interest_type = "YEAR" Then
                Select Case terms_type
                    Case "YEAR"

                    Case "MONTH"
                        savings_acct = savings_acct / 12
                    Case "DAY"

                End Select
            End If

            principal_amort_result = 0.0
            monthly_addon = ""
            monthly_deducted = ""
            ' The fee rate is also a percent, e.g. 2 becomes 0.02.
            service_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
            savings_int = 0.0
            total_service = 0.0
            loanAmount = CDbl(TextBoxLoanAmount.Text)
            days_term = CDbl(TextBoxTerms.Text)
            number_payment = CDbl(TextBoxNumberPayment.Text)
            ' stopper only picks the final-row formula: with the fee amortized, the last principal
            ' must leave room for that row's fee.
            stopper = CheckBoxServiceFeeAmortize.Checked
            principal = 0
            Interest_Year = 0
            Interest_Day = 0
            interest = 0

            ' The add-on and deducted flags are stored on the loan as the strings "1" and "0", and
            ' exactly one of them is "1".
            If RadioButtonAddOn1.Checked = True Then
                monthly_addon = "1"
                monthly_deducted = "0"
            Else
                monthly_addon = "0"
                monthly_deducted = "1"
            End If

            'this is for the show of the first amortization  
            principal_amort_result = Math.Round(loanAmount / number_payment, 2)
            ' The fixed principal share just above is repaid by every row but the last, e.g.
            ' 10,000 over 12 gives 833.33, and the final row takes the rounding remainder.
            ' Compute_TotalInterest's total is spread evenly here, but each loop row recomputes
            ' interest from its own balance.
            comp_interest_result = Compute_TotalInterest()
            interest_due = Math.Round(comp_interest_result / number_payment, 2)
            ' Amortization becomes the total loan amount: the loan plus the full service fee when
            ' amortized, in add-on mode too (every row pays interest on the balance, so the add-on
            ' total in it would be billed again as principal). Example: 10,000 + 2% fee of 200 =
            ' 10,200.
            Amortization = loanAmount

            If RadioButtonAddOn1.Checked = False Then
                interest_due = 0.0 'this is for principal : straight
            End If

            ' With 10,000 at a 2% fee, the whole fee is 200.00 and each row carries 16.67. When
            ' the fee is not amortized, rows carry no fee and total_service stays 0.
            If CheckBoxServiceFeeAmortize.Checked = True Then
                savings_int = Math.Round(((loanAmount * service_rate) / number_payment), 2) 'THIS THE THE SERVICE FEE
                total_service = Math.Round((loanAmount * service_rate), 2) 'THIS THE THE SERVICE FEE
                Amortization = Amortization + total_service
            Else
                savings_int = 0.0
            End If

            ' The balance starts at the full total including the fee, so each row deducts both its
            ' principal and its fee share from it.
            balance = Amortization
            ' Row 0 records the grant date and the full balance with zero amount, interest and
            ' principal. It does not set the service column.
            CMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@idproject", ProjectID)
            CMD.Parameters.AddWithValue("@idloan", Loan_ID)
            CMD.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            CMD.Parameters.AddWithValue("@balance", Amortization)
            CMD.ExecuteNonQuery()
            ' stopper_day drives the semi-monthly alternation: True means the next date is the
            ' 15th, False means the 31st clamped to month end. A due day of 15 or earlier starts
            ' on the 15th, e.g. first payment Jan 10 gives Jan 15, Jan 31, Feb 15, Feb 28.
            stopper_day = False
            If due_day <= 15 Then
                stopper_day = True
            End If
            ' new_due_day and ms are the two fixed semi-monthly days, 15 and 31. They never change
            ' during the loop.
            new_due_day = "15"
            ms = "31"
            ' isFirstIteration keeps row 1 on the chosen first payment date; every later row
            ' advances from the previous row's date.
            Dim isFirstIteration As Boolean = True
            ' Rows 1 to n-1 go through the Else branch and row n through the If branch, which ends
            ' with Exit For. With one payment, only the final branch runs. With zero payments the
            ' loop body never runs, so only the opening row is committed.
            For pay_order = 1 To number_payment
                If pay_order = number_payment Then

                    'this is for the regular monthly amortization 
                    If number_payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                payment_date = payment_date.AddDays(1)
                            Case "MONTHLY"
                                ' AddMonths alone would let a clamped day drift, e.g. Jan 31 to
                                ' Feb 28 to Mar 28. Re-applying due_day below restores Mar 31.
                                payment_date = payment_date.AddMonths(1)
                                ' The date is built from its year, month and day parts, so it does
                                ' not depend on the regional date format. A day past month
                                ' end falls back to the last day, e.g. due day 31 in April: 04-01
                                ' plus one month minus one day gives April 30.
                                If due_day > DateTime.DaysInMonth(payment_date.Year, payment_date.Month) Then
                                    end_month_last = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-01-" & Year(payment_date).ToString
                                    tmp_date = New DateTime(payment_date.Year, payment_date.Month, 1)
                                    tmp_date = tmp_date.AddMonths(1)
                                    tmp_date = tmp_date.AddDays(-1)
                                    payment_date = tmp_date
                                Else
                                    payment_date = New DateTime(payment_date.Year, payment_date.Month, due_day)
                                End If
                            Case "WEEKLY"
                                payment_date = payment_date.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If stopper_day = True Then
                                    ' On the 15th branch, the last row always moves one month on
                                    ' from the previous date's month.
                                    tmp_date = New DateTime(payment_date.Year, payment_date.Month, CInt(new_due_day))
                                    tmp_date = tmp_date.AddMonths(1)
                                    payment_date = tmp_date
                                Else
                                    ' The 31st is clamped to the month's last day, e.g. April
                                    ' gives April 30.
                                    If CInt(ms) > DateTime.DaysInMonth(payment_date.Year, payment_date.Month) Then
                                        end_semi_last = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-01-" & Year(payment_date).ToString
                                        tmp_date = New DateTime(payment_date.Year, payment_date.Month, 1)
                                        tmp_date = tmp_date.AddMonths(1)
                                        tmp_date = tmp_date.AddDays(-1)
                                        payment_date = tmp_date
                                    Else
                                        tmp_date = New DateTime(payment_date.Year, payment_date.Month, CInt(ms))
                                        payment_date = tmp_date
                                    End If

                                End If
                            Case "QUARTERLY"
                                payment_date = payment_date.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                payment_date = payment_date.AddMonths(6)
                            Case "ANNUAL"
                                payment_date = payment_date.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM advances by the term counted in days.
                                payment_date = payment_date.AddDays(days_term)
                        End Select
                    End If


                    If stopper = True Then
                        ' This reduces to the remaining balance less this row's service fee, so
                        ' balance ends at 0.00. Example: 850.00 left with a fee of 16.67 makes the
                        ' last principal 833.33.
                        principal_amort_result = Math.Round(principal_amort_result - (principal_amort_result - balance) - savings_int, 2)
                        ' Final-row interest is rounded and halved like the earlier rows.
                        interest_due = Math.Round(balance * savings_acct, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest_due = Math.Round(interest_due / 2, 2) ' IF SEMI MONTHLY
                        balance = Math.Round(balance - principal_amort_result - savings_int, 2)
                        ' Example: 833.33 principal + 8.50 interest on 850.00 at 1% + 16.67 fee
                        ' gives 858.50.
                        total_amort = Math.Round(principal_amort_result + interest_due + savings_int, 2)
                    Else

                        ' This reduces to the remaining balance, so balance ends at 0.00. Example:
                        ' 10,000 less 11 rows of 833.33 leaves 833.37, which becomes the last
                        ' principal instead of 833.33.
                        principal_amort_result = Math.Round(principal_amort_result - (principal_amort_result - balance), 2)
                        ' Interest is taken on the balance before this row's principal comes off,
                        ' e.g. 833.37 × 0.01 = 8.33.
                        interest_due = Math.Round(balance * savings_acct, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest_due = Math.Round(interest_due / 2, 2) ' IF SEMI MONTHLY
                        balance = Math.Round(balance - principal_amort_result, 2)
                        total_amort = Math.Round(principal_amort_result + interest_due, 2)
                    End If

                    CMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("@idproject", ProjectID)
                    CMD.Parameters.AddWithValue("@idloan", Loan_ID)
                    CMD.Parameters.AddWithValue("@pay_order", pay_order)
                    CMD.Parameters.AddWithValue("@date_payment", Format(payment_date, "yyyy-MM-dd"))
                    CMD.Parameters.AddWithValue("@amount", total_amort)
                    CMD.Parameters.AddWithValue("@service", savings_int)
                    CMD.Parameters.AddWithValue("@interest", interest_due)
                    CMD.Parameters.AddWithValue("@principal", principal_amort_result)
                    CMD.Parameters.AddWithValue("@balance", balance)
                    CMD.ExecuteNonQuery()

                    temp_date = payment_date
                    ' The loan header receives the final row's amount, principal, interest and
                    ' fee, the total to repay, and the last payment date as maturity. The WHERE
                    ' clause matches on idloan alone.
                    CMD.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("@total_loan_amount", Amortization)
                    CMD.Parameters.AddWithValue("@amortization", total_amort)
                    CMD.Parameters.AddWithValue("@principal", principal_amort_result)
                    CMD.Parameters.AddWithValue("@interest", interest_due)
                    CMD.Parameters.AddWithValue("@service_fee", savings_int)
                    CMD.Parameters.AddWithValue("@maturity", Format(temp_date, "yyyy-MM-dd"))
                    CMD.Parameters.AddWithValue("@addon", monthly_addon)
                    CMD.Parameters.AddWithValue("@deducted", monthly_deducted)
                    CMD.Parameters.AddWithValue("@idloan", Loan_ID)
                    CMD.ExecuteNonQuery()
                    ' DialogResult is set to OK. For a form opened with ShowDialog, this ends the
                    ' modal loop once the current handler returns.
                    DialogResult = System.Windows.Forms.DialogResult.OK
                    ' Exit For skips the alternation toggle below, since no row follows.
                    Exit For
                Else

                    ' This test always holds inside the loop, because pay_order starts at 1.
                    If pay_order >= 1 Then
                        'this is for the 2nd to last amortization 
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                ' The first row stays on the first payment date; each later row
                                ' adds one day.
                                If Not isFirstIteration Then payment_date = payment_date.AddDays(1)

                            Case "MONTHLY"
                                If Not isFirstIteration Then
                                    payment_date = payment_date.AddMonths(1)
                                End If

                                ' On the first row no month is added, but the day is still snapped
                                ' to due_day, so it is only clamped when due_day exceeds that
                                ' month's length.
                                If due_day > DateTime.DaysInMonth(payment_date.Year, payment_date.Month) Then
                                    change_month = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-01-" & Year(payment_date).ToString
                                    tmp_date = New DateTime(payment_date.Year, payment_date.Month, 1)
                                    tmp_date = tmp_date.AddMonths(1)
                                    tmp_date = tmp_date.AddDays(-1)
                                    payment_date = tmp_date
                                Else
                                    payment_date = New DateTime(payment_date.Year, payment_date.Month, due_day)
                                End If

                            Case "WEEKLY"
                                If Not isFirstIteration Then payment_date = payment_date.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' On the first row the date becomes the 15th of the first
                                ' payment's month without adding a month, even if the chosen first
                                ' date was earlier, e.g. Jan 10 becomes Jan 15.
                                If stopper_day = True Then
                                    tmp_date = New DateTime(payment_date.Year, payment_date.Month, CInt(new_due_day))
                                    If Not isFirstIteration Then
                                        tmp_date = tmp_date.AddMonths(1)
                                    End If
                                    payment_date = tmp_date
                                Else
                                    If CInt(ms) > DateTime.DaysInMonth(payment_date.Year, payment_date.Month) Then
                                        change_semi = Microsoft.VisualBasic.Right("00" & Month(payment_date).ToString, 2) & "-01-" & Year(payment_date).ToString
                                        tmp_date = New DateTime(payment_date.Year, payment_date.Month, 1)
                                        tmp_date = tmp_date.AddMonths(1)
                                        tmp_date = tmp_date.AddDays(-1)
                                        payment_date = tmp_date
                                    Else
                                        tmp_date = New DateTime(payment_date.Year, payment_date.Month, CInt(ms))
                                        payment_date = tmp_date
                                    End If

                                End If
                            Case "QUARTERLY"
                                If Not isFirstIteration Then payment_date = payment_date.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                If Not isFirstIteration Then payment_date = payment_date.AddMonths(6)
                            Case "ANNUAL"
                                If Not isFirstIteration Then payment_date = payment_date.AddMonths(12)
                            Case "LUMPSUM"
                                If Not isFirstIteration Then payment_date = payment_date.AddDays(days_term)
                        End Select
                    End If

                    ' Interest is taken on the balance before this row's deduction, e.g. 10,200 ×
                    ' 0.01 = 102.00 on row 1 and 9,350 × 0.01 = 93.50 on row 2.
                    interest_due = Math.Round(balance * savings_acct, 2)

                    ' This test uses the combo box position, not the text tested in the Select
                    ' Case blocks. The monthly rate's interest is halved for each semi-monthly
                    ' row, e.g. 102.00 becomes 51.00, and the fee share is set again the same way
                    ' it was set before the loop.
                    If ComboBoxModePayment.SelectedIndex = 2 Then ' IF SEMI MONTHLY
                        interest_due = Math.Round(interest_due / 2, 2)
                        savings_int = If(stopper, Math.Round(((loanAmount * service_rate) / number_payment), 2), 0.0)
                    End If

                    ' Example: 833.33 + 102.00 + 16.67 = 952.00 for row 1.
                    total_amort = Math.Round(principal_amort_result + interest_due + savings_int, 2)

                    ' The balance drops by principal plus fee, e.g. 10,200.00 less 850.00 gives
                    ' 9,350.00 on every non-final row.
                    balance = Math.Round(balance - principal_amort_result - savings_int, 2)

                    CMD.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("@idproject", ProjectID)
                    CMD.Parameters.AddWithValue("@idloan", Loan_ID)
                    CMD.Parameters.AddWithValue("@pay_order", pay_order)
                    CMD.Parameters.AddWithValue("@date_payment", Format(payment_date, "yyyy-MM-dd"))
                    CMD.Parameters.AddWithValue("@amount", total_amort)
                    CMD.Parameters.AddWithValue("@service", savings_int)
                    CMD.Parameters.AddWithValue("@interest", interest_due)
                    CMD.Parameters.AddWithValue("@principal", principal_amort_result)
                    CMD.Parameters.AddWithValue("@balance", balance)
                    CMD.ExecuteNonQuery()

                    ' Flipping after each row makes the semi-monthly dates alternate between the
                    ' 15th and the end of the month.
                    If stopper_day = True Then
                        stopper_day = False
                    Else
                        stopper_day = True
                    End If
                    ' After row 1, every date is advanced from the previous one.
                    If isFirstIteration Then
                        isFirstIteration = False
                    End If
                    'this is for the 2nd to last amortization              
                End If
            Next
            ' COMMIT runs only after all rows and the loan update succeed. The form is refreshed
            ' afterwards, so it shows committed data.
            CMD.CommandText = "COMMIT"
            CMD.ExecuteNonQuery()

            Call FillData_Amortization()
            ' The text boxes show the final row's figures, e.g. 858.50, not the regular per-row
            ' amounts.
            TextBoxAmortization.Text = FormatNumber(total_amort, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(principal_amort_result, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(interest_due, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(savings_int, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(Amortization, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' The maturity picker takes the last row's date, the same value written to the loan as
            ' maturity.
            DateTimePickerMaturityDate.Value = payment_date
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            ' The rollback sits in its own Try so that a failure there, such as a closed
            ' connection, does not replace the original error message. The Finally block still
            ' runs after Exit Sub.
            Try
                CMD.Parameters.Clear()
                CMD.CommandText = "ROLLBACK"
                CMD.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' The command is disposed and the cursor reset on success and on failure alike.
            CMD.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        ' Only digits, backspace (code 8) and the period (code 46) pass; any other key is replaced
        ' with ChrW(0), which types nothing.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ChrW(0)
        End If
        ' A period is refused when the text already contains one, so the rate has at most one
        ' decimal point.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ChrW(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' These are the same keystroke rules as the interest-rate box, applied to the fee rate.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ChrW(0)
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ChrW(0)
            End If
        End If
    End Sub

    Private Sub CancelTran()
        ' Only admins may cancel or un-cancel, and posted documents cannot be changed either way.
        If gbAdminStatus = False Then Exit Sub

        If CheckBoxPosted.Checked = True Then Exit Sub

        Try
            ' The check box is flipped before SaveDataTable so that the saved record carries the
            ' new state. Answering No changes nothing. The success message appears only when the
            ' save returns True.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False

                    'save the update
                    Dim bResult As Boolean
                    bResult = SaveDataTable()
                    If bResult = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Me.Text)
                    End If
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor show before the save blocks the form.
                    System.Windows.Forms.Application.DoEvents()
                    CheckBoxCancelled.Checked = True

                    'save the update
                    Dim bResult As Boolean
                    bResult = SaveDataTable()
                    If bResult = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Me.Text)
                    End If
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub ReleaseLoan()
        ' Release follows the same confirm, flip and save pattern as cancel, but it has no admin
        ' check; posted documents are still refused.
        If CheckBoxPosted.Checked = True Then Exit Sub

        Try
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False

                    'save the update
                    Dim bResult As Boolean
                    bResult = SaveDataTable()
                    If bResult = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Me.Text)
                    End If
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    System.Windows.Forms.Application.DoEvents()
                    CheckBoxReleased.Checked = True

                    'save the update
                    Dim bResult As Boolean
                    bResult = SaveDataTable()
                    If bResult = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Me.Text)
                    End If
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Re-enables all seven editing buttons.
    ''' </summary>
    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
    End Sub

    ''' <summary>
    ''' Search stays enabled here, and the starting-number and add buttons are left as they were.
    ''' </summary>
    Private Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSearch.Enabled = True
    End Sub

    Private Sub ToolStripButtonAddComaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub

End Class
