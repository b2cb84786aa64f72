' Rebuilds a loan's straight-line payment schedule in the amort table from the form's inputs and
' writes the per-payment totals back to the loan record. Inside one transaction on the shared
' myConn it deletes the loan's existing rows, works out total interest by payment mode, and splits
' principal, interest and service fee evenly across the payments. It then inserts a balance row 0
' and one row per payment. The last row absorbs rounding so the balance ends at zero, and that
' same pass updates the loan and its maturity. After COMMIT the form's boxes are refreshed; any
' exception rolls the whole batch back.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads Loan_ID, ProjectID and myConn from the form and changes the database only through
    ''' command, so the DELETE, every INSERT and the UPDATE share one transaction. The figures
    ''' computed here also fill the form's text boxes and the maturity picker at the end.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        Dim command As New MySqlCommand
        ' Holds the current row's total payment; it is recomputed for each regular row and again
        ' for the final one.
        Dim Amortization As Double = 0
        ' Day of month of the first payment; monthly steps pin to it, and it picks which half of
        ' the month semi-monthly steps start on.
        Dim PayDayLoanDay As Integer = 0
        Try

            Me.Cursor = Cursors.WaitCursor

            Dim GrantedDate As Date

            GrantedDate = Me.DateTimePickerDateGranted.Value


            Dim Payment_Date As Date
            Payment_Date = Me.DateTimePickerFirstPayment.Value

            PayDayLoanDay = Payment_Date.Day

            command.Connection = myConn
            ' Issued as plain SQL on the shared connection, so every later statement on this
            ' command runs inside it until the COMMIT below or the ROLLBACK in the catch.
            command.CommandText = "START TRANSACTION"
            command.ExecuteNonQuery()
            'delete previous amortization and create new
            command.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            ' Parameters are cleared before each statement because the same command object is
            ' reused throughout.
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@idloan", Loan_ID)
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.ExecuteNonQuery()

            Dim LoanAmount, OriginalLoanAmount, InterestRate, Terms, NumberPayment As Double
            Dim TotalLoanAmount As Double
            Dim LoanAmountReceivable As String
            Dim BalanceInterest As String
            Dim LoanDay As String
            Dim LoanMonthFirst As String
            Dim i As Integer
            Dim ServiceFeeRatio As Double
            Dim ServiceFeeAmortize As Boolean
            Dim InterestDeductedInAdvanceAmount As Double
            Dim PrincipalAmount As Double
            Dim InterestDueAmount As Double
            Dim PerPaymentServiceFee As Double

            ' Conversions from the text boxes are implicit. LoanAmount starts as the entered
            ' amount and later becomes the running balance.
            LoanAmount = Me.TextBoxLoanAmount.Text
            TotalLoanAmount = 0
            InterestDeductedInAdvanceAmount = 0
            InterestDueAmount = 0
            ' Entered as a percentage and rounded to four decimals, so 2.5 becomes 0.025 and
            ' 1.23456 becomes 0.0123.
            InterestRate = Math.Round(Me.TextBoxInterestRate.Text / 100, 4)
            PrincipalAmount = 0

            LoanAmountReceivable = ""
            BalanceInterest = ""

            ' Not rounded: an entry of 2 becomes 0.02.
            ServiceFeeRatio = Me.TextBoxServiceFeeRate.Text / 100
            PerPaymentServiceFee = 0

            ' Kept apart from LoanAmount, which turns into the running balance; every interest and
            ' fee figure is based on this unchanged amount.
            OriginalLoanAmount = Me.TextBoxLoanAmount.Text
            Terms = Me.TextBoxTerms.Text
            NumberPayment = Me.TextBoxNumberPayment.Text
            ServiceFeeAmortize = Me.CheckBoxServiceFeeAmortize.Checked

            Dim PerPaymentAmortization As Double = 0
            Dim PerPaymentPrincipal As Double = 0
            Dim PerPaymentInterest As Double = 0
            Dim TotalInterest As Double = 0


            ' When interest is deducted in advance, the balance starts at the original amount, plus
            ' the full fee when the fee is amortized, and each row's interest is zero. The
            ' per-payment interest computed here is stored only
            ' on the loan record.
            If Me.RadioButtonDeductedInAdvance1.Checked = True Then
                'interest deducted in advance

                Select Case Me.ComboBoxModePayment.Text
                    ' DAILY and LUMPSUM treat the rate as monthly and Terms as days on a 360-day
                    ' year. Example: 10,000 at 3 with 90 terms gives 10,000 × 0.03 × 12 × 0.25 =
                    ' 900.
                    Case "DAILY"
                        'Interest = (LoanAmount * r * 12) * (t/360)
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * 12 * (Terms / 360)
                    ' MONTHLY, WEEKLY and SEMI-MONTHLY multiply by Terms directly: 10,000 at 3
                    ' over 6 terms gives 1,800.
                    Case "MONTHLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms
                    Case "WEEKLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms
                    Case "SEMI-MONTHLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms
                    ' QUARTERLY, SEMI-ANNUAL and ANNUAL multiply by Terms times 12, so 10,000 at 1
                    ' over 2 terms gives 2,400. A mode text matching no case leaves the interest
                    ' at zero.
                    Case "QUARTERLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms * 12
                    Case "SEMI-ANNUAL"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms * 12
                    Case "ANNUAL"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms * 12
                    Case "LUMPSUM"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * 12 * (Terms / 360)
                End Select

                ' No interest is collected on each row in this mode, so rows carry principal only,
                ' plus the fee when it is amortized.
                InterestDueAmount = 0
                ' Example: 10,000 over 6 payments gives 1,666.67. The six rounded shares exceed
                ' the amount by 0.02, which the last row takes back.
                PrincipalAmount = Math.Round(OriginalLoanAmount / Me.TextBoxNumberPayment.Text, 2)

                Amortization = Math.Round(PrincipalAmount + InterestDueAmount, 2)
                ' These go to the loan's addon and deducted columns as "0" and "1"; the add-on
                ' branch stores the reverse.
                LoanAmountReceivable = "0"
                BalanceInterest = "1"

                PerPaymentAmortization = Amortization
                PerPaymentPrincipal = PrincipalAmount
                ' Example: 1,800 of interest over 6 payments gives 300 per payment.
                PerPaymentInterest = Math.Round(InterestDeductedInAdvanceAmount / NumberPayment, 2)

                ' Example: 10,000 at a 2% fee over 6 payments gives 33.33 per payment.
                PerPaymentServiceFee = Math.Round(OriginalLoanAmount * ServiceFeeRatio / NumberPayment, 2)

                TotalInterest = PerPaymentServiceFee
                If ServiceFeeAmortize = True Then
                    ' The balance grows by the whole fee, so 10,000 becomes 10,200, and each
                    ' regular row then takes principal plus fee off it.
                    LoanAmount = Math.Round(OriginalLoanAmount + (OriginalLoanAmount * ServiceFeeRatio), 2)
                    PerPaymentAmortization = Math.Round(PrincipalAmount + PerPaymentServiceFee, 2)
                End If

                ' Zeroed after the figures above are set, so that rows, balance steps and the loan
                ' record carry no fee when it is not amortized.
                If ServiceFeeAmortize = False Then
                    PerPaymentServiceFee = 0
                End If
            Else

                'interest added to the loan amount

                Select Case Me.ComboBoxModePayment.Text
                    Case "DAILY"
                        'Interest = (LoanAmount * r * 12) * (t/360)
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * 12 * (Terms / 360)
                    Case "MONTHLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms
                    Case "WEEKLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms
                    Case "SEMI-MONTHLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms
                    Case "QUARTERLY"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms * 12
                    Case "SEMI-ANNUAL"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms * 12
                    Case "ANNUAL"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * Terms * 12
                    Case "LUMPSUM"
                        InterestDeductedInAdvanceAmount = OriginalLoanAmount * InterestRate * 12 * (Terms / 360)
                End Select

                ' Interest is spread evenly and rounded per payment. Example: 1,800 over 6
                ' payments is 300.00 each.
                InterestDueAmount = Math.Round(InterestDeductedInAdvanceAmount / NumberPayment, 2)
                PrincipalAmount = Math.Round(OriginalLoanAmount / NumberPayment, 2)
                PerPaymentServiceFee = Math.Round(OriginalLoanAmount * ServiceFeeRatio / NumberPayment, 2)
                TotalInterest = PerPaymentServiceFee
                If ServiceFeeAmortize = True Then
                    ' With the add-on example and a 2% fee: 1,666.67 + 300.00 + 33.33 = 2,000.00
                    ' per payment on a starting balance of 12,000.
                    Amortization = Math.Round(PrincipalAmount + InterestDueAmount + PerPaymentServiceFee, 2)
                    LoanAmount = Math.Round(OriginalLoanAmount + InterestDeductedInAdvanceAmount + (OriginalLoanAmount * ServiceFeeRatio), 2)
                Else
                    ' Without the fee, the same loan pays 1,966.67 each on a starting balance of
                    ' 11,800.
                    Amortization = Math.Round(PrincipalAmount + InterestDueAmount, 2)
                    LoanAmount = Math.Round(OriginalLoanAmount + InterestDeductedInAdvanceAmount, 2)
                End If

                LoanAmountReceivable = "1"
                BalanceInterest = "0"

                PerPaymentAmortization = Amortization
                PerPaymentPrincipal = PrincipalAmount
                PerPaymentInterest = InterestDueAmount


                If ServiceFeeAmortize = False Then
                    PerPaymentServiceFee = 0
                End If
            End If

            ' Captured before the loop reduces LoanAmount, so the loan record and the form show
            ' the full starting balance.
            TotalLoanAmount = LoanAmount


            'insert loan    
            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            ' Row 0 is dated on the grant date and records only the starting balance; its amount,
            ' interest and principal are zero.
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.Parameters.AddWithValue("@idloan", Loan_ID)
            command.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            command.Parameters.AddWithValue("@balance", LoanAmount)
            command.ExecuteNonQuery()
            'insert amortization
            Dim LastDay As Boolean
            LastDay = False
            ' LastDay True sends the next semi-monthly step to the 15th, and False sends it to the
            ' month end. A first payment on or before the 15th therefore starts on the 15th of
            ' that month.
            If PayDayLoanDay <= 15 Then
                LastDay = True
            End If
            ' Day parts for the month-day-year strings built in the semi-monthly steps. The 31st
            ' is tried first and replaced by the month's last day when the month lacks it.
            LoanDay = "15"
            LoanMonthFirst = "31"
            Dim FirstHalf As Boolean
            ' True only during the first pass; it keeps the 15th from moving a month ahead on the
            ' first semi-monthly row.
            FirstHalf = True
            ' Runs once per payment. The final pass writes its own row and the loan update, then
            ' leaves with Exit For, so no pay_order is inserted twice.
            For i = 1 To NumberPayment

                'For last payment add amortization, interest
                If i = NumberPayment Then
                    ' With a single payment the date does not move, so that row falls on the
                    ' first-payment date picked on the form.
                    If NumberPayment > 1 Then
                        Select Case Me.ComboBoxModePayment.Text

                            Case "DAILY"
                                Payment_Date = Payment_Date.AddDays(1)

                            Case "MONTHLY"
                                Payment_Date = Payment_Date.AddMonths(1)

                                ' The date moves one month, then goes back to the original pay day
                                ' if that month has it, or to the month's last day if not.
                                ' Example: a pay day of 31 gives Jan 31, Feb 28, then Mar 31
                                ' rather than staying on the 28th. The dates are built from year,
                                ' month and day numbers, so the current culture does not matter.
                                If PayDayLoanDay > Date.DaysInMonth(Year(Payment_Date), Month(Payment_Date)) Then
                                    Dim NXtgoodDate As Date = New Date(Year(Payment_Date), Month(Payment_Date), 1)
                                    NXtgoodDate = NXtgoodDate.AddMonths(1)
                                    NXtgoodDate = NXtgoodDate.AddDays(-1)
                                    Payment_Date = NXtgoodDate
                                Else
                                    Payment_Date = New Date(Year(Payment_Date), Month(Payment_Date), PayDayLoanDay)
                                End If

                            Case "WEEKLY"
                                Payment_Date = Payment_Date.AddDays(7)

                            Case "SEMI-MONTHLY"
                                If LastDay = True Then
                                    ' By the final pass FirstHalf is already False. A 15th target
                                    ' therefore lands on the 15th of the following month, and a
                                    ' month-end target on the current month's last day.
                                    Dim NXtgoodDate As Date = ToDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & LoanDay & "-" & Year(Payment_Date).ToString())
                                    If FirstHalf = False Then
                                        NXtgoodDate = NXtgoodDate.AddMonths(1)
                                    End If
                                    Payment_Date = NXtgoodDate
                                Else
                                    ' The string is two-digit month, day, then year, so January
                                    ' gives "01-31-<year>". When IsDateMdy rejects it, the
                                    ' month-end fallback is used.
                                    If IsDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & LoanMonthFirst & "-" & Year(Payment_Date).ToString()) = False Then
                                        Dim NXtgoodDate As Date = ToDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & "01" & "-" & Year(Payment_Date).ToString())
                                        If FirstHalf = False Then
                                            NXtgoodDate = NXtgoodDate.AddMonths(1)
                                        End If
                                        NXtgoodDate = NXtgoodDate.AddDays(-1)
                                        Payment_Date = NXtgoodDate
                                    Else
                                        Dim NXtgoodDate As Date
                                        NXtgoodDate = ToDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & LoanMonthFirst & "-" & Year(Payment_Date).ToString())
                                        Payment_Date = NXtgoodDate
                                    End If
                                End If

                            Case "QUARTERLY"
                                ' AddMonths moves to the last day of a shorter month, and later
                                ' steps start from that day. A start on the 31st goes to the 30th
                                ' in a 30-day month and stays there.
                                Payment_Date = Payment_Date.AddMonths(3)

                            Case "SEMI-ANNUAL"
                                Payment_Date = Payment_Date.AddMonths(6)

                            Case "ANNUAL"
                                Payment_Date = Payment_Date.AddMonths(12)

                            Case "LUMPSUM"
                                ' LUMPSUM moves by Terms days; Terms is a Double, so AddDays also
                                ' applies any fraction.
                                Payment_Date = Payment_Date.AddDays(Terms)

                        End Select
                    End If

                    If ServiceFeeAmortize = True Then
                        'last payment
                        PrincipalAmount = Math.Round(PrincipalAmount - ((PrincipalAmount + InterestDueAmount + PerPaymentServiceFee) - LoanAmount), 2)
                        LoanAmount = Math.Round(LoanAmount - PrincipalAmount - InterestDueAmount - PerPaymentServiceFee, 2)
                        Amortization = Math.Round(PrincipalAmount + InterestDueAmount + PerPaymentServiceFee, 2)
                    Else
                        ' Example without the fee: 11,800 less five rows of 1,966.67 leaves
                        ' 1,966.65. Principal becomes 1,666.67 − 0.02 = 1,666.65, the balance
                        ' becomes 0, and the row's amount is 1,966.65.
                        PrincipalAmount = Math.Round(PrincipalAmount - ((PrincipalAmount + InterestDueAmount) - LoanAmount), 2)
                        LoanAmount = Math.Round(LoanAmount - PrincipalAmount - InterestDueAmount, 2)
                        Amortization = Math.Round(PrincipalAmount + InterestDueAmount, 2)
                    End If


                    'last payment add interest and amortization and servicefee
                    command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@idproject", ProjectID)
                    command.Parameters.AddWithValue("@idloan", Loan_ID)
                    command.Parameters.AddWithValue("@pay_order", i)
                    command.Parameters.AddWithValue("@date_payment", Format(Payment_Date, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@amount", Amortization)
                    command.Parameters.AddWithValue("@service", PerPaymentServiceFee)
                    command.Parameters.AddWithValue("@interest", InterestDueAmount)
                    command.Parameters.AddWithValue("@principal", PrincipalAmount)
                    command.Parameters.AddWithValue("@balance", LoanAmount)
                    command.ExecuteNonQuery()

                    Dim GoodMaturedDate As Date
                    GoodMaturedDate = Payment_Date

                    'update loan amortization, prin, int, maturedate, 
                    command.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    ' The loan gets the regular per-payment figures rather than the adjusted final
                    ' row, plus the full starting balance and the last row's date as maturity.
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    command.Parameters.AddWithValue("@amortization", PerPaymentAmortization)
                    command.Parameters.AddWithValue("@principal", PerPaymentPrincipal)
                    command.Parameters.AddWithValue("@interest", PerPaymentInterest)
                    command.Parameters.AddWithValue("@service_fee", PerPaymentServiceFee)
                    command.Parameters.AddWithValue("@maturity", Format(GoodMaturedDate, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@addon", LoanAmountReceivable)
                    command.Parameters.AddWithValue("@deducted", BalanceInterest)
                    command.Parameters.AddWithValue("@idloan", Loan_ID)
                    command.ExecuteNonQuery()

                    ' On a form shown with ShowDialog, this closes it once the handler returns;
                    ' the commit and the message below still run first.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                ' The date advances before every regular row after the first, so row 1 keeps the
                ' first-payment date picked on the form. Semi-monthly rows always advance, so
                ' row 1 snaps to the 15th or the month end.
                If i > 1 OrElse Me.ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    Select Case Me.ComboBoxModePayment.Text

                        Case "DAILY"
                            Payment_Date = Payment_Date.AddDays(1)

                        Case "MONTHLY"
                            Payment_Date = Payment_Date.AddMonths(1)
                            ' This uses the same pay-day pinning and the same culture-free date
                            ' building as the final-row branch. Keep the two copies in step.
                            If PayDayLoanDay > Date.DaysInMonth(Year(Payment_Date), Month(Payment_Date)) Then
                                Dim NXtgoodDate As Date = New Date(Year(Payment_Date), Month(Payment_Date), 1)
                                NXtgoodDate = NXtgoodDate.AddMonths(1)
                                NXtgoodDate = NXtgoodDate.AddDays(-1)
                                Payment_Date = NXtgoodDate
                            Else
                                Payment_Date = New Date(Year(Payment_Date), Month(Payment_Date), PayDayLoanDay)
                            End If
                        Case "WEEKLY"
                            Payment_Date = Payment_Date.AddDays(7)
                        Case "SEMI-MONTHLY"
                            If LastDay = True Then
                                ' FirstHalf False moves the 15th into the next month. After a
                                ' month-end row on January 31, the next row is February 15.
                                Dim NXtgoodDate As Date = ToDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & LoanDay & "-" & Year(Payment_Date).ToString())
                                If FirstHalf = False Then
                                    NXtgoodDate = NXtgoodDate.AddMonths(1)
                                End If
                                Payment_Date = NXtgoodDate
                            Else
                                ' A month without a 31st falls back to the first of the month,
                                ' plus a month, minus one day. This gives that
                                ' month's last day.
                                If IsDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & LoanMonthFirst & "-" & Year(Payment_Date).ToString()) = False Then
                                    Dim NXtgoodDate As Date = ToDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & "01" & "-" & Year(Payment_Date).ToString())
                                    NXtgoodDate = NXtgoodDate.AddMonths(1)
                                    NXtgoodDate = NXtgoodDate.AddDays(-1)
                                    Payment_Date = NXtgoodDate
                                Else
                                    Dim NXtgoodDate As Date = ToDateMdy(Strings.Right("00" + Month(Payment_Date).ToString(), 2) & "-" & LoanMonthFirst & "-" & Year(Payment_Date).ToString())
                                    Payment_Date = NXtgoodDate
                                End If
                            End If

                        Case "QUARTERLY"
                            Payment_Date = Payment_Date.AddMonths(3)

                        Case "SEMI-ANNUAL"
                            Payment_Date = Payment_Date.AddMonths(6)

                        Case "ANNUAL"
                            Payment_Date = Payment_Date.AddMonths(12)

                        Case "LUMPSUM"
                            Payment_Date = Payment_Date.AddDays(Terms)
                    End Select
                End If

                ' Regular rows all take the same principal, interest and fee, so the balance falls
                ' by Amortization each time. Example: 11,800 becomes 9,833.33 after the first row.
                Amortization = Math.Round(PrincipalAmount + InterestDueAmount + PerPaymentServiceFee, 2)
                LoanAmount = Math.Round(LoanAmount - PrincipalAmount - InterestDueAmount - PerPaymentServiceFee, 2)
                command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@idproject", ProjectID)
                command.Parameters.AddWithValue("@idloan", Loan_ID)
                command.Parameters.AddWithValue("@pay_order", i)
                command.Parameters.AddWithValue("@date_payment", Format(Payment_Date, "yyyy-MM-dd"))
                command.Parameters.AddWithValue("@amount", Amortization)
                command.Parameters.AddWithValue("@service", PerPaymentServiceFee)
                command.Parameters.AddWithValue("@interest", InterestDueAmount)
                command.Parameters.AddWithValue("@principal", PrincipalAmount)
                command.Parameters.AddWithValue("@balance", LoanAmount)
                command.ExecuteNonQuery()
                ' Alternates the semi-monthly target between the 15th and the month end; the other
                ' modes ignore it.
                If LastDay = True Then
                    LastDay = False
                Else
                    LastDay = True
                End If

                If FirstHalf = True Then
                    FirstHalf = False
                End If
            Next

            ' Nothing is kept unless the loop completes. Every row and the loan update become
            ' visible together.
            command.CommandText = "COMMIT"
            command.Parameters.Clear()
            command.ExecuteNonQuery()

            ' Runs after COMMIT, so the new rows are already committed when it is called.
            FillData_Amortization()

            ' All boxes show the per-payment figures stored on the loan.
            Me.TextBoxAmortization.Text = FormatNumber(PerPaymentAmortization, 2, TriState.True, TriState.True)
            Me.TextBoxPrincipal.Text = FormatNumber(PerPaymentPrincipal, 2, TriState.True, TriState.True)
            Me.TextBoxInterest.Text = FormatNumber(PerPaymentInterest, 2, TriState.True, TriState.True)
            Me.TextBoxServiceFee.Text = FormatNumber(PerPaymentServiceFee, 2, TriState.True, TriState.True)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, TriState.True, TriState.True)

            ' Payment_Date still holds the last row's date, the same value stored as maturity.
            Me.DateTimePickerMaturityDate.Value = Payment_Date

            MsgBox("Amortization created successfully.", vbInformation, Me.Text)
        Catch ex As Exception
            ' Non-numeric input fails the implicit conversions above and ends here. The delete
            ' and any rows written are rolled back and the message is shown.
            Try
                ' The ROLLBACK has its own Try so that a failure there, such as a lost connection,
                ' does not hide the original error shown next.
                command.CommandText = "ROLLBACK"
                command.Parameters.Clear()
                command.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on success and failure alike, restoring the cursor set at the start.
            command.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
