' Rebuilds a loan's straight amortization schedule in the amort table from the form's inputs, then
' writes the summary back to the loan row, all inside one MySQL transaction on the shared myConn
' connection. CalculateAmort_Straight_ORIG2 first deletes the loan's existing rows and works out a
' fixed per-payment principal, interest and service fee under one of two interest modes. It then
' inserts a balance-only row 0 and one row per payment, moving each due date on according to
' ComboBoxModePayment. The final payment absorbs the rounding so the balance ends at zero, and
' only that iteration updates the loan table. After COMMIT the form's totals and maturity date are
' refreshed; any exception rolls back instead.
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the class members myConn, Loan_ID, ProjectID, interest_type and terms_type. The method
    ''' never opens or closes myConn, so the connection has to be open already.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORIG2()
        ' Day of month of the first payment. Each monthly step resets to this day, so a date
        ' clipped to a short month returns to it in later months.
        Dim dayOfAmortizationDue As Integer = 0
        ' Declared before Try so that Catch can send ROLLBACK, and Finally can dispose it, on the
        ' same command and connection.
        Dim myCmd As New MySqlCommand
        Dim TotalAmount As Double = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim DateGranted As Date = DateTimePickerDateGranted.Value
            Dim DateFirstPayment As Date = DateTimePickerFirstPayment.Value
            dayOfAmortizationDue = DateFirstPayment.Day
            myCmd.Connection = myConn
            ' The transaction is begun with plain SQL, so every statement up to COMMIT, or the
            ' ROLLBACK in Catch, has to go through this myCmd on myConn.
            myCmd.CommandText = "START TRANSACTION"
            myCmd.ExecuteNonQuery()

            ' The loan's old rows are removed first, so a rerun replaces the schedule instead of
            ' appending to it. If any later step throws, the rollback restores them.
            myCmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue("@idloan", Loan_ID)
            myCmd.Parameters.AddWithValue("@idproject", ProjectID)

            myCmd.ExecuteNonQuery()

            ' These CDbl calls run after the DELETE, so non-numeric text throws and the Catch
            ' undoes the delete. dblTotalLoanAmount later becomes the running balance: it starts
            ' as the total owed and every payment row reduces it.
            Dim dblTotalLoanAmount As Double = CDbl(TextBoxLoanAmount.Text)
            Dim TotalLoanAmount As Double = 0
            Dim TotalLoanAmount_For_Ins_Interest As Double = 0
            Dim Total_Interest As Double = 0
            ' The percent rate becomes a fraction rounded to four places, e.g. 1.23456 gives
            ' 0.0123. The service fee rate below is not rounded.
            Dim InterestRate As Double = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            Dim Total_Principal As Double = 0
            Dim addon As String = ""
            Dim deducted As String = ""
            Dim ServiceFeeRate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            Dim ServiceFee As Double = 0

            Dim dblLoanAmount1 As Double
            Dim terms_value As Double
            Dim payment_value As Double
            Dim variable_IsServiceDeducted As Boolean

            dblLoanAmount1 = CDbl(TextBoxLoanAmount.Text)
            terms_value = CDbl(TextBoxTerms.Text)   'NUMBER OF TIMES TO PAY THIS TERMS PERIODS
            ' Number of payment rows and divisor of every per-payment amount. With 0 the loop
            ' never runs: only row 0 is written, the loan row is not updated, and the transaction
            ' still commits.
            payment_value = CDbl(TextBoxNumberPayment.Text)
            variable_IsServiceDeducted = CheckBoxServiceFeeAmortize.Checked

            Dim Amortization As Double = 0
            Dim LoanPrincipal As Double = 0
            Dim LoanInterest As Double = 0
            Dim service_fee As Double = 0

            ' Deducted in advance: no interest goes into any payment, since Total_Interest is 0.
            ' The per-payment interest is only reported through LoanInterest in the loan row and
            ' the textbox.
            If RadioButtonDeductedInAdvance1.Checked = True Then


                ' The interest total depends on the mode. DAILY and LUMPSUM treat terms as days of
                ' a 360-day year with the rate scaled by 12, e.g. 10,000 at 0.02 over 30 days
                ' gives 10000*0.02*12*30/360 = 200. A mode that is not listed leaves it at 0.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * 12 * (terms_value / 360)
                    Case "MONTHLY"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * terms_value
                    Case "WEEKLY"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * terms_value
                    Case "SEMI-MONTHLY"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * terms_value
                    Case "QUARTERLY"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * terms_value * 12
                    Case "SEMI-ANNUAL"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * terms_value * 12
                    Case "ANNUAL"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * terms_value * 12
                    Case "LUMPSUM"
                        TotalLoanAmount_For_Ins_Interest = dblLoanAmount1 * InterestRate * 12 * (terms_value / 360)
                End Select

                Total_Interest = 0
                ' E.g. 10,000 over 12 payments gives 833.33; the final payment picks up the
                ' rounding leftover.
                Total_Principal = Math.Round(dblLoanAmount1 / CDbl(TextBoxNumberPayment.Text), 2)
                TotalAmount = Math.Round(Total_Principal + Total_Interest, 2)
                addon = "0"
                deducted = "1"

                Amortization = TotalAmount
                LoanPrincipal = Total_Principal
                LoanInterest = Math.Round(TotalLoanAmount_For_Ins_Interest / payment_value, 2)
                ServiceFee = Math.Round(dblLoanAmount1 * ServiceFeeRate / payment_value, 2)
                service_fee = ServiceFee
                ' With the fee amortized, the balance starts at loan plus fee and the reported
                ' amortization includes the fee, e.g. 10,000 at 1% gives 10,100 and 833.33 + 8.33
                ' = 841.66. Otherwise the balance stays the bare loan amount.
                If variable_IsServiceDeducted = True Then
                    dblTotalLoanAmount = Math.Round(dblLoanAmount1 + dblLoanAmount1 * ServiceFeeRate, 2)
                    Amortization = Math.Round(Total_Principal + ServiceFee, 2)
                End If


                ' Zeroing ServiceFee keeps the fee out of every payment row, every balance step
                ' and the loan row's service_fee column.
                If variable_IsServiceDeducted = False Then
                    ServiceFee = 0
                End If


            Else

                ' Add-on: the interest is spread over the payments and added to the balance. With
                ' interest_type YEAR the rate is annual and the terms are converted to years;
                ' otherwise the rate is applied once per term.
                If interest_type = "YEAR" Then
                    ' A terms_type that is not listed leaves the interest at 0.
                    Select Case terms_type
                        Case "YEAR"
                            TotalLoanAmount_For_Ins_Interest = Math.Round(dblLoanAmount1 * InterestRate * terms_value, 2)
                        Case "MONTH"
                            ' Months become years rounded to two places, e.g. 18 gives 1.5 and 10
                            ' gives 0.83. terms_value keeps this converted value, which LUMPSUM
                            ' later uses as its day step.
                            terms_value = Math.Round(terms_value / 12, 2)
                            TotalLoanAmount_For_Ins_Interest = Math.Round(dblLoanAmount1 * InterestRate * terms_value, 2)
                        Case "DAY"
                            terms_value = Math.Round(terms_value, 0)
                            ' Days count on a 360-day year, e.g. 90 days at 0.12 on 10,000 gives
                            ' 300.
                            TotalLoanAmount_For_Ins_Interest = Math.Round(dblLoanAmount1 * InterestRate * (terms_value / 360), 2)


                    End Select
                Else
                    TotalLoanAmount_For_Ins_Interest = Math.Round(dblLoanAmount1 * InterestRate * terms_value, 2)
                End If

                ' Example: 10,000 at 0.02 for 12 terms with 12 payments gives interest 2,400, so
                ' 200 per payment. Principal is 833.33, and a 1% fee gives 8.33 per payment.
                Total_Interest = Math.Round(TotalLoanAmount_For_Ins_Interest / payment_value, 2)
                Total_Principal = Math.Round(dblLoanAmount1 / payment_value, 2)
                ServiceFee = Math.Round(dblLoanAmount1 * ServiceFeeRate / payment_value, 2)

                service_fee = ServiceFee

                ' Continuing the example with the fee amortized: each payment is 1041.66, and the
                ' starting balance is 10,000 + 2,400 + 100 = 12,500.
                If variable_IsServiceDeducted = True Then

                    TotalAmount = Math.Round(Total_Principal + Total_Interest + ServiceFee, 2)
                    dblTotalLoanAmount = Math.Round(dblLoanAmount1 + TotalLoanAmount_For_Ins_Interest + dblLoanAmount1 * ServiceFeeRate, 2)

                Else
                    TotalAmount = Math.Round(Total_Principal + Total_Interest, 2)
                    dblTotalLoanAmount = Math.Round(dblLoanAmount1 + TotalLoanAmount_For_Ins_Interest, 2)

                End If

                ' Stored in the loan row as the strings "1" and "0", marking add-on rather than
                ' deducted.
                addon = "1"
                deducted = "0"

                Amortization = TotalAmount
                LoanPrincipal = Total_Principal
                LoanInterest = Total_Interest


                If variable_IsServiceDeducted = False Then
                    ServiceFee = 0
                End If

            End If


            ' Snapshot of the starting total, taken before the loop shrinks dblTotalLoanAmount.
            ' The loan row and TextBoxTotalLoanAmount get this value.
            TotalLoanAmount = dblTotalLoanAmount


            ' Row 0 falls on the grant date and carries only the starting balance, with zero
            ' amount, interest and principal and no service value.
            myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue("@idproject", ProjectID)
            myCmd.Parameters.AddWithValue("@idloan", Loan_ID)
            myCmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            myCmd.Parameters.AddWithValue("@balance", dblTotalLoanAmount)


            myCmd.ExecuteNonQuery()
            ' For SEMI-MONTHLY, True means the next date is the 15th. It starts True when the
            ' first payment falls on or before the 15th, and flips after every inserted row.
            Dim bolSpecial As Boolean = False
            If dayOfAmortizationDue <= 15 Then
                bolSpecial = True
            End If

            Dim specialDay As String = "15"
            Dim specialDayEND As String = "31"
            ' Stays True only until the first regular row is written, so the first 15th stays in
            ' the current month.
            Dim bolspecialFirstTerm As Boolean = True

            Dim MaturityDate As Date

            ' The last payment is handled by the branch below, which leaves with Exit For, so the
            ' regular body runs for payments 1 to payment_value − 1.
            For i As Integer = 1 To payment_value

                If i = payment_value Then

                    ' With a single payment the date is not moved, so that payment falls on the
                    ' first payment date. Otherwise the date moves on exactly as in the regular
                    ' step further down.
                    If payment_value > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                DateFirstPayment = DateFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                DateFirstPayment = DateFirstPayment.AddMonths(1)

                                ' Same month step as the regular path: reset to the due day, or
                                ' use the month's last day if IsDateMdy rejects that day.
                                If Not IsDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & dayOfAmortizationDue & "-" & Year(DateFirstPayment).ToString()) Then
                                    Dim strTmp As String
                                    Dim sdatTmp As Date
                                    strTmp = Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-01-" & Year(DateFirstPayment).ToString
                                    sdatTmp = ToDateMdy(strTmp)
                                    sdatTmp = sdatTmp.AddMonths(1)
                                    sdatTmp = sdatTmp.AddDays(-1)

                                    DateFirstPayment = sdatTmp

                                Else
                                    DateFirstPayment = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & dayOfAmortizationDue & "-" & Year(DateFirstPayment).ToString())

                                End If

                            Case "WEEKLY"
                                DateFirstPayment = DateFirstPayment.AddDays(7)
                            ' Here the month-end case adds a month only when bolspecialFirstTerm
                            ' is False. By this point it always is, because the first row cleared
                            ' it.
                            Case "SEMI-MONTHLY"
                                If bolSpecial = True Then


                                    Dim tmpDate As Date

                                    tmpDate = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & specialDay & "-" & Year(DateFirstPayment).ToString())

                                    If bolspecialFirstTerm = False Then
                                        tmpDate = tmpDate.AddMonths(1)
                                    End If

                                    DateFirstPayment = tmpDate

                                Else

                                    If Not IsDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & specialDayEND & "-" & Year(DateFirstPayment).ToString()) Then

                                        Dim dateEND As String = Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-01-" & Year(DateFirstPayment).ToString

                                        Dim tmpDate As Date
                                        tmpDate = ToDateMdy(dateEND)
                                        If bolspecialFirstTerm = False Then
                                            tmpDate = tmpDate.AddMonths(1)
                                        End If

                                        tmpDate = tmpDate.AddDays(-1)
                                        DateFirstPayment = tmpDate

                                    Else

                                        Dim tmpDate As Date
                                        tmpDate = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & specialDayEND & "-" & Year(DateFirstPayment).ToString())
                                        DateFirstPayment = tmpDate

                                    End If

                                End If
                            Case "QUARTERLY"
                                DateFirstPayment = DateFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(12)
                            Case "LUMPSUM"
                                ' Moves on by terms_value days, which the add-on MONTH case may
                                ' already have turned into years.
                                DateFirstPayment = DateFirstPayment.AddDays(terms_value)
                        End Select
                    End If


                    ' The last principal is changed so the payment equals exactly what is left. In
                    ' the example, after 11 payments of 1041.66 the balance is 1041.74, so
                    ' principal becomes 833.33 − (1041.66 − 1041.74) = 833.41. The balance then
                    ' reaches 0 and the amount is 1041.74.
                    If variable_IsServiceDeducted = True Then

                        Total_Principal = Math.Round(Total_Principal - ((Total_Principal + Total_Interest + ServiceFee) - dblTotalLoanAmount), 2)
                        dblTotalLoanAmount = Math.Round(dblTotalLoanAmount - Total_Principal - Total_Interest - ServiceFee, 2)
                        TotalAmount = Math.Round(Total_Principal + Total_Interest + ServiceFee, 2)

                    Else

                        Total_Principal = Math.Round(Total_Principal - ((Total_Principal + Total_Interest) - dblTotalLoanAmount), 2)
                        dblTotalLoanAmount = Math.Round(dblTotalLoanAmount - Total_Principal - Total_Interest, 2)
                        TotalAmount = Math.Round(Total_Principal + Total_Interest, 2)

                    End If

                    myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    myCmd.Parameters.Clear()
                    myCmd.Parameters.AddWithValue("@idproject", ProjectID)
                    myCmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    myCmd.Parameters.AddWithValue("@pay_order", i)
                    myCmd.Parameters.AddWithValue("@date_payment", Format(DateFirstPayment, "yyyy-MM-dd"))
                    myCmd.Parameters.AddWithValue("@amount", TotalAmount)
                    myCmd.Parameters.AddWithValue("@service", ServiceFee)
                    myCmd.Parameters.AddWithValue("@interest", Total_Interest)
                    myCmd.Parameters.AddWithValue("@principal", Total_Principal)
                    myCmd.Parameters.AddWithValue("@balance", dblTotalLoanAmount)
                    myCmd.ExecuteNonQuery()


                    ' The maturity is the date of the last payment row.
                    MaturityDate = DateFirstPayment
                    ' The loan row is updated only here, using values worked out before the loop.
                    ' Amortization, principal and interest are the regular per-payment figures,
                    ' not the adjusted last payment, and total_loan_amount is the snapshot.
                    myCmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount," & _
                                        " l.amortization=@amortization," & _
                                        " l.principal=@principal," & _
                                        " l.interest=@interest," & _
                                        " l.service_fee=@service_fee," & _
                                        " l.maturity=@maturity," & _
                                        " l.addon=@addon," & _
                                        " l.deducted=@deducted" & _
                                        " WHERE l.idloan= @idloan"
                    myCmd.Parameters.Clear()
                    myCmd.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    myCmd.Parameters.AddWithValue("@amortization", Amortization)
                    myCmd.Parameters.AddWithValue("@principal", LoanPrincipal)
                    myCmd.Parameters.AddWithValue("@interest", LoanInterest)
                    myCmd.Parameters.AddWithValue("@service_fee", ServiceFee)
                    myCmd.Parameters.AddWithValue("@maturity", Format(MaturityDate, "yyyy-MM-dd"))
                    myCmd.Parameters.AddWithValue("@addon", addon)
                    myCmd.Parameters.AddWithValue("@deducted", deducted)
                    myCmd.Parameters.AddWithValue("@idloan", Loan_ID)

                    myCmd.ExecuteNonQuery()


                    ' This is set before COMMIT and the form refresh, which still run after Exit
                    ' For.
                    Me.DialogResult = Windows.Forms.DialogResult.OK


                    Exit For

                End If

                ' The first row keeps DateFirstPayment as picked, except under SEMI-MONTHLY, where
                ' it snaps at once to the 15th or the month end. Each later row moves on from the
                ' previous row's date.
                If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then

                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            DateFirstPayment = DateFirstPayment.AddDays(1)
                        Case "MONTHLY"
                            DateFirstPayment = DateFirstPayment.AddMonths(1)

                            ' After moving a month, the day is reset to the original due day; if
                            ' IsDateMdy rejects it, the month's last day is used. E.g. with the
                            ' due day on Jan 31 in 2023, the next dates are Feb 28, then Mar 28
                            ' reset to Mar 31.
                            If Not IsDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & dayOfAmortizationDue & "-" & Year(DateFirstPayment).ToString()) Then
                                Dim strTmp As String
                                Dim sdatTmp As Date
                                ' These MM-dd-yyyy strings are read month first whatever the
                                ' regional format.
                                strTmp = Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-01-" & Year(DateFirstPayment).ToString
                                sdatTmp = ToDateMdy(strTmp)
                                sdatTmp = sdatTmp.AddMonths(1)
                                sdatTmp = sdatTmp.AddDays(-1)

                                DateFirstPayment = sdatTmp

                            Else
                                DateFirstPayment = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & dayOfAmortizationDue & "-" & Year(DateFirstPayment).ToString())

                            End If

                        Case "WEEKLY"
                            DateFirstPayment = DateFirstPayment.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' The 15th falls in the current month for the first row, otherwise in
                            ' the next month, because the previous row was a month end. E.g. a
                            ' first payment on Jan 10 gives Jan 15, Jan 31, Feb 15, Feb 28 (2023),
                            ' Mar 15.
                            If bolSpecial = True Then


                                Dim tmpDate As Date

                                tmpDate = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & specialDay & "-" & Year(DateFirstPayment).ToString())

                                If bolspecialFirstTerm = False Then
                                    tmpDate = tmpDate.AddMonths(1)
                                End If

                                DateFirstPayment = tmpDate

                            Else


                                ' A month without a 31st ends on its last day: its 1st, moved a
                                ' month on, minus one day, e.g. the 30th in a 30-day month.
                                If Not IsDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & specialDayEND & "-" & Year(DateFirstPayment).ToString()) Then
                                    Dim dateEND As String = Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-01-" & Year(DateFirstPayment).ToString

                                    Dim tmpDate As Date
                                    tmpDate = ToDateMdy(dateEND)
                                    tmpDate = tmpDate.AddMonths(1)

                                    tmpDate = tmpDate.AddDays(-1)
                                    DateFirstPayment = tmpDate
                                Else

                                    ' The month end stays in the current month, since the previous
                                    ' row was that month's 15th.
                                    Dim tmpDate As Date
                                    tmpDate = ToDateMdy(Strings.Right("00" & Month(DateFirstPayment).ToString(), 2) & "-" & specialDayEND & "-" & Year(DateFirstPayment).ToString())

                                    DateFirstPayment = tmpDate
                                End If


                            End If
                        Case "QUARTERLY"
                            DateFirstPayment = DateFirstPayment.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            DateFirstPayment = DateFirstPayment.AddMonths(6)
                        Case "ANNUAL"
                            DateFirstPayment = DateFirstPayment.AddMonths(12)
                        Case "LUMPSUM"
                            DateFirstPayment = DateFirstPayment.AddDays(terms_value)
                    End Select
                End If

                ' Every regular row has the same amount, and the balance drops by the full
                ' payment. ServiceFee is 0 unless the fee is amortized, so adding it changes
                ' nothing otherwise.
                TotalAmount = Math.Round(Total_Principal + Total_Interest + ServiceFee, 2)
                dblTotalLoanAmount = Math.Round(dblTotalLoanAmount - Total_Principal - Total_Interest - ServiceFee, 2)
                myCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                myCmd.Parameters.Clear()
                myCmd.Parameters.AddWithValue("@idproject", ProjectID)
                myCmd.Parameters.AddWithValue("@idloan", Loan_ID)
                myCmd.Parameters.AddWithValue("@pay_order", i)
                myCmd.Parameters.AddWithValue("@date_payment", Format(DateFirstPayment, "yyyy-MM-dd"))
                myCmd.Parameters.AddWithValue("@amount", TotalAmount)
                myCmd.Parameters.AddWithValue("@service", ServiceFee)
                myCmd.Parameters.AddWithValue("@interest", Total_Interest)
                myCmd.Parameters.AddWithValue("@principal", Total_Principal)
                myCmd.Parameters.AddWithValue("@balance", dblTotalLoanAmount)
                myCmd.ExecuteNonQuery()


                ' Flips after every row in every mode, but only SEMI-MONTHLY reads it.
                If bolSpecial = True Then
                    bolSpecial = False
                Else
                    bolSpecial = True
                End If

                If bolspecialFirstTerm = True Then
                    bolspecialFirstTerm = False
                End If

            Next

            myCmd.Parameters.Clear()
            ' COMMIT makes the delete, row 0, the payment rows and the loan update permanent
            ' together.
            myCmd.CommandText = "COMMIT"
            myCmd.ExecuteNonQuery()

            ' This runs only after COMMIT succeeds. The textboxes show the regular-payment
            ' figures, and the service fee shows 0 when the fee is not amortized.
            FillData_Amortization()
            TextBoxAmortization.Text = FormatNumber(Amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(LoanPrincipal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(LoanInterest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(ServiceFee, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' After Exit For, DateFirstPayment equals MaturityDate; with zero payments it stays
            ' the picked first payment date.
            DateTimePickerMaturityDate.Value = DateFirstPayment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' The rollback has its own Try, so a failure there is ignored and the original error
            ' message is still shown.
            Try
                myCmd.CommandText = "ROLLBACK"
                myCmd.Parameters.Clear()
                myCmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on both paths: disposes the command and restores the cursor, while myConn is
            ' left open.
            myCmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
