' Builds a declining-balance repayment schedule for the loan on this form, writes it to the amort
' table and copies the final row's figures onto the loan row. CalculateAmort_Declining reads the
' form inputs and opens a transaction on the shared connection myConn. It deletes the old schedule
' and inserts an opening row 0, then one row per payment, stepping the due date by the chosen
' mode. It commits, then reloads the grid and saves the document. The two KeyPress handlers filter
' rate input and set the form-level decimal_point flag. CancelTran flips the cancelled flag,
' saves, and writes an audit entry.
Imports MySql.Data.MySqlClient


Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each payment row pays the same principal share, plus interest on the balance still owed at
    ''' the start of that period, plus the fee share when the fee is amortized. The last row instead
    ''' takes whatever balance is left, so rounding never leaves a remainder. Every insert and the
    ''' loan update run inside one transaction and are committed only after the loop finishes. Any
    ''' exception rolls them back and leaves the earlier schedule in place.
    ''' </summary>
    Private Sub CalculateAmort_Declining()

        'for P-mode only
        Dim row_added As Integer = 0
        ' One command object carries every statement, including START TRANSACTION, COMMIT and
        ' ROLLBACK, so they all run on the same connection and session; it is disposed in the
        ' Finally block.
        Dim cmd As New MySqlCommand
        Dim total_amort_only As Double = 0.0
        row_added = 0

        Try
            Dim addOn, deducted As String
            Dim due_date As Date
            ' True when the next SEMI-MONTHLY date falls on the first-half day, false when it
            ' falls on the second-half day; it is flipped after every regular row so the two
            ' halves alternate.
            Dim odd_start_payment As Boolean = False
            ' Day of the month of the first payment. MONTHLY dates are pinned back to this day
            ' each time, so a schedule starting on the 31st returns to the 31st after passing a
            ' shorter month.
            Dim day_1_15 As Integer = 0
            ' True only until the first regular row is written. On that pass the first
            ' SEMI-MONTHLY date is not pushed a month ahead, and that row's figures are copied
            ' into the summary text boxes.
            Dim useDate As Boolean

            Dim newdate As String
            Dim service_fee_amortize As Boolean

            Dim grantedDate As Date
            Dim num_pay, number_payment, total_loan_amount As Double
            Dim principal_temp, amort_temp, interest_temp, balance_temp As Double
            Dim balance_loan_amount, condi_principal, condi_interest, interest_rate, condi_service_fee, service_fee_rate As Double
            Dim total_interest, service_fee_total As Double


            'share
            Dim share_amort, savings_amort, savings_bal, total_amort As Double
            Dim temp_date As Date

            Dim LastLoopDate As String
            Dim sy As String
            Dim strUseDate, strUseDate1, strUseDate2 As String

            Cursor = Cursors.WaitCursor
            grantedDate = DateTimePickerDateGranted.Value
            due_date = DateTimePickerFirstPayment.Value
            ' For example, a first payment on the 10th gives 10; that is at most 15, so the
            ' semi-monthly sequence starts on the first-half day.
            day_1_15 = due_date.Day


            With cmd

                ' The statements below rely on myConn already being open; the delete, all inserts
                ' and the update share its transaction until COMMIT or ROLLBACK.
                .Connection = myConn

                '1. Delete Data First
                ' Inside a transaction, so input that fails to convert below rolls the delete back.
                .CommandText = "START TRANSACTION"
                .ExecuteNonQuery()
                .CommandText = "DELETE FROM amort WHERE idloan=@idloan " & _
                "AND idproject=@idproject"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idloan", Loan_ID)
                .Parameters.AddWithValue("@idproject", ProjectID)
                ' Removes any earlier schedule for this loan and project, so rerunning the
                ' calculation replaces rows rather than adding duplicates.
                .ExecuteNonQuery()


                '2. Calculate Amortization
                Dim index As Integer = 0

                ' The text boxes convert to Double implicitly. Empty or non-numeric text throws
                ' here, and the Catch rolls the delete back and shows the message.
                balance_loan_amount = TextBoxLoanAmount.Text
                total_loan_amount = 0.0
                total_interest = 0.0
                condi_interest = 0.0
                ' The rate is entered as a percent, so 12 becomes 0.12. For a yearly rate with
                ' monthly terms it is divided by 12, giving 0.01 per period. Every other
                ' combination uses the entered rate per period as it stands.
                interest_rate = TextBoxInterestRate.Text / 100
                If interest_type = "YEAR" Then
                    sy = terms_type
                    Select Case sy
                        Case "YEAR"
                            interest_rate = interest_rate
                        Case "MONTH"
                            interest_rate = interest_rate / 12
                        Case "DAY"
                            interest_rate = interest_rate
                    End Select
                End If
                condi_principal = 0.0

                strUseDate = ""
                strUseDate1 = ""

                ' Entered as a percent as well; for example, 2 becomes 0.02 of the principal,
                ' charged once over the whole loan.
                service_fee_rate = TextBoxServiceFeeRate.Text / 100
                condi_service_fee = 0.0
                service_fee_total = 0.0


                principal_temp = TextBoxLoanAmount.Text
                num_pay = TextBoxTerms.Text
                ' Sets both the number of loop passes and the divisor for the per-payment shares.
                ' At zero the loop never runs, so only the opening row 0 is committed and the loan
                ' row is not updated.
                number_payment = TextBoxNumberPayment.Text
                service_fee_amortize = CheckBoxServiceFeeAmortize.Checked
                amort_temp = 0.0
                balance_temp = 0.0
                interest_temp = 0.0
                savings_bal = 0.0

                '---share--'
                share_amort = TextBoxShare.Text
                ' Fixed amounts added unchanged to every payment row; they never reduce the loan
                ' balance and appear only in share_amort, savings_amort and total_amort.
                savings_amort = TextBoxSavings.Text

                '---total----'
                total_amort = 0.0

                ' Stored on the loan row as the strings "1" and "0"; exactly one of the two flags
                ' is "1".
                If RadioButtonAddOn1.Checked Then
                    addOn = "1"
                    deducted = "0"
                Else
                    addOn = "0"
                    deducted = "1"
                End If


                '-----Interest first-----'

                condi_principal = Math.Round(principal_temp / number_payment, 2)


                'back to normal
                'implemented 3/22/2013
                total_interest = Compute_TotalInterest()


                ' The per-payment interest share of the total from Compute_TotalInterest. For
                ' example, a total of 1,200.00 over 12 payments gives 100.00.
                condi_interest = Math.Round(total_interest / number_payment, 2)


                'should be reg loan amount
                total_loan_amount = principal_temp

                ' Only the principal is carried, in add-on mode too: every row pays interest on
                ' the balance, so the add-on total in it would be billed again as principal. In
                ' deducted mode the per-payment interest starts at zero.
                If Not RadioButtonAddOn1.Checked Then
                    condi_interest = 0.0
                End If

                'save the service charge
                If CheckBoxServiceFeeAmortize.Checked Then
                    ' For example, a principal of 12,000 at 0.02 over 12 payments gives a fee
                    ' share of 20.00 per row and a fee total of 240.00. The total loan amount then
                    ' becomes 12,240.00.
                    condi_service_fee = Math.Round(principal_temp * service_fee_rate / number_payment, 2)
                    service_fee_total = Math.Round(principal_temp * service_fee_rate, 2)
                    total_loan_amount = total_loan_amount + service_fee_total
                Else
                    ' Without an amortized fee, every row's service column is 0 and the total loan
                    ' amount equals the principal.
                    condi_service_fee = 0.0
                End If


                ' The declining balance starts from the loan plus the amortized fee, and each row
                ' takes its principal and its fee share off it.
                balance_loan_amount = total_loan_amount

                With cmd
                    ' Row 0 is dated on the grant date with zero amount, interest and principal.
                    ' It records the opening balance the later rows count down from.
                    .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, " & _
                                        "interest, principal, balance) values(" & _
                                        "@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@idproject", ProjectID)
                    .Parameters.AddWithValue("@idloan", Loan_ID)
                    .Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
                    .Parameters.AddWithValue("@balance", total_loan_amount)
                    .ExecuteNonQuery()
                End With


                '--------------------'

                odd_start_payment = False
                ' For example, a first payment on the 10th starts on the first-half day and one on
                ' the 20th starts on the second-half day.
                If day_1_15 <= 15 Then
                    odd_start_payment = True
                End If

                'for even start payment
                strUseDate1 = "15"
                ' Default half-month days. "31" is not a valid day in 30-day months or February,
                ' so those dates fall back to the month's last day through the IsDateMdy checks
                ' below.
                strUseDate2 = "31"
                useDate = True

                ' With variable dates the user's two day numbers replace 15 and 31. They are
                ' joined into the date text the same way, so they follow the same month-end
                ' fallback.
                If CheckBoxVariableDates.Checked = True Then
                    strUseDate1 = TextBox1stHalf.Text
                    strUseDate2 = TextBox2ndHalf.Text
                End If

                ' Payments 1 to n-1 go through the Else branch with the regular formula. Payment n
                ' takes the If branch, which clears the remaining balance, writes the loan update
                ' and leaves the loop.
                For index = 1 To number_payment

                    'special at last payment / condi or lumpsum 1 time payment
                    If index = number_payment Then
                        ' With a single payment the date is not stepped, so the one row keeps the
                        ' chosen first payment date.
                        If number_payment > 1 Then
                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    due_date = due_date.AddDays(1)
                                Case "MONTHLY"
                                    due_date = due_date.AddMonths(1)

                                    ' The date is built month-first as text and read so whatever
                                    ' the regional format.
                                    newdate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                        day_1_15 & "-" & _
                                        Year(due_date).ToString

                                    If IsDateMdy(newdate) = False Then

                                        LastLoopDate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & _
                                        "-01-" & Year(due_date).ToString
                                        temp_date = ToDateMdy(LastLoopDate)


                                        temp_date = temp_date.AddMonths(1)
                                        temp_date = temp_date.AddDays(-1)
                                        due_date = temp_date
                                    Else
                                        due_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                       day_1_15 & "-" & _
                                       Year(due_date).ToString)
                                    End If

                                Case "WEEKLY"
                                    due_date = due_date.AddDays(7)
                                Case "SEMI-MONTHLY"

                                    ' The first-half day of the current month, plus one month. For
                                    ' example, after a second-half row on March 31, this gives
                                    ' March 15 and then April 15.
                                    If odd_start_payment = True Then
                                        LastLoopDate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                         strUseDate1 & "-" & Year(due_date).ToString

                                        temp_date = ToDateMdy(LastLoopDate)
                                        temp_date = temp_date.AddMonths(1)
                                        due_date = temp_date
                                    Else

                                        LastLoopDate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                       strUseDate2 & "-" & Year(due_date).ToString


                                        ' For example, "04-31-yyyy" is not a date, so the last row
                                        ' falls on April 30 instead.
                                        If IsDateMdy(LastLoopDate) = False Then

                                            newdate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-01-" & Year(due_date).ToString
                                            temp_date = ToDateMdy(newdate)


                                            temp_date = temp_date.AddMonths(1)
                                            temp_date = temp_date.AddDays(-1)
                                            due_date = temp_date

                                        Else

                                            due_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                            strUseDate2 & "-" & _
                                             Year(due_date).ToString)
                                        End If

                                    End If

                                Case "QUARTERLY"
                                    due_date = due_date.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    due_date = due_date.AddMonths(6)
                                Case "ANNUAL"
                                    due_date = due_date.AddMonths(12)
                                Case "LUMPSUM"
                                    ' LUMPSUM adds the term count as days. For example, a term of
                                    ' 90 puts the single due date 90 days after the first payment
                                    ' date.
                                    due_date = due_date.AddDays(num_pay)
                            End Select
                        End If


                        'NEW AMORT
                        If service_fee_amortize = True Then
                            ' This works out to the remaining balance less this payment's fee
                            ' share, so the last payment pays off exactly what is left and the
                            ' balance ends at 0.00. Its interest is rounded and halved like the
                            ' regular rows.
                            condi_principal = Math.Round(condi_principal - (condi_principal - balance_loan_amount) - condi_service_fee, 2)
                            ' Interest is on the balance before the final principal comes off. For
                            ' example, a remaining 1,020.00 at 0.01 gives 10.20.
                            condi_interest = Math.Round(balance_loan_amount * interest_rate, 2)
                            If ComboBoxModePayment.SelectedIndex = 2 Then condi_interest = Math.Round(condi_interest / 2, 2)
                            balance_loan_amount = Math.Round(balance_loan_amount - condi_principal - condi_service_fee, 2)
                            amort_temp = Math.Round(condi_principal + condi_interest + condi_service_fee, 2)
                        Else
                            ' Without a fee share, the principal simply equals the remaining
                            ' balance. For example, 1,000.40 left gives principal 1,000.40 and a
                            ' closing balance of 0.00.
                            condi_principal = Math.Round(condi_principal - (condi_principal - balance_loan_amount), 2)
                            condi_interest = Math.Round(balance_loan_amount * interest_rate, 2)
                            If ComboBoxModePayment.SelectedIndex = 2 Then condi_interest = Math.Round(condi_interest / 2, 2)
                            balance_loan_amount = Math.Round(balance_loan_amount - condi_principal, 2)
                            amort_temp = Math.Round(condi_principal + condi_interest, 2)
                        End If

                        'total amort
                        total_amort_only = amort_temp


                        '-----SHARE AMORT------'
                        total_amort = Math.Round(amort_temp + savings_amort + share_amort, 2)


                        ' The final row uses the same columns as the regular rows; its principal
                        ' and interest are the adjusted last-row values computed above.
                        With cmd
                            .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, " & _
                                           "interest, principal, share_amort, savings_amort, total_amort, balance) values(" & _
                                           "@idproject, @idloan, @pay_order, @date_payment, @amount, @service, " & _
                                           "@interest, @principal, @share_amort, @savings_amort, @total_amort, @balance)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@idproject", ProjectID)
                            .Parameters.AddWithValue("@idloan", Loan_ID)
                            .Parameters.AddWithValue("@pay_order", index)
                            .Parameters.AddWithValue("@date_payment", Format(due_date, "yyyy-MM-dd"))
                            .Parameters.AddWithValue("@amount", amort_temp)
                            .Parameters.AddWithValue("@service", condi_service_fee)
                            .Parameters.AddWithValue("@interest", condi_interest)
                            .Parameters.AddWithValue("@principal", condi_principal)
                            .Parameters.AddWithValue("@share_amort", share_amort)
                            .Parameters.AddWithValue("@savings_amort", savings_amort)
                            .Parameters.AddWithValue("@total_amort", total_amort)
                            .Parameters.AddWithValue("@balance", balance_loan_amount)
                            .ExecuteNonQuery()
                        End With


                        'store last date for coa
                        temp_date = due_date

                        'loan data update
                        With cmd
                            ' The loan row gets the total loan amount and the last row's amount,
                            ' principal, interest and fee share. Its maturity is that row's due
                            ' date, and it also gets the add-on or deducted flags. The update is
                            ' part of the same transaction as the schedule.
                            .CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount" & _
                            ", l.amortization=@amortization" & _
                            ", l.principal=@principal" & _
                            ", l.interest=@interest" & _
                            ", l.service_fee=@service_fee" & _
                            ", l.maturity=@maturity" & _
                              ", l.addon=@addon" & _
                              ", l.deducted=@deducted WHERE l.idloan= @idloan"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                            .Parameters.AddWithValue("@amortization", amort_temp)
                            .Parameters.AddWithValue("@principal", condi_principal)
                            .Parameters.AddWithValue("@interest", condi_interest)
                            .Parameters.AddWithValue("@service_fee", condi_service_fee)
                            .Parameters.AddWithValue("@maturity", Format(temp_date, "yyyy-MM-dd"))
                            .Parameters.AddWithValue("@addon", addOn)
                            .Parameters.AddWithValue("@deducted", deducted)
                            .Parameters.AddWithValue("@idloan", Loan_ID)
                            .ExecuteNonQuery()
                        End With

                        ' If the form was opened with ShowDialog, setting DialogResult to OK
                        ' closes it once this handler returns, with OK as the result.
                        DialogResult = Windows.Forms.DialogResult.OK

                        ' Leaving here goes straight to COMMIT; no rows after payment n are
                        ' written.
                        Exit For
                    Else
                        ' The first row keeps the picked first payment date; only SEMI-MONTHLY
                        ' steps for it, to anchor on the first or second half date.
                        If index > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    due_date = due_date.AddDays(1)
                                Case "MONTHLY"
                                    ' Regardless of the month step, the date is then rebuilt on
                                    ' day_1_15. For example, a first payment on January 31 gives
                                    ' February's last day next, and then March 31 again, not March
                                    ' 28.
                                    If useDate = False Then
                                        due_date = due_date.AddMonths(1)
                                    End If

                                    newdate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                      day_1_15 & "-" & _
                                      Year(due_date).ToString

                                    If IsDateMdy(newdate) = False Then
                                        LastLoopDate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & _
                                        "-01-" & Year(due_date).ToString
                                        temp_date = ToDateMdy(LastLoopDate)


                                        temp_date = temp_date.AddMonths(1)
                                        temp_date = temp_date.AddDays(-1)
                                        due_date = temp_date
                                    Else
                                        due_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                       day_1_15 & "-" & _
                                       Year(due_date).ToString)
                                    End If
                                Case "WEEKLY"
                                    due_date = due_date.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    ' The first-half day in the due date's month. On the first row
                                    ' it is kept as is; on later rows it moves one month ahead.
                                    ' With defaults and a first payment on March 10, the rows fall
                                    ' on March 15, March 31, April 15, April 30, and so on.
                                    If odd_start_payment = True Then
                                        due_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                        strUseDate1 & "-" & Year(due_date).ToString)
                                        temp_date = due_date
                                        If useDate = False Then
                                            temp_date = temp_date.AddMonths(1)
                                        End If
                                        due_date = temp_date
                                    Else

                                        newdate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                        strUseDate2 & "-" & Year(due_date).ToString

                                        ' A second-half day that does not exist in this month,
                                        ' such as 31 in April, becomes the month's last day. The
                                        ' month itself is not advanced here, because the preceding
                                        ' first-half date already sits in the right month.
                                        If IsDateMdy(newdate) = False Then
                                            LastLoopDate = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & _
                                            "-01-" & Year(due_date).ToString
                                            temp_date = ToDateMdy(LastLoopDate)

                                            temp_date = temp_date.AddMonths(1)
                                            temp_date = temp_date.AddDays(-1)
                                            due_date = temp_date
                                        Else
                                            due_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" & _
                                            strUseDate2 & "-" & Year(due_date).ToString)
                                            temp_date = due_date
                                            due_date = temp_date
                                        End If
                                    End If

                                Case "QUARTERLY"
                                    due_date = due_date.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    due_date = due_date.AddMonths(6)
                                Case "ANNUAL"
                                    due_date = due_date.AddMonths(12)
                                Case "LUMPSUM"
                                    due_date = due_date.AddDays(num_pay)
                            End Select
                        End If

                        'New Condi
                        condi_interest = Math.Round(balance_loan_amount * interest_rate, 2)
                        ' When the third item of the mode list (SEMI-MONTHLY) is selected, the
                        ' monthly interest for the row is halved; the service fee share is
                        ' already per payment.
                        If ComboBoxModePayment.SelectedIndex = 2 Then
                            condi_interest = Math.Round(condi_interest / 2, 2)
                        End If

                        'new amortization
                        amort_temp = Math.Round(condi_principal + condi_interest + condi_service_fee, 2)

                        ' The balance is reduced only after the interest is computed, so each
                        ' row's interest uses the balance at the start of that period. It holds
                        ' the amortized fee, so the row's fee share comes off too.
                        balance_loan_amount = Math.Round(balance_loan_amount - condi_principal - condi_service_fee, 2)

                        'total amort
                        total_amort_only = amort_temp


                        '-----SHARE AMORT------'
                        total_amort = Math.Round(amort_temp + savings_amort + share_amort, 2)


                        ' Worked regular row, with a balance of 12,240.00, rate 0.01, principal
                        ' 1,000.00 and fee 20.00. The interest is 122.40, the amount 1,142.40, and
                        ' the balance after the row 11,220.00. Savings and share are added only to
                        ' total_amort.
                        With cmd
                            .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, " & _
                                           "interest, principal, share_amort, savings_amort, total_amort, balance) values(" & _
                                           "@idproject, @idloan, @pay_order, @date_payment, @amount, @service, " & _
                                           "@interest, @principal, @share_amort, @savings_amort, @total_amort, @balance)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@idproject", ProjectID)
                            .Parameters.AddWithValue("@idloan", Loan_ID)
                            .Parameters.AddWithValue("@pay_order", index)
                            .Parameters.AddWithValue("@date_payment", Format(due_date, "yyyy-MM-dd"))
                            .Parameters.AddWithValue("@amount", amort_temp)
                            .Parameters.AddWithValue("@service", condi_service_fee)
                            .Parameters.AddWithValue("@interest", condi_interest)
                            .Parameters.AddWithValue("@principal", condi_principal)
                            .Parameters.AddWithValue("@share_amort", share_amort)
                            .Parameters.AddWithValue("@savings_amort", savings_amort)
                            .Parameters.AddWithValue("@total_amort", total_amort)
                            .Parameters.AddWithValue("@balance", balance_loan_amount)
                            .ExecuteNonQuery()
                        End With

                        ' Only the SEMI-MONTHLY date steps read this flag, so flipping it has no
                        ' effect on dates in the other modes.
                        If odd_start_payment = True Then
                            odd_start_payment = False
                        Else
                            odd_start_payment = True
                        End If


                        ' Runs on the first regular row only, so the summary boxes show payment
                        ' 1's figures. With a single payment this branch is never reached and the
                        ' boxes keep their earlier values.
                        If useDate = True Then
                            useDate = False
                            TextBoxAmortization.Text = FormatNumber(amort_temp, 2, TriState.True, TriState.True)
                            TextBoxPrincipal.Text = FormatNumber(condi_principal, 2, TriState.True, TriState.True)
                            TextBoxInterest.Text = FormatNumber(condi_interest, 2, TriState.True, TriState.True)
                            TextBoxServiceFee.Text = FormatNumber(condi_service_fee, 2, TriState.True, TriState.True)

                        End If

                    End If

                Next

                ' Reached only when every statement above succeeded; the deleted rows are replaced
                ' by the new ones in one step.
                .CommandText = "COMMIT"
                .ExecuteNonQuery()
            End With

            'reload amortization'
            FillData_Amortization()

            ' Shows the total including any amortized fee. If the loop never ran, the maturity
            ' date becomes the first payment date.
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True)
            DateTimePickerMaturityDate.Value = due_date

            'save document
            SaveDataTable()

            ' Shown after the schedule is committed and the document saved; a failure before this
            ' point goes to the Catch instead.
            MsgBox("Amortization created successfully.", vbInformation, Text)


        Catch ex As Exception
            ' Any failure, such as non-numeric input or an impossible date, stops the calculation,
            ' rolls back what it wrote and shows the message.
            Try
                ' Parameters left from the failed statement are cleared before sending ROLLBACK. A
                ' rollback that itself fails is ignored, so the user still sees the original error
                ' message.
                cmd.Parameters.Clear()
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)

        Finally
            ' Runs on both success and failure, so the command is always released and the wait
            ' cursor always reset.
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Lets through only digits, backspace (code 8) and the period (code 46); setting KeyChar to
    ''' ChrW(0) drops any other key. A second period is dropped as well. The form-level
    ''' decimal_point flag then records whether the caret sits after the period.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Try
            Dim position As Integer
            Dim decimalPosition As Integer


            If Not Char.IsNumber(e.KeyChar) And Not (Asc(e.KeyChar) = 8) And Not (Asc(e.KeyChar) = 46) Then
                e.KeyChar = ChrW(0)
            End If
            'allow only 1 decimal position
            If (Asc(e.KeyChar) = 46) Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = ChrW(0)
                Dim maxDecimalDigits As Integer = 6
                ' When the text already holds a period and is longer than six characters, the
                ' last six are selected, so the next digits overwrite them.
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 And TextBoxInterestRate.Text.Length > maxDecimalDigits Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - maxDecimalDigits
                    TextBoxInterestRate.SelectionLength = maxDecimalDigits
                End If
            End If
            ' InStr is 1-based and returns 0 when no period is present, while SelectionStart is
            ' 0-based. For "12.5" with the caret at 2, decimalPosition is 3, so decimal_point
            ' becomes False. With no period, decimal_point is always True.
            decimalPosition = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            position = TextBoxInterestRate.SelectionStart
            If position < decimalPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same filtering as the interest rate box, including the period check and the decimal_point
    ''' update, but the selection covers the last four characters instead of six.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Try
            Dim position As Integer
            Dim decimalPosition As Integer


            If Not Char.IsNumber(e.KeyChar) And Not (Asc(e.KeyChar) = 8) And Not (Asc(e.KeyChar) = 46) Then
                e.KeyChar = ChrW(0)
            End If
            'allow only 1 decimal position
            If (Asc(e.KeyChar) = 46) Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = ChrW(0)
                ' Four characters here against six for the interest rate, so a period key in
                ' "1.2345" selects "2345" for overwriting.
                Dim maxDecimalDigits As Integer = 4
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 And TextBoxServiceFeeRate.Text.Length > maxDecimalDigits Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - maxDecimalDigits
                    TextBoxServiceFeeRate.SelectionLength = maxDecimalDigits
                End If
            End If
            decimalPosition = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            position = TextBoxServiceFeeRate.SelectionStart
            If position < decimalPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Returns at once, without a message, when gbAdminStatus is False. Otherwise, after a Yes, it
    ''' flips the cancelled checkbox and saves. On success it records CANCELLED or UN-CANCELLED in
    ''' the audit trail; on failure it flips the checkbox back.
    ''' </summary>
    Private Sub CancelTran()

        If gbAdminStatus = False Then
            Exit Sub
        End If


        Try

            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", vbYesNo + vbCritical, Text) = vbYes Then

                    ' The checkbox is changed before SaveDataTable and restored when the save
                    ' returns False, so the form never keeps a state that failed to save.
                    CheckBoxCancelled.Checked = False
                    If SaveDataTable() = True Then
                        Cursor = Cursors.Default
                        audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                        audit_reference = "#" & TextBoxLoanNumber.Text
                        audit_activity = "UN-CANCELLED"
                        ' The audit text has the form "#<loan number> / yyyy-MM-dd", using the
                        ' document date, and is filed under "LOAN".
                        audit_str = audit_reference & " / " & audit_doc_date
                        Add_Audit_Trail(audit_activity, "LOAN", audit_str)

                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxCancelled.Checked = True
                    End If

                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", vbYesNo + vbCritical, Text) = vbYes Then
                    Cursor = Cursors.WaitCursor
                    ' Lets the form process pending messages so the wait cursor appears before the
                    ' save starts.
                    Application.DoEvents()

                    CheckBoxCancelled.Checked = True
                    If SaveDataTable() = True Then
                        Cursor = Cursors.Default
                        audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                        audit_reference = "#" & TextBoxLoanNumber.Text
                        audit_activity = "CANCELLED"
                        audit_str = audit_reference & " / " & audit_doc_date
                        Add_Audit_Trail(audit_activity, "LOAN", audit_str)

                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxCancelled.Checked = False
                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset here too, because the un-cancel path and every failure path can
            ' leave without resetting it earlier.
            Cursor = Cursors.Default
        End Try
    End Sub


End Class
