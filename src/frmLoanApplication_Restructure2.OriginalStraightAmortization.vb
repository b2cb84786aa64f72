' Builds and saves a straight amortization schedule for the loan keyed by Loan_ID and ProjectID,
' reading the amount, rate, terms, payment count, payment mode and service-fee options straight
' from the form. It first works out the total interest for the payment mode and fixed
' per-installment principal, interest and fee. Then, inside one MySQL transaction, it deletes the
' old amort rows and writes a row 0 with the opening balance. It follows with one row per
' installment, each with a due date stepped by mode. The last installment absorbs rounding so the
' balance ends at zero, and it also writes the summary figures to the loan row. After COMMIT the
' grid is refreshed through FillData_Amortization and the summary boxes and maturity date are
' filled; any exception rolls back and shows its message.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The text boxes must hold numeric text, because CDbl throws on anything else and the Catch
    ''' then only shows the message.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        Dim cmd As New MySqlCommand
        ' TotalPayment is the installment amount written to each amort row, recomputed per row.
        Dim TotalPayment As Double = 0
        ' DayFixedPayment is the day of month of the first payment. MONTHLY re-pins every later
        ' due date to it, and it picks the first SEMI-MONTHLY half.
        Dim DayFixedPayment As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            ' d15 is true when the next SEMI-MONTHLY date is the 15th and false when it is the
            ' month's end; it flips after every written row.
            Dim d15 As Boolean
            Dim GrantDate As Date
            Dim Transdate As Date
            Dim dFifteenth As String
            Dim dLastDayMonth As String
            ' bFirstDaySFM stays true only while the first row is built, so the first SEMI-MONTHLY
            ' 15th stays in the first payment's month instead of moving a month ahead.
            Dim bFirstDaySFM As Boolean

            Dim dbdaysFirstpayment As String

            GrantDate = DateTimePickerDateGranted.Value
            Transdate = DateTimePickerFirstPayment.Value
            DayFixedPayment = Transdate.Day

            With cmd
                .Connection = myConn

                ' LoanAMT becomes the running balance: each branch below sets it to the opening
                ' balance, and each written row reduces it.
                Dim LoanAMT As Double = CDbl(TextBoxLoanAmount.Text)
                Dim total_loan_amount As Double = 0
                Dim Total_Interest As Double = 0
                Dim PeriodInterest As Double = 0
                ' The percent is turned into a fraction rounded to four places, e.g. 2.5 becomes
                ' 0.025.
                Dim vInterestRate As Double = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
                Dim PeriodPrincipal As Double = 0
                Dim vAddon As String = ""
                Dim vDeducted As String = ""
                Dim ServiceFeeRate As Double = (CDbl(TextBoxServiceFeeRate.Text)) / 100

                Dim InitialService_Fee As Double = 0
                Dim amount As Double = CDbl(TextBoxLoanAmount.Text)
                Dim terms As Double = CDbl(TextBoxTerms.Text)
                ' With zero payments the loop below never runs, so only row 0 is written and the
                ' loan row is not updated. Dividing by zero here on Double yields non-finite
                ' values instead of throwing.
                Dim Number_Of_Payment As Double = CDbl(TextBoxNumberPayment.Text)
                Dim bServiceFeeAmortized As Boolean = CheckBoxServiceFeeAmortize.Checked

                Dim ApplicationAmortization As Double = 0
                Dim ApplicationPrincipal As Double = 0
                Dim ApplicationInterest As Double = 0
                Dim ApplicationService_Fee As Double = 0

                ' The schedule is deleted first so a rerun replaces it instead of adding to it.
                ' This runs after the text boxes are parsed, so a non-numeric entry that throws
                ' at CDbl leaves the existing schedule rows in place.
                .CommandText = "START TRANSACTION"
                ' Every statement below reuses this one command and its connection, so the delete,
                ' all inserts and the loan update fall inside this transaction.
                .ExecuteNonQuery()
                .CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idloan", Loan_ID)
                .Parameters.AddWithValue("@idproject", ProjectID)
                .ExecuteNonQuery()

                ' Deducted in advance: installments carry no interest and the opening balance is
                ' the loan amount, plus the whole fee when amortized. ApplicationInterest still records each installment's share
                ' of the total interest for the loan row.
                If RadioButtonDeductedInAdvance1.Checked Then
                    ' DAILY and LUMPSUM divide terms by 360, e.g. 10000 at 3% for 90 gives
                    ' 10000*0.03*12*90/360 = 900. MONTHLY, WEEKLY and SEMI-MONTHLY multiply by
                    ' terms, while QUARTERLY, SEMI-ANNUAL and ANNUAL multiply by terms*12. Any
                    ' other mode text leaves Total_Interest at 0.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            Total_Interest = amount * vInterestRate * 12 * (terms / 360)
                        Case "MONTHLY"
                            Total_Interest = amount * vInterestRate * terms
                        Case "WEEKLY"
                            Total_Interest = amount * vInterestRate * terms
                        Case "SEMI-MONTHLY"
                            Total_Interest = amount * vInterestRate * terms
                        Case "QUARTERLY"
                            Total_Interest = amount * vInterestRate * terms * 12
                        Case "SEMI-ANNUAL"
                            Total_Interest = amount * vInterestRate * terms * 12
                        Case "ANNUAL"
                            Total_Interest = amount * vInterestRate * terms * 12
                        Case "LUMPSUM"
                            Total_Interest = amount * vInterestRate * 12 * (terms / 360)
                    End Select

                    ' No interest goes into the installments on this path; the schedule rows carry
                    ' principal and fee only.
                    PeriodInterest = 0
                    'principal
                    PeriodPrincipal = Math.Round(amount / CDbl(TextBoxNumberPayment.Text), 2)
                    TotalPayment = Math.Round(PeriodPrincipal + PeriodInterest, 2)

                    vAddon = "0"
                    vDeducted = "1"

                    ApplicationAmortization = TotalPayment
                    ApplicationPrincipal = PeriodPrincipal
                    ' This share is used only for the loan row and the interest text box, never
                    ' for the schedule rows.
                    ApplicationInterest = Math.Round(Total_Interest / Number_Of_Payment, 2)

                    'initial service fee
                    InitialService_Fee = Math.Round(amount * ServiceFeeRate / Number_Of_Payment, 2)
                    ApplicationService_Fee = InitialService_Fee

                    ' When the fee is not amortized, it is zeroed so rows carry no service amount
                    ' and the opening balance stays the bare loan amount.
                    If Not bServiceFeeAmortized Then
                        InitialService_Fee = 0
                    Else
                        ' The opening balance carries the whole fee, e.g. 12000 + 360 = 12360.
                        LoanAMT = Math.Round(amount + amount * ServiceFeeRate, 2)
                        ' The summary amortization is principal plus fee, since interest was taken
                        ' up front.
                        ApplicationAmortization = Math.Round(PeriodPrincipal + InitialService_Fee, 2)
                    End If
                Else
                    ' The add-on path uses the same mode formulas, but here the interest is spread
                    ' over the installments and added to the balance.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            Total_Interest = amount * vInterestRate * 12 * (terms / 360)
                        Case "MONTHLY"
                            Total_Interest = amount * vInterestRate * terms
                        Case "WEEKLY"
                            Total_Interest = amount * vInterestRate * terms
                        Case "SEMI-MONTHLY"
                            Total_Interest = amount * vInterestRate * terms
                        Case "QUARTERLY"
                            Total_Interest = amount * vInterestRate * terms * 12
                        Case "SEMI-ANNUAL"
                            Total_Interest = amount * vInterestRate * terms * 12
                        Case "ANNUAL"
                            Total_Interest = amount * vInterestRate * terms * 12
                        Case "LUMPSUM"
                            Total_Interest = amount * vInterestRate * 12 * (terms / 360)
                    End Select

                    ' Worked example: 12000 at 2% MONTHLY for 12 terms and 12 payments gives total
                    ' interest 2880. That makes interest 240, principal 1000, installment 1240 and
                    ' an opening balance of 14880.
                    PeriodInterest = Math.Round(Total_Interest / Number_Of_Payment, 2)
                    'principal
                    PeriodPrincipal = Math.Round(amount / Number_Of_Payment, 2)
                    'initial service fee
                    InitialService_Fee = Math.Round(amount * ServiceFeeRate / Number_Of_Payment, 2)
                    ApplicationService_Fee = InitialService_Fee

                    If bServiceFeeAmortized Then
                        TotalPayment = Math.Round(PeriodPrincipal + PeriodInterest + InitialService_Fee, 2)
                        ' When the fee is amortized, the opening balance holds principal, all
                        ' interest and the whole fee, matching what the installments will repay.
                        LoanAMT = Math.Round(amount + Total_Interest + amount * ServiceFeeRate, 2)
                    Else
                        TotalPayment = Math.Round(PeriodPrincipal + PeriodInterest, 2)
                        LoanAMT = Math.Round(amount + Total_Interest, 2)
                    End If

                    ' The two flags are stored on the loan row as the strings "1"/"0" to mark
                    ' add-on versus deducted-in-advance interest.
                    vAddon = "1"
                    vDeducted = "0"

                    ApplicationAmortization = TotalPayment
                    ApplicationPrincipal = PeriodPrincipal
                    ApplicationInterest = PeriodInterest

                    ' The fee is zeroed only after TotalPayment is set. The loop adds
                    ' InitialService_Fee to every row's amount and balance reduction, so leaving
                    ' it would charge a fee the opening balance never included.
                    If Not bServiceFeeAmortized Then
                        InitialService_Fee = 0
                    End If
                End If

                ' This snapshots the opening balance before the loop starts lowering LoanAMT; it
                ' feeds the loan row and the total text box.
                total_loan_amount = LoanAMT

                ' Row 0 is dated at the grant date with zero amounts, and its balance is the
                ' opening balance; pay_order 0 places it ahead of the installments.
                .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idproject", ProjectID)
                .Parameters.AddWithValue("@idloan", Loan_ID)
                .Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
                .Parameters.AddWithValue("@balance", LoanAMT)
                .ExecuteNonQuery()

                d15 = False
                ' The first SEMI-MONTHLY date is the 15th when the first payment day is 15 or
                ' earlier, otherwise the month's end.
                If DayFixedPayment <= 15 Then
                    d15 = True
                End If

                dFifteenth = "15"
                ' Day 31 is tried first; months without it fall back to their real last day.
                dLastDayMonth = "31"
                bFirstDaySFM = True
                ' The last installment is handled inside the If block, which writes its row and
                ' leaves the loop. Every earlier installment falls through to the shared insert
                ' below.
                For x As Integer = 1 To CInt(Number_Of_Payment)
                    ' With a single payment, the last row is also the first and keeps the chosen
                    ' first-payment date, because the date step here requires more than one
                    ' payment.
                    If x = Number_Of_Payment Then
                        If Number_Of_Payment > 1 Then
                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    Transdate = Transdate.AddDays(1)
                                Case "MONTHLY"
                                    Transdate = Transdate.AddMonths(1)

                                    'For February
                                    If Not IsDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & DayFixedPayment & "-" & Year(Transdate).ToString) Then
                                        ' When IsDateMdy rejects the fixed day in this month, the
                                        ' date becomes the first of the month plus one month minus
                                        ' one day, which is that month's last day.
                                        dbdaysFirstpayment = Strings.Right("00" & Month(Transdate).ToString, 2) & "-01-" & Year(Transdate).ToString
                                        Dim dmmddyyyy As Date = ToDateMdy(dbdaysFirstpayment)
                                        dmmddyyyy = dmmddyyyy.AddMonths(1)
                                        dmmddyyyy = dmmddyyyy.AddDays(-1)
                                        Transdate = dmmddyyyy
                                    Else
                                        Transdate = ToDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & DayFixedPayment & "-" & Year(Transdate).ToString)
                                    End If

                                Case "WEEKLY"
                                    Transdate = Transdate.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    ' The last-row SEMI-MONTHLY step mirrors the loop's step
                                    ' below. Here bFirstDaySFM is already false, because this
                                    ' branch only runs for x of 2 or more.
                                    If d15 Then
                                        Dim dmmddyyyy As Date = ToDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & dFifteenth & "-" & Year(Transdate).ToString)
                                        If Not bFirstDaySFM Then
                                            dmmddyyyy = dmmddyyyy.AddMonths(1)
                                        End If
                                        Transdate = dmmddyyyy
                                    Else
                                        If Not IsDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & dLastDayMonth & "-" & Year(Transdate).ToString) Then
                                            dbdaysFirstpayment = Strings.Right("00" & Month(Transdate).ToString, 2) & "-01-" & Year(Transdate).ToString
                                            Dim dmmddyyyy As Date = ToDateMdy(dbdaysFirstpayment)
                                            If Not bFirstDaySFM Then
                                                dmmddyyyy = dmmddyyyy.AddMonths(1)
                                            End If
                                            dmmddyyyy = dmmddyyyy.AddDays(-1)
                                            Transdate = dmmddyyyy
                                        Else
                                            Dim dmmddyyyy As Date = ToDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & dLastDayMonth & "-" & Year(Transdate).ToString)
                                            Transdate = dmmddyyyy
                                        End If
                                    End If
                                Case "QUARTERLY"
                                    Transdate = Transdate.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    Transdate = Transdate.AddMonths(6)
                                Case "ANNUAL"
                                    Transdate = Transdate.AddMonths(12)
                                Case "LUMPSUM"
                                    ' LUMPSUM moves the date forward by terms days.
                                    Transdate = Transdate.AddDays(terms)
                            End Select
                        End If
                        If bServiceFeeAmortized Then
                            ' The last principal becomes balance minus interest minus fee, so it
                            ' takes up all rounding. For example, 10000 deducted over 3 payments
                            ' writes 3333.33 twice, leaving 3333.34, which becomes the last
                            ' principal and brings the balance to 0.
                            PeriodPrincipal = Math.Round(PeriodPrincipal - (PeriodPrincipal + PeriodInterest + InitialService_Fee - LoanAMT), 2)
                            LoanAMT = Math.Round(LoanAMT - PeriodPrincipal - PeriodInterest - InitialService_Fee, 2)
                            TotalPayment = Math.Round(PeriodPrincipal + PeriodInterest + InitialService_Fee, 2)
                        Else
                            PeriodPrincipal = Math.Round(PeriodPrincipal - (PeriodPrincipal + PeriodInterest - LoanAMT), 2)
                            LoanAMT = Math.Round(LoanAMT - PeriodPrincipal - PeriodInterest, 2)
                            TotalPayment = Math.Round(PeriodPrincipal + PeriodInterest, 2)
                        End If


                        ' Same columns as the rows written in the loop below.
                        .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@idloan", Loan_ID)
                        .Parameters.AddWithValue("@pay_order", x)
                        .Parameters.AddWithValue("@date_payment", Format(Transdate, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@amount", TotalPayment)
                        .Parameters.AddWithValue("@service", InitialService_Fee)
                        .Parameters.AddWithValue("@interest", PeriodInterest)
                        .Parameters.AddWithValue("@principal", PeriodPrincipal)
                        .Parameters.AddWithValue("@balance", LoanAMT)
                        .ExecuteNonQuery()

                        ' The maturity is the last installment's due date.
                        Dim dtmaturitydate As Date = Transdate
                        ' The loan row is keyed by idloan alone. Its service_fee is the
                        ' per-installment fee, which is 0 when the fee is not amortized.
                        .CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                        .Parameters.AddWithValue("@amortization", ApplicationAmortization)
                        .Parameters.AddWithValue("@principal", ApplicationPrincipal)
                        .Parameters.AddWithValue("@interest", ApplicationInterest)
                        .Parameters.AddWithValue("@service_fee", InitialService_Fee)
                        .Parameters.AddWithValue("@maturity", Format(dtmaturitydate, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@addon", vAddon)
                        .Parameters.AddWithValue("@deducted", vDeducted)
                        .Parameters.AddWithValue("@idloan", Loan_ID)
                        .ExecuteNonQuery()
                        ' For a form shown with ShowDialog, setting DialogResult closes it once
                        ' the handler returns. The COMMIT and message after the loop still run
                        ' first, because Exit For only leaves the loop.
                        DialogResult = Windows.Forms.DialogResult.OK
                        ' Exit For skips the shared insert below, so the last row is not written
                        ' twice.
                        Exit For
                    End If
                    ' For rows before the last, the due date moves one period before the row is
                    ' written, except the first row outside SEMI-MONTHLY, which keeps the chosen date.
                    If x > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                Transdate = Transdate.AddDays(1)
                            ' MONTHLY uses AddMonths and then re-pins to DayFixedPayment, so a
                            ' short month does not shift later dates. From 31 Jan, AddMonths lands
                            ' on Feb's last day, the fixed day is rejected, and the date stays at
                            ' month end; the next step goes to 28 Mar and is re-pinned to 31 Mar.
                            Case "MONTHLY"
                                Transdate = Transdate.AddMonths(1)
                                'For February
                                If Not IsDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & DayFixedPayment & "-" & Year(Transdate).ToString) Then
                                    dbdaysFirstpayment = Strings.Right("00" & Month(Transdate).ToString, 2) & "-01-" & Year(Transdate).ToString
                                    Dim dmmddyyyy As Date = ToDateMdy(dbdaysFirstpayment)
                                    dmmddyyyy = dmmddyyyy.AddMonths(1)
                                    dmmddyyyy = dmmddyyyy.AddDays(-1)
                                    Transdate = dmmddyyyy
                                Else
                                    Transdate = ToDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & DayFixedPayment & "-" & Year(Transdate).ToString)
                                End If
                            Case "WEEKLY"
                                Transdate = Transdate.AddDays(7)
                            ' Trace from a first payment on 10 Mar: 15 Mar, 31 Mar, 15 Apr, 30
                            ' Apr, 15 May. From 20 Mar it runs 31 Mar, 15 Apr, 30 Apr. Each 15th
                            ' step adds a month to the current month's 15th, except on the first
                            ' row.
                            Case "SEMI-MONTHLY"
                                If d15 Then
                                    Dim dmmddyyyy As Date = ToDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & dFifteenth & "-" & Year(Transdate).ToString)
                                    If Not bFirstDaySFM Then
                                        dmmddyyyy = dmmddyyyy.AddMonths(1)
                                    End If
                                    Transdate = dmmddyyyy
                                Else
                                    ' A month without a 31st falls back to
                                    ' the first of the month plus one month minus one day, which
                                    ' is the month's last day (30 Apr).
                                    If Not IsDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & dLastDayMonth & "-" & Year(Transdate).ToString) Then
                                        dbdaysFirstpayment = Strings.Right("00" & Month(Transdate).ToString, 2) & "-01-" & Year(Transdate).ToString
                                        Dim dmmddyyyy As Date = ToDateMdy(dbdaysFirstpayment)
                                        dmmddyyyy = dmmddyyyy.AddMonths(1)
                                        dmmddyyyy = dmmddyyyy.AddDays(-1)
                                        Transdate = dmmddyyyy
                                    Else
                                        Dim dmmddyyyy As Date = ToDateMdy(Strings.Right("00" & Month(Transdate).ToString, 2) & "-" & dLastDayMonth & "-" & Year(Transdate).ToString)
                                        Transdate = dmmddyyyy
                                    End If

                                End If
                            Case "QUARTERLY"
                                Transdate = Transdate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                Transdate = Transdate.AddMonths(6)
                            Case "ANNUAL"
                                Transdate = Transdate.AddMonths(12)
                            Case "LUMPSUM"
                                Transdate = Transdate.AddDays(terms)
                        End Select
                    End If


                    ' Each earlier row charges the fixed shares and lowers the balance by the same
                    ' amount. In the add-on example every row is 1240, taking 14880 down to 1240
                    ' before the last row.
                    TotalPayment = Math.Round(PeriodPrincipal + PeriodInterest + InitialService_Fee, 2)
                    LoanAMT = Math.Round(LoanAMT - PeriodPrincipal - PeriodInterest - InitialService_Fee, 2)

                    .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@idproject", ProjectID)
                    .Parameters.AddWithValue("@idloan", Loan_ID)
                    .Parameters.AddWithValue("@pay_order", x)
                    .Parameters.AddWithValue("@date_payment", Format(Transdate, "yyyy-MM-dd"))
                    .Parameters.AddWithValue("@amount", TotalPayment)
                    .Parameters.AddWithValue("@service", InitialService_Fee)
                    .Parameters.AddWithValue("@interest", PeriodInterest)
                    .Parameters.AddWithValue("@principal", PeriodPrincipal)
                    .Parameters.AddWithValue("@balance", LoanAMT)
                    .ExecuteNonQuery()
                    ' d15 flips after every row in every mode, but only SEMI-MONTHLY reads it.
                    If d15 Then
                        d15 = False
                    Else
                        d15 = True
                    End If
                    ' From the second row on, the SEMI-MONTHLY 15th moves a month forward from the
                    ' current month's 15th.
                    If bFirstDaySFM Then
                        bFirstDaySFM = False
                    End If
                Next

                ' COMMIT ends the transaction started before the delete. On an error the Catch
                ' rolls the statements above back instead.
                .CommandText = "COMMIT"
                .Parameters.Clear()
                .ExecuteNonQuery()
                ' These steps run only after COMMIT succeeds; any earlier failure jumps to the
                ' Catch instead.
                FillData_Amortization()
                TextBoxAmortization.Text = FormatNumber(ApplicationAmortization, 2, TriState.True, TriState.True)
                TextBoxPrincipal.Text = FormatNumber(ApplicationPrincipal, 2, TriState.True, TriState.True)
                TextBoxInterest.Text = FormatNumber(ApplicationInterest, 2, TriState.True, TriState.True)
                ' This shows the per-installment fee, which is 0 when the fee is not amortized.
                TextBoxServiceFee.Text = FormatNumber(InitialService_Fee, 2, TriState.True, TriState.True)
                TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True)
                ' Transdate here is the last row's date because the loop exits right after that
                ' row. With zero payments it is still the first-payment date.
                DateTimePickerMaturityDate.Value = Transdate
                MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

            End With
        Catch ex As Exception
            ' ROLLBACK sits in its own Try whose empty Catch swallows any failure, so the original
            ' error message is still shown. It also runs when the error came before START
            ' TRANSACTION.
            Try
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Finally disposes the command and restores the cursor on success and on error alike.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub


End Class
