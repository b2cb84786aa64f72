' Rebuilds a loan's straight amortization schedule from the form's inputs and saves it, with
' summary figures on the loan row, in one database transaction. CalculateAmort_Straight first
' deletes the loan's existing amort rows for the project. It then writes an opening row holding
' the full balance, followed by one row per instalment, stepping the payment date by the chosen
' payment mode. Regular instalments repay equal rounded shares of principal, interest and service
' fee, while the final one absorbs the rounding so the balance ends at zero and also updates the
' loan row. Only after COMMIT are FillData_Amortization called and the summary fields and maturity
' date set; any exception rolls the batch back.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects myConn to be open, and Loan_ID and ProjectID to identify the loan. The loan amount,
    ''' interest rate, service-fee rate, terms and number-of-payments text boxes must hold numbers,
    ''' because they are converted implicitly and a non-numeric entry throws into the Catch.
    ''' </summary>
    Private Sub CalculateAmort_Straight()

        Dim commandDatabase As New MySqlCommand
        Dim Amortization As Double = 0
        Dim DayPayment As Integer = 0

        Dim straight As Boolean
        Dim AddOnComputation As String
        Dim Deducted_Computation As String
        Dim PaymentDate As Date
        Dim StartDate As Date
        Dim FirstPaymentDate As String
        Dim flagS As Boolean
        Dim MaturityDate As Date
        Dim ServiceFee_Perc As Double
        Dim period As Double
        Dim LoanAmount As Double
        Dim NumberPayment As Double
        Dim TotalServiceFee As Double
        Dim ServiceFee_Amortize As Boolean
        Dim AmortizationNonMonthly As Double
        Dim Terms As Double
        Dim LoanAmountOriginal As Double
        Dim BalanceAfterPayment As Double
        Dim InterestPayment As Double
        Dim Rate As Double
        Dim PrincipalPayment As Double
        Dim ServiceFee As Double
        Dim ServiceFee_Day As Double
        Dim TotalInterest As Double
        Dim TotalLoanAmount As Double
        Dim ServiceFee_365 As Double
        Dim EndDateText As String
        Dim dt As DateTime

        Try
            ' Restored in Finally whether the run succeeds or fails.
            Me.Cursor = Cursors.WaitCursor

            StartDate = DateTimePickerDateGranted.Value
            PaymentDate = DateTimePickerFirstPayment.Value
            ' DayPayment is the first payment's day of month. Monthly mode returns to it each
            ' month, and semi-monthly mode uses it to pick which half of the month comes next.
            DayPayment = PaymentDate.Day

            ' Every statement, including START TRANSACTION, COMMIT and ROLLBACK, goes through this
            ' one command on the shared connection, so they all run in the same session
            ' transaction.
            commandDatabase.Connection = myConn

            ' The schedule is rebuilt from scratch, so every existing row for this loan and
            ' project is removed first, inside a transaction that a failure below rolls back.
            commandDatabase.CommandText = "START TRANSACTION"
            commandDatabase.ExecuteNonQuery()
            commandDatabase.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            commandDatabase.Parameters.Clear()
            commandDatabase.Parameters.AddWithValue("@idloan", Loan_ID)
            commandDatabase.Parameters.AddWithValue("@idproject", ProjectID)
            commandDatabase.ExecuteNonQuery()

            ' These text conversions run after the DELETE, so a non-numeric entry throws here and
            ' the Catch rolls the deletion back.
            LoanAmountOriginal = Me.TextBoxLoanAmount.Text
            TotalLoanAmount = 0
            TotalInterest = 0
            InterestPayment = 0
            Rate = System.Math.Round(TextBoxInterestRate.Text / 100, 4)
            PrincipalPayment = 0
            AddOnComputation = ""
            Deducted_Computation = ""
            ' A service-fee rate typed as 2 becomes 0.02 of the loan amount, charged once over the
            ' whole loan.
            ServiceFee_Day = TextBoxServiceFeeRate.Text / 100
            ServiceFee = 0
            ServiceFee_365 = 0
            LoanAmount = TextBoxLoanAmount.Text
            Terms = TextBoxTerms.Text
            NumberPayment = TextBoxNumberPayment.Text
            ServiceFee_Amortize = CheckBoxServiceFeeAmortize.Checked
            ServiceFee_Perc = 0.0
            TotalServiceFee = 0.0
            period = 0.0
            AmortizationNonMonthly = 0.0

            ' Exactly one of the two flags is "1"; both are stored on the loan row during the
            ' final pass.
            If Me.RadioButtonAddOn1.Checked = True Then
                AddOnComputation = "1"
                Deducted_Computation = "0"
            Else
                AddOnComputation = "0"
                Deducted_Computation = "1"
            End If

            ' Equal principal share, rounded to cents. For example, 1000 over 3 payments gives
            ' 333.33, and the final instalment picks up the leftover cent.
            PrincipalPayment = System.Math.Round(LoanAmount / NumberPayment, 2)

            TotalInterest = Compute_TotalInterest()

            InterestPayment = System.Math.Round(TotalInterest / NumberPayment, 2)

            TotalLoanAmount = LoanAmount

            ' In add-on mode the interest is spread over the instalments and added to the amount
            ' owed. Otherwise interest is left out of the schedule, so every row's interest is
            ' zero and TotalLoanAmount stays at the loan amount.
            If RadioButtonAddOn1.Checked = True Then
                TotalLoanAmount = LoanAmount + TotalInterest
            Else
                InterestPayment = 0.0
            End If

            ' ServiceFee is the per-instalment share and ServiceFee_365 is the whole fee. For
            ' example, 10000 at 0.02 over 4 payments gives 50 per instalment and adds 200 to the
            ' total. ServiceFee_Amortize reads the same check box, so the final-instalment branch
            ' agrees with this choice.
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ServiceFee = System.Math.Round(((LoanAmount * ServiceFee_Day) / NumberPayment), 2)
                ServiceFee_365 = System.Math.Round(((LoanAmount * ServiceFee_Day)), 2)
                TotalLoanAmount = TotalLoanAmount + ServiceFee_365
            Else
                ServiceFee = 0
            End If

            ' The running balance starts at everything owed and drops by each full instalment, not
            ' by principal alone.
            BalanceAfterPayment = TotalLoanAmount

            '=========================================================================================================
            'First amortization
            '=========================================================================================================

            commandDatabase.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, " & _
                                          "interest, principal, balance) " & _
                                          "values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            ' Row 0 is the opening row: it is dated on the grant date, has zero amounts, and
            ' carries the full TotalLoanAmount as its balance.
            commandDatabase.Parameters.Clear()
            commandDatabase.Parameters.AddWithValue("@idproject", ProjectID)
            commandDatabase.Parameters.AddWithValue("@idloan", Loan_ID)
            commandDatabase.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            commandDatabase.Parameters.AddWithValue("@balance", TotalLoanAmount)
            commandDatabase.ExecuteNonQuery()


            '=========================================================================================================
            'Next amortization
            '=========================================================================================================


            straight = False
            ' Semi-monthly dates alternate between the 15th and the month's last day. A first
            ' payment on day 1 to 15 makes the next date the month-end, while day 16 or later
            ' makes it the 15th. straight is flipped after every row.
            If DayPayment <= 15 Then
                straight = True
            End If

            ' Fixed semi-monthly days, held as text and converted with CInt where they are used.
            FirstPaymentDate = "15"
            EndDateText = "31"
            flagS = True

            ' The last pass takes the first branch and leaves by Exit For, so the shared code
            ' after End If runs only for earlier instalments. With NumberPayment of zero the body
            ' never runs and the loan row is not updated.
            For i As Integer = 1 To NumberPayment

                '--------------------------------------------------------------------
                'validation for date
                '--------------------------------------------------------------------
                If i = NumberPayment Then
                    ' A one-payment loan keeps the first payment date as both its only payment
                    ' date and its maturity date.
                    If NumberPayment > 1 Then
                        Select Case Me.ComboBoxModePayment.Text
                            Case "DAILY"
                                PaymentDate = PaymentDate.AddDays(1)
                            Case "MONTHLY"
                                ' AddMonths clamps to the month's last day, so the day is then
                                ' reset to DayPayment where the month allows it. For example, from
                                ' Jan 31 the next date is Feb 28, and March returns to Mar 31
                                ' rather than Mar 28.
                                PaymentDate = PaymentDate.AddMonths(1)

                                ' This checks whether DayPayment exists in the new month. Every
                                ' date in this method is built from year, month and day.
                                If CInt(DayPayment) > Date.DaysInMonth(PaymentDate.Year, PaymentDate.Month) Then
                                    ' Last day of the month: the 1st, plus one month, minus one
                                    ' day.
                                    Dim FirstDayText As Date = New Date(PaymentDate.Year, PaymentDate.Month, 1)

                                    dt = FirstDayText
                                    dt = dt.AddMonths(1)
                                    dt = dt.AddDays(-1)
                                    PaymentDate = dt
                                Else
                                    PaymentDate = New Date(PaymentDate.Year, PaymentDate.Month, CInt(DayPayment))
                                End If
                            Case "WEEKLY"
                                PaymentDate = PaymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Because of the flip at the end of each pass, straight is True
                                ' here when the previous date was in the month's second half, so
                                ' the date moves to the 15th of the following month. flagS is True
                                ' only during the first pass, when no date is advanced, so the
                                ' month step is always taken here.
                                If straight = True Then
                                    dt = New Date(PaymentDate.Year, PaymentDate.Month, CInt(FirstPaymentDate))
                                    If flagS = False Then
                                        dt = dt.AddMonths(1)
                                    End If
                                    PaymentDate = dt
                                Else
                                    ' Otherwise the date moves to the last day of its own month:
                                    ' day 31 where the month has it, or else the day before the
                                    ' next month's 1st. For example, from Feb 15 in a 28-day
                                    ' February the result is Feb 28.
                                    If CInt(EndDateText) > Date.DaysInMonth(PaymentDate.Year, PaymentDate.Month) Then
                                        Dim FirstDayText As Date = New Date(PaymentDate.Year, PaymentDate.Month, 1)

                                        dt = FirstDayText

                                        If flagS = False Then
                                            dt = dt.AddMonths(1)
                                        End If

                                        dt = dt.AddDays(-1)
                                        PaymentDate = dt
                                    Else
                                        dt = New Date(PaymentDate.Year, PaymentDate.Month, CInt(EndDateText))
                                        PaymentDate = dt
                                    End If
                                End If
                            Case "QUARTERLY"
                                PaymentDate = PaymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                PaymentDate = PaymentDate.AddMonths(6)
                            Case "ANNUAL"
                                PaymentDate = PaymentDate.AddMonths(12)
                            Case "LUMPSUM"
                                ' Steps by Terms days; a single-payment loan never reaches this,
                                ' since row 1 keeps the first payment date.
                                PaymentDate = PaymentDate.AddDays(Terms)
                        End Select
                    End If


                    If ServiceFee_Amortize = True Then
                        ' The final principal is set so that this row clears the balance exactly;
                        ' it reduces to the balance less interest and fee. For example, 10000
                        ' add-on with 600 interest and a 200 fee over 4 payments gives rows of
                        ' 2500 + 150 + 50, leaving 2700 before the last row, so the final
                        ' principal is 2500 and the balance ends at 0. With 1000 over 3 and no
                        ' interest, the final principal is 333.34.
                        PrincipalPayment = System.Math.Round(PrincipalPayment - (PrincipalPayment + InterestPayment + ServiceFee - BalanceAfterPayment), 2)
                        BalanceAfterPayment = System.Math.Round(BalanceAfterPayment - PrincipalPayment - InterestPayment - ServiceFee, 2)
                        Amortization = System.Math.Round(PrincipalPayment + InterestPayment + ServiceFee, 2)
                    Else
                        ' Same as above without the fee term, since ServiceFee is already zero in
                        ' this case.
                        PrincipalPayment = System.Math.Round(PrincipalPayment - (PrincipalPayment + InterestPayment - BalanceAfterPayment), 2)
                        BalanceAfterPayment = System.Math.Round(BalanceAfterPayment - PrincipalPayment - InterestPayment, 2)
                        Amortization = System.Math.Round(PrincipalPayment + InterestPayment, 2)
                    End If


                    commandDatabase.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, " & _
                                                     "interest, principal, balance) " & _
                                                     "values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, " & _
                                                     "@interest, @principal, @balance)"
                    commandDatabase.Parameters.Clear()
                    commandDatabase.Parameters.AddWithValue("@idproject", ProjectID)
                    commandDatabase.Parameters.AddWithValue("@idloan", Loan_ID)
                    commandDatabase.Parameters.AddWithValue("@pay_order", i)
                    commandDatabase.Parameters.AddWithValue("@date_payment", Format(PaymentDate, "yyyy-MM-dd"))
                    commandDatabase.Parameters.AddWithValue("@amount", Amortization)
                    commandDatabase.Parameters.AddWithValue("@service", ServiceFee)
                    commandDatabase.Parameters.AddWithValue("@interest", InterestPayment)
                    commandDatabase.Parameters.AddWithValue("@principal", PrincipalPayment)
                    commandDatabase.Parameters.AddWithValue("@balance", BalanceAfterPayment)
                    commandDatabase.ExecuteNonQuery()


                    MaturityDate = PaymentDate

                    ' Runs only once, on the final pass, so the amortization, principal, interest
                    ' and service fee on the loan row come from the final instalment. That
                    ' principal can differ by rounding cents from the other rows. The update
                    ' matches on idloan alone.
                    commandDatabase.CommandText = "UPDATE loan l " & _
                                            "SET l.total_loan_amount=@total_loan_amount" & _
                                            ", l.amortization=@amortization" & _
                                            ", l.principal=@principal" & _
                                            ", l.interest=@interest" & _
                                            ", l.service_fee=@service_fee" & _
                                            ", l.maturity=@maturity" & _
                                            ", l.addon=@addon" & _
                                            ", l.deducted=@deducted " & _
                                            "WHERE l.idloan= @idloan"
                    commandDatabase.Parameters.Clear()
                    commandDatabase.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    commandDatabase.Parameters.AddWithValue("@amortization", Amortization)
                    commandDatabase.Parameters.AddWithValue("@principal", PrincipalPayment)
                    commandDatabase.Parameters.AddWithValue("@interest", InterestPayment)
                    commandDatabase.Parameters.AddWithValue("@service_fee", ServiceFee)
                    commandDatabase.Parameters.AddWithValue("@maturity", Format(MaturityDate, "yyyy-MM-dd"))
                    commandDatabase.Parameters.AddWithValue("@addon", AddOnComputation)
                    commandDatabase.Parameters.AddWithValue("@deducted", Deducted_Computation)
                    commandDatabase.Parameters.AddWithValue("@idloan", Loan_ID)
                    commandDatabase.ExecuteNonQuery()

                    ' For a modally shown form, this closes the form once control returns, after
                    ' the commit, refresh and message below have run.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' Row 1 keeps the first payment date; each later row advances from the
                    ' previous row's date.
                    If i > 1 Then
                        Select Case Me.ComboBoxModePayment.Text
                            Case "DAILY"
                                PaymentDate = PaymentDate.AddDays(1)
                            Case "MONTHLY"
                                PaymentDate = PaymentDate.AddMonths(1)

                                ' This uses the same day check and last-day fallback as the
                                ' final-instalment branch, so the two copies must be kept in step.
                                If CInt(DayPayment) > Date.DaysInMonth(PaymentDate.Year, PaymentDate.Month) Then
                                    Dim FirstDayText As Date = New Date(PaymentDate.Year, PaymentDate.Month, 1)

                                    dt = FirstDayText
                                    dt = dt.AddMonths(1)
                                    dt = dt.AddDays(-1)
                                    PaymentDate = dt
                                Else
                                    PaymentDate = New Date(PaymentDate.Year, PaymentDate.Month, CInt(DayPayment))
                                End If
                            Case "WEEKLY"
                                PaymentDate = PaymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If straight = True Then
                                    dt = New Date(PaymentDate.Year, PaymentDate.Month, CInt(FirstPaymentDate))
                                    If flagS = False Then
                                        dt = dt.AddMonths(1)
                                    End If
                                    PaymentDate = dt
                                Else
                                    If CInt(EndDateText) > Date.DaysInMonth(PaymentDate.Year, PaymentDate.Month) Then
                                        Dim FirstDayText As Date = New Date(PaymentDate.Year, PaymentDate.Month, 1)

                                        dt = FirstDayText
                                        If flagS = False Then
                                            dt = dt.AddMonths(1)
                                        End If
                                        dt = dt.AddDays(-1)
                                        PaymentDate = dt
                                    Else
                                        dt = New Date(PaymentDate.Year, PaymentDate.Month, CInt(EndDateText))
                                        PaymentDate = dt
                                    End If
                                End If
                            Case "QUARTERLY"
                                PaymentDate = PaymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                PaymentDate = PaymentDate.AddMonths(6)
                            Case "ANNUAL"
                                PaymentDate = PaymentDate.AddMonths(12)
                            Case "LUMPSUM"
                                PaymentDate = PaymentDate.AddDays(Terms)
                        End Select
                    End If
                End If

                ' Regular instalment with fixed principal, interest and fee shares. The balance
                ' drops by the whole amount, so for example 10800 less 2700 leaves 8100.
                Amortization = System.Math.Round(PrincipalPayment + InterestPayment + ServiceFee, 2)
                BalanceAfterPayment = System.Math.Round(BalanceAfterPayment - PrincipalPayment - InterestPayment - ServiceFee, 2)

                commandDatabase.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, " & _
                                         "interest, principal, balance) " & _
                                         "values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, " & _
                                         "@interest, @principal, @balance)"
                commandDatabase.Parameters.Clear()
                commandDatabase.Parameters.AddWithValue("@idproject", ProjectID)
                commandDatabase.Parameters.AddWithValue("@idloan", Loan_ID)
                commandDatabase.Parameters.AddWithValue("@pay_order", i)
                commandDatabase.Parameters.AddWithValue("@date_payment", Format(PaymentDate, "yyyy-MM-dd"))
                commandDatabase.Parameters.AddWithValue("@amount", Amortization)
                commandDatabase.Parameters.AddWithValue("@service", ServiceFee)
                commandDatabase.Parameters.AddWithValue("@interest", InterestPayment)
                commandDatabase.Parameters.AddWithValue("@principal", PrincipalPayment)
                commandDatabase.Parameters.AddWithValue("@balance", BalanceAfterPayment)
                commandDatabase.ExecuteNonQuery()

                ' Flips the semi-monthly half for the next date.
                If straight = True Then
                    straight = False
                Else
                    straight = True
                End If

                ' flagS is cleared after the first row and is never set again.
                If flagS = True Then
                    flagS = False
                End If

            Next
            ' This ends the transaction started above. An exception earlier in the method skips
            ' it and rolls back instead.
            commandDatabase.CommandText = "COMMIT"
            commandDatabase.Parameters.Clear()
            commandDatabase.ExecuteNonQuery()

            ' Called only after COMMIT has succeeded.
            FillData_Amortization()

            '--------------------------------------------------------------------
            'show to text box
            '--------------------------------------------------------------------
            TextBoxAmortization.Text = FormatNumber(Amortization, 2, TriState.True, TriState.True)
            ' Like the loan row, these fields show the final instalment's values, which were set
            ' in the Exit For pass.
            TextBoxPrincipal.Text = FormatNumber(PrincipalPayment, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(InterestPayment, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(ServiceFee, 2, TriState.True, TriState.True)

            TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, TriState.True, TriState.True)

            ' Same date as MaturityDate; with no instalments it stays at the first payment date.
            DateTimePickerMaturityDate.Value = PaymentDate

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' The empty inner Catch keeps a failing ROLLBACK from replacing the original error,
            ' which is shown next.
            Try
                commandDatabase.Parameters.Clear()
                commandDatabase.CommandText = "ROLLBACK"
                commandDatabase.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed; the shared connection is not closed here.
            commandDatabase.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
