' Builds a straight amortization schedule for the current loan and saves it in one MySQL
' transaction on the form's shared connection myConn. CalculateAmort_Straight reads the loan
' amount, fee rate, term and payment count from the form and removes the loan's earlier amort
' rows. It then writes a row 0 holding the full balance, followed by one row per payment whose
' date moves forward according to the payment mode. The last payment absorbs rounding so the
' balance ends at zero, and that same step updates the loan record. After COMMIT it reloads the
' schedule through FillData_Amortization and copies the per-payment figures into the form's text
' boxes.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

#Region "Straight Calculation"

    ''' <summary>
    ''' The method relies on the form-level values myConn, Loan_ID and ProjectID. Every statement,
    ''' including START TRANSACTION, COMMIT and ROLLBACK, goes through the one command object, so
    ''' all of them run on the same connection and share one transaction.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim cmd As New MySqlCommand
        Dim totamort As Double = 0
        Dim day As Integer = 0

        Try
            Dim isExpired As Boolean
            Dim add_on As String
            Dim deducted As String
            Dim maturty As Date
            Dim dategranted As Date

            Dim firstpayment As Date
            Dim firstpayment_format As String
            Dim maturity_format As String
            Dim mydate As Date
            Dim str As String
            Dim str2 As String


            Cursor = Cursors.WaitCursor
            dategranted = DateTimePickerDateGranted.Value
            firstpayment = DateTimePickerFirstPayment.Value
            ' The day of the first payment is kept as the anchor for the monthly rebuild and
            ' decides which half of the month semi-monthly payments start from.
            day = firstpayment.Day
            ' The connection is used here without being opened, so myConn must already be open
            ' when this method runs.
            cmd.Connection = myConn


            ' Clearing the old rows first lets the schedule be regenerated without duplicating
            ' pay_order rows. The CDbl conversions below run after this, so non-numeric or empty
            ' input raises an exception after the delete, and the transaction is rolled back.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()


            Dim gross_amount, amortization, net_amount, interest_rate, short_terms, total_amort, temp_amort _
                As Double

            Dim loanInt As Double = 0.0
            Dim prin As Double = 0.0


            gross_amount = CDbl(TextBoxLoanAmount.Text)
            amortization = 0.0
            net_amount = 0.0
            short_terms = 0.0
            interest_rate = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            total_amort = 0.0
            add_on = ""
            deducted = ""

            ' The rate field is a percentage, so an entry of 3 gives a fraction of 0.03.
            Dim service_fee As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            Dim ToAmortService As Double = 0
            Dim ServiceFeeAmount As Double = 0
            Dim net_servFee As Double

            Dim loan As Double = CDbl(TextBoxLoanAmount.Text)
            Dim terms As Double = CDbl(TextBoxTerms.Text)
            Dim number_pay As Double = CDbl(TextBoxNumberPayment.Text)
            Dim service_amort As Boolean = CheckBoxServiceFeeAmortize.Checked
            Dim pay_amort As Double = 0.0
            Dim total_serv As Double = 0.0

            Dim prin_amort As Double = 0
            Dim int_amot As Double = 0
            Dim serv_amort As Double = 0


            ' The flags are stored as the strings "1" and "0" in the loan row, and exactly one of
            ' them is "1".
            If RadioButtonAddOn1.Checked = True Then
                add_on = "1"
                deducted = "0"
            Else
                add_on = "0"
                deducted = "1"
            End If


            ' Worked example: a loan of 10,000 over 3 payments gives 3,333.33 of principal per
            ' payment. Because of the rounding the three payments add up to 9,999.99, and the
            ' final payment makes up the missing cent.
            prin_amort = (Math.Round(loan / number_pay, 2))
            ' The total interest is spread evenly over the payments. With 600 of interest and 3
            ' payments, each payment carries 200, but only in add-on mode. In deducted mode the
            ' interest is set to zero, so neither the schedule nor total_amort includes it.
            loanInt = Compute_TotalInterest()
            int_amot = (Math.Round((loanInt) / number_pay, 2))
            total_amort = loan

            If RadioButtonAddOn1.Checked = True Then   'add on
                total_amort = loan + loanInt
            Else
                int_amot = 0.0
            End If


            ' If the service fee is amortized, a share of it goes into every installment and the
            ' whole fee is added to the total. With a 3% fee on 10,000 that is 100 per payment and
            ' 300 in total, which brings total_amort to 10,900. If the fee is not amortized, the
            ' schedule carries no fee.
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ToAmortService = Math.Round((loan * service_fee) / number_pay, 2)
                ServiceFeeAmount = Math.Round(loan * service_fee, 2)
                total_amort = total_amort + ServiceFeeAmount
            Else
                ToAmortService = 0.0
            End If

            ' temp_amort is the running balance. It starts at the full total and is reduced by
            ' each row.
            temp_amort = total_amort
            ' This is the regular installment, for example 3,333.33 + 200 + 100 = 3,633.33.
            amortization = (Math.Round(prin_amort + int_amot + ToAmortService, 2))

            ' From here on, loanInt holds the interest per payment instead of the total. That
            ' per-payment value, together with prin and net_servFee, is what goes to the loan row
            ' and the text boxes.
            prin = prin_amort
            loanInt = int_amot
            net_servFee = ToAmortService

            ' Row 0 is dated on the grant date, has zero amounts and holds the opening balance, so
            ' the schedule starts from the full total.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", total_amort)
            cmd.ExecuteNonQuery()

            ' isExpired picks the semi-monthly target. When it is True the next date is the 15th;
            ' when it is False the next date is month end. It is flipped after every regular row,
            ' so the dates alternate. Example: a first payment on Mar 10 gives Mar 10, Mar 31, Apr
            ' 15, Apr 30.
            isExpired = False
            If day <= 15 Then
                isExpired = True
            End If
            ' These are day-of-month strings that are put into the month-first date text.
            firstpayment_format = "15"
            maturity_format = "31"

            Dim isFirstPay As Boolean = True
            ' Payment 1 keeps the date from the picker, and each later payment moves forward from
            ' the date before it. The last payment is handled in its own branch, which exits the
            ' loop. If the count is below 1, the loop never runs: only row 0 is committed and the
            ' loan row is left unchanged.
            For count As Integer = 1 To number_pay
                If count = number_pay Then
                    ' With a single payment, the date stays on the first payment date, and that
                    ' row is both the first and the last.
                    If number_pay > 1 Then
                        ' This repeats the regular date rules below so the final date follows the
                        ' same pattern as the others.
                        Select Case ComboBoxModePayment.Text

                            Case "DAILY"
                                firstpayment = firstpayment.AddDays(1)
                            Case "MONTHLY"
                                firstpayment = firstpayment.AddMonths(1)

                                ' The date is rebuilt from the first payment's day because
                                ' AddMonths clamps the day. For example, Jan 31 goes to Feb 29,
                                ' and a later AddMonths would then stay on the 29th. If the day
                                ' does not exist in that month, the last day of the month is used.
                                ' The strings are month first and are read so whatever the
                                ' regional format.
                                str2 = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & day & "-" & Year(firstpayment).ToString
                                If Not (IsDateMdy(str2)) Then
                                    str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString
                                    mydate = ToDateMdy(str)
                                    mydate = mydate.AddMonths(1)
                                    mydate = mydate.AddDays(-1)

                                    firstpayment = mydate
                                Else
                                    str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & day & "-" & Year(firstpayment).ToString
                                    firstpayment = ToDateMdy(str)
                                End If

                            Case "WEEKLY"
                                firstpayment = firstpayment.AddDays(7)


                            ' Here count is at least 2, so isFirstPay is already False. The 15th
                            ' branch therefore always moves into the next month, and the month-end
                            ' branch builds the last day of the current month.
                            Case "SEMI-MONTHLY"
                                If isExpired = True Then

                                    str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & firstpayment_format & "-" & Year(firstpayment).ToString
                                    mydate = ToDateMdy(str)
                                    If isFirstPay = False Then
                                        mydate = mydate.AddMonths(1)
                                    End If

                                    firstpayment = mydate
                                Else
                                    str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & maturity_format & "-" & Year(firstpayment).ToString
                                    If Not (IsDateMdy(str)) Then
                                        Dim strDate As String = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString
                                        mydate = ToDateMdy(strDate)
                                        If isFirstPay = False Then
                                            mydate = mydate.AddMonths(1)
                                        End If
                                        mydate = mydate.AddDays(-1)

                                        firstpayment = mydate
                                    Else
                                        str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & maturity_format & "-" & Year(firstpayment).ToString
                                        mydate = ToDateMdy(str)
                                        firstpayment = mydate
                                    End If

                                End If

                            Case "QUARTERLY"
                                firstpayment = firstpayment.AddMonths(3)

                            Case "SEMI-ANNUAL"
                                firstpayment = firstpayment.AddMonths(6)

                            Case "ANNUAL"
                                firstpayment = firstpayment.AddMonths(12)

                            Case "LUMPSUM"
                                ' For lump-sum loans, the term is treated as a number of days.
                                firstpayment = firstpayment.AddDays(terms)

                        End Select
                    End If


                    ' The final principal absorbs the rounding left by the earlier rows. Tracing
                    ' the example: after two payments the balance is 3,633.34, so the principal
                    ' becomes 3,333.33 - (3,633.33 - 3,633.34) = 3,333.34. The amount becomes
                    ' 3,633.34 and the balance becomes 0.
                    If service_amort = True Then
                        prin_amort = (Math.Round((prin_amort) - ((prin_amort + int_amot + ToAmortService) - temp_amort), 2))
                        temp_amort = (Math.Round(temp_amort - prin_amort - int_amot - ToAmortService, 2))
                        pay_amort = (Math.Round(prin_amort + int_amot + ToAmortService, 2))
                    Else
                        ' On this path the fee is not amortized and ToAmortService is zero, so the
                        ' same adjustment is made without the fee.
                        prin_amort = (Math.Round((prin_amort) - ((prin_amort + int_amot) - temp_amort), 2))
                        temp_amort = (Math.Round(temp_amort - prin_amort - int_amot, 2))
                        pay_amort = (Math.Round(prin_amort + int_amot, 2))
                    End If

                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", count)
                    cmd.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", pay_amort)
                    cmd.Parameters.AddWithValue("@service", ToAmortService)
                    cmd.Parameters.AddWithValue("@interest", int_amot)
                    cmd.Parameters.AddWithValue("@principal", prin_amort)
                    cmd.Parameters.AddWithValue("@balance", temp_amort)
                    cmd.ExecuteNonQuery()

                    ' The maturity date is the date of the final payment.
                    maturty = firstpayment

                    ' The loan row gets the whole-loan total, while amortization, principal,
                    ' interest and service fee hold per-payment values. Because it runs inside the
                    ' transaction, it is rolled back together with the schedule.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", total_amort)
                    cmd.Parameters.AddWithValue("@amortization", amortization)
                    cmd.Parameters.AddWithValue("@principal", prin)
                    cmd.Parameters.AddWithValue("@interest", loanInt)
                    cmd.Parameters.AddWithValue("@service_fee", net_servFee)
                    cmd.Parameters.AddWithValue("@maturity", Format(maturty, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", add_on)
                    cmd.Parameters.AddWithValue("@deducted", deducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()

                    ' The dialog result is set to OK only once the final row has been written.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                If count > 1 Then
                    Select Case ComboBoxModePayment.Text

                        Case "DAILY"
                            firstpayment = firstpayment.AddDays(1)

                        Case "MONTHLY"
                            ' Example with an anchor day of 31: Mar 31 becomes Apr 30, because Apr
                            ' 31 is not a valid date. The next step, from Apr 30, goes back to May
                            ' 31.
                            firstpayment = firstpayment.AddMonths(1)
                            str2 = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & day & "-" & Year(firstpayment).ToString
                            If Not (IsDateMdy(str2)) Then
                                str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString
                                mydate = ToDateMdy(str)
                                mydate = mydate.AddMonths(1)
                                mydate = mydate.AddDays(-1)

                                firstpayment = mydate
                            Else
                                str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & day & "-" & Year(firstpayment).ToString
                                firstpayment = ToDateMdy(str)
                            End If

                        Case "WEEKLY"
                            firstpayment = firstpayment.AddDays(7)

                        ' From a month-end date, the 15th branch moves to the 15th of the
                        ' following month. From a 15th, the other branch moves to the 31st of the
                        ' same month, or to the last day of the month when the 31st does not
                        ' exist.
                        Case "SEMI-MONTHLY"
                            If isExpired = True Then

                                str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & firstpayment_format & "-" & Year(firstpayment).ToString
                                mydate = ToDateMdy(str)
                                If isFirstPay = False Then
                                    mydate = mydate.AddMonths(1)
                                End If

                                firstpayment = mydate
                            Else
                                str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & maturity_format & "-" & Year(firstpayment).ToString
                                If Not (IsDateMdy(str)) Then
                                    Dim strDate As String = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString
                                    mydate = ToDateMdy(strDate)

                                    If isFirstPay = False Then
                                        mydate = mydate.AddMonths(1)
                                    End If


                                    mydate = mydate.AddDays(-1)
                                    firstpayment = mydate
                                Else
                                    str = Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & maturity_format & "-" & Year(firstpayment).ToString
                                    mydate = ToDateMdy(str)
                                    firstpayment = mydate
                                End If

                            End If

                        Case "QUARTERLY"
                            firstpayment = firstpayment.AddMonths(3)

                        Case "SEMI-ANNUAL"
                            firstpayment = firstpayment.AddMonths(6)

                        Case "ANNUAL"
                            firstpayment = firstpayment.AddMonths(12)

                        Case "LUMPSUM"
                            firstpayment = firstpayment.AddDays(terms)

                    End Select
                End If
                ' Regular rows all pay the same fixed installment, and each row reduces the
                ' balance by the full installment, including the amortized fee.
                pay_amort = (Math.Round(prin_amort + int_amot + ToAmortService, 2))
                temp_amort = (Math.Round(temp_amort - prin_amort - int_amot - ToAmortService, 2))

                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", count)
                cmd.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", pay_amort)
                cmd.Parameters.AddWithValue("@service", ToAmortService)
                cmd.Parameters.AddWithValue("@interest", int_amot)
                cmd.Parameters.AddWithValue("@principal", prin_amort)
                cmd.Parameters.AddWithValue("@balance", temp_amort)
                cmd.ExecuteNonQuery()

                ' Flipping this flag after every regular row is what makes semi-monthly dates
                ' alternate between the 15th and month end.
                If isExpired = True Then
                    isExpired = False
                Else
                    isExpired = True
                End If

                If isFirstPay = True Then
                    isFirstPay = False
                End If
            Next

            ' An exception before this point skips the COMMIT, and the Catch rolls back rows
            ' already written.
            cmd.Parameters.Clear()
            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()


            ' The schedule is reloaded only after COMMIT, so the view shows the rows that were
            ' saved.
            FillData_Amortization()

            ' These boxes show the per-payment figures and the total loan amount, with thousands
            ' separators and two decimals.
            TextBoxAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(prin, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(loanInt, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(net_servFee, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_amort, 2, TriState.True, TriState.True)
            ' After the loop, firstpayment holds the last computed date, which becomes the
            ' maturity date shown on the form.
            DateTimePickerMaturityDate.Value = firstpayment

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)


        Catch ex As Exception
            ' Any error from ROLLBACK is swallowed so that the message shown is always the
            ' original error.
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' This cleanup runs on both success and failure: the command is disposed and the
            ' cursor returns to normal.
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region

End Class
