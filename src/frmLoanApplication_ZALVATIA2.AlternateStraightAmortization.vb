' Rebuilds the straight-line payment schedule of the current loan in the amort table and rewrites
' the loan's header figures, all inside one transaction on the shared connection myConn. The loan
' amount, rate, terms, number of payments, service-fee rate, payment mode and interest option on
' the form drive the figures. The method clears the old rows, writes an opening row at the grant
' date, then one row per payment with a fixed principal, interest and fee, and the last row takes
' up the rounding so the balance reaches zero. Only that last iteration updates the loan row; then
' the transaction is committed, FillData_Amortization is called and the summary boxes and maturity
' picker are filled, while any exception rolls the work back and shows its message.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs myConn open and Loan_ID, ProjectID, interest_type and terms_type set before it runs;
    ''' the text boxes are converted implicitly, so non-numeric text raises an exception that is
    ''' handled by the Catch below.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORIG2()
        ' One command object is reused for every statement, with its parameters cleared before
        ' each; it is disposed in Finally.
        Dim c As MySqlCommand = New MySqlCommand
        Dim amortization As Double = 0.00
        Dim first_day_month As Integer = 0
        Try

            Cursor = Cursors.WaitCursor
            Dim dategranted As Date = DateTimePickerDateGranted.Value
            Dim firstpayment As Date = DateTimePickerFirstPayment.Value
            ' The first payment's day of month is kept so MONTHLY dates can return to it after a
            ' short month, e.g. 31 Jan gives 28 Feb and then 31 Mar rather than 28 Mar.
            first_day_month = firstpayment.Day

            c.Connection = myConn

            ' The transaction is opened with plain SQL on the shared connection, so the delete and
            ' every insert and update stay pending until COMMIT or ROLLBACK; bad input converted
            ' further down still rolls the delete back.
            c.CommandText = "START TRANSACTION"
            c.ExecuteNonQuery()

            ' Old rows for this loan and project go first so that rerunning replaces the schedule
            ' instead of adding to it.
            c.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            c.Parameters.Clear()
            c.Parameters.AddWithValue("@idloan", Loan_ID)
            c.Parameters.AddWithValue("@idproject", ProjectID)
            c.ExecuteNonQuery()
            Dim total_loan_amount As Double = TextBoxLoanAmount.Text
            Dim total_loan As Double = 0.00
            Dim interest_rate As Double = 0.00
            ' The entered percentage becomes a fraction rounded to four places, e.g. 2.5 gives
            ' 0.025; both interest branches use it.
            Dim addon_int As Double = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            Dim deducted_int As Double = 0.00
            Dim addon As String = ""
            Dim deducted As String = ""
            Dim total_service_fee As Double = 0.00
            ' Service-fee percentage as a fraction of the loan amount; the fee is spread evenly
            ' over the payments further down.
            Dim amortzero As Double = CDbl(TextBoxServiceFeeRate.Text) / 100


            Dim principal_amount As Double = 0.00

            Dim loanamount As Double = TextBoxLoanAmount.Text

            Dim a_terms As Double = TextBoxTerms.Text
            Dim a_no_payment As Double = TextBoxNumberPayment.Text
            Dim a_sf_added As Boolean = CheckBoxServiceFeeAmortize.Checked

            Dim my_amortization As Double = 0.00
            Dim my_principal As Double = 0.00
            Dim my_interest As Double = 0.00
            Dim my_sf_amount As Double = 0.00

            ' Interest deducted in advance: the total is worked out for the header, but the
            ' schedule rows carry zero interest, so each row repays principal plus, if amortized,
            ' the fee.
            If RadioButtonDeductedInAdvance1.Checked = True Then
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        ' DAILY and LUMPSUM scale twelve times the rate by terms over a 360-day
                        ' year, e.g. loan 10000, rate 3 and terms 90 give 10000*0.03*12*0.25 =
                        ' 900. A mode outside this list leaves deducted_int at zero.
                        deducted_int = loanamount * addon_int * 12 * (a_terms / 360)   'total deducted int
                    Case "MONTHLY"
                        deducted_int = loanamount * addon_int * a_terms   'total deducted int
                    Case "WEEKLY"
                        deducted_int = loanamount * addon_int * a_terms   'total deducted int
                    Case "SEMI-MONTHLY"
                        deducted_int = loanamount * addon_int * a_terms   'total deducted int
                    Case "QUARTERLY"
                        ' QUARTERLY, SEMI-ANNUAL and ANNUAL multiply the terms by 12 as well.
                        deducted_int = loanamount * addon_int * a_terms * 12  'total deducted int
                    Case "SEMI-ANNUAL"
                        deducted_int = loanamount * addon_int * a_terms * 12  'total deducted int
                    Case "ANNUAL"
                        deducted_int = loanamount * addon_int * a_terms * 12  'total deducted int
                    Case "LUMPSUM"
                        deducted_int = loanamount * addon_int * 12 * (a_terms / 360)   'total deducted int
                End Select

                ' Trace: loan 10000, rate 2, MONTHLY, 6 terms and 6 payments give deducted_int
                ' 1200, principal 1666.67 per row and header interest 200; without an amortized
                ' fee the opening balance is just 10000.
                interest_rate = 0.00                   'rate per payment
                principal_amount = Math.Round(loanamount / CDbl(TextBoxNumberPayment.Text), 2)  'principal amount
                amortization = Math.Round(principal_amount + interest_rate, 2)  'amortization
                addon = "0"
                deducted = "1"

                my_amortization = amortization
                my_principal = principal_amount
                ' Header interest is the deducted total spread per payment, though the rows
                ' themselves carry none.
                my_interest = Math.Round((deducted_int / a_no_payment), 2)
                my_sf_amount = Math.Round(((loanamount * amortzero) / a_no_payment), 2)
                total_service_fee = my_sf_amount

                ' my_sf_amount is zeroed so the rows and the header show no service fee when it is
                ' not amortized. An amortized fee is in the opening balance and in each payment.
                If a_sf_added = False Then my_sf_amount = 0
                ' The opening balance gains the whole fee only when it is amortized; the deducted
                ' interest is not part of it in this branch.
                If a_sf_added = True Then total_loan_amount = Math.Round(loanamount + (loanamount * amortzero), 2)
                ' my_amortization feeds only the header; the rows compute their own amount from
                ' principal, interest and fee.
                If a_sf_added = True Then my_amortization = Math.Round(amortization + my_sf_amount, 2)
            Else

                ' A yearly rate over YEAR, MONTH or DAY terms; any other rate is per term unit.
                If interest_type = "YEAR" Then
                    ' A terms_type other than YEAR, MONTH or DAY leaves deducted_int at zero.
                    Select Case terms_type
                        Case "YEAR"
                            deducted_int = Math.Round(loanamount * addon_int * a_terms, 2)
                        Case "MONTH"
                            ' Months become years rounded to two places, e.g. 18 gives 1.5;
                            ' a_terms keeps this value, which is also what LUMPSUM adds as days to
                            ' the dates below.
                            a_terms = Math.Round(a_terms / 12, 2)
                            deducted_int = Math.Round(loanamount * addon_int * a_terms, 2)
                        Case "DAY"
                            a_terms = Math.Round(a_terms, 0)
                            ' DAY terms use a 360-day year, e.g. 10000 at 12 for 90 days gives
                            ' 10000*0.12*0.25 = 300.
                            deducted_int = Math.Round(loanamount * addon_int * (a_terms / 360), 2)
                    End Select

                Else
                    ' Otherwise the rate is applied once per term, e.g. 12000 at 1.5 over 12 terms
                    ' gives 12000*0.015*12 = 2160.
                    deducted_int = Math.Round(loanamount * addon_int * a_terms, 2)
                End If

                ' Interest, principal and fee are each split evenly and rounded per payment; the
                ' rounding difference is settled on the last row.
                interest_rate = Math.Round(deducted_int / a_no_payment, 2)           'rate per payment
                principal_amount = Math.Round(loanamount / a_no_payment, 2)  'principal amount
                my_sf_amount = Math.Round(((loanamount * amortzero) / a_no_payment), 2)
                total_service_fee = my_sf_amount
                If a_sf_added = True Then
                    amortization = Math.Round(principal_amount + interest_rate + my_sf_amount, 2)  'amortization
                    ' Trace continued with 12 payments and an amortized 2% fee: interest 180,
                    ' principal 1000, fee 20, so each payment is 1200 and the opening balance is
                    ' 12000+2160+240 = 14400.
                    total_loan_amount = Math.Round(loanamount + deducted_int + (loanamount * amortzero), 2)
                Else
                    amortization = Math.Round(principal_amount + interest_rate, 2)  'amortization
                    total_loan_amount = Math.Round(loanamount + deducted_int, 2)
                End If
                addon = "1"
                deducted = "0"
                my_amortization = amortization
                my_principal = principal_amount
                my_interest = interest_rate
                If a_sf_added = False Then my_sf_amount = 0
            End If


            ' total_loan keeps the opening balance for the header and the summary box, because
            ' total_loan_amount becomes the running balance in the loop.
            total_loan = total_loan_amount


            ' Row 0 records the grant date and opening balance with zero amounts; its service
            ' column is not set here.
            c.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            c.Parameters.Clear()
            c.Parameters.AddWithValue("@idproject", ProjectID)
            c.Parameters.AddWithValue("@idloan", Loan_ID)
            c.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            c.Parameters.AddWithValue("@balance", total_loan_amount)
            c.ExecuteNonQuery()

            ' Semi-monthly dates alternate between the 15th and the month end; a first payment on
            ' day 15 or earlier starts on the 15th, a later one on the month end.
            Dim bFirst_15th_payment As Boolean = False
            If first_day_month <= 15 Then bFirst_15th_payment = True

            Dim full_30th As String = "15"
            Dim full_last As String = "31"
            ' full_15th is True only until the first row is written; while True, a 15th date stays
            ' in the current month instead of moving to the next.
            Dim full_15th As Boolean = True

            ' Every row after the first moves the date one period on before it is written; the
            ' first keeps the first-payment date (SEMI-MONTHLY moves it to the 15th or month end).
            ' The row for i equal to the number of payments is the last one and also updates the
            ' header.
            For i As Integer = 1 To a_no_payment
                ' The last row is handled apart so its principal can close out the balance; with a
                ' single payment its date stays the first-payment date whatever the mode.
                If i = a_no_payment Then
                    If a_no_payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                firstpayment = firstpayment.AddDays(1)
                            Case "MONTHLY"
                                firstpayment = firstpayment.AddMonths(1)
                                ' If the month has no day first_day_month, the date falls to that
                                ' month's last day, built as the first of the month plus one month
                                ' minus one day.
                                If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString) = False Then  'daytime 31
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                    tempDateFP = tempDateFP.AddMonths(1)
                                    tempDateFP = tempDateFP.AddDays(-1)
                                    firstpayment = tempDateFP
                                Else
                                    firstpayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString)
                                End If

                            Case "WEEKLY"
                                firstpayment = firstpayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If bFirst_15th_payment Then
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_30th & "-" & Year(firstpayment).ToString)
                                    If full_15th = False Then tempDateFP = tempDateFP.AddMonths(1)
                                    firstpayment = tempDateFP
                                Else
                                    If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString) = False Then
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                        If full_15th = False Then tempDateFP = tempDateFP.AddMonths(1)
                                        tempDateFP = tempDateFP.AddDays(-1)
                                        firstpayment = tempDateFP
                                    Else
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString)
                                        firstpayment = tempDateFP
                                    End If
                                End If

                            Case "QUARTERLY"
                                firstpayment = firstpayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                firstpayment = firstpayment.AddMonths(6)
                            Case "ANNUAL"
                                firstpayment = firstpayment.AddMonths(12)
                            Case "LUMPSUM"
                                firstpayment = firstpayment.AddDays(a_terms)
                        End Select
                    End If


                    If a_sf_added = True Then
                        ' The principal is cut by whatever the regular payment would overshoot the
                        ' remaining balance, so the new balance comes to zero; e.g. 10000 over 3
                        ' payments with no interest or fee leaves 3333.34 after two rows of
                        ' 3333.33, and the last principal becomes 3333.33 - (3333.33 - 3333.34) =
                        ' 3333.34.
                        principal_amount = Math.Round(principal_amount - ((principal_amount + interest_rate + my_sf_amount) - total_loan_amount), 2)
                        total_loan_amount = Math.Round((total_loan_amount - principal_amount - interest_rate - my_sf_amount), 2)
                        amortization = Math.Round(principal_amount + interest_rate + my_sf_amount, 2)
                    Else
                        principal_amount = Math.Round(principal_amount - ((principal_amount + interest_rate) - total_loan_amount), 2)
                        total_loan_amount = Math.Round((total_loan_amount - principal_amount - interest_rate), 2)
                        amortization = Math.Round(principal_amount + interest_rate, 2)
                    End If

                    c.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    c.Parameters.Clear()
                    c.Parameters.AddWithValue("@idproject", ProjectID)
                    c.Parameters.AddWithValue("@idloan", Loan_ID)
                    c.Parameters.AddWithValue("@pay_order", i)
                    c.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                    c.Parameters.AddWithValue("@amount", amortization)
                    c.Parameters.AddWithValue("@service", my_sf_amount)
                    c.Parameters.AddWithValue("@interest", interest_rate)
                    c.Parameters.AddWithValue("@principal", principal_amount)
                    c.Parameters.AddWithValue("@balance", total_loan_amount)
                    c.ExecuteNonQuery()

                    Dim maturity As Date = firstpayment

                    ' Header figures come from the per-payment values set before the loop, not
                    ' from this adjusted last row; service_fee is zero unless the fee is
                    ' amortized, and maturity is the last payment date.
                    c.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    c.Parameters.Clear()
                    c.Parameters.AddWithValue("@total_loan_amount", total_loan)
                    c.Parameters.AddWithValue("@amortization", CDbl(my_amortization))
                    c.Parameters.AddWithValue("@principal", CDbl(my_principal))
                    c.Parameters.AddWithValue("@interest", CDbl(my_interest))
                    c.Parameters.AddWithValue("@service_fee", my_sf_amount)
                    c.Parameters.AddWithValue("@maturity", Format(maturity, "yyyy-MM-dd"))
                    c.Parameters.AddWithValue("@addon", addon)
                    c.Parameters.AddWithValue("@deducted", deducted)
                    c.Parameters.AddWithValue("@idloan", Loan_ID)
                    c.ExecuteNonQuery()
                    ' The OK result is set only when this final row is reached; with zero payments
                    ' the loop never runs, so neither the header nor the result changes, though
                    ' the delete and row 0 are still committed.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves it
                    ' to the 15th or the month end.
                    If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                firstpayment = firstpayment.AddDays(1)
                            Case "MONTHLY"
                                firstpayment = firstpayment.AddMonths(1)

                                If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString) = False Then  'daytime 31
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                    tempDateFP = tempDateFP.AddMonths(1)
                                    tempDateFP = tempDateFP.AddDays(-1)
                                    firstpayment = tempDateFP
                                Else
                                    firstpayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString)
                                End If
                            Case "WEEKLY"
                                firstpayment = firstpayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Trace from a first payment on 10 Jan: 15 Jan, 31 Jan, 15 Feb,
                                ' then the end of February, because where the 31st is rejected the
                                ' month end is taken as the first of the month plus one month
                                ' minus one day.
                                If bFirst_15th_payment Then
                                    ' After the first row a 15th date is moved into the month
                                    ' after the previous month-end date.
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_30th & "-" & Year(firstpayment).ToString)
                                    If full_15th = False Then tempDateFP = tempDateFP.AddMonths(1)
                                    firstpayment = tempDateFP
                                Else
                                    If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString) = False Then
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                        tempDateFP = tempDateFP.AddMonths(1)
                                        tempDateFP = tempDateFP.AddDays(-1)
                                        firstpayment = tempDateFP
                                    Else
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString)
                                        firstpayment = tempDateFP
                                    End If
                                End If
                            Case "QUARTERLY"
                                firstpayment = firstpayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                firstpayment = firstpayment.AddMonths(6)
                            Case "ANNUAL"
                                firstpayment = firstpayment.AddMonths(12)
                            Case "LUMPSUM"
                                firstpayment = firstpayment.AddDays(a_terms)
                        End Select
                    End If

                    ' Rows before the last share one amount; my_sf_amount is already zero when the
                    ' fee is not amortized, so it adds nothing then.
                    amortization = Math.Round(principal_amount + interest_rate + my_sf_amount, 2)
                    total_loan_amount = Math.Round(total_loan_amount - principal_amount - interest_rate - my_sf_amount, 2)
                    c.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    c.Parameters.Clear()
                    c.Parameters.AddWithValue("@idproject", ProjectID)
                    c.Parameters.AddWithValue("@idloan", Loan_ID)
                    c.Parameters.AddWithValue("@pay_order", i)
                    c.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                    c.Parameters.AddWithValue("@amount", amortization)
                    c.Parameters.AddWithValue("@service", my_sf_amount)
                    c.Parameters.AddWithValue("@interest", interest_rate)
                    c.Parameters.AddWithValue("@principal", principal_amount)
                    c.Parameters.AddWithValue("@balance", total_loan_amount)
                    c.ExecuteNonQuery()

                    ' Flips between the 15th and month-end branches after each row; only
                    ' SEMI-MONTHLY reads it.
                    If bFirst_15th_payment Then
                        bFirst_15th_payment = False
                    Else
                        bFirst_15th_payment = True
                    End If
                    If full_15th Then full_15th = False
                End If
            Next

            ' Commit comes only after the rows and any header update; an exception before this
            ' point reaches the ROLLBACK in Catch.
            c.CommandText = "COMMIT"
            c.Parameters.Clear()
            c.ExecuteNonQuery()

            FillData_Amortization()

            ' The amortization box shows the amount of the last row written, while principal,
            ' interest and total come from the per-payment and opening figures.
            TextBoxAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(my_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(my_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(my_sf_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' After the loop firstpayment holds the last scheduled date, the same value written as
            ' maturity.
            DateTimePickerMaturityDate.Value = firstpayment


            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            ' The rollback has its own Try so that a failure there does not replace the original
            ' message shown next.
            Try
                c.CommandText = "ROLLBACK"
                c.Parameters.Clear()
                c.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Finally runs on success and failure, so the wait cursor set at the start is restored
            ' either way.
            c.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
