' Rebuilds the straight-line amortization schedule for the current loan inside one database
' transaction. It deletes the loan's rows from amort, then reads the amount, rate, terms, payment
' count and mode from the form and works out a fixed principal, interest and service fee per
' payment. It then inserts a row 0 holding the opening balance on the grant date, followed by one
' row per payment, with dates stepped by the payment mode. On the final row it also updates the
' loan record, and that row's principal absorbs rounding so the running balance ends at zero.
' After COMMIT it calls FillData_Amortization and fills the summary text boxes; an exception rolls
' the transaction back instead.
Imports MySql.Data.MySqlClient
Imports PririBex.Module1

Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form

    ' For CalculateAmort_Straight

    ' Loan ID for update

    Private Sub CalculateAmort_Straight_ORIG2()
        ' One command object carries every statement, from START TRANSACTION to COMMIT or
        ' ROLLBACK, on Module1.myConn, so all of them run on the same connection and fall inside
        ' the same transaction.
        Dim cmd As New MySqlCommand
        ' Holds the amount of the row being written; after the loop it is the last row's amount,
        ' while the loan record gets amortization_total instead.
        Dim amortization As Double = 0
        Dim day_ As Integer = 0

        Try
            Dim pay_order As Double
            Dim value As Integer
            ' amrt_basis starts as the total to be repaid and is reduced by each row's amount, so
            ' it is the balance stored on each row.
            Dim amortization_total, balance, balance_temp, total_loan_amount As Double
            Dim principal, interest, service_fee, amrt_basis As Double
            Dim principal_total, interest_total, service_fee_total As Double
            Dim terms, interest_rate, service_fee_rate As Double
            Dim addon, deducted As String
            Dim amortize_service_fee As Boolean
            Dim date_temp1, date_temp2, date_temp3, maturity_date As Date
            Dim IsEndOfMonth As Boolean
            '
            Dim day_fifteen, day_endofmonth As String
            Dim first_day1, first_day2, first_day3, first_day4 As String
            ' Chooses which semi-monthly date a row falls on: True gives the 15th, False gives the
            ' month end. It flips after every row.
            Dim IsFirstIntervalCycle As Boolean

            Me.Cursor = Cursors.WaitCursor
            '
            date_temp2 = DateTimePickerDateGranted.Value
            date_temp1 = DateTimePickerFirstPayment.Value
            ' The first payment's day of month is kept so MONTHLY rows can return to it after a
            ' shorter month has pulled the date back.
            day_ = date_temp1.Day

            ' Delete previous data before recalculating
            cmd.Connection = Module1.myConn
            ' The delete, every insert and the loan update share this transaction, so a failure
            ' part-way leaves the earlier schedule in place after the ROLLBACK in the Catch block.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", Module1.ProjectID)
            cmd.ExecuteNonQuery()

            ' Initialize variables
            amrt_basis = CDbl(TextBoxLoanAmount.Text)
            ' for total loan amount
            total_loan_amount = 0
            balance_temp = 0
            interest = 0
            '
            interest_rate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            balance = 0
            addon = ""
            deducted = ""
            ' Unlike interest_rate, the fee rate is not rounded.
            service_fee_rate = TextBoxServiceFeeRate.Text / 100
            service_fee = 0

            principal = CDbl(TextBoxLoanAmount.Text)
            terms = CDbl(TextBoxTerms.Text)

            ' With a payment count of zero, the Double divisions below give infinity rather than
            ' an error. The loop then never runs, so only row 0 is committed and the loan record
            ' is not updated.
            pay_order = CDbl(TextBoxNumberPayment.Text)
            amortize_service_fee = CheckBoxServiceFeeAmortize.Checked

            amortization_total = 0
            principal_total = 0
            interest_total = 0
            service_fee_total = 0

            ' Deducted mode takes interest in advance: rows carry no interest, the schedule's
            ' balance is the loan amount (plus the whole fee when it is amortized), and only
            ' interest_total goes to the loan record.
            If RadioButtonDeductedInAdvance1.Checked Then
                ' balance_temp is the whole interest for the loan. For example, DAILY with 10000
                ' at 0.03 over 90 terms gives 10000 * 0.03 * 12 * 0.25 = 900. A mode text not
                ' listed here leaves it at 0.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        'Interest: PRINCIPAL * RATE * NO OF YEARS
                        balance_temp = principal * interest_rate * 12 * (terms / 360)
                    Case "MONTHLY"
                        'Interest
                        balance_temp = principal * interest_rate * terms
                    Case "WEEKLY"
                        'Interest
                        balance_temp = principal * interest_rate * terms
                    Case "SEMI-MONTHLY"
                        'Interest
                        balance_temp = principal * interest_rate * terms
                    Case "QUARTERLY"
                        'Interest
                        balance_temp = principal * interest_rate * terms * 12
                    Case "SEMI-ANNUAL"
                        'Interest
                        balance_temp = principal * interest_rate * terms * 12
                    Case "ANNUAL"
                        'Interest
                        balance_temp = principal * interest_rate * terms * 12
                    Case "LUMPSUM"
                        'Interest
                        balance_temp = principal * interest_rate * 12 * (terms / 360)
                End Select

                interest = 0

                ' Balance Principal decrease
                balance = Math.Round(principal / CDbl(TextBoxNumberPayment.Text), 2)
                amortization = Math.Round(balance + interest, 2)
                addon = "0"
                deducted = "1"

                amortization_total = amortization
                principal_total = balance

                ' For example, 1440 of interest over 6 payments puts 240 in interest_total, while
                ' every row still carries 0 interest.
                interest_total = Math.Round(balance_temp / pay_order, 2)

                ' The fee per payment: 12000 at 0.01 over 6 payments gives 20. Math.Round rounds
                ' half to even, so 0.125 would become 0.12.
                service_fee = Math.Round(principal * service_fee_rate / pay_order, 2)
                service_fee_total = service_fee
                If amortize_service_fee = False Then
                    service_fee = 0
                Else
                    ' With an amortized fee, the schedule's opening balance is the loan plus the
                    ' whole fee, e.g. 12000 + 120 = 12120.
                    amrt_basis = Math.Round(principal + principal * service_fee_rate, 2)
                    amortization_total = Math.Round(balance + service_fee, 2)
                End If
            Else
                ' A yearly rate over YEAR, MONTH or DAY terms; any other rate is per term unit.
                If interest_type = "YEAR" Then
                    Select Case terms_type
                        Case "YEAR"
                            balance_temp = Math.Round(principal * interest_rate * terms, 2)
                        Case "MONTH"
                            ' terms is overwritten with years rounded to 2 places, so 6 becomes
                            ' 0.5 and 7 becomes 0.58. The LUMPSUM date step later adds this
                            ' changed value as days.
                            terms = Math.Round(terms / 12, 2)
                            balance_temp = Math.Round(principal * interest_rate * terms, 2)
                        Case "DAY"
                            terms = Math.Round(terms, 0)
                            balance_temp = Math.Round(principal * interest_rate * (terms / 360), 2)
                    End Select
                Else
                    balance_temp = Math.Round(principal * interest_rate * terms, 2)
                End If

                ' Example: 12000 at a yearly 0.12 over 6 MONTH terms gives 720 of interest. Over 6
                ' payments that is 120 interest and 2000 principal per row, so each row's amount
                ' is 2120.
                interest = Math.Round(balance_temp / pay_order, 2)

                ' Balance Principal decrease
                balance = Math.Round(principal / pay_order, 2)
                service_fee = Math.Round(principal * service_fee_rate / pay_order, 2)
                service_fee_total = service_fee

                If amortize_service_fee Then
                    amortization = Math.Round(balance + interest + service_fee, 2)
                    ' Balance total loan amount increment
                    amrt_basis = Math.Round(principal + balance_temp + principal * service_fee_rate, 2)
                Else
                    amortization = Math.Round(balance + interest, 2)
                    amrt_basis = Math.Round(principal + balance_temp, 2)
                End If

                addon = "1"
                deducted = "0"

                amortization_total = amortization
                principal_total = balance
                interest_total = interest
                ' Zeroing the fee keeps it out of every row and out of the loan record's
                ' service_fee, which is written from this variable.
                If amortize_service_fee = False Then
                    service_fee = 0
                End If
            End If

            ' The total is captured now because amrt_basis is reduced row by row in the loop.
            total_loan_amount = amrt_basis

            ' First row
            'Inserting payments into amortization
            cmd.Parameters.Clear()
            ' Row 0 has pay_order 0, zero amounts and the opening balance, dated on the grant date
            ' rather than the first payment date.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.AddWithValue("@idproject", Module1.ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", amrt_basis)
            cmd.ExecuteNonQuery()

            IsFirstIntervalCycle = False
            '
            If day_ <= 15 Then
                IsFirstIntervalCycle = True
            End If
            day_fifteen = 15
            day_endofmonth = 31
            ' IsEndOfMonth is True only while row 1 is built. It keeps that row's 15th in the
            ' first payment's month and is cleared after the row.
            IsEndOfMonth = True
            '
            For value = 1 To pay_order Step 1
                If value = pay_order Then
                    ' For last row only
                    If pay_order > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                date_temp1 = date_temp1.AddDays(1)
                            Case "MONTHLY"
                                date_temp1 = date_temp1.AddMonths(1)
                                'handle Feb 30th
                                If IsDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_ & "-" & Year(date_temp1).ToString) = False Then

                                    first_day1 = Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & "01" & "-" & Year(date_temp1).ToString
                                    date_temp3 = ToDateMdy(first_day1)
                                    date_temp3 = date_temp3.AddMonths(1)
                                    date_temp3 = date_temp3.AddDays(-1)
                                    date_temp1 = date_temp3

                                Else
                                    ' These month-day-year strings are read month first whatever
                                    ' the regional format.
                                    date_temp1 = ToDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_ & "-" & Year(date_temp1).ToString)
                                End If
                            Case "WEEKLY"
                                date_temp1 = date_temp1.AddDays(7)
                            Case "SEMI-MONTHLY"

                                ' Here value is at least 2, so IsEndOfMonth is already False, and
                                ' both branches move to the month after the previous row.
                                If IsFirstIntervalCycle Then
                                    ' day15
                                    date_temp3 = ToDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_fifteen & "-" & Year(date_temp1).ToString)
                                    If IsEndOfMonth = False Then
                                        date_temp3 = date_temp3.AddMonths(1)
                                    End If
                                    date_temp1 = date_temp3
                                Else
                                    ' endofmonth
                                    If IsDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_endofmonth & "-" & Year(date_temp1).ToString) = False Then
                                        ' if endofmonth is not a valid date set to first of the month then add 1month then minus 1day
                                        first_day2 = Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & "01" & "-" & Year(date_temp1).ToString
                                        date_temp3 = ToDateMdy(first_day2)
                                        If IsEndOfMonth = False Then
                                            date_temp3 = date_temp3.AddMonths(1)
                                        End If
                                        date_temp3 = date_temp3.AddDays(-1)
                                        date_temp1 = date_temp3
                                    Else
                                        date_temp3 = ToDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_endofmonth & "-" & Year(date_temp1).ToString)
                                        date_temp1 = date_temp3
                                    End If
                                End If
                            Case "QUARTERLY"
                                date_temp1 = date_temp1.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                date_temp1 = date_temp1.AddMonths(6)
                            Case "ANNUAL"
                                date_temp1 = date_temp1.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM moves the date forward by terms days, which is a Double
                                ' and may be fractional.
                                date_temp1 = date_temp1.AddDays(terms)
                        End Select
                    End If

                    If amortize_service_fee Then
                        ' This reduces to amrt_basis - interest - fee, so the last principal takes
                        ' whatever rounding left over. In the 10000 over 3 example it is 3333.34,
                        ' and the next line brings the balance to 0.
                        balance = Math.Round(balance - (balance + interest + service_fee - amrt_basis), 2)
                        ' Balance total loan amount decrease
                        amrt_basis = Math.Round(amrt_basis - balance - interest - service_fee, 2)
                        amortization = Math.Round(balance + interest + service_fee, 2)
                    Else
                        balance = Math.Round(balance - (balance + interest - amrt_basis), 2)
                        amrt_basis = Math.Round(amrt_basis - balance - interest, 2)
                        amortization = Math.Round(balance + interest, 2)
                    End If

                    ' last row of amortization table
                    'Inserting payments into amortization
                    cmd.Parameters.Clear()
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.AddWithValue("@idproject", Module1.ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", value)
                    cmd.Parameters.AddWithValue("@date_payment", Format(date_temp1, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", amortization)
                    cmd.Parameters.AddWithValue("@service", service_fee)
                    cmd.Parameters.AddWithValue("@interest", interest)
                    cmd.Parameters.AddWithValue("@principal", balance)
                    cmd.Parameters.AddWithValue("@balance", amrt_basis)
                    cmd.ExecuteNonQuery()

                    ' Get Loan Maturity Date
                    maturity_date = date_temp1

                    cmd.Parameters.Clear()
                    ' The loan row is matched on idloan alone. Its amortization and principal are
                    ' the per-payment figures from before the loop, not the adjusted last row.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    cmd.Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                    cmd.Parameters.AddWithValue("@amortization", amortization_total)
                    cmd.Parameters.AddWithValue("@principal", principal_total)
                    cmd.Parameters.AddWithValue("@interest", interest_total)
                    cmd.Parameters.AddWithValue("@service_fee", service_fee)
                    cmd.Parameters.AddWithValue("@maturity", Format(maturity_date, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", addon)
                    cmd.Parameters.AddWithValue("@deducted", deducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()

                    ' The dialog result is set to OK only when the final row is reached.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                ' Row 1 keeps the first-payment date, except SEMI-MONTHLY, which snaps it to the
                ' 15th or month end of that month. Later non-final rows advance the date before it
                ' is stored.
                If value > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    ' Rows 2 onward start from the previous row's date, so each step compounds
                    ' from there.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            date_temp1 = date_temp1.AddDays(1)
                        Case "MONTHLY"
                            date_temp1 = date_temp1.AddMonths(1)
                            'handle Feb 30th
                            If IsDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_ & "-" & Year(date_temp1).ToString) = False Then

                                first_day3 = Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & "01" & "-" & Year(date_temp1).ToString
                                date_temp3 = ToDateMdy(first_day3)
                                date_temp3 = date_temp3.AddMonths(1)
                                date_temp3 = date_temp3.AddDays(-1)
                                date_temp1 = date_temp3

                            Else

                                date_temp1 = ToDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_ & "-" & Year(date_temp1).ToString)

                            End If
                        Case "WEEKLY"
                            date_temp1 = date_temp1.AddDays(7)
                        Case "SEMI-MONTHLY"

                            ' Example with a first payment on Apr 10: the rows fall on Apr 15, Apr
                            ' 30, May 15, May 31, Jun 15 and Jun 30. The 15th jumps a month ahead,
                            ' while the month end stays in the month of the preceding 15th.
                            If IsFirstIntervalCycle Then
                                ' day15
                                date_temp3 = ToDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_fifteen & "-" & Year(date_temp1).ToString)
                                If IsEndOfMonth = False Then
                                    date_temp3 = date_temp3.AddMonths(1)
                                End If
                                date_temp1 = date_temp3
                            Else
                                ' endofmonth
                                If IsDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_endofmonth & "-" & Year(date_temp1).ToString) = False Then
                                    ' if endofmonth is not a valid date set to first of the month then add 1month then minus 1day
                                    first_day4 = Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & "01" & "-" & Year(date_temp1).ToString
                                    date_temp3 = ToDateMdy(first_day4)
                                    ' Here the previous date is in this same month, so first of
                                    ' month plus one month minus one day lands on that month's
                                    ' end: Apr 15 gives Apr 30.
                                    date_temp3 = date_temp3.AddMonths(1)
                                    date_temp3 = date_temp3.AddDays(-1)
                                    date_temp1 = date_temp3
                                Else
                                    date_temp3 = ToDateMdy(Strings.Right("00" & Month(date_temp1).ToString, 2) & "-" & day_endofmonth & "-" & Year(date_temp1).ToString)
                                    date_temp1 = date_temp3
                                End If
                            End If
                        Case "QUARTERLY"
                            date_temp1 = date_temp1.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            date_temp1 = date_temp1.AddMonths(6)
                        Case "ANNUAL"
                            date_temp1 = date_temp1.AddMonths(12)
                        Case "LUMPSUM"
                            date_temp1 = date_temp1.AddDays(terms)
                    End Select
                End If

                ' The fee is 0 here unless it is amortized, so this matches the balance + interest
                ' form used on the last row.
                amortization = Math.Round(balance + interest + service_fee, 2)
                amrt_basis = Math.Round(amrt_basis - balance - interest - service_fee, 2)

                'Inserting payments into amortization
                cmd.Parameters.Clear()
                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                cmd.Parameters.AddWithValue("@idproject", Module1.ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", value)
                cmd.Parameters.AddWithValue("@date_payment", Format(date_temp1, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", amortization)
                cmd.Parameters.AddWithValue("@service", service_fee)
                cmd.Parameters.AddWithValue("@interest", interest)
                cmd.Parameters.AddWithValue("@principal", balance)
                cmd.Parameters.AddWithValue("@balance", amrt_basis)
                cmd.ExecuteNonQuery()

                ' Flipping after every row alternates the 15th and the month end for SEMI-MONTHLY;
                ' the flag has no effect on other modes.
                If IsFirstIntervalCycle Then
                    IsFirstIntervalCycle = False
                Else
                    IsFirstIntervalCycle = True
                End If

                If IsEndOfMonth Then
                    IsEndOfMonth = False
                End If

            Next

            ' Commit into amortization
            cmd.Parameters.Clear()
            ' Nothing becomes permanent until this COMMIT, which runs only if every statement
            ' above succeeded.
            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()
            ' FillData_Amortization is called only after the commit, so it runs after the new rows
            ' are committed.
            FillData_Amortization()

            'Setting textbox amortization amount
            TextBoxAmortization.Text = FormatNumber(amortization_total, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(principal_total, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(interest_total, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The service fee box shows the per-payment fee, or 0 when the fee is not amortized.
            TextBoxServiceFee.Text = FormatNumber(service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' Get Loan Maturity Date
            DateTimePickerMaturityDate.Value = date_temp1

            ' This message is shown whenever no exception occurred, including the zero-payment
            ' case where only row 0 was written.
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
        Catch ex1 As Exception
            ' Any error stops the schedule part-way; statements already run are rolled back here.
            Try
                ' The rollback sits in its own Try so that an error here is dropped, and the
                ' original exception's message is still shown.
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex1.Message)
        Finally
            ' The command is disposed and the cursor restored on both success and failure.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
