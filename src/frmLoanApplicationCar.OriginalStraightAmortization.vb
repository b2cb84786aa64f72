' Rebuilds a loan's straight-line payment schedule from the form's inputs and writes it to the
' amort and loan tables in one database transaction on the shared connection myConn. The routine
' reads amount, rate, terms, number of payments, service fee rate and payment mode, and derives a
' fixed principal, interest and service fee per instalment. It then deletes the loan's old amort
' rows, inserts an opening row with the full balance, and inserts one row per instalment with
' dates stepped by mode. The last instalment absorbs rounding so the balance ends at zero, and
' that same step updates the loan record. Only after COMMIT does it refresh the schedule view and
' summary boxes; any exception rolls everything back.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs myConn open and Loan_ID and ProjectID set; every statement runs on that one
    ''' connection, so the START TRANSACTION and COMMIT pair covers the delete and all inserts and
    ''' the update.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        ' One command object serves every statement, which is why Parameters.Clear runs before
        ' each new set of AddWithValue calls.
        Dim cmd As New MySqlCommand
        Dim result As Double = 0
        Dim Date_Payment As Date
        Dim Date_Granted As Date
        Dim Date_Payment_day As Integer = 0
        Dim addon As String
        Dim deducted As String
        Dim total_interest As Double
        Dim x As Double
        Dim y As Double
        Dim z As Double
        Dim i As Integer
        Dim amortization As Double
        Dim result_percent As Double
        Dim result_with_spread As Double
        Dim months As Double
        Dim d As Double
        Dim s As Double
        Dim result_principal As Double
        Dim no_payment As Double
        Dim result_interest As Double
        Dim result_service_fee As Double
        Dim result_service_fee_percent As Double
        Dim service_fee_amortize As Boolean
        Dim Date_Maturity As Date
        Dim leming_semimonthly As Boolean

        Try
            Cursor = Cursors.WaitCursor
            Date_Granted = CDate(DateTimePickerDateGranted.Value)
            Date_Payment = CDate(DateTimePickerFirstPayment.Value)

            ' The first-payment day is remembered so MONTHLY steps can return to it after a short
            ' month has pulled the date back.
            Date_Payment_day = Date_Payment.Day

            cmd.Connection = myConn
            ' The transaction is opened in plain SQL on the same connection, so the DELETE below
            ' is undone if anything later throws, including CDbl on a non-numeric text box.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            'DELETE PREVIOUS DUE ACCOUNTS
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            ' Clearing the loan's existing rows lets the schedule be regenerated without leaving
            ' rows from an earlier run beside the new ones.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()
            'Variables
            result_with_spread = CDbl(TextBoxLoanAmount.Text)
            s = 0
            total_interest = 0
            x = 0
            ' Percent becomes a fraction rounded to four places, e.g. 2 becomes 0.02 and 1.23456
            ' becomes 0.0123.
            y = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            z = 0
            addon = ""
            deducted = ""
            result_percent = CDbl(TextBoxServiceFeeRate.Text) / 100
            result_service_fee = 0
            ' months holds the loan amount, not a count, and d holds the terms; both feed the
            ' interest formulas below.
            months = CDbl(TextBoxLoanAmount.Text) 'Loan Amount
            d = CDbl(TextBoxTerms.Text) 'Terms
            ' no_payment divides every per-instalment figure; zero gives an infinite or NaN
            ' quotient rather than an exception, and the loop then writes no instalments and never
            ' updates the loan.
            no_payment = CDbl(TextBoxNumberPayment.Text) 'no of payment
            service_fee_amortize = CheckBoxServiceFeeAmortize.Checked
            amortization = 0
            result_principal = 0
            result_interest = 0
            result_service_fee_percent = 0
            ' Deducted in advance: the instalment interest x stays 0, so rows carry principal and,
            ' if amortized, service fee only. The opening balance is the loan amount, plus the fee if amortized.
            If RadioButtonDeductedInAdvance1.Checked Then
                ' DAILY and LUMPSUM treat d as days over a 360-day year: 100000 at 2% for 90 days
                ' gives 100000*0.02*12*0.25 = 6000. MONTHLY, WEEKLY and SEMI-MONTHLY multiply by d
                ' (12 terms gives 24000); QUARTERLY, SEMI-ANNUAL and ANNUAL multiply by d and 12.
                ' Any other mode text leaves total_interest at 0.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        total_interest = months * y * 12 * (d / 360) 'additional interest
                    Case "MONTHLY"
                        total_interest = months * y * d 'additional interest
                    Case "WEEKLY"
                        total_interest = months * y * d 'additional interest
                    Case "SEMI-MONTHLY"
                        total_interest = months * y * d 'additional interest
                    Case "QUARTERLY"
                        total_interest = months * y * d * 12 'additional interest
                    Case "SEMI-ANNUAL"
                        total_interest = months * y * d * 12 'additional interest
                    Case "ANNUAL"
                        total_interest = months * y * d * 12 'additional interest
                    Case "LUMPSUM"
                        total_interest = months * y * 12 * (d / 360) 'additional interest
                End Select
                x = 0
                'deducted in advance
                z = Math.Round(CDbl(months / CDbl(TextBoxNumberPayment.Text)), 2)
                result = Math.Round(z + x, 2)

                addon = "0"
                deducted = "1"

                'Transfer data from calculate to field
                amortization = result
                result_principal = z
                ' This interest share feeds only the loan record and the Interest box; instalment
                ' rows still carry x, which is 0 here.
                result_interest = Math.Round(total_interest / no_payment, 2)
                ' Fee per instalment is amount times fee rate over payments, e.g. 100000 * 0.03 /
                ' 12 = 250.
                result_service_fee = Math.Round(months * result_percent / no_payment, 2)
                result_service_fee_percent = result_service_fee
                If service_fee_amortize Then
                    result = Math.Round(z + x + result_service_fee, 2)
                    amortization = result
                    ' The balance grows by the whole fee but not by interest, since interest is
                    ' taken up front in this mode.
                    result_with_spread = Math.Round(months + (months * result_percent), 2)
                Else
                    ' With the fee not amortized, rows and the loan record show no fee, and the
                    ' balance stays the loan amount read at the start.
                    result_service_fee = 0
                End If
            Else
                'Not deducted in advance, include in amortization
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        total_interest = months * y * 12 * (d / 360) 'additional interest
                    Case "MONTHLY"
                        total_interest = months * y * d 'additional interest
                    Case "WEEKLY"
                        total_interest = months * y * d 'additional interest
                    Case "SEMI-MONTHLY"
                        total_interest = months * y * d 'additional interest
                    Case "QUARTERLY"
                        total_interest = months * y * d * 12 'additional interest
                    Case "SEMI-ANNUAL"
                        total_interest = months * y * d * 12 'additional interest
                    Case "ANNUAL"
                        total_interest = months * y * d * 12 'additional interest
                    Case "LUMPSUM"
                        total_interest = months * y * 12 * (d / 360) 'additional interest
                End Select

                ' Interest per instalment, e.g. 24000 / 12 = 2000, so a row is 8333.33 + 2000 plus
                ' any fee.
                x = Math.Round(total_interest / no_payment, 2)
                z = Math.Round(months / no_payment, 2)
                result_service_fee = Math.Round(months * result_percent / no_payment, 2)
                result_service_fee_percent = result_service_fee
                If service_fee_amortize Then
                    result = Math.Round(z + x + result_service_fee, 2)
                    ' Opening balance includes principal, all interest and the whole fee: 100000 +
                    ' 24000 + 3000 = 127000.
                    result_with_spread = Math.Round(months + total_interest + (months * result_percent), 2)
                Else
                    result = Math.Round(z + x, 2)
                    result_with_spread = Math.Round(months + total_interest, 2)
                End If

                addon = "1"
                deducted = "0"

                amortization = result
                result_principal = z
                result_interest = x

                If service_fee_amortize Then
                Else
                    ' The fee is zeroed after result was built without it, so rows and the loan
                    ' record stay consistent.
                    result_service_fee = 0
                End If
            End If
            ' s keeps the opening balance for total_loan_amount, because result_with_spread is
            ' reduced as rows are written.
            s = result_with_spread

            'commit data 
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", result_with_spread)
            cmd.ExecuteNonQuery()

            ' True means the next semi-monthly date is the 15th, false means month end; it starts
            ' true when the first payment falls on or before the 15th and flips after every row.
            leming_semimonthly = False
            If Date_Payment_day <= 15 Then
                leming_semimonthly = True
            End If
            Dim semi_monthly_first_payment_kung_15days As String = "15"
            Dim semi_monthly_last_second As String = "31"
            ' True only while the first row is written, so the first 15th stays in the current
            ' month and later 15ths move forward a month. From a first payment of Mar 10: Mar 15,
            ' Mar 31, Apr 15, Apr 30; from Mar 20: Mar 31, Apr 15, Apr 30.
            Dim addition_first_month As Boolean = True

            'CALCULATION
            For i = 1 To no_payment
                'GENERATE NEW PAYMENT DATE
                If i = no_payment Then
                    ' With a single payment no date step happens, so that instalment keeps the
                    ' first-payment date whatever the mode.
                    If no_payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                Date_Payment = Date_Payment.AddDays(1)
                            Case "MONTHLY"
                                Date_Payment = Date_Payment.AddMonths(1)
                                ' AddMonths clamps to the month's length; re-applying the
                                ' remembered day restores it later, so Jan 31 gives Feb 28 and
                                ' then Mar 31, while a day past the month's end takes its last
                                ' day.
                                If Date_Payment_day <= Date.DaysInMonth(Year(Date_Payment), Month(Date_Payment)) Then
                                    Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), Date_Payment_day)
                                Else
                                    Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), 1)
                                    Date_Payment = Date_Payment.AddMonths(1)
                                    Date_Payment = Date_Payment.AddDays(-1)
                                End If
                            Case "WEEKLY"
                                Date_Payment = Date_Payment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If leming_semimonthly Then
                                    Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), CInt(semi_monthly_first_payment_kung_15days))
                                    If addition_first_month = False Then
                                        Date_Payment = Date_Payment.AddMonths(1)
                                    End If
                                Else
                                    If CInt(semi_monthly_last_second) <= Date.DaysInMonth(Year(Date_Payment), Month(Date_Payment)) Then
                                        Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), CInt(semi_monthly_last_second))
                                    Else
                                        Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), 1)
                                        ' By the final row this flag is always false, so this
                                        ' yields the month's last day like the regular step.
                                        If addition_first_month = False Then
                                            Date_Payment = Date_Payment.AddMonths(1)
                                        End If
                                        Date_Payment = Date_Payment.AddDays(-1)
                                    End If
                                End If

                            Case "QUARTERLY"
                                Date_Payment = Date_Payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                Date_Payment = Date_Payment.AddMonths(6)
                            Case "ANNUAL"
                                Date_Payment = Date_Payment.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM steps by d days, the terms value.
                                Date_Payment = Date_Payment.AddDays(d)
                        End Select
                    End If
                    'GENERATE REMAIING LOAN_AMOUNT
                    If service_fee_amortize Then
                        ' The last principal becomes whatever balance remains after interest and
                        ' fee, so the balance lands on 0: 1000 over 3 with no interest or fee
                        ' gives 333.33, 333.33, then 333.34.
                        z = Math.Round(z - ((z + x + result_service_fee) - result_with_spread), 2)
                        result_with_spread = Math.Round(result_with_spread - z - x - result_service_fee, 2)
                        result = Math.Round(z + x + result_service_fee, 2)
                    Else
                        z = Math.Round(z - ((z + x) - result_with_spread), 2)
                        result_with_spread = Math.Round(result_with_spread - z - x, 2)
                        result = Math.Round(z + x, 2)
                    End If
                    'GENERATE NEW PAYMENT SCHEDULE
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(Date_Payment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", result)
                    cmd.Parameters.AddWithValue("@service", result_service_fee)
                    cmd.Parameters.AddWithValue("@interest", x)
                    cmd.Parameters.AddWithValue("@principal", z)
                    cmd.Parameters.AddWithValue("@balance", result_with_spread)
                    cmd.ExecuteNonQuery()
                    Date_Maturity = Date_Payment

                    ' The loan update sits inside the final-row branch, so it runs only when the
                    ' loop reaches its last pass; amortization stores the regular instalment, not
                    ' the adjusted last one.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", s)
                    cmd.Parameters.AddWithValue("@amortization", amortization)
                    cmd.Parameters.AddWithValue("@principal", result_principal)
                    cmd.Parameters.AddWithValue("@interest", result_interest)
                    cmd.Parameters.AddWithValue("@service_fee", result_service_fee)
                    cmd.Parameters.AddWithValue("@maturity", Format(Date_Maturity, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", addon)
                    cmd.Parameters.AddWithValue("@deducted", deducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)

                    cmd.ExecuteNonQuery()

                    ' The form's result is set to OK here, yet work continues through the commit
                    ' and the display updates below.
                    DialogResult = Windows.Forms.DialogResult.OK

                    ' Leaving now keeps the regular-row code below from inserting the final row a
                    ' second time.
                    Exit For
                End If
                ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves it
                ' to the 15th or the month end.
                If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            Date_Payment = Date_Payment.AddDays(1)
                        Case "MONTHLY"
                            Date_Payment = Date_Payment.AddMonths(1)
                            If Date_Payment_day <= Date.DaysInMonth(Year(Date_Payment), Month(Date_Payment)) Then
                                Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), Date_Payment_day)
                            Else
                                Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), 1)
                                Date_Payment = Date_Payment.AddMonths(1)
                                Date_Payment = Date_Payment.AddDays(-1)
                            End If
                        Case "WEEKLY"
                            Date_Payment = Date_Payment.AddDays(7)
                        Case "SEMI-MONTHLY"
                            If leming_semimonthly Then
                                Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), CInt(semi_monthly_first_payment_kung_15days))
                                If addition_first_month = False Then
                                    Date_Payment = Date_Payment.AddMonths(1)
                                End If
                            Else
                                If CInt(semi_monthly_last_second) <= Date.DaysInMonth(Year(Date_Payment), Month(Date_Payment)) Then
                                    Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), CInt(semi_monthly_last_second))
                                Else
                                    Date_Payment = New Date(Year(Date_Payment), Month(Date_Payment), 1)
                                    Date_Payment = Date_Payment.AddMonths(1)
                                    Date_Payment = Date_Payment.AddDays(-1)
                                End If
                            End If

                        Case "QUARTERLY"
                            Date_Payment = Date_Payment.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            Date_Payment = Date_Payment.AddMonths(6)
                        Case "ANNUAL"
                            Date_Payment = Date_Payment.AddMonths(12)
                        Case "LUMPSUM"
                            Date_Payment = Date_Payment.AddDays(d)
                    End Select
                End If
                'GENERATE AMORTIZATION
                result = Math.Round(CDbl(z + x + result_service_fee), 2)
                result_with_spread = Math.Round((result_with_spread - z - x - result_service_fee), 2)

                'GENERATE NEW PAYMENT SCHEDULE
                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", i)
                cmd.Parameters.AddWithValue("@date_payment", Format(Date_Payment, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", result)
                cmd.Parameters.AddWithValue("@service", result_service_fee)
                cmd.Parameters.AddWithValue("@interest", x)
                cmd.Parameters.AddWithValue("@principal", z)
                cmd.Parameters.AddWithValue("@balance", result_with_spread)

                cmd.ExecuteNonQuery()
                ' Flipping after every row makes semi-monthly dates alternate between the 15th and
                ' month end.
                If leming_semimonthly Then
                    leming_semimonthly = False
                Else
                    leming_semimonthly = True
                End If

                If addition_first_month Then
                    addition_first_month = False
                End If

            Next 'CALCULATION
            ' The commit is reached only after the delete, every insert and the loan update have
            ' succeeded.
            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()

            ' FillData_Amortization is called only after the commit, so it runs once the whole
            ' schedule is stored.
            FillData_Amortization()

            ' result holds the final instalment's amount here, after the rounding adjustment, not
            ' the regular one.
            TextBoxAmortization.Text = FormatNumber(CDbl(result), 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(CDbl(result_principal), 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(CDbl(result_interest), 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(CDbl(result_service_fee), 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(s), 2, TriState.True, TriState.True, TriState.UseDefault)
            ' Date_Payment is still the final row's date, the same value written as maturity.
            DateTimePickerMaturityDate.Value = Date_Payment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            Try
                ' ROLLBACK undoes the delete and any inserts; a failure of the rollback itself is
                ' swallowed so the first error's message is shown.
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on success and failure alike, so the wait cursor never stays on after an error.
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try

    End Sub

End Class
