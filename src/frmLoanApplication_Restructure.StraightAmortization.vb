' Rebuilds a loan's straight amortization schedule inside one MySQL transaction on the shared
' connection myConn. It deletes the loan's existing amort rows for the project, writes an opening
' row carrying the full balance, then writes one row per installment. Principal, interest and
' service fee per installment are fixed amounts computed once from the form's text boxes, and the
' last installment's principal is recomputed so the balance ends at zero. Payment dates step
' forward from the first-payment picker according to the payment-mode combo box. The last
' installment also writes totals and the maturity date to the loan row, then the work is
' committed, FillData_Amortization is called and the summary boxes are filled; any exception rolls
' the work back.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure
    Inherits Form

    ''' <summary>
    ''' Reads its inputs from form controls and from Loan_ID and ProjectID, so these must be set
    ''' before the call. Results go to the database and the form's controls, and success or failure
    ''' is reported only through message boxes.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        ' One command object serves every statement, including the transaction statements, so all
        ' of them run in the same session on myConn; parameters are cleared before each new
        ' statement so earlier values do not carry over.
        Dim mySQL As New MySqlCommand
        Dim amount As Double = 0
        Dim payday As Integer = 0
        Dim pay_interest As String
        Dim pay_principal As String
        Dim servfee As Double
        Dim interest As Double
        Dim principal As Double
        Dim PymtDt As Date
        Dim DteGrnt As Date
        Dim days_actual As String
        Dim amount_due As Double
        Dim normal_days As Boolean
        Dim end_normal_days_half As String
        Dim longer As String
        Dim longer_monthly As Boolean
        Dim totalloanamount As Double
        Dim balance As Double
        Dim interestrate As Double
        Dim servicefeerate As Double
        Dim loanamount As Double
        Dim terms As Double
        Dim numberpayment As Double
        Dim withservicefee_amortize As Boolean
        Dim MaturityDate As Date
        Dim total_interest As Double
        Dim total_service_fee As Double
        Dim interest_Fixing As Double
        Dim principal_Fixing As Double
        Dim service_fee_Fixing As Double
        Dim payment_Fixing As Double
        Dim amort_principal As Double
        Dim amort_interest As Double
        Dim amort_service_fee As Double
        Dim x As Integer

        Try
            Cursor = Cursors.WaitCursor
            DteGrnt = DateTimePickerDateGranted.Value
            PymtDt = DateTimePickerFirstPayment.Value
            payday = PymtDt.Day
            mySQL.Connection = myConn
            ' The transaction is opened with a plain SQL statement rather than a transaction
            ' object, so it spans only statements sent through this same connection.
            mySQL.CommandText = "START TRANSACTION"
            mySQL.ExecuteNonQuery()
            ' Clearing the loan's old rows first makes a rerun replace the schedule instead of
            ' appending a second one.
            mySQL.CommandText = "DELETE FROM amort WHERE idloan=@idloan " & _
                                "AND idproject=@idproject"
            mySQL.Parameters.Clear()
            mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
            mySQL.Parameters.AddWithValue("@idproject", ProjectID)
            mySQL.ExecuteNonQuery()
            balance = TextBoxLoanAmount.Text
            totalloanamount = 0
            total_interest = 0
            interest_Fixing = 0
            ' Converts a percentage to a fraction rounded to four places, e.g. 2.5 becomes 0.025.
            interestrate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            principal_Fixing = 0
            pay_interest = ""
            pay_principal = ""
            servicefeerate = TextBoxServiceFeeRate.Text / 100
            service_fee_Fixing = 0
            total_service_fee = 0
            loanamount = CDbl(TextBoxLoanAmount.Text)
            terms = CDbl(TextBoxTerms.Text)
            numberpayment = CDbl(TextBoxNumberPayment.Text)
            withservicefee_amortize = CheckBoxServiceFeeAmortize.Checked
            interest = 0
            principal = 0
            servfee = 0
            amount_due = 0
            ' The pair of "1"/"0" flags is written to the loan row's addon and deducted columns;
            ' exactly one of them is "1".
            If RadioButtonAddOn1.Checked Then
                pay_interest = "1"
                pay_principal = "0"
            Else
                pay_interest = "0"
                pay_principal = "1"
            End If
            ' Principal per installment is rounded to cents, so any rounding remainder is left for
            ' the final installment to absorb.
            principal_Fixing = Math.Round(loanamount / numberpayment, 2)
            total_interest = Compute_TotalInterest()
            interest_Fixing = Math.Round(total_interest / numberpayment, 2)
            totalloanamount = loanamount
            If RadioButtonAddOn1.Checked Then
                totalloanamount = loanamount + total_interest
            Else
                ' When interest is not add-on, the schedule rows carry zero interest and the
                ' interest stays out of totalloanamount.
                interest_Fixing = 0
            End If
            If CheckBoxServiceFeeAmortize.Checked Then
                ' Example: loan 10000, rate 2% and 3 payments give a total fee of 200 and 66.67
                ' per installment; the extra 0.01 from 3 × 66.67 is taken back out of the final
                ' principal.
                service_fee_Fixing = Math.Round((loanamount * servicefeerate) / numberpayment, 2)
                total_service_fee = Math.Round((loanamount * servicefeerate), 2)
                totalloanamount += total_service_fee
            Else
                service_fee_Fixing = 0
            End If
            ' The running balance starts at everything owed (principal plus any add-on interest
            ' and amortized fee), and each row subtracts a whole installment from it.
            balance = totalloanamount
            'amortization start
            payment_Fixing = Math.Round(principal_Fixing + interest_Fixing + service_fee_Fixing, 2)
            ' These copies keep the regular installment figures, because principal_Fixing is
            ' overwritten on the final installment; the loan row and the summary boxes use the
            ' copies.
            amort_principal = principal_Fixing
            amort_interest = interest_Fixing
            amort_service_fee = service_fee_Fixing
            ' The opening row (pay_order 0) is dated on the grant date, has zero amount, interest
            ' and principal, and holds the starting balance; its service column is not set.
            mySQL.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) " _
                                & "values(@idproject" _
                                & ",@idloan" _
                                & ",'0'" _
                                & ",@date_payment" _
                                & ",'0'" _
                                & ",'0'" _
                                & ",'0'" _
                                & ",@balance)"
            mySQL.Parameters.Clear()
            mySQL.Parameters.AddWithValue("@idproject", ProjectID)
            mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
            mySQL.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            mySQL.Parameters.AddWithValue("@balance", totalloanamount)
            mySQL.ExecuteNonQuery()
            ' Semi-monthly state: normal_days chooses the 15th (True) or month-end (False) for the
            ' next date and flips after every row. It starts True when the first payday is on or
            ' before the 15th. longer_monthly is cleared after the first row.
            normal_days = False
            If payday <= 15 Then normal_days = True
            end_normal_days_half = "15"
            longer = "31"
            longer_monthly = True

            ' With a payment count below 1 the body never runs, so the loan row is not updated and
            ' DialogResult is not set, though the opening row is still committed.
            For x = 1 To numberpayment
                ' The final installment gets its own path so its principal can be adjusted; it
                ' ends with Exit For, so the shared insert below is not run for it.
                If x = numberpayment Then
                    ' A single-payment loan keeps the first-payment date unchanged as its only due
                    ' date.
                    If numberpayment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case ("DAILY")
                                PymtDt = PymtDt.AddDays(1)
                            Case ("MONTHLY")
                                PymtDt = PymtDt.AddMonths(1)
                                ' The date string is built month-day-year and read as such whatever
                                ' the regional format. Reapplying the original payday
                                ' stops a short month from dragging later dates earlier.
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                                If Not IsDateMdy(days_actual) Then
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01-" & Year(PymtDt).ToString
                                    Dim tmp As Date = ToDateMdy(days_actual)
                                    tmp = tmp.AddMonths(1)
                                    tmp = tmp.AddDays(-1)
                                    PymtDt = tmp
                                Else
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                                    PymtDt = ToDateMdy(days_actual)
                                End If
                            Case ("WEEKLY")
                                PymtDt = PymtDt.AddDays(7)
                            Case ("SEMI-MONTHLY")
                                If normal_days Then
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & end_normal_days_half & "-" & Year(PymtDt).ToString
                                    Dim tmp As Date = ToDateMdy(days_actual)
                                    If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                    PymtDt = tmp
                                Else
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                    If Not IsDateMdy(days_actual) Then
                                        Dim tmp As Date = ToDateMdy(Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01-" & Year(PymtDt).ToString)
                                        If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                        tmp = tmp.AddDays(-1)
                                        PymtDt = tmp
                                    Else
                                        days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                        Dim tmp As Date = ToDateMdy(days_actual)
                                        PymtDt = tmp
                                    End If
                                End If
                            Case ("QUARTERLY")
                                ' Unlike MONTHLY, the payday is not reapplied here; AddMonths
                                ' clamps to the month's last day, so Nov 30 gives Feb 28 and then
                                ' May 28 onward.
                                PymtDt = PymtDt.AddMonths(3)
                            Case ("SEMI-ANNUAL")
                                PymtDt = PymtDt.AddMonths(6)
                            Case ("ANNUAL")
                                PymtDt = PymtDt.AddMonths(12)
                            Case ("LUMPSUM")
                                ' Each lump-sum step adds the term as a number of days.
                                PymtDt = PymtDt.AddDays(terms)
                        End Select
                    End If
                    If withservicefee_amortize Then
                        ' Example: loan 10000, add-on interest 600, 3 payments give 3333.33 + 200
                        ' per installment and a starting balance of 10600. After two rows the
                        ' balance is 3533.34. Here the principal becomes 3333.33 − (3533.33 −
                        ' 3533.34) = 3333.34, the amount 3533.34 and the balance 0.
                        principal_Fixing = Math.Round(principal_Fixing - (principal_Fixing + interest_Fixing + service_fee_Fixing - balance), 2)
                        balance = Math.Round((balance - principal_Fixing - interest_Fixing - service_fee_Fixing), 2)
                        amount = Math.Round(principal_Fixing + interest_Fixing + service_fee_Fixing, 2)
                    Else
                        ' service_fee_Fixing is 0 on this path because both branches read the same
                        ' check box, so this gives the same result as the branch above.
                        principal_Fixing = Math.Round(principal_Fixing - (principal_Fixing + interest_Fixing - balance), 2)
                        balance = Math.Round((balance - principal_Fixing - interest_Fixing), 2)
                        amount = Math.Round(principal_Fixing + interest_Fixing, 2)
                    End If

                    mySQL.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) " _
                                        & "values(@idproject" _
                                        & ",@idloan" _
                                        & ",@pay_order" _
                                        & ",@date_payment" _
                                        & ",@amount" _
                                        & ",@service" _
                                        & ",@interest" _
                                        & ",@principal" _
                                        & ",@balance)"
                    mySQL.Parameters.Clear()
                    mySQL.Parameters.AddWithValue("@idproject", ProjectID)
                    mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
                    mySQL.Parameters.AddWithValue("@pay_order", x)
                    mySQL.Parameters.AddWithValue("@date_payment", Format(PymtDt, "yyyy-MM-dd"))
                    mySQL.Parameters.AddWithValue("@amount", amount)
                    mySQL.Parameters.AddWithValue("@service", service_fee_Fixing)
                    mySQL.Parameters.AddWithValue("@interest", interest_Fixing)
                    mySQL.Parameters.AddWithValue("@principal", principal_Fixing)
                    mySQL.Parameters.AddWithValue("@balance", balance)
                    mySQL.ExecuteNonQuery()
                    MaturityDate = PymtDt
                    ' The loan row stores the regular installment and its parts, not the adjusted
                    ' final figures, together with the maturity date of this last row.
                    mySQL.CommandText = "UPDATE loan l SET " _
                                        & "l.total_loan_amount=@total_loan_amount," _
                                        & " l.amortization=@amortization," _
                                        & " l.principal=@principal," _
                                        & " l.interest=@interest," _
                                        & " l.service_fee=@service_fee," _
                                        & " l.maturity=@maturity," _
                                        & " l.addon=@addon," _
                                        & " l.deducted=@deducted WHERE l.idloan= @idloan"
                    mySQL.Parameters.Clear()
                    mySQL.Parameters.AddWithValue("@total_loan_amount", totalloanamount)
                    mySQL.Parameters.AddWithValue("@amortization", payment_Fixing)
                    mySQL.Parameters.AddWithValue("@principal", amort_principal)
                    mySQL.Parameters.AddWithValue("@interest", amort_interest)
                    mySQL.Parameters.AddWithValue("@service_fee", amort_service_fee)
                    mySQL.Parameters.AddWithValue("@maturity", Format(MaturityDate, "yyyy-MM-dd"))
                    mySQL.Parameters.AddWithValue("@addon", pay_interest)
                    mySQL.Parameters.AddWithValue("@deducted", pay_principal)
                    mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
                    mySQL.ExecuteNonQuery()
                    ' DialogResult is set only once the final row and the loan update have
                    ' succeeded.
                    DialogResult = DialogResult.OK
                    Exit For
                ElseIf x > 1 Then
                    Select Case ComboBoxModePayment.Text
                        Case ("DAILY")
                            PymtDt = PymtDt.AddDays(1)
                        Case ("MONTHLY")
                            PymtDt = PymtDt.AddMonths(1)
                            days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                            ' Example with payday 31: Jan 31 advances to Feb 28, "02-31" is
                            ' invalid, so the date becomes the last day of February; the next step
                            ' reaches Mar 28, and "03-31" is valid, giving Mar 31.
                            If Not IsDateMdy(days_actual) Then
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01-" & Year(PymtDt).ToString
                                Dim tmp As Date = ToDateMdy(days_actual)
                                tmp = tmp.AddMonths(1)
                                tmp = tmp.AddDays(-1)
                                PymtDt = tmp
                            Else
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                                PymtDt = ToDateMdy(days_actual)
                            End If
                        Case ("WEEKLY")
                            PymtDt = PymtDt.AddDays(7)
                        ' Trace with payday 10: Jan 10, then Jan 31 (month-end, same month), then
                        ' Jan 15 moved forward to Feb 15, then Feb's last day, then Mar 15. The
                        ' 15th moves to the next month while month-end stays in the current month.
                        Case ("SEMI-MONTHLY")
                            If normal_days Then
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & end_normal_days_half & "-" & Year(PymtDt).ToString
                                Dim tmp As Date = ToDateMdy(days_actual)
                                If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                PymtDt = tmp
                            Else
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                ' When day 31 does not exist, the first of the month plus one
                                ' month minus one day gives that month's last day, e.g. Apr 30.
                                If Not IsDateMdy(days_actual) Then
                                    Dim tmp As Date = ToDateMdy(Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01" & "-" & Year(PymtDt).ToString)
                                    If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                    tmp = tmp.AddDays(-1)
                                    PymtDt = tmp
                                Else
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                    Dim tmp As Date = ToDateMdy(days_actual)
                                    PymtDt = tmp
                                End If
                            End If
                        Case ("QUARTERLY")
                            PymtDt = PymtDt.AddMonths(3)
                        Case ("SEMI-ANNUAL")
                            PymtDt = PymtDt.AddMonths(6)
                        Case ("ANNUAL")
                            PymtDt = PymtDt.AddMonths(12)
                        Case ("LUMPSUM")
                            PymtDt = PymtDt.AddDays(terms)
                    End Select
                End If
                ' Regular rows always subtract the full fixed installment, so the balance can
                ' reach zero only through the adjustment made on the final row.
                amount = Math.Round(principal_Fixing + interest_Fixing + service_fee_Fixing, 2)
                balance = Math.Round(balance - principal_Fixing - interest_Fixing - service_fee_Fixing, 2)
                mySQL.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) " _
                                    & "values(@idproject" _
                                    & ",@idloan" _
                                    & ",@pay_order" _
                                    & ",@date_payment" _
                                    & ",@amount" _
                                    & ",@service" _
                                    & ",@interest" _
                                    & ",@principal" _
                                    & ",@balance)"
                mySQL.Parameters.Clear()
                mySQL.Parameters.AddWithValue("@idproject", ProjectID)
                mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
                mySQL.Parameters.AddWithValue("@pay_order", x)
                mySQL.Parameters.AddWithValue("@date_payment", Format(PymtDt, "yyyy-MM-dd"))
                mySQL.Parameters.AddWithValue("@amount", amount)
                mySQL.Parameters.AddWithValue("@service", service_fee_Fixing)
                mySQL.Parameters.AddWithValue("@interest", interest_Fixing)
                mySQL.Parameters.AddWithValue("@principal", principal_Fixing)
                mySQL.Parameters.AddWithValue("@balance", balance)
                mySQL.ExecuteNonQuery()
                ' Toggled after every row, including the first, so semi-monthly dates alternate
                ' between the 15th and month-end.
                If normal_days Then
                    normal_days = False
                Else
                    normal_days = True
                End If
                ' From here on, the semi-monthly branches apply AddMonths(1) wherever they test
                ' Not longer_monthly.
                If longer_monthly Then
                    longer_monthly = False
                End If
            Next
            ' This ends the transaction started above, with the delete and inserts.
            mySQL.CommandText = "COMMIT"
            mySQL.ExecuteNonQuery()
            ' Called only after the commit succeeds.
            FillData_Amortization()

            ' The summary boxes show the regular installment captured before the final-row
            ' adjustment, formatted with two decimals and digit grouping.
            TextBoxAmortization.Text = FormatNumber(payment_Fixing, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(amort_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(amort_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(amort_service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(totalloanamount, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' PymtDt holds the date of the last row written, which for a completed loop is the
            ' maturity date stored on the loan row.
            DateTimePickerMaturityDate.Value = PymtDt
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)

        Catch ex As Exception
            ' Errors from converting non-numeric text boxes also land here; the delete and
            ' inserts already run are rolled back.
            Try
                ' The rollback has its own Try so that a second failure, such as a broken
                ' connection, is swallowed and the original error message is still shown.
                mySQL.CommandText = "ROLLBACK"
                mySQL.Parameters.Clear()
                mySQL.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)

        Finally
            ' Runs on both success and failure, so the command is released and the wait cursor is
            ' always restored.
            mySQL.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
