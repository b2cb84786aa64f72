' Builds a straight amortization schedule for the current loan from the form's inputs, stores it
' in the amort table, and writes the summary figures back to the loan row and the form. All inputs
' are parsed first. Then, inside one transaction on myConn, the old amort rows for Loan_ID and
' ProjectID are deleted, a pay_order 0 row records the opening balance, and one row is inserted
' per payment, with dates stepped by the payment mode. Deducted-in-advance loans carry no interest
' in the installments, while add-on loans spread the interest across them. The last row absorbs
' rounding and also triggers the loan update; any exception rolls back and is shown.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    Private Sub CalculateAmort_Straight_ORIG2()
        ' One command object carries every statement, including START TRANSACTION, COMMIT and
        ' ROLLBACK. The plain-text transaction only groups the writes because every statement runs
        ' on the same connection. The Finally block disposes it.
        Dim xp As New MySqlCommand
        Dim Amortization_New As Double = 0
        Dim pay_date As Integer = 0
        Try
            ' The wait cursor is restored in the Finally block, so it is reset whether the
            ' schedule succeeds or fails.
            Me.Cursor = Cursors.WaitCursor
            Dim TotalLoanAmount As Double
            Dim LoanAmount As Double
            Dim Total_Interest As Double
            Dim Principal, Interest As Double
            Dim PayInterval As Double
            Dim noPayments As Double
            Dim Deducted_In_Advance As Double
            Dim Interest_Rate As Double
            Dim maturityDate As Date
            Dim dateGranted As Date
            Dim firstPayment As Date
            Dim addOn As String
            Dim deducted As String
            Dim TotalPrincipal As Double = 0
            Dim TotalInterest As Double = 0
            Dim Total_Interest_NEW As Double = 0
            Dim Total_ServiceFee As Double = 0
            Dim Service_Fee_Rate As Double
            Dim isAmortizeServiceFee As Boolean
            Dim periodic_servicefee As Double


            dateGranted = Me.DateTimePickerDateGranted.Value
            firstPayment = Me.DateTimePickerFirstPayment.Value
            ' The day of the chosen first payment is kept apart so monthly rows can return to it
            ' after a short month. For example, Jan 31 gives Feb 28 and then Mar 31, not Mar 28.
            ' It also picks the semi-monthly starting half.
            pay_date = firstPayment.Day
            ' myConn must already be open; otherwise ExecuteNonQuery throws and the Catch block
            ' reports it.
            xp.Connection = myConn

            LoanAmount = CType(Me.TextBoxLoanAmount.Text, Double)
            TotalLoanAmount = 0
            Total_Interest_NEW = 0
            Interest = 0
            ' The percent is turned into a fraction rounded to four places. For example, 2.5 gives
            ' 0.025 and 1.234567 gives 0.0123.
            Interest_Rate = Math.Round(CType(Me.TextBoxInterestRate.Text, Double) / 100, 4)
            Principal = 0
            addOn = ""
            deducted = ""
            ' Unlike the interest rate, the service fee rate is not rounded.
            Service_Fee_Rate = CType(Me.TextBoxServiceFeeRate.Text, Double) / 100
            Total_ServiceFee = 0

            ' noPayments is parsed from the loan amount box. It is the base amount in every
            ' interest and fee formula below, while LoanAmount is later overwritten to become the
            ' opening balance.
            noPayments = CType(Me.TextBoxLoanAmount.Text, Double)
            PayInterval = CType(Me.TextBoxTerms.Text, Double)
            ' Deducted_In_Advance comes from the number-of-payments box. It is the divisor for
            ' per-period figures and the loop count. CType throws on non-numeric text before the
            ' transaction starts, so bad input changes no rows.
            Deducted_In_Advance = CType(Me.TextBoxNumberPayment.Text, Double)
            isAmortizeServiceFee = Me.CheckBoxServiceFeeAmortize.Checked
            TotalPrincipal = 0
            TotalInterest = 0
            Total_Interest = 0
            periodic_servicefee = 0

            ' Everything from here to COMMIT is one unit. A failure in any insert or update undoes
            ' the delete as well, so the earlier schedule survives.
            xp.CommandText = "START TRANSACTION"
            xp.ExecuteNonQuery()
            ' Old rows are removed first so a rerun replaces the schedule instead of adding
            ' duplicate pay_order rows. This runs after all input is parsed.
            xp.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            xp.Parameters.Clear()
            xp.Parameters.AddWithValue("@idloan", Loan_ID)
            xp.Parameters.AddWithValue("@idproject", ProjectID)
            xp.ExecuteNonQuery()

            ' In the deducted-in-advance branch, the interest is computed only to report it on the
            ' loan row. The installments hold principal and, optionally, the service fee, but zero
            ' interest.
            If RadioButtonDeductedInAdvance1.Checked = True Then

                Select Case ComboBoxModePayment.Text
                    Case "DAILY" 'For modepayment as daily only...
                        ' The rate is scaled by 12 and the term is taken as days over a 360-day
                        ' year. For example, 10000 at 2 percent for 90 days gives 10000 × 0.02 ×
                        ' 12 × 0.25 = 600.
                        Total_Interest_NEW = (noPayments * Interest_Rate * 12) * (PayInterval / 360)
                    Case "MONTHLY"
                        Total_Interest_NEW = noPayments * Interest_Rate * PayInterval
                    Case "WEEKLY" 'Added 20180129
                        Total_Interest_NEW = noPayments * Interest_Rate * PayInterval
                    Case "SEMI-MONTHLY" 'Added 20180129
                        Total_Interest_NEW = noPayments * Interest_Rate * PayInterval
                    Case "QUARTERLY" 'Added 20180122
                        ' QUARTERLY, SEMI-ANNUAL and ANNUAL all multiply by 12 as well. For
                        ' example, 10000 at 2 percent with terms 1 gives 2400. Any mode text not
                        ' listed leaves the total at 0.
                        Total_Interest_NEW = noPayments * Interest_Rate * PayInterval * 12
                    Case "SEMI-ANNUAL" 'Added 20180122
                        Total_Interest_NEW = noPayments * Interest_Rate * PayInterval * 12
                    Case "ANNUAL" 'Added 20180122
                        Total_Interest_NEW = noPayments * Interest_Rate * PayInterval * 12
                    Case "LUMPSUM" 'Added 20180122
                        Total_Interest_NEW = (noPayments * Interest_Rate * 12) * (PayInterval / 360)
                End Select

                ' Interest is forced to zero so that each installment below is principal only.
                Interest = 0

                ' The per-period principal is rounded to cents. The rounding difference is settled
                ' in the final row.
                Principal = Math.Round(noPayments / CType(Me.TextBoxNumberPayment.Text, Double), 2)
                Amortization_New = Math.Round(Principal + Interest, 2)

                addOn = "0"
                deducted = "1"

                ' TotalPrincipal holds the per-period installment and TotalInterest holds the
                ' per-period principal. These go to the loan row's amortization and principal
                ' columns and to the text boxes after COMMIT.
                TotalPrincipal = Amortization_New
                TotalInterest = Principal
                ' The loan row's interest column receives the total interest split per period. For
                ' example, 600 over 6 payments gives 100.
                Total_Interest = Math.Round(Total_Interest_NEW / Deducted_In_Advance, 2)
                ' The service fee per period is the whole fee divided by the payment count. For
                ' example, 10000 at 3 percent over 6 payments gives 50.
                Total_ServiceFee = Math.Round(noPayments * Service_Fee_Rate / Deducted_In_Advance, 2)


                'SERVICE FEE
                periodic_servicefee = Total_ServiceFee
                'end of servicefee

                If isAmortizeServiceFee = False Then ' << ADDED 20180822
                    ' With the fee not amortized, zeroing it keeps it out of every row and out of
                    ' the loan row's service_fee column. periodic_servicefee keeps the per-period
                    ' value.
                    Total_ServiceFee = 0
                Else
                    ' When the fee is amortized, the opening balance includes the whole fee, and
                    ' each installment becomes principal plus the per-period fee.
                    LoanAmount = Math.Round(noPayments + (noPayments * Service_Fee_Rate), 2)
                    TotalPrincipal = Math.Round(Principal + Total_ServiceFee, 2)
                End If

            Else


                'Added condition conversion to days in interest type base is per year. 20180110
                If interest_type = "YEAR" Then
                    ' interest_type and terms_type are form-level values set elsewhere. If
                    ' terms_type matches none of these cases, Total_Interest_NEW stays 0.
                    Select Case terms_type
                        Case "YEAR"
                            Total_Interest_NEW = Math.Round(noPayments * Interest_Rate * PayInterval, 2)
                        Case "MONTH"
                            ' Months are turned into years, so 18 gives 1.5 and 10 gives 0.8333.
                            PayInterval = PayInterval / 12
                            Total_Interest_NEW = Math.Round(noPayments * Interest_Rate * PayInterval, 2)
                        Case "DAY"
                            ' A day count is rounded to whole days and taken over a 360-day year.
                            ' For example, 10000 at 12 percent for 90 days gives 300. PayInterval
                            ' keeps any converted value for the rest of the method, including the
                            ' LUMPSUM date step.
                            PayInterval = Math.Round(PayInterval, 0)
                            Total_Interest_NEW = Math.Round(noPayments * Interest_Rate * (PayInterval / 360), 2)
                    End Select

                Else
                    ' With a per-period rate, interest is simple: amount × rate × terms. For
                    ' example, 1000 at 2 percent for 3 terms gives 60.
                    Total_Interest_NEW = Math.Round(noPayments * Interest_Rate * PayInterval, 2)
                End If

                ' Interest is spread evenly, so each row carries the same rounded share. For
                ' example, 60 over 3 payments gives 20.
                Interest = Math.Round(Total_Interest_NEW / Deducted_In_Advance, 2)

                ' For example, 1000 over 3 payments gives 333.33 per row. The missing cent is
                ' added in the final row.
                Principal = Math.Round(noPayments / Deducted_In_Advance, 2)

                'SERVICE FEE
                Total_ServiceFee = Math.Round(noPayments * Service_Fee_Rate / Deducted_In_Advance, 2)
                periodic_servicefee = Total_ServiceFee

                If isAmortizeServiceFee = True Then
                    Amortization_New = Math.Round(Principal + Interest + Total_ServiceFee, 2)

                    ' The opening balance is principal plus all interest plus the whole fee. Each
                    ' row then subtracts one installment from it.
                    LoanAmount = Math.Round(noPayments + Total_Interest_NEW + (noPayments * Service_Fee_Rate), 2)
                Else
                    Amortization_New = Math.Round(Principal + Interest, 2)
                    ' For example, 1000 + 60 gives an opening balance of 1060 with installments of
                    ' 353.33.
                    LoanAmount = Math.Round(noPayments + Total_Interest_NEW, 2)
                End If

                ' addOn and deducted are stored as the strings "1" and "0" and are the reverse of
                ' the other branch's values.
                addOn = "1"
                deducted = "0"
                TotalPrincipal = Amortization_New
                TotalInterest = Principal
                Total_Interest = Interest

                If isAmortizeServiceFee = False Then ' << ADDED 20180822
                    Total_ServiceFee = 0
                End If

            End If

            ' The opening balance is captured here because LoanAmount is decremented row by row in
            ' the loop.
            TotalLoanAmount = LoanAmount

            ' Row 0 is dated on the granted date and holds only the opening balance, so the
            ' schedule shows the starting point before any payment.
            xp.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            xp.Parameters.Clear()
            xp.Parameters.AddWithValue("@idproject", ProjectID)
            xp.Parameters.AddWithValue("@idloan", Loan_ID)
            xp.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            xp.Parameters.AddWithValue("@balance", LoanAmount)
            xp.ExecuteNonQuery()

            Dim isUpdated As Boolean = False

            ' A first payment on or before the 15th starts the semi-monthly cycle on the 15th. A
            ' later day starts it on the month end.
            If pay_date <= 15 Then
                isUpdated = True
            End If

            ' moneySksk and moneySksk2 are the two semi-monthly day strings, 15 and 31. A 31 that
            ' is invalid for a month falls back to that month's last day.
            Dim moneySksk As String = "15"
            Dim moneySksk2 As String = "31"
            ' isFirstLoop stops the first semi-monthly 15th from jumping ahead a month. After the
            ' first row it stays False.
            Dim isFirstLoop As Boolean = True

            For i As Integer = 1 To CType(Deducted_In_Advance, Integer)
                ' The pass where i equals the payment count writes the closing row and the loan
                ' update. Rows before it take the Else branch.
                If i = Deducted_In_Advance Then
                    ' With a single payment, the date stays on the chosen first payment. With
                    ' more, this pass advances the date once more, just as the earlier rows did.
                    If Deducted_In_Advance > 1 Then

                        Select Case ComboBoxModePayment.Text
                            Case "DAILY" 'for model payment as daily
                                firstPayment = firstPayment.AddDays(1)
                            Case "MONTHLY"
                                firstPayment = firstPayment.AddMonths(1)
                                Dim asd As String = Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + pay_date.ToString() + "-" + Year(firstPayment).ToString()
                                ' IsDateMdy rejects a day that the month does not have, such as
                                ' 02-31. In that case the first of the month plus one month minus
                                ' one day gives the month's last day.
                                If Not IsDateMdy(asd) Then

                                    Dim korek As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + "01" + "-" + Year(firstPayment).ToString())
                                    korek = korek.AddMonths(1)
                                    korek = korek.AddDays(-1)
                                    firstPayment = korek
                                Else
                                    firstPayment = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + pay_date.ToString() + "-" + Year(firstPayment).ToString())

                                End If

                            Case "WEEKLY" 'Added 20180516 - change to 7 days instead of days parse to codes 2018-01-28 00:26:36
                                firstPayment = firstPayment.AddDays(7)
                            Case "SEMI-MONTHLY" 'added 20180516

                                If isUpdated Then
                                    ' When this row falls on the 15th, it takes the 15th of the
                                    ' month after the previous row, which was a month end. For
                                    ' example, after Jan 31 it gives Feb 15.
                                    Dim holder_semi_Monthly As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + moneySksk + "-" + Year(firstPayment).ToString())

                                    If isFirstLoop = False Then

                                        holder_semi_Monthly = holder_semi_Monthly.AddMonths(1)

                                    End If

                                    firstPayment = holder_semi_Monthly

                                Else
                                    Dim asd As String = Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + moneySksk2 + "-" + Year(firstPayment).ToString()

                                    If Not IsDateMdy(asd) Then

                                        ' By this final pass isFirstLoop is already False, because
                                        ' at least one earlier row ran. So this yields the last
                                        ' day of the previous row's month.
                                        Dim holder_semi_Monthly As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + "01" + "-" + Year(firstPayment).ToString())

                                        If isFirstLoop = False Then

                                            holder_semi_Monthly = holder_semi_Monthly.AddMonths(1)

                                        End If
                                        holder_semi_Monthly = holder_semi_Monthly.AddDays(-1)

                                        firstPayment = holder_semi_Monthly
                                    Else
                                        Dim holder_semi_Monthly As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + moneySksk2 + "-" + Year(firstPayment).ToString())


                                        firstPayment = holder_semi_Monthly
                                    End If

                                End If


                            Case "QUARTERLY" 'Added 20180514
                                firstPayment = firstPayment.AddMonths(3) '3 months
                            Case "SEMI-ANNUAL" 'Added 20180514
                                firstPayment = firstPayment.AddMonths(6) '6 months
                            Case "ANNUAL" 'Added 20180514
                                firstPayment = firstPayment.AddMonths(12) '12 months
                            Case "LUMPSUM" 'Added 20180514
                                ' LUMPSUM steps by PayInterval days, using any conversion made to
                                ' it in the interest step.
                                firstPayment = firstPayment.AddDays(PayInterval) 'noOfDays
                        End Select

                    End If

                    If isAmortizeServiceFee = True Then
                        ' Principal becomes the remaining balance minus interest and fee, so the
                        ' balance below reaches zero and rounding is absorbed. For example, a
                        ' remaining 353.34 with interest 20 gives principal 333.34 and an amount
                        ' of 353.34.
                        Principal = Math.Round(Principal - (Principal + Interest + Total_ServiceFee - LoanAmount), 2)
                        LoanAmount = Math.Round(LoanAmount - Principal - Interest - Total_ServiceFee, 2)
                        Amortization_New = Math.Round(Principal + Interest + Total_ServiceFee, 2)
                    Else
                        ' This is the same closing adjustment without the fee. The last amount can
                        ' differ by a few cents from the regular installment.
                        Principal = Math.Round(Principal - (Principal + Interest - LoanAmount), 2)
                        LoanAmount = Math.Round(LoanAmount - Principal - Interest, 2)
                        Amortization_New = Math.Round(Principal + Interest, 2)
                    End If

                    xp.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    xp.Parameters.Clear()
                    xp.Parameters.AddWithValue("@idproject", ProjectID)
                    xp.Parameters.AddWithValue("@idloan", Loan_ID)
                    xp.Parameters.AddWithValue("@pay_order", i)
                    xp.Parameters.AddWithValue("@date_payment", Format(firstPayment, "yyyy-MM-dd"))
                    xp.Parameters.AddWithValue("@amount", Amortization_New)
                    xp.Parameters.AddWithValue("@service", Total_ServiceFee)
                    xp.Parameters.AddWithValue("@interest", Interest)
                    xp.Parameters.AddWithValue("@principal", Principal)
                    xp.Parameters.AddWithValue("@balance", LoanAmount)
                    xp.ExecuteNonQuery()

                    'UPDATE LOAN TABLE
                    maturityDate = firstPayment
                    ' The loan row is written only in this final pass. Its maturity date is the
                    ' last row's date.
                    xp.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    xp.Parameters.Clear()
                    xp.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    ' The amortization and principal columns take the per-period installment and
                    ' the per-period principal, not the totals.
                    xp.Parameters.AddWithValue("@amortization", TotalPrincipal)
                    xp.Parameters.AddWithValue("@principal", TotalInterest)
                    xp.Parameters.AddWithValue("@interest", Total_Interest)
                    xp.Parameters.AddWithValue("@service_fee", Total_ServiceFee)
                    xp.Parameters.AddWithValue("@maturity", Format(maturityDate, "yyyy-MM-dd"))
                    xp.Parameters.AddWithValue("@addon", addOn)
                    xp.Parameters.AddWithValue("@deducted", deducted)
                    xp.Parameters.AddWithValue("@idloan", Loan_ID)
                    xp.ExecuteNonQuery()

                    ' This marks the form's result as OK. A form shown with ShowDialog closes once
                    ' this handler returns.
                    DialogResult = DialogResult.OK

                    ' Leaving here skips the semi-monthly flag toggling, which no later row needs.
                    Exit For
                Else

                    ' The first row keeps the picked first-payment date and later rows advance
                    ' from it. Semi-monthly rows always move to the 15th or the month end.
                    If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY" 'for model payment as daily
                                firstPayment = firstPayment.AddDays(1)
                            Case "MONTHLY"
                                firstPayment = firstPayment.AddMonths(1)
                                'Added IsDate()
                                Dim asd As String = Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + pay_date.ToString() + "-" + Year(firstPayment).ToString()
                                If Not IsDateMdy(asd) Then
                                    Dim korek As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + "01" + "-" + Year(firstPayment).ToString())
                                    korek = korek.AddMonths(1)
                                    korek = korek.AddDays(-1)
                                    firstPayment = korek

                                Else
                                    firstPayment = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + pay_date.ToString() + "-" + Year(firstPayment).ToString())
                                End If
                            Case "WEEKLY" 'Added 20180516 - change to 7 days instead of days parse to codes 2018-01-28 00:26:36
                                firstPayment = firstPayment.AddDays(7)
                            Case "SEMI-MONTHLY" 'added 20180516

                                If isUpdated Then
                                    ' This 15th falls in the month of the previous row's date,
                                    ' moved one month ahead after the first row. For example, the
                                    ' rows run Jan 15, Jan 31, Feb 15, Feb 28.
                                    Dim holder_semi_Monthly As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + moneySksk + "-" + Year(firstPayment).ToString())

                                    If isFirstLoop = False Then

                                        holder_semi_Monthly = holder_semi_Monthly.AddMonths(1)

                                    End If

                                    firstPayment = holder_semi_Monthly

                                Else
                                    Dim asd As String = Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + moneySksk2 + "-" + Year(firstPayment).ToString()

                                    If Not IsDateMdy(asd) Then

                                        ' This branch always adds a month and subtracts a day,
                                        ' giving the last day of the current month. For example,
                                        ' Feb 15 leads to Feb 28.
                                        Dim holder_semi_Monthly As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + "01" + "-" + Year(firstPayment).ToString())

                                        holder_semi_Monthly = holder_semi_Monthly.AddMonths(1)
                                        holder_semi_Monthly = holder_semi_Monthly.AddDays(-1)

                                        firstPayment = holder_semi_Monthly
                                    Else
                                        Dim holder_semi_Monthly As Date = ToDateMdy(Strings.Right("00" + Month(firstPayment).ToString(), 2) + "-" + moneySksk2 + "-" + Year(firstPayment).ToString())


                                        firstPayment = holder_semi_Monthly
                                    End If

                                End If


                            Case "QUARTERLY" 'Added 20180514
                                firstPayment = firstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL" 'Added 20180514
                                firstPayment = firstPayment.AddMonths(6)
                            Case "ANNUAL" 'Added 20180514
                                firstPayment = firstPayment.AddMonths(12)
                            Case "LUMPSUM" 'Added 20180514
                                firstPayment = firstPayment.AddDays(PayInterval) 'noOfDays
                        End Select
                    End If

                    ' Total_ServiceFee is already zero when the fee is not amortized, so one
                    ' formula fits both cases.
                    Amortization_New = Math.Round(Principal + Interest + Total_ServiceFee, 2)
                    ' The running balance drops by one full installment. For example, 1060 gives
                    ' 706.67 and then 353.34 before the closing row.
                    LoanAmount = Math.Round(LoanAmount - Principal - Interest - Total_ServiceFee, 2)

                    xp.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    xp.Parameters.Clear()
                    xp.Parameters.AddWithValue("@idproject", ProjectID)
                    xp.Parameters.AddWithValue("@idloan", Loan_ID)
                    xp.Parameters.AddWithValue("@pay_order", i)
                    xp.Parameters.AddWithValue("@date_payment", Format(firstPayment, "yyyy-MM-dd"))
                    xp.Parameters.AddWithValue("@amount", Amortization_New)
                    xp.Parameters.AddWithValue("@service", Total_ServiceFee)
                    xp.Parameters.AddWithValue("@interest", Interest)
                    xp.Parameters.AddWithValue("@principal", Principal)
                    xp.Parameters.AddWithValue("@balance", LoanAmount)
                    xp.ExecuteNonQuery()

                    ' The flag flips after each row, which makes SEMI-MONTHLY alternate between
                    ' the 15th and the month end. Other modes ignore it.
                    If isUpdated = True Then
                        isUpdated = False
                    Else
                        isUpdated = True
                    End If

                    If isFirstLoop = True Then
                        isFirstLoop = False
                    End If

                End If

            Next

            ' COMMIT is reached only if every insert and the loan update succeeded.
            xp.CommandText = "COMMIT"
            xp.Parameters.Clear()
            xp.ExecuteNonQuery()
            ' FillData_Amortization runs only after a successful commit.
            FillData_Amortization()

            ' Amortization_New now holds the closing row's amount, which may differ from the
            ' regular installment by the rounding absorbed there.
            Me.TextBoxAmortization.Text = FormatNumber(Amortization_New, 2, True, True)
            Me.TextBoxPrincipal.Text = FormatNumber(TotalInterest, 2, True, True)
            Me.TextBoxInterest.Text = FormatNumber(Total_Interest, 2, True, True)
            Me.TextBoxServiceFee.Text = FormatNumber(Total_ServiceFee, 2, True, True)

            Me.TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, True, True)
            ' After the loop, firstPayment holds the last row's date, which matches the maturity
            ' stored on the loan.
            Me.DateTimePickerMaturityDate.Value = firstPayment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' The ROLLBACK has its own Try so that a failure while rolling back is swallowed and
            ' the original error is still shown.
            Try
                xp.CommandText = "ROLLBACK"
                xp.Parameters.Clear()
                xp.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            xp.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
