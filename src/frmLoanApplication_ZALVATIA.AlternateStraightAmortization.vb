' Builds a straight-line amortization schedule for one loan from the form's inputs, stores it in
' the amort table and updates the loan row. CalculateAmort_Straight_ORIG2 first works out the
' total interest and the per-instalment principal, interest and service fee, using either the
' deducted-in-advance mode or the add-on mode. Then, inside one MySQL transaction on myConn, it
' deletes the loan's old rows, inserts an opening-balance row 0, and inserts one row per payment
' while stepping the payment date by the chosen mode. The last instalment absorbs rounding, and
' only then is the loan row updated. After COMMIT it calls FillData_Amortization and fills the
' summary boxes.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Reporting.WinForms

Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

#Region "amortization"

#Region "straight_orig2"
    ''' <summary>
    ''' Reads Loan_ID, ProjectID, interest_type, terms_type and myConn as they stand when called.
    ''' Every database step reuses the one cmd, so Parameters.Clear comes before each statement to
    ''' stop earlier values leaking into the next one.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORIG2()
        Dim cmd As New MySqlCommand
        ' After the loop, amort holds the last instalment's amount, and that is the value the
        ' summary box shows.
        Dim amort As Double = 0
        ' Keeps the day of the chosen first payment so MONTHLY dates can return to it after a
        ' shorter month.
        Dim first_month_day As Integer = 0
        Try
            Dim halfmonth As Boolean
            Dim add_on, deducted As String
            Dim term, interest_rate As Double
            Dim interest_amount As Double
            Dim ServiceFeeRate As Double
            Dim ServiceFeeAmount As Double
            Dim ServiceFeeAmortize As Boolean
            Dim AmotizationDate As Date
            Dim GrantedDate As Date
            Dim TotalLoanAmount As Double
            Dim maxpay As Date
            Dim principal, pay_order_term, principal_display As Double
            Dim total_amt_to_be_paid, daily_interest_paid, daily_principal_paid, first_payment_day, servicefee_amort_daily, total_loan_amount_display As Double
            Dim sum_days As String
            Dim sunday_str, firstday_str, lastday_str As String
            Dim firstday_date As Date
            Dim eom_date As Boolean

            Cursor = Cursors.WaitCursor
            ' The grant date dates row 0. The first-payment date seeds every later instalment
            ' date.
            GrantedDate = DateTimePickerDateGranted.Value
            AmotizationDate = DateTimePickerFirstPayment.Value
            first_month_day = AmotizationDate.Day

            With cmd
                .Connection = myConn

                ' Text boxes are converted to numbers implicitly. Non-numeric input throws here,
                ' before the old rows are deleted, and the Catch below only shows the
                ' message.
                TotalLoanAmount = TextBoxLoanAmount.Text
                ' Keeps the opening balance for the loan row and the summary, because
                ' TotalLoanAmount is reduced row by row as the running balance.
                total_loan_amount_display = 0
                first_payment_day = 0
                daily_interest_paid = 0
                ' The percentage becomes a fraction rounded to four places. For example, 2.5 gives
                ' 0.025 and 1.23456 gives 0.0123.
                interest_rate = Math.Round(TextBoxInterestRate.Text / 100, 4)
                daily_principal_paid = 0
                add_on = ""
                deducted = ""

                ServiceFeeRate = TextBoxServiceFeeRate.Text / 100
                ServiceFeeAmount = 0

                ' principal is read from the same box but stays fixed, while TotalLoanAmount
                ' changes.
                principal = TextBoxLoanAmount.Text
                term = TextBoxTerms.Text
                ' pay_order_term is the number of instalments. term feeds the interest formulas
                ' and is also the day step for LUMPSUM.
                pay_order_term = TextBoxNumberPayment.Text
                ServiceFeeAmortize = CheckBoxServiceFeeAmortize.Checked
                total_amt_to_be_paid = 0
                principal_display = 0
                interest_amount = 0
                servicefee_amort_daily = 0


                'INTEREST DEDUCTED IN ADVANCED
                If RadioButtonDeductedInAdvance1.Checked = True Then
                    ' first_payment_day holds the whole interest of the loan here, not a
                    ' per-payment amount. A mode text outside these cases leaves it at 0.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            ' term counts days against a 360-day year, with the rate times 12. For
                            ' example, 10,000 at 2% for 90 days gives 10,000 × 0.02 × 12 × 0.25 =
                            ' 600.
                            first_payment_day = principal * interest_rate * 12 * (term / 360)
                        Case "MONTHLY"
                            ' Rate times term, so 10,000 at 2% with term 6 gives 1,200.
                            first_payment_day = principal * interest_rate * term
                        Case "WEEKLY"
                            first_payment_day = principal * interest_rate * term
                        Case "SEMI-MONTHLY"
                            first_payment_day = principal * interest_rate * term
                        Case "QUARTERLY"
                            ' Rate times term times 12, so 10,000 at 2% with term 1 gives 2,400.
                            first_payment_day = principal * interest_rate * term * 12
                        Case "SEMI-ANNUAL"
                            first_payment_day = principal * interest_rate * term * 12
                        Case "ANNUAL"
                            first_payment_day = principal * interest_rate * term * 12
                        Case "LUMPSUM"
                            first_payment_day = principal * interest_rate * 12 * (term / 360)
                    End Select

                    ' In this mode no interest goes into the instalment rows. Each row carries
                    ' only principal plus any amortized fee.
                    daily_interest_paid = 0
                    ' For example, 10,000 over 6 payments gives 1,666.67 each. The last instalment
                    ' later takes up the rounding.
                    daily_principal_paid = Math.Round(principal / TextBoxNumberPayment.Text, 2)
                    amort = Math.Round(daily_principal_paid + daily_interest_paid, 2)
                    add_on = "0"
                    deducted = "1"
                    total_amt_to_be_paid = amort
                    principal_display = daily_principal_paid

                    ' Only the per-payment share shown on the form and stored on the loan. For
                    ' example, 1,200 over 6 gives 200.
                    interest_amount = Math.Round(first_payment_day / pay_order_term, 2)
                    ' The fee is spread evenly, so 10,000 at 1% over 6 payments gives 16.67 per
                    ' instalment.
                    ServiceFeeAmount = Math.Round((principal * ServiceFeeRate) / pay_order_term, 2)

                    servicefee_amort_daily = ServiceFeeAmount

                    ' A fee that is not amortized is zeroed, so rows, loan row and summary show
                    ' none. An amortized fee adds its whole amount to the opening balance, for
                    ' example 10,100.
                    If ServiceFeeAmortize = False Then
                        ServiceFeeAmount = 0
                    Else
                        TotalLoanAmount = Math.Round(principal + (principal * ServiceFeeRate), 2)
                        total_amt_to_be_paid = Math.Round(daily_principal_paid + ServiceFeeAmount, 2)
                    End If

                    'INTEREST DEDUCTED AS INTERVAL
                Else
                    ' A yearly rate over a YEAR, MONTH or DAY term; any other rate is per term
                    ' unit.
                    Select Case interest_type
                        Case "YEAR"
                            ' A terms_type other than these three leaves the interest at 0.
                            Select Case terms_type
                                Case "YEAR"
                                    first_payment_day = Math.Round(principal * interest_rate * term, 2)
                                Case "MONTH"
                                    ' A MONTH term is turned into years rounded to two places.
                                    ' Three months gives 0.25, and seven months gives 0.58 rather
                                    ' than 7/12.
                                    term = Math.Round(term / 12, 2)
                                    first_payment_day = Math.Round(principal * interest_rate * term, 2)
                                Case "DAY"
                                    term = Math.Round(term, 0)
                                    ' For example, 10,000 at 12% for 90 days gives 10,000 × 0.12 ×
                                    ' 0.25 = 300.
                                    first_payment_day = Math.Round(principal * interest_rate * (term / 360), 2)

                            End Select
                        Case Else
                            first_payment_day = Math.Round(principal * interest_rate * term, 2)
                    End Select
                    ' Add-on interest is split evenly across instalments. Using the 300 above over
                    ' 3 payments gives 100 each, with principal of 3,333.33 each.
                    daily_interest_paid = Math.Round(first_payment_day / pay_order_term, 2)

                    daily_principal_paid = Math.Round(principal / pay_order_term, 2)
                    ServiceFeeAmount = Math.Round((principal * ServiceFeeRate) / pay_order_term, 2)

                    servicefee_amort_daily = ServiceFeeAmount

                    ' The opening balance is principal plus all interest, plus the whole fee when
                    ' amortized. For example, 10,000 + 300 = 10,300 with an instalment of
                    ' 3,433.33.
                    If ServiceFeeAmortize = True Then
                        amort = Math.Round(daily_principal_paid + daily_interest_paid + ServiceFeeAmount, 2)
                        TotalLoanAmount = Math.Round(principal + first_payment_day + (principal * ServiceFeeRate), 2)
                    Else
                        amort = Math.Round(daily_principal_paid + daily_interest_paid, 2)
                        TotalLoanAmount = Math.Round(principal + first_payment_day, 2)

                    End If

                    ' These flags are stored on the loan to mark the add-on mode. The in-advance
                    ' branch stores the reverse pair.
                    add_on = "1"
                    deducted = "0"
                    total_amt_to_be_paid = amort
                    principal_display = daily_principal_paid
                    interest_amount = daily_interest_paid

                    ' The fee is zeroed only after amort and the opening balance are fixed, so it
                    ' is already excluded from both when not amortized.
                    If ServiceFeeAmortize = False Then
                        ServiceFeeAmount = 0
                    End If
                End If

                total_loan_amount_display = TotalLoanAmount

                ' START TRANSACTION is sent as plain SQL on the same connection. The delete, every
                ' insert and the loan update stay pending until COMMIT, or until the ROLLBACK in
                ' the Catch.
                .CommandText = "START TRANSACTION"
                .ExecuteNonQuery()
                ' Removing the loan's old rows first makes a rerun replace the schedule instead of
                ' adding to it.
                .CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idloan", Loan_ID)
                .Parameters.AddWithValue("@idproject", ProjectID)
                .ExecuteNonQuery()

                ' Row 0 is dated on the grant date with zero amounts and holds only the opening
                ' balance. In the in-advance mode that balance is the loan amount, plus the whole
                ' fee when it is amortized.
                .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idproject", ProjectID)
                .Parameters.AddWithValue("@idloan", Loan_ID)
                .Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
                .Parameters.AddWithValue("@balance", TotalLoanAmount)
                .ExecuteNonQuery()

                ' eom_date True means the next SEMI-MONTHLY date is the 15th, and False means the
                ' month end. A first payment on day 1 to 15 starts with the 15th.
                eom_date = False

                If first_month_day <= 15 Then
                    eom_date = True
                End If

                ' These are the two semi-monthly days, and a month without a 31st falls back to
                ' its last day. halfmonth stays True only for instalment 1, so the first 15th
                ' stays in its month.
                sunday_str = "15"
                lastday_str = "31"
                halfmonth = True
                '============================================================================================================================================================================================================
                For i As Integer = 1 To pay_order_term
                    If i = pay_order_term Then


                        ' With a single payment the date stays on the chosen first-payment date.
                        If pay_order_term > 1 Then
                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    AmotizationDate = AmotizationDate.AddDays(1)
                                Case "MONTHLY"
                                    AmotizationDate = AmotizationDate.AddMonths(1)
                                    ' The month-first string reuses the original first-payment
                                    ' day. The day is checked against the length of the month.
                                    ' Example: from January 31,
                                    ' AddMonths gives the end of February, which has no 31st,
                                    ' so the month end is used. In March, the 31st is valid again,
                                    ' so the 31st comes back.
                                    sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & first_month_day & "-" & Year(AmotizationDate).ToString
                                    If first_month_day > DateTime.DaysInMonth(Year(AmotizationDate), Month(AmotizationDate)) Then
                                        firstday_str = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-01-" & Year(AmotizationDate).ToString
                                        firstday_date = New Date(Year(AmotizationDate), Month(AmotizationDate), 1)
                                        firstday_date = firstday_date.AddMonths(1)
                                        firstday_date = firstday_date.AddDays(-1)
                                        AmotizationDate = firstday_date
                                    Else
                                        sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & first_month_day & "-" & Year(AmotizationDate).ToString
                                        AmotizationDate = New Date(Year(AmotizationDate), Month(AmotizationDate), first_month_day)
                                    End If
                                Case "WEEKLY"
                                    AmotizationDate = AmotizationDate.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    ' Same semi-monthly stepping as in the earlier-instalment
                                    ' branch below.
                                    If eom_date = True Then
                                        sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & sunday_str & "-" & Year(AmotizationDate).ToString
                                        firstday_date = ToDateMdy(sum_days)
                                        If halfmonth = False Then
                                            firstday_date = firstday_date.AddMonths(1)
                                        End If
                                        AmotizationDate = firstday_date
                                    Else
                                        sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & lastday_str & "-" & Year(AmotizationDate).ToString

                                        ' When the 31st is rejected for this month, the month end
                                        ' comes from the 1st plus one month minus one day. For
                                        ' example, April gives April 30.
                                        If Not IsDateMdy(sum_days) Then
                                            firstday_str = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-01-" & Year(AmotizationDate).ToString
                                            firstday_date = ToDateMdy(firstday_str)
                                            firstday_date = firstday_date.AddMonths(1)
                                            firstday_date = firstday_date.AddDays(-1)
                                            AmotizationDate = firstday_date
                                        Else
                                            sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & lastday_str & "-" & Year(AmotizationDate).ToString
                                            firstday_date = ToDateMdy(sum_days)
                                            AmotizationDate = firstday_date
                                        End If

                                    End If
                                Case "QUARTERLY"
                                    AmotizationDate = AmotizationDate.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    AmotizationDate = AmotizationDate.AddMonths(6)
                                Case "ANNUAL"
                                    AmotizationDate = AmotizationDate.AddMonths(12)
                                Case "LUMPSUM"
                                    ' LUMPSUM moves the date forward by term days.
                                    AmotizationDate = AmotizationDate.AddDays(term)
                            End Select
                        End If


                        If ServiceFeeAmortize = True Then
                            ' The last principal is set to the remaining balance minus interest
                            ' and fee, so this instalment clears the balance to 0. For example,
                            ' with 3,433.34 left and 100 interest, the principal becomes 3,333.34
                            ' instead of 3,333.33.
                            daily_principal_paid = Math.Round(daily_principal_paid - (daily_principal_paid + daily_interest_paid + ServiceFeeAmount - TotalLoanAmount), 2)
                            TotalLoanAmount = Math.Round(TotalLoanAmount - daily_principal_paid - daily_interest_paid - ServiceFeeAmount, 2)
                            amort = Math.Round(daily_principal_paid + daily_interest_paid + ServiceFeeAmount, 2)
                        Else
                            ' Same closing adjustment, without a fee term.
                            daily_principal_paid = Math.Round(daily_principal_paid - (daily_principal_paid + daily_interest_paid - TotalLoanAmount), 2)
                            TotalLoanAmount = Math.Round(TotalLoanAmount - daily_principal_paid - daily_interest_paid, 2)
                            amort = Math.Round(daily_principal_paid + daily_interest_paid, 2)
                        End If

                        .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@idloan", Loan_ID)
                        .Parameters.AddWithValue("@pay_order", i)
                        .Parameters.AddWithValue("@date_payment", Format(AmotizationDate, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@amount", amort)
                        .Parameters.AddWithValue("@service", ServiceFeeAmount)
                        .Parameters.AddWithValue("@interest", daily_interest_paid)
                        .Parameters.AddWithValue("@principal", daily_principal_paid)
                        .Parameters.AddWithValue("@balance", TotalLoanAmount)
                        .ExecuteNonQuery()

                        ' The last instalment's date becomes the loan's maturity.
                        maxpay = AmotizationDate
                        'UPDATE LOAN TABLE'
                        .CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                        .Parameters.Clear()
                        ' The loan row gets the opening balance, the regular instalment and its
                        ' per-payment principal, interest and fee, not the adjusted values of the
                        ' last row.
                        .Parameters.AddWithValue("@total_loan_amount", total_loan_amount_display)
                        .Parameters.AddWithValue("@amortization", total_amt_to_be_paid)
                        .Parameters.AddWithValue("@principal", principal_display)
                        .Parameters.AddWithValue("@interest", interest_amount)
                        .Parameters.AddWithValue("@service_fee", ServiceFeeAmount)
                        .Parameters.AddWithValue("@maturity", Format(maxpay, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@addon", add_on)
                        .Parameters.AddWithValue("@deducted", deducted)
                        .Parameters.AddWithValue("@idloan", Loan_ID)
                        .ExecuteNonQuery()

                        ' For a form shown with ShowDialog, a DialogResult of OK closes the dialog
                        ' once the current event finishes.
                        DialogResult = Windows.Forms.DialogResult.OK

                        ' Leaving here skips the shared insert and the semi-monthly flag toggling
                        ' below.
                        Exit For
                    ElseIf i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves
                        ' it to the 15th or the month end.
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                AmotizationDate = AmotizationDate.AddDays(1)
                            Case "MONTHLY"
                                ' AddMonths clamps to the month end, and the day is then restored
                                ' from first_month_day when the month is long enough.
                                AmotizationDate = AmotizationDate.AddMonths(1)
                                sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & first_month_day & "-" & Year(AmotizationDate).ToString
                                If first_month_day > DateTime.DaysInMonth(Year(AmotizationDate), Month(AmotizationDate)) Then
                                    firstday_str = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-01-" & Year(AmotizationDate).ToString
                                    firstday_date = New Date(Year(AmotizationDate), Month(AmotizationDate), 1)
                                    firstday_date = firstday_date.AddMonths(1)
                                    firstday_date = firstday_date.AddDays(-1)
                                    AmotizationDate = firstday_date
                                Else
                                    sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & first_month_day & "-" & Year(AmotizationDate).ToString
                                    AmotizationDate = New Date(Year(AmotizationDate), Month(AmotizationDate), first_month_day)
                                End If
                            Case "WEEKLY"
                                AmotizationDate = AmotizationDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Trace from a first payment on Jan 10. Instalment 1 gives Jan 15,
                                ' instalment 2 gives Jan 31, instalment 3 moves the 15th of
                                ' January a month on to Feb 15, and instalment 4 finds no Feb 31
                                ' and takes the month end.
                                If eom_date = True Then
                                    sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & sunday_str & "-" & Year(AmotizationDate).ToString
                                    firstday_date = ToDateMdy(sum_days)
                                    ' After instalment 1, the 15th is built from the month of the
                                    ' previous month-end date, so it is moved one month on.
                                    If halfmonth = False Then
                                        firstday_date = firstday_date.AddMonths(1)
                                    End If
                                    AmotizationDate = firstday_date
                                Else
                                    sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & lastday_str & "-" & Year(AmotizationDate).ToString

                                    ' A month with no 31st takes its last day from the 1st plus a
                                    ' month minus a day.
                                    If Not IsDateMdy(sum_days) Then
                                        firstday_str = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-01-" & Year(AmotizationDate).ToString
                                        firstday_date = ToDateMdy(firstday_str)
                                        firstday_date = firstday_date.AddMonths(1)
                                        firstday_date = firstday_date.AddDays(-1)
                                        AmotizationDate = firstday_date
                                    Else
                                        sum_days = Strings.Right("00" & Month(AmotizationDate).ToString, 2) & "-" & lastday_str & "-" & Year(AmotizationDate).ToString
                                        firstday_date = ToDateMdy(sum_days)
                                        AmotizationDate = firstday_date
                                    End If

                                End If
                            Case "QUARTERLY"
                                AmotizationDate = AmotizationDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                AmotizationDate = AmotizationDate.AddMonths(6)
                            Case "ANNUAL"
                                AmotizationDate = AmotizationDate.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM steps term days per instalment.
                                AmotizationDate = AmotizationDate.AddDays(term)
                        End Select
                    End If
                    ' The instalment includes the fee, which is 0 when not amortized. In the
                    ' in-advance mode interest is 0, so a row is principal plus fee.
                    amort = Math.Round(daily_principal_paid + daily_interest_paid + ServiceFeeAmount, 2)
                    ' The running balance drops by the full instalment. For example, 10,300 falls
                    ' to 6,866.67 after instalment 1 and to 3,433.34 after instalment 2.
                    TotalLoanAmount = Math.Round(TotalLoanAmount - daily_principal_paid - daily_interest_paid - ServiceFeeAmount, 2)
                    .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@idproject", ProjectID)
                    .Parameters.AddWithValue("@idloan", Loan_ID)
                    .Parameters.AddWithValue("@pay_order", i)
                    .Parameters.AddWithValue("@date_payment", Format(AmotizationDate, "yyyy-MM-dd"))
                    .Parameters.AddWithValue("@amount", amort)
                    .Parameters.AddWithValue("@service", ServiceFeeAmount)
                    .Parameters.AddWithValue("@interest", daily_interest_paid)
                    .Parameters.AddWithValue("@principal", daily_principal_paid)
                    .Parameters.AddWithValue("@balance", TotalLoanAmount)
                    .ExecuteNonQuery()

                    'IF SEMI-MONTHLY OR BI-MONTHLY
                    If eom_date = True Then
                        eom_date = False
                    Else
                        eom_date = True
                    End If

                    ' Cleared after instalment 1, so every later 15th is placed in the month after
                    ' the previous month end.
                    If halfmonth = True Then
                        halfmonth = False
                    End If

                Next

                '===========================================================================================================================================================================================================================================',

                .CommandText = "COMMIT"
                ' COMMIT makes the delete, all rows and the loan update permanent together.
                .Parameters.Clear()
                .ExecuteNonQuery()

                ' Runs only after COMMIT, once the new rows are stored.
                FillData_Amortization()


            End With
            ' amort now holds the last instalment, which can differ by cents from the regular
            ' amount stored on the loan.
            TextBoxAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(principal_display, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(interest_amount, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(ServiceFeeAmount, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount_display, 2, TriState.True, TriState.True)
            ' The last instalment's date, matching the maturity written to the loan.
            DateTimePickerMaturityDate.Value = AmotizationDate


            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            ' Rows written before a failure and the delete are rolled back here.
            Try
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            ' The original error is shown after the rollback attempt. A failing ROLLBACK is
            ' swallowed so it does not replace that message.
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so the command is released and the wait cursor set
            ' earlier is always reset.
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region


#End Region

End Class
