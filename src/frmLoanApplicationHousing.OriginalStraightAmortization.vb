' Builds an equal-installment repayment schedule for the current loan from the form's inputs and
' writes it to the amort table. It then updates the loan row and shows the totals on the form.
' Every write goes through one reused command on the shared connection myConn, inside one explicit
' transaction. The steps run in this order: delete the old rows for Loan_ID and ProjectID, insert
' a row 0 with the starting balance, insert one row per payment, then update the loan. Interest is
' either added to each installment or, with the deducted-in-advance option, kept out of the rows.
' Any exception rolls the whole transaction back and shows its message.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form


#Region "FUNCTIONS"

    ''' <summary>
    ''' Reads all of its inputs from form controls and needs myConn to be open, because
    ''' ExecuteNonQuery fails on a closed connection.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        Dim cmdSchedule As New MySqlCommand
        Dim grosspayment As Double = 0
        ' Day of month of the first payment. The monthly step uses it to restore that day after a
        ' short month, and it picks which semi-monthly half comes first.
        Dim day_pay As Int32

        day_pay = 0

        Try
            Dim hasAddOn As String
            Dim deducted As String
            ' Stays true until the first regular row is written, so the first semi-monthly 15th
            ' falls in the same month instead of the next one.
            Dim flag_new As Boolean

            Cursor = Cursors.WaitCursor

            'INITIALIZE YOUR PARAMETERS, TRANSFER WHAT YOU NEED HERE
            Dim prev_date_grant As Date
            Dim prev_date_pay As Date

            'grab info from form
            prev_date_grant = DateTimePickerDateGranted.Value 'date of loan granted
            prev_date_pay = DateTimePickerFirstPayment.Value 'date of first payment
            day_pay = prev_date_pay.Day 'day of payment

            cmdSchedule.Connection = myConn
            ' The transaction is opened with plain SQL on the same connection. Every later
            ' statement through cmdSchedule belongs to it until COMMIT, or until ROLLBACK in the
            ' Catch block.
            cmdSchedule.CommandText = "START TRANSACTION"
            cmdSchedule.ExecuteNonQuery()

            'DELETE ALL AMORTIZATION
            cmdSchedule.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            ' The one command object is reused for every statement, so its parameters are cleared
            ' before each new statement is bound.
            cmdSchedule.Parameters.Clear()
            cmdSchedule.Parameters.AddWithValue("@idloan", Loan_ID)
            cmdSchedule.Parameters.AddWithValue("@idproject", ProjectID)
            ' The schedule is rebuilt rather than appended to. If anything later throws, the
            ' rollback brings these deleted rows back.
            cmdSchedule.ExecuteNonQuery()

            'DECLARATION
            Dim new_balance As Double
            Dim new_loan_total As Double
            Dim double_add_on_interest As Double
            Dim add_on_interest As Double
            Dim interest_rate As Double
            Dim db_amount_pay As Double
            Dim new_service_rate As Double
            Dim service_fee As Double
            Dim prev_balance As Double
            Dim db_terms As Double
            Dim db_months As Double
            ' When checked, the service fee is spread over the installments and added to the
            ' balance. Otherwise service_fee is set to 0, so the rows and the loan row record no
            ' fee.
            Dim flag_serives_fee As Boolean

            Dim temp_principal As Double
            Dim temp_amort As Double
            Dim temp_interest As Double
            Dim temp_service_fee As Double

            ' Payment number, written as pay_order. Row 0 is reserved for the opening balance.
            Dim x As Int32

            'PASSING
            Dim newday As String
            Dim new_date As Date
            Dim day_first_pay As String

            'INITIALIZE LOAN PARAMETERS
            new_balance = TextBoxLoanAmount.Text
            new_loan_total = 0
            double_add_on_interest = 0
            add_on_interest = 0
            ' Converts the percent to a fraction rounded to 4 decimals, so an input of 1.5 becomes
            ' 0.015.
            interest_rate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            db_amount_pay = 0
            hasAddOn = ""
            deducted = ""

            'GET NUMBER SERVICCE FEE, AMORT, ADDON
            new_service_rate = TextBoxServiceFeeRate.Text / 100
            service_fee = 0

            prev_balance = TextBoxLoanAmount.Text
            ' db_terms feeds the interest formulas and the LUMPSUM date step. db_months is the
            ' number of installment rows written.
            db_terms = TextBoxTerms.Text

            db_months = TextBoxNumberPayment.Text
            flag_serives_fee = CheckBoxServiceFeeAmortize.Checked
            temp_amort = 0
            temp_principal = 0
            temp_interest = 0
            temp_service_fee = 0


            'PAYMENT DEDUCTED IN THE ADVANCE(CUT-OFFS)    
            If RadioButtonDeductedInAdvance1.Checked = True Then
                'CHECK FOR DAILY
                Select Case ComboBoxModePayment.Text
                    ' Total interest for the whole loan. DAILY and LUMPSUM use 12 × terms / 360,
                    ' so 10000 at 0.03 with terms 90 gives 900. MONTHLY, WEEKLY and SEMI-MONTHLY
                    ' multiply by terms, and the last three modes by terms × 12. A mode text not
                    ' listed leaves the interest at 0.
                    Case "DAILY"
                        double_add_on_interest = prev_balance * interest_rate * 12 * (db_terms / 360)
                    Case "MONTHLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms
                    Case "WEEKLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms
                    Case "SEMI-MONTHLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms
                    Case "QUARTERLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms * 12
                    Case "SEMI-ANNUAL"
                        double_add_on_interest = prev_balance * interest_rate * db_terms * 12
                    Case "ANNUAL"
                        double_add_on_interest = prev_balance * interest_rate * db_terms * 12
                    Case "LUMPSUM"
                        double_add_on_interest = prev_balance * interest_rate * 12 * (db_terms / 360)
                End Select

                ' When paid in advance, interest is kept out of installments and out of the
                ' balance, so the balance starts at the loan amount plus any amortized fee. temp_interest still
                ' records the per-payment share for the loan row.
                add_on_interest = 0
                ' Principal per installment. For example, 10000 over 3 payments gives 3333.33
                ' each, and the cent lost to rounding is recovered in the final row.
                db_amount_pay = Math.Round((prev_balance / TextBoxNumberPayment.Text), 2)
                grosspayment = Math.Round(db_amount_pay + add_on_interest, 2)
                hasAddOn = "0"
                deducted = "1"

                'MSGBOX CALCULATION
                temp_amort = grosspayment
                temp_principal = db_amount_pay
                ' These per-payment figures are kept only for the loan row and the text boxes. The
                ' schedule rows themselves carry no interest in this mode.
                temp_interest = Math.Round(double_add_on_interest / db_months, 2)
                service_fee = Math.Round(prev_balance * new_service_rate / db_months, 2)
                temp_service_fee = service_fee
                If flag_serives_fee = False Then
                    service_fee = 0
                Else
                    ' With the fee amortized, the balance grows by the whole fee and each
                    ' installment carries its share of it.
                    new_balance = Math.Round(prev_balance + prev_balance * new_service_rate, 2)
                    temp_amort = Math.Round(db_amount_pay + service_fee, 2)
                End If

            Else 'NORMAL DEDUCTED PAYMENT

                'CHECK FOR DAILY
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        double_add_on_interest = prev_balance * interest_rate * 12 * (db_terms / 360)
                    Case "MONTHLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms
                    Case "WEEKLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms
                    Case "SEMI-MONTHLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms
                    Case "QUARTERLY"
                        double_add_on_interest = prev_balance * interest_rate * db_terms * 12
                    Case "SEMI-ANNUAL"
                        double_add_on_interest = prev_balance * interest_rate * db_terms * 12
                    Case "ANNUAL"
                        double_add_on_interest = prev_balance * interest_rate * db_terms * 12
                    Case "LUMPSUM"
                        double_add_on_interest = prev_balance * interest_rate * 12 * (db_terms / 360)
                End Select

                ' Example: 10000 at 0.01 with terms 3 and 3 payments gives 300 interest, which is
                ' 100 per row. Principal is 3333.33, so the gross installment is 3433.33 and the
                ' starting balance is 10300.
                add_on_interest = Math.Round(double_add_on_interest / db_months, 2)
                db_amount_pay = Math.Round(prev_balance / db_months, 2)
                service_fee = Math.Round(prev_balance * new_service_rate / db_months, 2)
                temp_service_fee = service_fee

                If flag_serives_fee = True Then
                    grosspayment = Math.Round((db_amount_pay + add_on_interest + service_fee), 2)
                    ' The starting balance includes principal, all interest and the whole fee, so
                    ' subtracting each installment brings it to zero at the last row.
                    new_balance = Math.Round((prev_balance + double_add_on_interest + prev_balance * new_service_rate), 2)
                Else
                    grosspayment = Math.Round(db_amount_pay + add_on_interest, 2)
                    new_balance = Math.Round(prev_balance + double_add_on_interest, 2)
                End If

                hasAddOn = "1"
                deducted = "0"


                'MSGBOX CALCULATION
                temp_amort = grosspayment
                temp_principal = db_amount_pay
                temp_interest = add_on_interest

                ' The fee is zeroed only after temp_service_fee has copied it. The gross
                ' installment in this case never included the fee.
                If flag_serives_fee = False Then
                    service_fee = 0
                End If
            End If

            ' Captured before the loop, because the loop reduces new_balance row by row.
            new_loan_total = new_balance

            ' Row 0 anchors the schedule on the grant date with zero amounts and the full starting
            ' balance.
            cmdSchedule.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmdSchedule.Parameters.Clear()
            cmdSchedule.Parameters.AddWithValue("@idproject", ProjectID)
            cmdSchedule.Parameters.AddWithValue("@idloan", Loan_ID)
            cmdSchedule.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmdSchedule.Parameters.AddWithValue("@balance", new_balance)
            cmdSchedule.ExecuteNonQuery()

            ' Semi-monthly alternation flag. True means the next date is the 15th; false means day
            ' 31, or the month's last day if the month is shorter. It starts from the half of the
            ' month the first payment falls in.
            Dim is_15 As Boolean = False
            If day_pay <= 15 Then
                is_15 = True
            End If

            ' Day numbers for the two semi-monthly halves, kept as strings and converted with CInt
            ' where they are used.
            newday = "15"
            day_first_pay = "31"
            flag_new = True


            'PLACE IN A LOOP--INSERT MONTHLY
            For x = 1 To db_months Step 1
                If x = db_months Then
                    ' With a single payment the date is not moved, so that one row uses the first
                    ' payment date as entered, even in semi-monthly mode.
                    If db_months > 1 Then
                        'INITIAL MONTHLY DATE INCREASE, PERPAY INCREASE
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                prev_date_pay = prev_date_pay.AddDays(1)
                            Case "MONTHLY"
                                'INCREASE MONTH

                                prev_date_pay = prev_date_pay.AddMonths(1)
                                ' AddMonths clamps to a short month, so the chosen day is
                                ' reapplied. Starting on day 31, a 30-day month gives the 30th,
                                ' and the following 31-day month returns to the 31st.
                                If day_pay > Date.DaysInMonth(Year(prev_date_pay), Month(prev_date_pay)) Then
                                    'MONTH LAST DATE
                                    new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), 1)
                                    new_date = new_date.AddMonths(1)
                                    new_date = new_date.AddDays(-1)
                                    prev_date_pay = new_date
                                Else
                                    prev_date_pay = DateSerial(Year(prev_date_pay), Month(prev_date_pay), day_pay)
                                End If

                            Case "WEEKLY"
                                prev_date_pay = prev_date_pay.AddDays(7)
                            Case "SEMI-MONTHLY"
                                'INCREASE MONTH
                                If is_15 = True Then
                                    ' The dates are built from year, month and day numbers, so
                                    ' they do not depend on the current culture.
                                    new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), CInt(newday))
                                    If flag_new = False Then
                                        new_date = new_date.AddMonths(1)
                                    End If
                                    prev_date_pay = new_date
                                Else
                                    If CInt(day_first_pay) > Date.DaysInMonth(Year(prev_date_pay), Month(prev_date_pay)) Then
                                        new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), 1)
                                        new_date = new_date.AddMonths(1)
                                        new_date = new_date.AddDays(-1)
                                        prev_date_pay = new_date
                                    Else
                                        new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), CInt(day_first_pay))
                                        prev_date_pay = new_date
                                    End If
                                End If

                            Case "QUARTERLY"

                                prev_date_pay = prev_date_pay.AddMonths(3)
                            Case "SEMI-ANNUAL"

                                prev_date_pay = prev_date_pay.AddMonths(6)
                            Case "ANNUAL"

                                prev_date_pay = prev_date_pay.AddMonths(12)
                            Case "LUMPSUM"

                                prev_date_pay = prev_date_pay.AddDays(db_terms)
                        End Select
                    End If

                    ' The final principal is whatever leaves the balance at exactly zero. In the
                    ' 10000 example, the balance before this row is 3433.34, so principal becomes
                    ' 3333.33 + 0.01 = 3333.34 and the balance becomes 0.
                    If flag_serives_fee = True Then
                        db_amount_pay = Math.Round(db_amount_pay - (db_amount_pay + add_on_interest + service_fee - new_balance), 2)
                        new_balance = Math.Round(new_balance - db_amount_pay - add_on_interest - service_fee, 2)
                        grosspayment = Math.Round(db_amount_pay + add_on_interest + service_fee, 2)
                    Else
                        db_amount_pay = Math.Round(db_amount_pay - (db_amount_pay + add_on_interest - new_balance), 2)
                        new_balance = Math.Round(new_balance - db_amount_pay - add_on_interest, 2)
                        grosspayment = Math.Round(db_amount_pay + add_on_interest, 2)
                    End If

                    cmdSchedule.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmdSchedule.Parameters.Clear()
                    cmdSchedule.Parameters.AddWithValue("@idproject", ProjectID)
                    cmdSchedule.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmdSchedule.Parameters.AddWithValue("@pay_order", x)
                    cmdSchedule.Parameters.AddWithValue("@date_payment", Format(prev_date_pay, "yyyy-MM-dd"))
                    cmdSchedule.Parameters.AddWithValue("@amount", grosspayment)
                    cmdSchedule.Parameters.AddWithValue("@service", service_fee)
                    cmdSchedule.Parameters.AddWithValue("@interest", add_on_interest)
                    cmdSchedule.Parameters.AddWithValue("@principal", db_amount_pay)
                    cmdSchedule.Parameters.AddWithValue("@balance", new_balance)
                    cmdSchedule.ExecuteNonQuery()


                    ' The final row's date becomes the loan's maturity.
                    Dim last_date As Date
                    last_date = prev_date_pay


                    'UPDATE TO LOAN
                    cmdSchedule.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    ' The loan row receives the regular installment figures from before the loop,
                    ' not this final row's adjusted ones. It is matched by idloan alone.
                    cmdSchedule.Parameters.Clear()
                    cmdSchedule.Parameters.AddWithValue("@total_loan_amount", new_loan_total)
                    cmdSchedule.Parameters.AddWithValue("@amortization", temp_amort)
                    cmdSchedule.Parameters.AddWithValue("@principal", temp_principal)
                    cmdSchedule.Parameters.AddWithValue("@interest", temp_interest)
                    cmdSchedule.Parameters.AddWithValue("@service_fee", service_fee)
                    cmdSchedule.Parameters.AddWithValue("@maturity", Format(last_date, "yyyy-MM-dd"))
                    cmdSchedule.Parameters.AddWithValue("@addon", hasAddOn)
                    cmdSchedule.Parameters.AddWithValue("@deducted", deducted)
                    cmdSchedule.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmdSchedule.ExecuteNonQuery()


                    ' A caller that opened this form with ShowDialog gets OK, and the form closes
                    ' once this event handling returns.
                    DialogResult = System.Windows.Forms.DialogResult.OK

                    Exit For
                Else
                    ' The first row keeps the picked first-payment date, and later rows move one
                    ' step each. Semi-monthly runs this step on row 1 too, which snaps the date to
                    ' the 15th or to the month's end.
                    If x <= 1 AndAlso ComboBoxModePayment.Text <> "SEMI-MONTHLY" Then
                        'X IS NOT > 1, so WALA PANG GALAW SA DATE
                    Else
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"

                                prev_date_pay = prev_date_pay.AddDays(1)
                            Case "MONTHLY"

                                prev_date_pay = prev_date_pay.AddMonths(1)
                                If day_pay > Date.DaysInMonth(Year(prev_date_pay), Month(prev_date_pay)) Then
                                    new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), 1)
                                    new_date = new_date.AddMonths(1)
                                    new_date = new_date.AddDays(-1)
                                    prev_date_pay = new_date
                                Else
                                    prev_date_pay = DateSerial(Year(prev_date_pay), Month(prev_date_pay), day_pay)
                                End If

                            Case "WEEKLY"

                                prev_date_pay = prev_date_pay.AddDays(7)
                            Case "SEMI-MONTHLY"

                                'INCREASE MONTH
                                If is_15 = True Then
                                    ' Trace from a first payment on day 10: row 1 falls on the
                                    ' 15th of that month and row 2 on the month's end. Row 3 is
                                    ' the 15th of that month plus one month, giving the 15th of
                                    ' the next month.
                                    new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), CInt(newday))
                                    If flag_new = False Then
                                        new_date = new_date.AddMonths(1)
                                    End If
                                    prev_date_pay = new_date
                                Else
                                    ' Month-end half: day 31 if the month has it, otherwise the
                                    ' last day, built from the first of the next month minus one
                                    ' day. Starting on day 20, row 1 is that month's end and row 2
                                    ' the 15th of the next month.
                                    If CInt(day_first_pay) > Date.DaysInMonth(Year(prev_date_pay), Month(prev_date_pay)) Then
                                        new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), 1)
                                        new_date = new_date.AddMonths(1)
                                        new_date = new_date.AddDays(-1)
                                        prev_date_pay = new_date
                                    Else
                                        new_date = DateSerial(Year(prev_date_pay), Month(prev_date_pay), CInt(day_first_pay))
                                        prev_date_pay = new_date
                                    End If
                                End If

                            Case "QUARTERLY"

                                prev_date_pay = prev_date_pay.AddMonths(3)
                            Case "SEMI-ANNUAL"

                                prev_date_pay = prev_date_pay.AddMonths(6)
                            Case "ANNUAL"

                                prev_date_pay = prev_date_pay.AddMonths(12)
                            Case "LUMPSUM"

                                prev_date_pay = prev_date_pay.AddDays(db_terms)
                        End Select
                    End If

                    ' A regular row. service_fee is 0 unless it is amortized, and add_on_interest
                    ' is 0 in the deducted-in-advance mode, so both add nothing to the row in
                    ' those cases.
                    grosspayment = Math.Round(db_amount_pay + add_on_interest + service_fee, 2)
                    new_balance = Math.Round(new_balance - db_amount_pay - add_on_interest - service_fee, 2)


                    cmdSchedule.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmdSchedule.Parameters.Clear()
                    cmdSchedule.Parameters.AddWithValue("@idproject", ProjectID)
                    cmdSchedule.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmdSchedule.Parameters.AddWithValue("@pay_order", x)
                    cmdSchedule.Parameters.AddWithValue("@date_payment", Format(prev_date_pay, "yyyy-MM-dd"))
                    cmdSchedule.Parameters.AddWithValue("@amount", grosspayment)
                    cmdSchedule.Parameters.AddWithValue("@service", service_fee)
                    cmdSchedule.Parameters.AddWithValue("@interest", add_on_interest)
                    cmdSchedule.Parameters.AddWithValue("@principal", db_amount_pay)
                    cmdSchedule.Parameters.AddWithValue("@balance", new_balance)
                    cmdSchedule.ExecuteNonQuery()

                    ' Flips the semi-monthly half after each regular row. The final row uses
                    ' whichever half is current.
                    If is_15 = True Then
                        is_15 = False
                    Else
                        is_15 = True
                    End If

                    ' Cleared after the first row, so every later 15th is moved into the next
                    ' month.
                    If flag_new = True Then
                        flag_new = False
                    End If

                End If

            Next

            ' Committed only after every row and the loan update have succeeded.
            cmdSchedule.CommandText = "COMMIT"
            cmdSchedule.Parameters.Clear()
            cmdSchedule.ExecuteNonQuery()

            ' Called only after the commit, outside the transaction.
            FillData_Amortization()

            ' Shows grosspayment as recomputed for the final row. It can differ by cents from the
            ' amortization stored on the loan row, for example 3433.34 against 3433.33.
            TextBoxAmortization.Text = FormatNumber(grosspayment, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(temp_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(temp_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(new_loan_total, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The maturity date shown is the final row's date, the same value written to the loan.
            DateTimePickerMaturityDate.Value = prev_date_pay

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)

        Catch ex As Exception
            ' The rollback has its own Try so that an error there is swallowed and the original
            ' exception's message is still shown.
            Try
                cmdSchedule.CommandText = "ROLLBACK"
                cmdSchedule.Parameters.Clear()
                cmdSchedule.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on both paths: it disposes the command and restores the cursor set to
            ' WaitCursor above.
            cmdSchedule.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region
End Class
