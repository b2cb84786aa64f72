' Builds a straight-line loan schedule from the form's amount, rate, term, payment count, payment
' mode and service-fee options, and saves it to the amort table and the matching loan row inside
' one database transaction. The interest total is worked out per payment mode and then split
' evenly. In deducted-in-advance mode the rows carry no interest, while in add-on mode interest
' goes into each row and into the opening balance. A pay_order 0 row records the opening balance
' on the grant date, then one row per payment follows with its date stepped by the mode, and the
' final row's principal absorbs rounding so the balance ends at zero. That final row also updates
' the loan's totals and maturity, after which the transaction commits and the summary boxes are
' filled; any exception rolls everything back.
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs myConn already open and Loan_ID and ProjectID set, because every command below runs on
    ''' that shared connection and is keyed by those two values.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()

        Dim day As Integer

        Dim cmd As New MySqlCommand

        ' Amore holds the amount of the row being written, so after the loop it is the final row's
        ' amount.
        Dim Amore As Double = 0
        day = 0

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim datePrev = DateTimePickerDateGranted.Value

            Dim date_paid = DateTimePickerFirstPayment.Value

            ' The first payment's day of month is kept apart from date_paid. MONTHLY steps can
            ' then return to it after a short month: Jan 31 gives Feb 28 or 29, then Mar 31.
            day = CInt(date_paid.Day)

            Dim AmortSched As String

            cmd.Connection = myConn
            ' The transaction is opened with plain SQL on the shared connection, so the delete,
            ' every insert and the loan update below commit or roll back together.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()

            ' Earlier rows for this loan are removed first, so regenerating doesn't duplicate
            ' pay_order values. This runs before any text box is parsed, so a non-numeric entry
            ' ends in the Catch, which rolls this delete back.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan " & _
                              "AND idproject=@idproject"
            ' The one command object is reused for each statement, so its parameters are cleared
            ' before each new set is added.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            '11.09.2011 [Addon]
            Dim amortLoanAmount As Double
            ' amortLoanAmount starts as the principal and becomes the running balance. It is first
            ' raised by interest or fee as the mode requires, then reduced row by row.
            amortLoanAmount = CDbl(TextBoxLoanAmount.Text)

            Dim g_interestAmountTotal As Double = 0
            ' The rate is stored as a fraction rounded to four places, e.g. 2.34567 becomes
            ' 0.0235. Math.Round sends exact midpoints to the even digit.
            Dim g_interestPercent As Double = Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            Dim g_addNewTotal As Double = 0
            Dim g_addNewXservce As Double = 0
            Dim g_addNewXinterest As Double = 0
            Dim strMode As String = ""
            Dim strDuct As String = ""

            Dim ServicePercent As Double

            ServicePercent = (CDbl(TextBoxServiceFeeRate.Text) / 100)
            Dim service_amount As Double = 0

            '11.09.2011 [Addon]
            Dim amortLoanAmount2 As Double
            Dim AmortLoanTerm As Double
            Dim AmortNumPay As Double
            Dim AmortAmorSer As Boolean
            ' amortLoanAmount2 keeps the unchanged principal, which every per-payment share below
            ' is divided from.
            amortLoanAmount2 = CDbl(TextBoxLoanAmount.Text)
            AmortLoanTerm = CDbl(TextBoxTerms.Text)
            AmortNumPay = CDbl(TextBoxNumberPayment.Text)
            AmortAmorSer = CheckBoxServiceFeeAmortize.Checked

            Dim amort_amount As Double = 0
            Dim amort_principal As Double = 0
            Dim amort_interest As Double = 0
            Dim amort_service As Double = 0

            ' Deducted in advance: the interest total is still computed but stays out of the rows
            ' and out of the balance.
            If RadioButtonDeductedInAdvance1.Checked = True Then
                Select Case ComboBoxModePayment.Text
                    ' DAILY and LUMPSUM scale the rate by 12 and the term by 360. With 10000 at 3%
                    ' for 90, that is 10000 × 0.03 × 12 × 0.25 = 900. A mode text that matches no
                    ' case leaves the interest total at 0.
                    Case "DAILY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * 12 * (AmortLoanTerm / 360)
                    Case "MONTHLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm
                    Case "WEEKLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm
                    Case "SEMI-MONTHLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm
                    ' QUARTERLY, SEMI-ANNUAL and ANNUAL multiply the term by 12. With a term of 2,
                    ' that is principal × rate × 24.
                    Case "QUARTERLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm * 12
                    Case "SEMI-ANNUAL" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm * 12
                    Case "ANNUAL" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm * 12
                    Case "LUMPSUM" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * 12 * (AmortLoanTerm / 360)
                End Select

                ' Rows in this mode carry zero interest, so each instalment is principal only,
                ' plus the fee if it is amortized.
                g_addNewXinterest = 0

                ' Principal per payment is rounded to cents, e.g. 10000 over 3 gives 3333.33. The
                ' last row makes up the lost cent.
                g_addNewXservce = Round(amortLoanAmount2 / CDbl(TextBoxNumberPayment.Text), 2)
                Amore = Round(g_addNewXservce + g_addNewXinterest, 2)

                ' These two flags go into the loan row's addon and deducted columns.
                strMode = "0" 'deducted
                strDuct = "1" 'deducted 0: not checked 1: checked
                amort_amount = Amore
                amort_principal = g_addNewXservce
                ' Here the loan row's interest is the per-payment share of the interest total,
                ' even though the amort rows themselves carry 0.
                amort_interest = Round(g_interestAmountTotal / AmortNumPay, 2)
                '11.09.2011 [Addon] amort_service
                service_amount = Round(amortLoanAmount2 * ServicePercent / AmortNumPay, 2)
                amort_service = service_amount

                ' The service fee joins the rows, the balance, the saved amortization and the saved
                ' service_fee only when amortizing is checked. Otherwise the fee is 0 in all of them.
                If AmortAmorSer = False Then
                    service_amount = 0
                Else
                    ' The balance grows by the whole fee, e.g. 12000 + 360 = 12360, which twelve
                    ' rows of 1000 + 30 pay off.
                    amortLoanAmount = Round(amortLoanAmount2 + (amortLoanAmount2 * ServicePercent), 2)
                    amort_amount = Round(g_addNewXservce + service_amount, 2)
                End If

            Else


                Select Case ComboBoxModePayment.Text
                    Case "DAILY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * 12 * (AmortLoanTerm / 360)
                    Case "MONTHLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm
                    Case "WEEKLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm
                    Case "SEMI-MONTHLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm
                    Case "QUARTERLY" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm * 12
                    Case "SEMI-ANNUAL" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm * 12
                    Case "ANNUAL" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * AmortLoanTerm * 12
                    Case "LUMPSUM" : g_interestAmountTotal = amortLoanAmount2 * g_interestPercent * 12 * (AmortLoanTerm / 360)
                End Select

                '1. g_addNewXinterest          - Validated 11.09.2011 [Addon]
                g_addNewXinterest = Round(g_interestAmountTotal / AmortNumPay, 2)

                '2. g_addNewXservce            - Validated 11.09.2011 [Addon]
                g_addNewXservce = Round(amortLoanAmount2 / AmortNumPay, 2)

                '11.09.2011 [Addon] amort_service
                service_amount = Round(amortLoanAmount2 * ServicePercent / AmortNumPay, 2)
                amort_service = service_amount

                ' With the fee amortized, 12000 at 2% for 12 months with a 3% fee gives 1000 + 240
                ' + 30 = 1270 a row. The balance is 12000 + 2880 + 360 = 15240, which is exactly
                ' 12 × 1270.
                If AmortAmorSer = True Then
                    '3. Amore                      - Validated 11.09.2011 [Addon]
                    Amore = Round(g_addNewXservce + g_addNewXinterest + service_amount, 2)

                    '12.29.2011
                    '4. g_addNewTotal              - Validated 12.29.2011 [Addon]
                    amortLoanAmount = Round((amortLoanAmount2 + g_interestAmountTotal) + (amortLoanAmount2 * ServicePercent), 2)

                Else
                    '3. Amore                      - Validated 11.09.2011 [Addon]
                    Amore = Round(g_addNewXservce + g_addNewXinterest, 2)

                    '12.29.2011
                    '4. g_addNewTotal              - Validated 12.29.2011 [Addon]
                    amortLoanAmount = Round(amortLoanAmount2 + g_interestAmountTotal, 2)

                End If

                ' Add-on rows get addon 1 and deducted 0, the reverse of the other branch.
                strMode = "1" 'add-on
                strDuct = "0" 'add-on 0: not checked 1: checked
                amort_amount = Amore
                amort_principal = g_addNewXservce
                amort_interest = g_addNewXinterest

                If AmortAmorSer = False Then
                    service_amount = 0
                End If

            End If

            ' The opening balance is captured before the loop reduces it. It is saved as the
            ' loan's total_loan_amount and shown in the summary.
            g_addNewTotal = amortLoanAmount

            '24.10.2011 [Addon]
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(" & _
                "@idproject, @idloan, '0', @date_payment, '0','0','0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            ' The pay_order 0 row carries the opening balance dated at the grant date, with zero
            ' amount, interest and principal.
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", amortLoanAmount)
            cmd.ExecuteNonQuery()

            Dim day_flag As Boolean = False
            ' For SEMI-MONTHLY, a first-payment day up to the 15th puts the first instalment on
            ' the 15th, otherwise on the month end. The flag then alternates every row.
            If day <= 15 Then
                day_flag = True
            End If

            Dim day_1 As String = "15"
            Dim day_2 As String = "31"

            ' countFlag is true only while the first row is written, so the first semi-monthly
            ' date stays in the current month. Each later 15th moves one month forward from the
            ' month end before it.
            Dim countFlag As Boolean = True

            Dim count As Integer
            ' With zero payments the loop never runs. Only the pay_order 0 row is written, the
            ' loan row is not updated, and the transaction still commits.
            For count = 1 To AmortNumPay
                If count = AmortNumPay Then

                    ' A single-payment loan keeps the first-payment date itself. Otherwise the
                    ' last row steps one period from the row before it.
                    If AmortNumPay > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"

                                date_paid = date_paid.AddDays(1)
                            Case "MONTHLY"
                                date_paid = date_paid.AddMonths(1)
                                AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day & "-" & Year(date_paid).ToString
                                ' A day that the month lacks, such as 31 in April, is replaced by
                                ' the month's last day: the 1st plus one month minus one day.
                                If Not IsDateMdy(AmortSched) Then
                                    ' These strings are month-day-year and are read so whatever the
                                    ' regional format.
                                    Dim strDate As String = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-01-" & Year(date_paid).ToString
                                    Dim ndate = ToDateMdy(strDate)
                                    ndate = ndate.AddMonths(1)
                                    ndate = ndate.AddDays(-1)
                                    date_paid = ndate
                                Else
                                    AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day & "-" & Year(date_paid).ToString
                                    date_paid = ToDateMdy(AmortSched)
                                End If
                            Case "WEEKLY"
                                date_paid = date_paid.AddDays(7)
                            Case "SEMI-MONTHLY"

                                ' Trace for a first payment on Jan 10: Jan 15, Jan 31, Feb 15,
                                ' then Feb 28 or 29, because 02-31 is invalid and falls back to
                                ' the month end.
                                If day_flag Then
                                    AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day_1 & "-" & Year(date_paid).ToString
                                    Dim ndate As Date = ToDateMdy(AmortSched)
                                    If countFlag = False Then
                                        ndate = ndate.AddMonths(1)
                                    End If
                                    date_paid = ndate
                                Else
                                    AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day_2 & "-" & Year(date_paid).ToString
                                    If Not IsDateMdy(AmortSched) Then
                                        Dim strDate As String = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-01-" & Year(date_paid).ToString
                                        Dim ndate As Date = ToDateMdy(strDate)
                                        If countFlag = False Then
                                            ndate = ndate.AddMonths(1)
                                        End If
                                        ndate = ndate.AddDays(-1)
                                        date_paid = ndate
                                    Else
                                        AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day_2 & "-" & Year(date_paid).ToString
                                        Dim ndate As Date = ToDateMdy(AmortSched)
                                        date_paid = ndate
                                    End If

                                End If

                            Case "QUARTERLY" : date_paid = date_paid.AddMonths(3)
                            Case "SEMI-ANNUAL" : date_paid = date_paid.AddMonths(6)
                            Case "ANNUAL" : date_paid = date_paid.AddMonths(12)
                            ' LUMPSUM moves the date forward by the term read as a number of days.
                            Case "LUMPSUM" : date_paid = date_paid.AddDays(AmortLoanTerm)
                        End Select
                    End If

                    '12.29.2011
                    If AmortAmorSer = True Then
                        ' The last principal is set so that the balance reaches exactly zero. With
                        ' 10000 over 3, the balance before it is 3333.34, so the principal becomes
                        ' 3333.33 − (3333.33 − 3333.34) = 3333.34 and the balance becomes 0.
                        g_addNewXservce = Round(g_addNewXservce - ((g_addNewXservce + g_addNewXinterest + service_amount) - amortLoanAmount), 2)
                        amortLoanAmount = Round(amortLoanAmount - g_addNewXservce - g_addNewXinterest - service_amount, 2)

                        'Amore - necessary round again in Principal
                        Amore = Round(g_addNewXservce + g_addNewXinterest + service_amount, 2)

                    Else
                        ' Same closing step without the fee. Rounding drift from every earlier row
                        ' lands in this one principal.
                        g_addNewXservce = Round(g_addNewXservce - ((g_addNewXservce + g_addNewXinterest) - amortLoanAmount), 2)
                        amortLoanAmount = Round(amortLoanAmount - g_addNewXservce - g_addNewXinterest, 2)
                        Amore = Round(g_addNewXservce + g_addNewXinterest, 2)
                    End If

                    '11.30.2011 [Addon]
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(" & _
                        "@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", count)
                    cmd.Parameters.AddWithValue("@date_payment", Format(date_paid, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", Amore)
                    cmd.Parameters.AddWithValue("@service", service_amount)
                    cmd.Parameters.AddWithValue("@interest", g_addNewXinterest)
                    cmd.Parameters.AddWithValue("@principal", g_addNewXservce)
                    cmd.Parameters.AddWithValue("@balance", amortLoanAmount)

                    cmd.ExecuteNonQuery()

                    ' The final row's date is the loan's maturity.
                    Dim AmortPaymentDate As Date = date_paid

                    '12.29.2011
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount" & _
                        ", l.amortization=@amortization" & _
                        ", l.principal=@principal" & _
                        ", l.interest=@interest" & _
                        ", l.service_fee=@service_fee" & _
                        ", l.maturity=@maturity" & _
                        ", l.addon=@addon" & _
                        ", l.deducted=@deducted" & _
                        " WHERE l.idloan=@idloan"
                    ' The loan row gets the regular instalment values worked out before the loop,
                    ' not the adjusted final row's. Its service_fee is the per-row fee, which is 0
                    ' unless amortized.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", g_addNewTotal)
                    cmd.Parameters.AddWithValue("@amortization", amort_amount)
                    cmd.Parameters.AddWithValue("@principal", amort_principal)
                    cmd.Parameters.AddWithValue("@interest", amort_interest)
                    cmd.Parameters.AddWithValue("@service_fee", service_amount)
                    cmd.Parameters.AddWithValue("@maturity", Format(AmortPaymentDate, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", strMode)
                    cmd.Parameters.AddWithValue("@deducted", strDuct)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)

                    cmd.ExecuteNonQuery()

                    ' When the form is shown modally, setting DialogResult closes it once this
                    ' handler returns. The commit and the summary below still run first.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    ' Leaving here skips the shared insert below, so the final row is not written
                    ' twice.
                    Exit For

                ElseIf count > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves it
                    ' to the 15th or the month end.
                    Select Case ComboBoxModePayment.Text
                        ' For modes other than SEMI-MONTHLY, instalment 1 reaches no branch and
                        ' keeps the first-payment date.
                        Case "DAILY"
                            date_paid = date_paid.AddDays(1)
                        Case "MONTHLY"
                            date_paid = date_paid.AddMonths(1)

                            AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day & "-" & Year(date_paid).ToString
                            If Not IsDateMdy(AmortSched) Then
                                Dim strDate As String = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-01-" & Year(date_paid).ToString
                                Dim ndate = ToDateMdy(strDate)
                                ndate = ndate.AddMonths(1)
                                ndate = ndate.AddDays(-1)
                                date_paid = ndate
                            Else
                                AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day & "-" & Year(date_paid).ToString
                                date_paid = ToDateMdy(AmortSched)
                            End If

                        Case "WEEKLY"
                            date_paid = date_paid.AddDays(7)
                        Case "SEMI-MONTHLY"

                            If day_flag Then
                                AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day_1 & "-" & Year(date_paid).ToString
                                Dim ndate As Date = ToDateMdy(AmortSched)
                                If countFlag = False Then
                                    ndate = ndate.AddMonths(1)
                                End If
                                date_paid = ndate
                            Else
                                AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day_2 & "-" & Year(date_paid).ToString
                                If Not IsDateMdy(AmortSched) Then
                                    Dim strDate As String = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-01-" & Year(date_paid).ToString
                                    Dim ndate As Date = ToDateMdy(strDate)
                                    ' Same month-end fallback as in the MONTHLY case.
                                    ndate = ndate.AddMonths(1)
                                    ndate = ndate.AddDays(-1)
                                    date_paid = ndate
                                Else
                                    AmortSched = Strings.Right("00" + (Month(date_paid).ToString), 2) & "-" & day_2 & "-" & Year(date_paid).ToString
                                    Dim ndate As Date = ToDateMdy(AmortSched)
                                    date_paid = ndate
                                End If

                            End If

                        Case "QUARTERLY" : date_paid = date_paid.AddMonths(3)
                        Case "SEMI-ANNUAL" : date_paid = date_paid.AddMonths(6)
                        Case "ANNUAL" : date_paid = date_paid.AddMonths(12)
                        Case "LUMPSUM" : date_paid = date_paid.AddDays(AmortLoanTerm)
                    End Select
                End If

                ' The fee term is 0 unless amortized. In deducted mode the interest is 0, so the
                ' row is principal plus any fee.
                Amore = Round(g_addNewXservce + g_addNewXinterest + service_amount, 2)

                ' Each row lowers the balance by its full amount, e.g. 15240 − 1270 = 13970 after
                ' the first row in the add-on example.
                amortLoanAmount = Round(amortLoanAmount - g_addNewXservce - g_addNewXinterest - service_amount, 2)

                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(" & _
                   "@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", count)
                cmd.Parameters.AddWithValue("@date_payment", Format(date_paid, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", Amore)
                cmd.Parameters.AddWithValue("@service", service_amount)
                cmd.Parameters.AddWithValue("@interest", g_addNewXinterest)
                cmd.Parameters.AddWithValue("@principal", g_addNewXservce)
                cmd.Parameters.AddWithValue("@balance", amortLoanAmount)

                cmd.ExecuteNonQuery()

                ' Alternates the semi-monthly target between the 15th and the month end. Other
                ' modes never read the flag.
                If day_flag = True Then
                    day_flag = False
                Else
                    day_flag = True
                End If

                If countFlag = True Then
                    countFlag = False
                End If

            Next

            ' The commit comes only after the loop, so a failure on any row keeps the earlier
            ' schedule intact.
            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()

            FillData_Amortization()

            '24.10.2011 [Addon]
            TextBoxAmortization.Text = FormatNumber(Amore, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The amortization box above shows Amore, which now holds the final row's amount. That
            ' can differ by cents from the instalment saved to the loan; these boxes show the
            ' regular per-row values.
            TextBoxPrincipal.Text = FormatNumber(amort_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(amort_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' Shows 0 unless the fee is amortized.
            TextBoxServiceFee.Text = FormatNumber(service_amount, 2, TriState.True, TriState.True, TriState.UseDefault)

            '12.29.2011
            TextBoxTotalLoanAmount.Text = FormatNumber(g_addNewTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' date_paid now holds the final row's date, which matches the saved maturity.
            DateTimePickerMaturityDate.Value = date_paid

            MsgBox("Amortization created successfully.", vbInformation, Me.Text)

        Catch ex As Exception
            ' Parse, date and database errors all end here. The delete and the rows already
            ' written are rolled back, so the old schedule stays.
            Try
                ' Errors raised by the rollback itself are swallowed, so the message shown is the
                ' original exception's.
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed here. myConn is left as it was for other callers.
            cmd.Dispose()

            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
