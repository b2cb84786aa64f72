' Rebuilds the straight-line repayment schedule of the loan being restructured from the form's
' inputs, then writes it to the amort table and updates the loan row. It all runs in one database
' transaction on myConn. The method deletes the loan's existing schedule rows and computes the
' interest split in a deducted-in-advance branch or an add-on branch. It then inserts an
' opening-balance row and one row per instalment, stepping the due date by payment mode. The loan
' row is updated only while the last instalment is written, and then the work commits and the form
' refreshes; any exception rolls everything back.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The loan amount, rates, terms and payment count are converted implicitly from text boxes, so
    ''' non-numeric text throws inside the Try and rolls back whatever was already done.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORIG2()
        ' One command object carries every statement, including START TRANSACTION, COMMIT and
        ' ROLLBACK, so all of them run on the same connection. Parameters are cleared before each
        ' reuse because names such as @idloan repeat.
        Dim cmd As New MySqlCommand
        Dim amort As Double = 0.0
        ' Day of month of the chosen first payment. MONTHLY stepping rebuilds each date on this
        ' day, so a short month does not pull every later date earlier.
        Dim payment_day As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim semi_first As Boolean
            Dim semi_first_date As String
            Dim semi_second_date As String
            Dim semi_monthly_first As Boolean
            Dim semi_monthly_second_date As String
            Dim date_granted As Date
            Dim first_payment As Date
            Dim date_maturity As Date
            Dim balance As Double
            Dim ringroute As Boolean
            Dim principal As Double
            Dim terms As Double
            Dim number_payment As Double
            Dim numPay As Integer
            Dim InterestComputation As Double
            Dim EarnedInterest As Double 'in terms of Year
            Dim PrincipalSimple As Double
            Dim addon As String
            Dim deducted As String
            Dim service_fee_decimal As Double
            Dim total_service_fee As Double
            Dim total_loan_amount As Double
            Dim TotalInterest As Double

            Dim DeductedPrincipal As Double
            Dim DeductedInterestService As Double
            Dim deducted_interest As Double
            Dim deducted_service As Double

            date_granted = Me.DateTimePickerDateGranted.Value
            first_payment = Me.DateTimePickerFirstPayment.Value
            payment_day = first_payment.Day

            cmd.Connection = myConn
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            ' Clearing the loan's existing rows first makes the method repeatable: a rerun
            ' replaces the schedule instead of adding a second one, and a later failure rolls the
            ' deletion back.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            balance = Me.TextBoxLoanAmount.Text
            total_loan_amount = 0.0
            TotalInterest = 0.0
            InterestComputation = 0.0
            ' The rate is kept as a fraction rounded to four places, e.g. 2.5 becomes 0.025 and
            ' 1.234 becomes 0.0123.
            EarnedInterest = Math.Round(Me.TextBoxInterestRate.Text / 100, 4)
            PrincipalSimple = 0.0
            addon = ""
            deducted = ""

            service_fee_decimal = Me.TextBoxServiceFeeRate.Text / 100
            deducted_service = 0.0

            principal = Me.TextBoxLoanAmount.Text
            terms = Me.TextBoxTerms.Text
            number_payment = Me.TextBoxNumberPayment.Text

            ' When checked, the service fee is folded into every instalment and into the opening
            ' balance. When unchecked, the fee is still computed but later set to zero.
            ringroute = Me.CheckBoxServiceFeeAmortize.Checked

            DeductedPrincipal = 0.0
            DeductedInterestService = 0.0
            deducted_interest = 0.0
            total_service_fee = 0.0

            If Me.RadioButtonDeductedInAdvance1.Checked = True Then
                Select Case Me.ComboBoxModePayment.Text
                    Case "DAILY"
                        ' Here total interest depends on the payment mode, and an unlisted mode
                        ' leaves it at zero. DAILY example: 10,000 at rate 2 over 90 terms gives
                        ' 10000 × 0.02 × 12 × 90/360 = 600.
                        TotalInterest = ((principal) * (EarnedInterest) * 12) * (terms / 360)
                    Case "MONTHLY"
                        ' MONTHLY example: 10,000 at rate 2 over 6 terms gives 10000 × 0.02 × 6 =
                        ' 1,200.
                        TotalInterest = ((principal) * (EarnedInterest) * (terms))
                    Case "WEEKLY" : TotalInterest = (principal) * (EarnedInterest) * (terms)
                    Case "SEMI-MONTHLY"
                        TotalInterest = (principal) * (EarnedInterest) * (terms)
                    ' QUARTERLY, SEMI-ANNUAL and ANNUAL share one formula, principal × rate ×
                    ' terms × 12, e.g. 10000 × 0.01 × 2 × 12 = 2,400.
                    Case "QUARTERLY" : TotalInterest = ((principal) * (EarnedInterest) * (terms)) * 12
                    Case "SEMI-ANNUAL" : TotalInterest = ((principal) * (EarnedInterest) * (terms)) * 12
                    Case "ANNUAL" : TotalInterest = ((principal) * (EarnedInterest) * (terms)) * 12
                    Case "LUMPSUM"
                        TotalInterest = ((principal) * (EarnedInterest) * 12) * (terms / 360)
                End Select

                InterestComputation = 0.0
                ' Interest is taken up front here, so each instalment holds no interest. The
                ' opening balance is the bare loan amount, plus the fee when it is amortized.
                PrincipalSimple = Math.Round(principal / Me.TextBoxNumberPayment.Text, 2)
                amort = Math.Round(PrincipalSimple + InterestComputation, 2)
                addon = "0"
                deducted = "1"

                ' The loan row stores the plain instalment as amortization and the principal share
                ' separately. The interest share computed next goes only to the loan row, never to
                ' the instalment rows.
                DeductedPrincipal = amort
                DeductedInterestService = PrincipalSimple

                ' Example: total interest 1,200 over 6 payments is recorded as 200 per payment.
                deducted_interest = Math.Round(TotalInterest / number_payment, 2)
                ' The whole fee is spread evenly, e.g. 3% of 10,000 over 6 payments gives 300 / 6
                ' = 50 per instalment.
                deducted_service = Math.Round((principal * service_fee_decimal) / (number_payment), 2)
                total_service_fee = deducted_service
                If ringroute = True Then
                    amort = Math.Round(PrincipalSimple + InterestComputation + deducted_service, 2)
                    DeductedPrincipal = amort
                    ' The opening balance then holds the full fee but no interest, so
                    ' principal-plus-fee instalments run it down to zero.
                    balance = Math.Round((principal) + ((principal * service_fee_decimal)), 2)
                End If

                ' This runs after total_service_fee is set, so the loan's service_fee column and
                ' the form field show zero whenever the fee is not amortized.
                If ringroute = False Then deducted_service = 0

            Else

                ' A yearly rate over YEAR, MONTH or DAY terms; any other rate is per term unit.
                If interest_type = "YEAR" Then
                    Select Case terms_type
                        Case "YEAR"
                            ' YEAR terms example: 12,000 at rate 24 over 2 years gives 12000 ×
                            ' 0.24 × 2 = 5,760.
                            TotalInterest = Math.Round((principal) * (EarnedInterest) * terms, 2)
                        Case "MONTH"
                            ' Months become years rounded to two places, e.g. 18 gives 1.5 and 7
                            ' gives 0.58, so interest uses 0.58 rather than 0.5833. terms keeps
                            ' this converted value for the rest of the method, including the
                            ' LUMPSUM date step.
                            terms = Math.Round(terms / 12, 2)
                            TotalInterest = Math.Round((principal) * (EarnedInterest) * terms, 2)
                        Case "DAY"
                            ' Day terms use a 360-day year, e.g. 12,000 at rate 24 over 90 days
                            ' gives 12000 × 0.24 × 0.25 = 720.
                            terms = Math.Round(terms, 0)
                            TotalInterest = Math.Round((principal) * (EarnedInterest) * (terms / 360), 2)
                    End Select
                Else
                    ' Example: 10,000 at rate 2 over 6 terms gives 1,200; a terms_type other than
                    ' YEAR, MONTH or DAY under a yearly rate leaves interest at zero.
                    TotalInterest = Math.Round((principal) * (EarnedInterest) * terms, 2)
                End If


                ' Add-on interest is spread evenly. For example, 12,000 at a yearly rate of 24
                ' over 12 months gives terms 1 and interest 2,880. Each of the 12 payments then
                ' carries 240 interest and 1,000 principal.
                InterestComputation = Math.Round(TotalInterest / number_payment, 2)
                PrincipalSimple = Math.Round(principal / number_payment, 2)
                deducted_service = Math.Round((principal * service_fee_decimal) / (number_payment), 2)
                total_service_fee = deducted_service

                ' Continuing that example with a 1% fee amortized: the fee per payment is 120 / 12
                ' = 10, so the instalment is 1,250. The opening balance is 12,000 + 2,880 + 120 =
                ' 15,000. Without the fee, the instalment is 1,240 and the balance 14,880.
                If ringroute = True Then
                    amort = Math.Round(PrincipalSimple + InterestComputation + deducted_service, 2)
                    balance = Math.Round((principal) + TotalInterest + ((principal * service_fee_decimal)), 2)
                Else
                    amort = Math.Round(PrincipalSimple + InterestComputation, 2)
                    balance = Math.Round((principal) + TotalInterest, 2)
                End If
                ' These strings go to the loan row's addon and deducted columns and mark which
                ' interest mode built the schedule.
                addon = "1"
                deducted = "0"


                DeductedPrincipal = amort
                DeductedInterestService = PrincipalSimple


                deducted_interest = InterestComputation

                If ringroute = False Then deducted_service = 0
            End If

            ' The total loan amount equals the opening balance: principal, plus add-on interest,
            ' plus the fee when it is amortized.
            total_loan_amount = balance


            ' The pay_order 0 row holds only the opening balance on the grant date; its amount,
            ' interest and principal are zero, and the instalment rows count down from this
            ' balance.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", balance)
            cmd.ExecuteNonQuery()

            semi_monthly_first = False


            ' A first-payment day up to the 15th makes the first semi-monthly date the 15th; a
            ' later day makes it the month end. The flag flips after every instalment, so dates
            ' alternate between the two.
            If payment_day <= 15 Then
                semi_monthly_first = True
            End If

            semi_second_date = "15"
            ' "31" fails IsDateMdy in shorter months, which triggers the fallback to the 1st of the
            ' month, an optional month forward, and then one day back.
            semi_monthly_second_date = "31"
            ' True only on the first pass. This keeps the first 15th in the starting month, while
            ' every later 15th is one month after the month-end date before it.
            semi_first = True

            ' With zero payments the body never runs. No instalment rows are written and the loan
            ' row is untouched, yet the opening row is still committed.
            For numPay = 1 To number_payment


                ' The last instalment has its own branch so it can absorb rounding and write the
                ' loan summary before leaving the loop.
                If numPay = number_payment Then
                    ' With a single payment the due date stays the picker date in every mode.
                    If number_payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                first_payment = first_payment.AddDays(1)
                            Case "MONTHLY"
                                ' Example: from 31 January, AddMonths gives 28 February, and
                                ' "02-31" fails, so the month end is used. On the next pass
                                ' AddMonths gives 28 March, and "03-31" is valid, so the day
                                ' returns to 31.
                                first_payment = first_payment.AddMonths(1)
                                ' The date is built as month-day-year text and read so whatever
                                ' the regional format.
                                semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & payment_day & "-" & Year(first_payment).ToString
                                If Not IsDateMdy(semi_first_date) Then
                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & "01" & "-" & Year(first_payment).ToString

                                    Dim EndDateDate As Date = ToDateMdy(semi_first_date)
                                    EndDateDate = EndDateDate.AddMonths(1)
                                    EndDateDate = EndDateDate.AddDays(-1)
                                    first_payment = EndDateDate

                                Else
                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & payment_day & "-" & Year(first_payment).ToString
                                    first_payment = ToDateMdy(semi_first_date)
                                End If

                            Case "WEEKLY"
                                first_payment = first_payment.AddDays(7)
                            Case "SEMI-MONTHLY"


                                ' Example from 10 March: the passes give 15 March, 31 March, 15
                                ' April, 30 April and so on. After the first pass, the 15th case
                                ' adds a month because first_payment then sits on the previous
                                ' month end.
                                If semi_monthly_first = True Then
                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & semi_second_date & "-" & Year(first_payment).ToString
                                    Dim second_SemiMont As Date = ToDateMdy(semi_first_date)
                                    If semi_first = False Then 'first time to calculate second payment
                                        second_SemiMont = second_SemiMont.AddMonths(1)
                                    End If
                                    first_payment = second_SemiMont
                                Else

                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & semi_monthly_second_date & "-" & Year(first_payment).ToString
                                    If Not IsDateMdy(semi_first_date) Then
                                        semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & "01" & "-" & Year(first_payment).ToString


                                        Dim EndDateDate As Date = ToDateMdy(semi_first_date)
                                        EndDateDate = EndDateDate.AddMonths(1)
                                        EndDateDate = EndDateDate.AddDays(-1)
                                        first_payment = EndDateDate

                                    Else

                                        semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & semi_monthly_second_date & "-" & Year(first_payment).ToString
                                        Dim EndDateDate As Date = ToDateMdy(semi_first_date)
                                        first_payment = EndDateDate

                                    End If




                                End If

                            Case "QUARTERLY"
                                first_payment = first_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                first_payment = first_payment.AddMonths(6)
                            Case "ANNUAL"
                                first_payment = first_payment.AddMonths(12)
                            Case "LUMPSUM"
                                ' The date moves by terms days, using whatever value terms holds
                                ' after the interest step.
                                first_payment = first_payment.AddDays(terms)

                        End Select
                    End If


                    If ringroute = True Then
                        ' The final principal becomes whatever remains after interest and fee,
                        ' driving the balance to zero and absorbing rounding. For example, 10,000
                        ' over 3 payments with no interest is paid as 3,333.33 twice, leaving
                        ' 3,333.34 as the last principal.
                        PrincipalSimple = Math.Round(PrincipalSimple - (PrincipalSimple + InterestComputation + deducted_service - balance), 2)
                        balance = Math.Round(balance - PrincipalSimple - InterestComputation - deducted_service, 2)

                        amort = Math.Round((PrincipalSimple + InterestComputation + deducted_service), 2)
                    Else
                        ' The same closing adjustment, with no fee in the instalment.
                        PrincipalSimple = Math.Round(PrincipalSimple - (PrincipalSimple + InterestComputation - balance), 2)
                        balance = Math.Round(balance - PrincipalSimple - InterestComputation, 2)
                        amort = Math.Round(PrincipalSimple + InterestComputation, 2)
                    End If

                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", numPay)
                    cmd.Parameters.AddWithValue("@date_payment", Format(first_payment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", amort)
                    cmd.Parameters.AddWithValue("@service", deducted_service)
                    cmd.Parameters.AddWithValue("@interest", InterestComputation)
                    cmd.Parameters.AddWithValue("@principal", PrincipalSimple)
                    cmd.Parameters.AddWithValue("@balance", balance)
                    cmd.ExecuteNonQuery()

                    ' Maturity is the date of the last instalment.
                    date_maturity = first_payment

                    ' The loan summary is written only here. Its amortization is the regular
                    ' instalment, not the rounding-adjusted final amount now held in amort.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                    cmd.Parameters.AddWithValue("@amortization", DeductedPrincipal)
                    cmd.Parameters.AddWithValue("@principal", DeductedInterestService)
                    cmd.Parameters.AddWithValue("@interest", deducted_interest)
                    cmd.Parameters.AddWithValue("@service_fee", deducted_service)
                    cmd.Parameters.AddWithValue("@maturity", Format(date_maturity, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", addon)
                    cmd.Parameters.AddWithValue("@deducted", deducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()


                    ' Exit For skips the flag toggles below, which no longer matter once the last
                    ' row is written.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For

                Else
                    ' Regular instalments keep the picker date on the first pass, except in
                    ' SEMI-MONTHLY, where even the first moves to the next 15th or month end.
                    If numPay > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                first_payment = first_payment.AddDays(1)
                            Case "MONTHLY"
                                ' Same day-of-month re-anchoring as the final-instalment branch
                                ' above.
                                first_payment = first_payment.AddMonths(1)
                                semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & payment_day & "-" & Year(first_payment).ToString
                                If Not IsDateMdy(semi_first_date) Then
                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & "01" & "-" & Year(first_payment).ToString

                                    Dim EndDateDate As Date = ToDateMdy(semi_first_date)
                                    EndDateDate = EndDateDate.AddMonths(1)
                                    EndDateDate = EndDateDate.AddDays(-1)
                                    first_payment = EndDateDate

                                Else
                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & payment_day & "-" & Year(first_payment).ToString
                                    first_payment = ToDateMdy(semi_first_date)
                                End If

                            Case "WEEKLY"
                                first_payment = first_payment.AddDays(7)
                            Case "SEMI-MONTHLY"

                                If semi_monthly_first = True Then
                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & semi_second_date & "-" & Year(first_payment).ToString
                                    Dim second_SemiMont As Date = ToDateMdy(semi_first_date)
                                    If semi_first = False Then 'first time to calculate second payment
                                        second_SemiMont = second_SemiMont.AddMonths(1)
                                    End If
                                    first_payment = second_SemiMont
                                Else

                                    semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & semi_monthly_second_date & "-" & Year(first_payment).ToString
                                    If Not IsDateMdy(semi_first_date) Then
                                        semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & "01" & "-" & Year(first_payment).ToString


                                        Dim EndDateDate As Date = ToDateMdy(semi_first_date)
                                        EndDateDate = EndDateDate.AddMonths(1)
                                        EndDateDate = EndDateDate.AddDays(-1)
                                        first_payment = EndDateDate
                                    Else

                                        semi_first_date = Microsoft.VisualBasic.Right("00" & Month(first_payment).ToString, 2) & "-" & semi_monthly_second_date & "-" & Year(first_payment).ToString
                                        Dim EndDateDate As Date = ToDateMdy(semi_first_date)
                                        first_payment = EndDateDate

                                    End If

                                End If
                            Case "QUARTERLY"
                                first_payment = first_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                first_payment = first_payment.AddMonths(6)
                            Case "ANNUAL"
                                first_payment = first_payment.AddMonths(12)
                            Case "LUMPSUM"
                                first_payment = first_payment.AddDays(terms)

                        End Select
                    End If


                    ' deducted_service is already zero when the fee is not amortized, so one
                    ' formula serves both cases. Each row's balance is the previous balance minus
                    ' this instalment.
                    amort = Math.Round(PrincipalSimple + InterestComputation + deducted_service, 2)
                    balance = Math.Round(balance - PrincipalSimple - InterestComputation - deducted_service, 2)

                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", numPay)
                    cmd.Parameters.AddWithValue("@date_payment", Format(first_payment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", amort)
                    cmd.Parameters.AddWithValue("@service", deducted_service)
                    cmd.Parameters.AddWithValue("@interest", InterestComputation)
                    cmd.Parameters.AddWithValue("@principal", PrincipalSimple)
                    cmd.Parameters.AddWithValue("@balance", balance)


                    cmd.ExecuteNonQuery()
                End If

                ' Flipped on every pass whatever the mode; only SEMI-MONTHLY reads it.
                If semi_monthly_first = True Then
                    semi_monthly_first = False

                Else
                    semi_monthly_first = True
                End If

                If semi_first = True Then semi_first = False


            Next

            ' Cleared so COMMIT carries none of the last insert's parameters.
            cmd.Parameters.Clear()
            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()


            ' Called after COMMIT, so it runs once the schedule rows are committed.
            Call FillData_Amortization()

            ' After the loop, amort holds the final rounding-adjusted instalment, so this field
            ' can differ by cents from the amortization stored on the loan row.
            Me.TextBoxAmortization.Text = FormatNumber(amort, 2, True, True)
            Me.TextBoxPrincipal.Text = FormatNumber(DeductedInterestService, 2, True, True)
            Me.TextBoxInterest.Text = FormatNumber(deducted_interest, 2, True, True)
            Me.TextBoxServiceFee.Text = FormatNumber(deducted_service, 2, True, True)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, True, True)
            ' first_payment is the last instalment's date here, matching the maturity written to
            ' the loan row.
            Me.DateTimePickerMaturityDate.Value = first_payment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' A failing rollback is ignored, so the user sees the original error instead of one
            ' from the rollback.
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
            Catch
            End Try

            MsgBox(ex.Message)
        Finally
            ' Runs on success and failure alike, so the wait cursor is always cleared.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
