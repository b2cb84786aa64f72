' Builds and stores a straight-line amortization schedule for the loan and project held by the
' form, reading the loan terms from its controls. The routine works out the interest for the
' chosen payment mode and splits principal, interest and service fee evenly over the payments. It
' writes an opening row and one row per instalment to the amort table, all inside a transaction on
' myConn. The last instalment absorbs the rounding remainder and also updates the loan row with
' the regular per-payment figures, the flags and the maturity date. After the commit the totals
' are shown on the form; any exception triggers a rollback attempt and shows its message.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every statement, including START TRANSACTION, COMMIT and ROLLBACK, goes through one command
    ''' on myConn. The transaction therefore holds only because they all share that connection's
    ''' session, and myConn must already be open. Loan_ID and ProjectID select the rows that are
    ''' replaced.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        ' Declared before the Try so the Catch can roll back through it and the Finally can
        ' dispose it.
        Dim amort_comm As New MySqlCommand
        ' After the loop this holds the amount of the last row written, and that is the value
        ' TextBoxAmortization shows.
        Dim dblAmortization As Double = 0
        ' Day of month of the first payment. MONTHLY dates are rebuilt from it, and SEMI-MONTHLY
        ' uses it to pick the 15th or the month end first.
        Dim intstart_day As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim add_on As String
            Dim deducted As String
            Dim dteDateApplied As Date
            Dim dtePaymentDate As Date
            Dim dblAmount As Double
            Dim dblBalance As Double
            Dim dblInterestPerMonth As Double
            Dim dblPrincipal As Double
            Dim dblServiceFeeRate As Double
            Dim dblInterest As Double
            Dim dblServiceFee As Double
            Dim dblTotalLoanAmount As Double

            Dim intMonthTerms As Double
            Dim dblNumberPayment As Double
            Dim blnCheckServiceFee As Boolean
            Dim dblTotalAmount As Double
            Dim dblPrincipalAmount As Double
            Dim dblInterestAmount As Double
            ' Per-payment interest written into the interest column of every instalment row.
            Dim dblDummy As Double
            Dim dblTotalDummy As Double

            dteDateApplied = DateTimePickerDateGranted.Value
            dtePaymentDate = DateTimePickerFirstPayment.Value

            intstart_day = dtePaymentDate.Day

            amort_comm.Connection = myConn

            ' Opening balance. It is replaced below by the total owed, so the opening row and the
            ' running balance include interest and fee where they apply.
            dblBalance = CDbl(TextBoxLoanAmount.Text)
            dblTotalLoanAmount = 0
            dblInterest = 0
            dblDummy = 0

            ' Converted from percent and kept to four decimals, so a rate entered as 1.23456 is
            ' used as 0.0123.
            dblInterestPerMonth = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            dblPrincipal = 0

            add_on = ""
            deducted = ""
            ' Unlike the interest rate, the fee rate is not rounded before use.
            dblServiceFeeRate = CDbl(TextBoxServiceFeeRate.Text) / 100
            dblServiceFee = 0

            dblAmount = CDbl(TextBoxLoanAmount.Text)
            intMonthTerms = CDbl(TextBoxTerms.Text)
            ' This count divides every per-payment figure and bounds the schedule loop, so it must
            ' be a whole number above zero for the schedule to be completed.
            dblNumberPayment = CDbl(TextBoxNumberPayment.Text)
            blnCheckServiceFee = CheckBoxServiceFeeAmortize.Checked

            ' Issued as plain SQL so the DELETE and every later INSERT and UPDATE fall in one
            ' transaction, which is closed by the COMMIT or the ROLLBACK.
            amort_comm.CommandText = "START TRANSACTION"
            amort_comm.ExecuteNonQuery()
            ' Removes this loan's previous schedule so that a rerun writes a fresh set starting
            ' again at pay_order 0.
            amort_comm.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            amort_comm.Parameters.Clear()
            amort_comm.Parameters.AddWithValue("@idloan", Loan_ID)
            amort_comm.Parameters.AddWithValue("@idproject", ProjectID)
            ' This runs after the inputs above are parsed. If a text box fails to convert, the
            ' existing schedule rows stay and the exception message is shown.
            amort_comm.ExecuteNonQuery()

            dblTotalAmount = 0
            dblPrincipalAmount = 0
            dblInterestAmount = 0
            dblTotalDummy = 0

            ' In the deducted-in-advance case, interest is not spread over the instalments
            ' (dblDummy stays 0). The balance starts at the loan amount, plus the whole fee when it
            ' is amortized, and the per-payment interest is only saved on the loan row.
            If RadioButtonDeductedInAdvance1.Checked = True Then
                ' Interest for the whole term. DAILY and LUMPSUM make the monthly rate yearly and
                ' prorate by term/360, so 10,000 at 2 with a term of 90 gives 10,000 × 0.02 × 12 ×
                ' 0.25 = 600. MONTHLY, WEEKLY and SEMI-MONTHLY multiply by the term, and
                ' QUARTERLY, SEMI-ANNUAL and ANNUAL multiply by the term and by 12. A mode text
                ' not listed leaves interest at 0.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        dblInterest = dblAmount * dblInterestPerMonth * 12 * (intMonthTerms / 360)
                    Case "MONTHLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms
                    Case "WEEKLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms
                    Case "SEMI-MONTHLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms
                    Case "QUARTERLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms * 12
                    Case "SEMI-ANNUAL"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms * 12
                    Case "ANNUAL"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms * 12
                    Case "LUMPSUM"
                        dblInterest = dblAmount * dblInterestPerMonth * 12 * (intMonthTerms / 360)
                End Select
                dblDummy = 0
                ' Even principal per instalment. For 10,000 over 3 payments this is 3,333.33, and
                ' the final row takes 3,333.34 to clear the remainder.
                dblPrincipal = Math.Round(dblAmount / CDbl(TextBoxNumberPayment.Text), 2)
                dblAmortization = Math.Round(dblPrincipal + dblDummy, 2)

                add_on = "0"
                deducted = "1"
                dblTotalAmount = dblAmortization
                dblPrincipalAmount = dblPrincipal
                dblInterestAmount = Math.Round(dblInterest / dblNumberPayment, 2)
                ' Computed before the checkbox test so it can be zeroed there. When it is kept,
                ' every row carries the fee and the opening balance includes the whole fee.
                dblServiceFee = Math.Round(dblAmount * dblServiceFeeRate / dblNumberPayment, 2)
                dblTotalDummy = dblServiceFee

                If blnCheckServiceFee = False Then
                    dblServiceFee = 0
                Else
                    ' With 10,000 and a 1 percent fee this is 10,100, paid down by principal plus
                    ' fee on each row.
                    dblBalance = Math.Round(dblAmount + dblAmount * dblServiceFeeRate, 2)
                    dblTotalAmount = Math.Round(dblPrincipal + dblServiceFee, 2)
                End If
            Else
                ' Same interest formulas as the deducted branch, but here the interest is spread
                ' over the instalments and added to the balance.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        dblInterest = dblAmount * dblInterestPerMonth * 12 * (intMonthTerms / 360)
                    Case "MONTHLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms
                    Case "WEEKLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms
                    Case "SEMI-MONTHLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms
                    Case "QUARTERLY"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms * 12
                    Case "SEMI-ANNUAL"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms * 12
                    Case "ANNUAL"
                        dblInterest = dblAmount * dblInterestPerMonth * intMonthTerms * 12
                    Case "LUMPSUM"
                        dblInterest = dblAmount * dblInterestPerMonth * 12 * (intMonthTerms / 360)
                End Select

                ' Example: 10,000 at 2 for 6 months, MONTHLY, 6 payments and a 1 percent fee.
                ' Interest is 1,200, so this gives 200, with principal 1,666.67 and fee 16.67.
                dblDummy = Math.Round(dblInterest / CDbl(dblNumberPayment), 2)
                dblPrincipal = Math.Round(dblAmount / CDbl(dblNumberPayment), 2)
                dblServiceFee = Math.Round(dblAmount * dblServiceFeeRate / dblNumberPayment, 2)
                dblTotalDummy = dblServiceFee

                If blnCheckServiceFee = True Then
                    ' In that example the amount is 1,666.67 + 200 + 16.67 = 1,883.34, and the
                    ' balance is 10,000 + 1,200 + 100 = 11,300.
                    dblAmortization = Math.Round(dblPrincipal + dblDummy + dblServiceFee, 2)
                    dblBalance = Math.Round(dblAmount + dblInterest + dblAmount * dblServiceFeeRate, 2)
                Else
                    dblAmortization = Math.Round(dblPrincipal + dblDummy, 2)
                    dblBalance = Math.Round(dblAmount + dblInterest, 2)
                End If

                ' Stored on the loan row as text flags, the reverse of the deducted branch's "0"
                ' and "1".
                add_on = "1"
                deducted = "0"

                dblTotalAmount = dblAmortization
                dblPrincipalAmount = dblPrincipal
                dblInterestAmount = dblDummy
                ' When the fee is not amortized, every instalment row and the loan row record 0
                ' for it.
                If blnCheckServiceFee = False Then
                    dblServiceFee = 0
                End If
            End If
            ' Captured before the loop starts reducing dblBalance; it is saved as
            ' total_loan_amount and shown on the form.
            dblTotalLoanAmount = dblBalance

            ' Row 0 is the opening row: it is dated the grant date, carries zero amounts and holds
            ' the full balance that the instalments pay down.
            amort_comm.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            amort_comm.Parameters.Clear()
            amort_comm.Parameters.AddWithValue("@idproject", ProjectID)
            amort_comm.Parameters.AddWithValue("@idloan", Loan_ID)
            amort_comm.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            amort_comm.Parameters.AddWithValue("@balance", dblBalance)
            amort_comm.ExecuteNonQuery()

            ' SEMI-MONTHLY alternates between the 15th and the month end, and addday flips after
            ' each row. From Jan 10 the dates are Jan 15, Jan 31, Feb 15, the last day of
            ' February, Mar 15. From Jan 20 they are Jan 31, Feb 15, the last day of February, Mar
            ' 15.
            Dim addday As Boolean = False
            If intstart_day <= 15 Then
                addday = True
            End If
            Dim strStartDay As String = "15"
            Dim strLastDay As String = "31"
            ' True only while the first row is built. A 15th date then stays in the current month,
            ' and on later rows it moves on one month.
            Dim start_or_else As Boolean = True

            ' With zero payments the body never runs. Only the opening row is written, the loan
            ' row is left as it was and DialogResult is not set. The last branch runs only when i
            ' equals the count exactly.
            For i As Integer = 1 To dblNumberPayment
                ' The last instalment is handled on its own: it advances the date, settles the
                ' rounding remainder, writes its row, updates the loan row and leaves the loop.
                ' The insert after this If therefore serves only the earlier rows.
                If i = dblNumberPayment Then
                    ' With a single payment the first-payment date is kept and becomes the
                    ' maturity date.
                    If dblNumberPayment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                dtePaymentDate = dtePaymentDate.AddDays(1)
                            Case "MONTHLY"
                                dtePaymentDate = dtePaymentDate.AddMonths(1)
                                ' The date is rebuilt from the original first-payment day, so a
                                ' clamp in a short month does not carry forward. A start on the
                                ' 31st gives the 28th or 29th in February and the 31st again in
                                ' March. The string is month-day-year and is read so whatever the
                                ' regional format.
                                If Not IsDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & intstart_day & "-" & Year(dtePaymentDate).ToString) Then
                                    Dim strTempDate As String = Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & "01" & "-" & Year(dtePaymentDate).ToString
                                    Dim dtex As Date = ToDateMdy(strTempDate)
                                    dtex = dtex.AddMonths(1)
                                    dtex = dtex.AddDays(-1)
                                    dtePaymentDate = dtex
                                Else
                                    dtePaymentDate = ToDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & intstart_day & "-" & Year(dtePaymentDate).ToString)
                                End If


                            Case "WEEKLY"
                                dtePaymentDate = dtePaymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' This branch only runs with i above 1, so start_or_else is
                                ' already False here.
                                If addday = True Then
                                    Dim dtex As Date = ToDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & strStartDay & "-" & Year(dtePaymentDate).ToString)
                                    If start_or_else = False Then
                                        dtex = dtex.AddMonths(1)
                                    End If
                                    dtePaymentDate = dtex
                                Else
                                    If Not IsDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & strLastDay & "-" & Year(dtePaymentDate).ToString) Then
                                        Dim strTempDate As String = Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & "01" & "-" & Year(dtePaymentDate).ToString
                                        Dim dtex As Date = ToDateMdy(strTempDate)
                                        If start_or_else = False Then
                                            dtex = dtex.AddMonths(1)
                                        End If
                                        dtex = dtex.AddDays(-1)
                                        dtePaymentDate = dtex
                                    Else
                                        Dim dtex As Date = ToDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & strLastDay & "-" & Year(dtePaymentDate).ToString)
                                        dtePaymentDate = dtex
                                    End If
                                End If
                            Case "QUARTERLY"
                                dtePaymentDate = dtePaymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                dtePaymentDate = dtePaymentDate.AddMonths(6)
                            Case "ANNUAL"
                                dtePaymentDate = dtePaymentDate.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM reads the term as a number of days.
                                dtePaymentDate = dtePaymentDate.AddDays(intMonthTerms)
                        End Select
                    End If

                    ' The final principal is adjusted so that this row pays exactly the remaining
                    ' balance, leaving 0. In the 6-payment example, five rows of 1,883.34 leave
                    ' 1,883.30, so the principal becomes 1,666.63 and the last amount 1,883.30.
                    If blnCheckServiceFee = True Then
                        dblPrincipal = Math.Round(dblPrincipal - ((dblPrincipal + dblDummy + dblServiceFee) - dblBalance), 2)
                        dblBalance = Math.Round(dblBalance - dblPrincipal - dblDummy - dblServiceFee, 2)
                        dblAmortization = Math.Round(dblPrincipal + dblDummy + dblServiceFee, 2)
                    Else
                        ' Same settlement without the fee, which is already 0 here.
                        dblPrincipal = Math.Round(dblPrincipal - ((dblPrincipal + dblDummy) - dblBalance), 2)
                        dblBalance = Math.Round(dblBalance - dblPrincipal - dblDummy, 2)
                        dblAmortization = Math.Round(dblPrincipal + dblDummy, 2)
                    End If


                    amort_comm.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    amort_comm.Parameters.Clear()
                    amort_comm.Parameters.AddWithValue("@idproject", ProjectID)
                    amort_comm.Parameters.AddWithValue("@idloan", Loan_ID)
                    amort_comm.Parameters.AddWithValue("@pay_order", i)
                    amort_comm.Parameters.AddWithValue("@date_payment", Format(dtePaymentDate, "yyyy-MM-dd"))
                    amort_comm.Parameters.AddWithValue("@amount", dblAmortization)
                    amort_comm.Parameters.AddWithValue("@service", dblServiceFee)
                    amort_comm.Parameters.AddWithValue("@interest", dblDummy)
                    amort_comm.Parameters.AddWithValue("@principal", dblPrincipal)
                    amort_comm.Parameters.AddWithValue("@balance", dblBalance)
                    amort_comm.ExecuteNonQuery()

                    ' The final instalment's date becomes the loan's maturity.
                    Dim dteMaturitydate As Date = dtePaymentDate

                    ' The loan row receives the regular per-payment figures captured before the
                    ' loop, not the adjusted ones of the final row.
                    amort_comm.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    amort_comm.Parameters.Clear()
                    amort_comm.Parameters.AddWithValue("@total_loan_amount", dblTotalLoanAmount)
                    amort_comm.Parameters.AddWithValue("@amortization", dblTotalAmount)
                    amort_comm.Parameters.AddWithValue("@principal", dblPrincipalAmount)
                    amort_comm.Parameters.AddWithValue("@interest", dblInterestAmount)
                    amort_comm.Parameters.AddWithValue("@service_fee", dblServiceFee)
                    amort_comm.Parameters.AddWithValue("@maturity", Format(dteMaturitydate, "yyyy-MM-dd"))
                    amort_comm.Parameters.AddWithValue("@addon", add_on)
                    amort_comm.Parameters.AddWithValue("@deducted", deducted)
                    amort_comm.Parameters.AddWithValue("@idloan", Loan_ID)
                    amort_comm.ExecuteNonQuery()

                    ' Only reached once the final instalment has been written.
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                    Exit For
                Else
                    ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves it
                    ' to the 15th or the month end.
                    If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                dtePaymentDate = dtePaymentDate.AddDays(1)
                            Case "MONTHLY"
                                dtePaymentDate = dtePaymentDate.AddMonths(1)
                                ' Start on the 30th: Jan 30 moves to Feb 28 or 29. Because 02-30
                                ' is not a date, the day becomes February's last day, and the next
                                ' step goes to Mar 28 and is rebuilt to Mar 30.
                                If Not IsDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & intstart_day & "-" & Year(dtePaymentDate).ToString) Then
                                    Dim strTempDate As String = Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & "01" & "-" & Year(dtePaymentDate).ToString
                                    Dim dtex As Date = ToDateMdy(strTempDate)
                                    dtex = dtex.AddMonths(1)
                                    dtex = dtex.AddDays(-1)
                                    dtePaymentDate = dtex
                                Else
                                    dtePaymentDate = ToDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & intstart_day & "-" & Year(dtePaymentDate).ToString)
                                End If

                            Case "WEEKLY"
                                dtePaymentDate = dtePaymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If addday = True Then
                                    Dim dtex As Date = ToDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & strStartDay & "-" & Year(dtePaymentDate).ToString)
                                    If start_or_else = False Then
                                        dtex = dtex.AddMonths(1)
                                    End If
                                    dtePaymentDate = dtex
                                Else
                                    ' A month without a 31st gets its last day: April is built as
                                    ' Apr 1, plus one month, minus one day, which is Apr 30.
                                    If Not IsDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & strLastDay & "-" & Year(dtePaymentDate).ToString) Then
                                        Dim strTempDate As String = Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & "01" & "-" & Year(dtePaymentDate).ToString
                                        Dim dtex As Date = ToDateMdy(strTempDate)
                                        dtex = dtex.AddMonths(1)
                                        dtex = dtex.AddDays(-1)
                                        dtePaymentDate = dtex
                                    Else
                                        Dim dtex As Date = ToDateMdy(Strings.Right("00" & Month(dtePaymentDate).ToString, 2) & "-" & strLastDay & "-" & Year(dtePaymentDate).ToString)
                                        dtePaymentDate = dtex
                                    End If
                                End If
                            Case "QUARTERLY"
                                dtePaymentDate = dtePaymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                dtePaymentDate = dtePaymentDate.AddMonths(6)
                            Case "ANNUAL"
                                dtePaymentDate = dtePaymentDate.AddMonths(12)
                            Case "LUMPSUM"
                                dtePaymentDate = dtePaymentDate.AddDays(intMonthTerms)
                        End Select
                    End If
                End If
                ' Earlier rows use the fixed per-payment amounts. When the fee is not amortized
                ' dblServiceFee is already 0, so this one sum covers both cases.
                dblAmortization = Math.Round(dblPrincipal + dblDummy + dblServiceFee, 2)
                dblBalance = Math.Round(dblBalance - dblPrincipal - dblDummy - dblServiceFee, 2)
                amort_comm.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                amort_comm.Parameters.Clear()
                amort_comm.Parameters.AddWithValue("@idproject", ProjectID)
                amort_comm.Parameters.AddWithValue("@idloan", Loan_ID)
                amort_comm.Parameters.AddWithValue("@pay_order", i)
                amort_comm.Parameters.AddWithValue("@date_payment", Format(dtePaymentDate, "yyyy-MM-dd"))
                amort_comm.Parameters.AddWithValue("@amount", dblAmortization)
                amort_comm.Parameters.AddWithValue("@service", dblServiceFee)
                amort_comm.Parameters.AddWithValue("@interest", dblDummy)
                amort_comm.Parameters.AddWithValue("@principal", dblPrincipal)
                amort_comm.Parameters.AddWithValue("@balance", dblBalance)
                amort_comm.ExecuteNonQuery()

                ' Flipped after every row whatever the mode, but only SEMI-MONTHLY reads it.
                If addday = True Then
                    addday = False
                Else
                    addday = True
                End If
                ' Cleared after the first row and never set back.
                If start_or_else = True Then
                    start_or_else = False
                End If
            Next

            ' Runs only after every row and the loan update have been written, and
            ' FillData_Amortization is called only after it.
            amort_comm.CommandText = "COMMIT"
            amort_comm.Parameters.Clear()
            amort_comm.ExecuteNonQuery()
            FillData_Amortization()

            ' This box shows the last row's amount, which includes the rounding adjustment. The
            ' principal and interest boxes show the regular figures saved on the loan row.
            TextBoxAmortization.Text = FormatNumber(dblAmortization, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(dblPrincipalAmount, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(dblInterestAmount, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(dblServiceFee, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(dblTotalLoanAmount, 2, TriState.True, TriState.True)

            ' The last date written, which is also the maturity saved on the loan row.
            DateTimePickerMaturityDate.Value = dtePaymentDate
            MsgBox("Amortization created successfully.", vbInformation, Me.Text)
        Catch ex As Exception
            ' The rollback has its own Try so that a failure there does not replace the original
            ' error shown below.
            Try
                amort_comm.CommandText = "ROLLBACK"
                amort_comm.Parameters.Clear()
                amort_comm.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on both success and failure, so the command is always disposed and the cursor
            ' restored.
            amort_comm.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
