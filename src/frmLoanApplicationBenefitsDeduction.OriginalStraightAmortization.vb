' Builds a straight-line payment schedule for the current loan from the form's inputs, writes it
' to the amort table and updates the loan's summary row, all within one MySQL transaction on
' myConn. A total interest figure comes from the rate, terms and payment mode. Principal, interest
' and service fee are then split evenly over the number of payments, in an add-on form or with
' interest deducted in advance. A pay_order 0 row holds the opening balance. Each later row moves
' the date forward by the payment mode and subtracts one installment, and the last row absorbs
' rounding so the balance ends at zero. The routine then commits, refreshes the grid through
' FillData_Amortization and shows the regular installment on the form; any exception rolls the
' whole run back.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs Loan_ID, ProjectID and an open myConn. The form's numeric text boxes are read with
    ''' CDbl, so empty or non-numeric text throws and ends in the Catch block, where nothing is
    ''' saved and the form's figures are left as they were.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG() 'straight with service fee for straight

        ' One command object is reused for every statement, including START TRANSACTION, COMMIT
        ' and ROLLBACK, so all of them run on the same connection and form a single transaction.
        Dim MySQLCommand As New MySqlCommand
        Dim total_amount As Double = 0
        Dim intMonth As Integer = 0
        Try

            Dim pIsEndOfMonth As Boolean
            Dim addon As String
            Dim deducted As String
            Dim dateStart As DateTime
            Dim pBlnAdd1Month As Boolean
            Dim pCheckDate As DateTime
            Dim pPrincipalAmount As Double
            Dim pTerms As Double
            Dim pPayFreq As Double
            Dim pServiceIsAmortize As Boolean
            Dim total_principal, total_interest, total_service_fee, service_fee_month As Double
            Dim total_principal1, total_interest1, total_amount1 As Double
            Dim idamort As Int32

            Dim total_loan_amount, total_loan_amount1, balance As Double
            Dim interest_rate As Double
            Dim service_fee As Double
            Dim temp_date_payment As String
            Dim dateMyStart As DateTime
            Dim datedue1, datedue2, str_date As String
            Dim dateMyStart1 As DateTime

            ' Restored to the default cursor in the Finally block, on success and on failure
            ' alike.
            Me.Cursor = Cursors.WaitCursor
            'FILL DATA STRAIGHT
            dateStart = DateTimePickerDateGranted.Value
            dateMyStart = DateTimePickerFirstPayment.Value
            ' intMonth holds the day of the month of the first payment, not a month. MONTHLY dates
            ' reuse this day every month, and a day of 15 or less makes the first SEMI-MONTHLY
            ' date fall on the 15th.
            intMonth = dateMyStart.Day
            'END FILL DATA ON STRAIGHT

            With MySQLCommand
                .Connection = myConn
                .CommandText = "START TRANSACTION"
                .ExecuteNonQuery()

                ' Any schedule already stored for this loan and project is removed first, so
                ' running the routine again replaces the rows instead of adding to them.
                .CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idloan", Loan_ID)
                .Parameters.AddWithValue("@idproject", ProjectID)
                .ExecuteNonQuery()
            End With

            balance = CDbl(TextBoxLoanAmount.Text)

            total_loan_amount1 = 0
            total_loan_amount = 0
            total_interest = 0
            ' The rate is entered as a percentage and kept to four decimals, e.g. 2 becomes 0.02
            ' and 1.23456 becomes 0.0123.
            interest_rate = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            total_principal = 0
            addon = ""
            deducted = ""
            ' Unlike the interest rate, the service fee rate is not rounded. For example, 3
            ' becomes 0.03.
            service_fee = CDbl(TextBoxServiceFeeRate.Text) / 100
            total_service_fee = 0

            pPrincipalAmount = CDbl(TextBoxLoanAmount.Text)
            pTerms = CDbl(TextBoxTerms.Text)
            pPayFreq = CDbl(TextBoxNumberPayment.Text)
            pServiceIsAmortize = CheckBoxServiceFeeAmortize.Checked

            total_amount1 = 0
            total_principal1 = 0
            total_interest1 = 0
            service_fee_month = 0
            ' Interest deducted in advance: installments carry no interest and the balance starts
            ' at the loan amount, plus the service fee when it is amortized. total_interest1 still
            ' keeps the per-period interest for the loan
            ' row.
            If RadioButtonDeductedInAdvance1.Checked Then
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        ' total_loan_amount here is the total interest over the loan, not the
                        ' amount owed. For DAILY and LUMPSUM, pTerms is treated as days: 10000 at
                        ' 0.02 for 90 days gives 10000*0.02*12*(90/360) = 600.
                        total_loan_amount = pPrincipalAmount * interest_rate * 12 * (pTerms / 360)
                    Case "MONTHLY"
                        ' For MONTHLY, WEEKLY and SEMI-MONTHLY the rate is applied once per term:
                        ' 10000 at 0.02 over 12 terms gives 2400 of interest.
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms
                    Case "WEEKLY"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms
                    Case "SEMI-MONTHLY"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms
                    Case "QUARTERLY"
                        ' For QUARTERLY, SEMI-ANNUAL and ANNUAL each term counts as twelve monthly
                        ' rates: 10000 at 0.02 with pTerms 1 gives 2400. A mode text that matches
                        ' no case leaves the interest at 0.
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms * 12
                    Case "SEMI-ANNUAL"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms * 12
                    Case "ANNUAL"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms * 12
                    Case "LUMPSUM"
                        total_loan_amount = pPrincipalAmount * interest_rate * 12 * (pTerms / 360)
                End Select
                total_interest = 0
                ' The even principal share is rounded to cents, e.g. 10000 over 3 payments gives
                ' 3333.33. The cent lost to rounding is recovered in the last row.
                total_principal = Math.Round(pPrincipalAmount / CDbl(TextBoxNumberPayment.Text), 2)
                total_amount = Math.Round(total_principal + total_interest, 2)
                addon = "0"
                deducted = "1"
                total_amount1 = total_amount
                total_principal1 = total_principal
                total_interest1 = Math.Round(total_loan_amount / pPayFreq, 2)
                ' The fee is a share of the principal spread evenly over the payments: 10000 at
                ' 0.03 over 12 payments gives 25 each.
                total_service_fee = Math.Round(((pPrincipalAmount * service_fee) / pPayFreq), 2)
                service_fee_month = total_service_fee
                If pServiceIsAmortize = False Then
                    total_service_fee = 0
                Else
                    ' When the fee is amortized it is added to the starting balance and to the
                    ' regular installment. For example, 10000 plus 300 gives a balance of 10300,
                    ' and each installment is 833.33 + 25.
                    balance = Math.Round(pPrincipalAmount + (pPrincipalAmount * service_fee), 2)
                    total_amount1 = Math.Round(total_principal + total_service_fee, 2)
                End If
            Else
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        total_loan_amount = pPrincipalAmount * interest_rate * 12 * (pTerms / 360)
                    Case "MONTHLY"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms
                    Case "WEEKLY"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms
                    Case "SEMI-MONTHLY"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms
                    Case "QUARTERLY"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms * 12
                    Case "SEMI-ANNUAL"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms * 12
                    Case "ANNUAL"
                        total_loan_amount = pPrincipalAmount * interest_rate * pTerms * 12
                    Case "LUMPSUM"
                        total_loan_amount = pPrincipalAmount * interest_rate * 12 * (pTerms / 360)
                End Select
                ' In the add-on case interest is charged in every installment: 2400 of interest
                ' over 12 payments gives 200 per row.
                total_interest = Math.Round(total_loan_amount / pPayFreq, 2)
                total_principal = Math.Round(pPrincipalAmount / pPayFreq, 2)
                total_service_fee = Math.Round(((pPrincipalAmount * service_fee) / pPayFreq), 2)
                service_fee_month = total_service_fee

                If pServiceIsAmortize Then
                    total_amount = Math.Round(total_principal + total_interest + total_service_fee, 2)
                    ' The starting balance is the whole amount payable, i.e. principal, interest
                    ' and, when amortized, the fee: 10000 + 2400 + 300 = 12700. Without the fee it
                    ' is 12400.
                    balance = Math.Round(pPrincipalAmount + total_loan_amount + (pPrincipalAmount * service_fee), 2)
                Else
                    total_amount = Math.Round(total_principal + total_interest, 2)
                    balance = Math.Round(pPrincipalAmount + total_loan_amount, 2)
                End If

                addon = "1"
                deducted = "0"
                total_amount1 = total_amount
                total_principal1 = total_principal
                total_interest1 = total_interest
                ' When the fee is not amortized, it is zeroed only after the installment has been
                ' worked out. From here on the rows, the loan row and the text box all show a
                ' service fee of 0, and the balance never includes it.
                If pServiceIsAmortize = False Then
                    total_service_fee = 0
                End If
            End If

            ' total_loan_amount1 keeps the starting balance, i.e. the total payable. This, not the
            ' interest held in total_loan_amount, is what the loan row and the text box receive.
            total_loan_amount1 = balance


            'INSERT TO amort TABLE

            With MySQLCommand
                ' The pay_order 0 row is dated on the grant date. Its amount, interest and
                ' principal are zero, and it carries the opening balance from which every later
                ' row's balance is derived.
                .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idproject", ProjectID)
                .Parameters.AddWithValue("@idloan", Loan_ID)
                .Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
                .Parameters.AddWithValue("@balance", balance)
                .ExecuteNonQuery()
            End With
            'END INSERT TO amort TABLE

            pIsEndOfMonth = False
            ' When True, the next SEMI-MONTHLY date is the 15th; when False, it is the month end.
            ' The flag flips after every row, so the dates alternate between the two.
            If intMonth <= 15 Then
                pIsEndOfMonth = True
            End If

            ' These are the two SEMI-MONTHLY due days. A 31 that the month lacks is replaced by
            ' that month's last day.
            datedue1 = "15"
            datedue2 = "31"
            ' This flag stays True only for the first row, so the first 15th stays in the first
            ' payment's month. Every later 15th moves one month past the previous month-end date.
            pBlnAdd1Month = True

            ' Every later row's date comes from advancing the previous one; pay_order 1 keeps the
            ' first-payment date (SEMI-MONTHLY snaps it to the 15th or month end instead). With
            ' no payments the loop never runs and the loan row is not updated.
            For idamort = 1 To pPayFreq
                ' The last payment takes its own path. It moves the date forward, writes a row
                ' whose principal closes the balance, updates the loan row and leaves the loop.
                ' With a single payment the date is not moved, so that row keeps the first-payment
                ' date.
                If idamort = pPayFreq Then
                    If pPayFreq > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                dateMyStart = dateMyStart.AddDays(1)
                            Case "MONTHLY"
                                dateMyStart = dateMyStart.AddMonths(1)
                                temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & intMonth & "-" & Year(dateMyStart).ToString
                                ' IsDateMdy rejects a day past the month's end, such as 02-31. The
                                ' date then becomes that month's last day: the 1st, plus one
                                ' month, minus one day.
                                If Not IsDateMdy(temp_date_payment) Then
                                    str_date = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-01-" & Year(dateMyStart).ToString
                                    dateMyStart1 = ToDateMdy(str_date)
                                    dateMyStart1 = dateMyStart1.AddMonths(1)
                                    dateMyStart1 = dateMyStart1.AddDays(-1)
                                    dateMyStart = dateMyStart1
                                Else
                                    temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & intMonth & "-" & Year(dateMyStart).ToString
                                    dateMyStart = ToDateMdy(temp_date_payment)
                                End If
                            Case "WEEKLY"
                                dateMyStart = dateMyStart.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If pIsEndOfMonth Then
                                    temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & datedue1 & "-" & Year(dateMyStart).ToString
                                    dateMyStart1 = ToDateMdy(temp_date_payment)
                                    If pBlnAdd1Month Then
                                    Else
                                        dateMyStart1 = dateMyStart1.AddMonths(1)
                                    End If
                                    dateMyStart = dateMyStart1
                                Else
                                    temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & datedue2 & "-" & Year(dateMyStart).ToString
                                    If Not IsDateMdy(temp_date_payment) Then
                                        str_date = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-01-" & Year(dateMyStart).ToString
                                        dateMyStart1 = ToDateMdy(str_date)
                                        If pBlnAdd1Month Then
                                            dateMyStart1 = dateMyStart1.AddMonths(1)
                                        Else
                                            dateMyStart1 = dateMyStart1.AddMonths(1)
                                        End If
                                        dateMyStart1 = dateMyStart1.AddDays(-1)
                                        dateMyStart = dateMyStart1
                                    Else
                                        temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & datedue2 & "-" & Year(dateMyStart).ToString
                                        dateMyStart1 = ToDateMdy(temp_date_payment)
                                        dateMyStart = dateMyStart1
                                    End If
                                End If
                            Case "QUARTERLY"
                                dateMyStart = dateMyStart.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                dateMyStart = dateMyStart.AddMonths(6)
                            Case "ANNUAL"
                                dateMyStart = dateMyStart.AddMonths(12)
                            Case "LUMPSUM"
                                dateMyStart = dateMyStart.AddDays(pTerms)
                        End Select
                    End If


                    If pServiceIsAmortize Then
                        ' The gap between one regular installment and the remaining balance is
                        ' taken off the principal, so the balance ends at exactly 0. For example:
                        ' 10000 at 2% monthly over 3 payments starts at 10600 and leaves 3533.34
                        ' before the last row. Then 3333.33 - (3533.33 - 3533.34) = 3333.34 of
                        ' principal, and the balance is 3533.34 - 3333.34 - 200 = 0.
                        total_principal = Math.Round(total_principal - ((total_principal + total_interest + total_service_fee) - balance), 2)
                        balance = Math.Round(balance - total_principal - total_interest - total_service_fee, 2)
                        total_amount = Math.Round(total_principal + total_interest + total_service_fee, 2)
                    Else
                        total_principal = Math.Round(total_principal - ((total_principal + total_interest) - balance), 2)
                        balance = Math.Round(balance - total_principal - total_interest, 2)
                        total_amount = Math.Round(total_principal + total_interest, 2)
                    End If

                    With MySQLCommand
                        .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@idloan", Loan_ID)
                        .Parameters.AddWithValue("@pay_order", idamort)
                        .Parameters.AddWithValue("@date_payment", Format(dateMyStart, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@amount", total_amount)
                        .Parameters.AddWithValue("@service", total_service_fee)
                        .Parameters.AddWithValue("@interest", total_interest)
                        .Parameters.AddWithValue("@principal", total_principal)
                        .Parameters.AddWithValue("@balance", balance)
                        .ExecuteNonQuery()

                    End With

                    pCheckDate = dateMyStart
                    With MySQLCommand
                        ' The loan row stores the regular per-payment figures, not the adjusted
                        ' last row. It also stores the total payable and the last row's date as
                        ' maturity. The addon and deducted flags are "1"/"0" strings chosen by the
                        ' interest method.
                        .CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@total_loan_amount", total_loan_amount1)
                        .Parameters.AddWithValue("@amortization", total_amount1)
                        .Parameters.AddWithValue("@principal", total_principal1)
                        .Parameters.AddWithValue("@interest", total_interest1)
                        .Parameters.AddWithValue("@service_fee", total_service_fee)
                        .Parameters.AddWithValue("@maturity", Format(pCheckDate, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@addon", addon)
                        .Parameters.AddWithValue("@deducted", deducted)
                        .Parameters.AddWithValue("@idloan", Loan_ID)
                        .ExecuteNonQuery()
                    End With

                    ' The OK result is set only on this last-payment path. A schedule with no
                    ' payments never reaches it.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If
                ' For every mode except SEMI-MONTHLY, pay_order 1 is dated exactly on the
                ' first-payment date, and each later row is advanced from the date before it.
                If idamort > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            dateMyStart = dateMyStart.AddDays(1)
                        Case "MONTHLY"
                            dateMyStart = dateMyStart.AddMonths(1)
                            ' For MONTHLY, the original day is rebuilt in each new month. This
                            ' keeps a 31st from drifting: Jan 31 gives Feb 28, then Mar 28 is
                            ' rebuilt as Mar 31.
                            temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & intMonth & "-" & Year(dateMyStart).ToString
                            If Not IsDateMdy(temp_date_payment) Then
                                str_date = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-01-" & Year(dateMyStart).ToString
                                dateMyStart1 = ToDateMdy(str_date)
                                dateMyStart1 = dateMyStart1.AddMonths(1)
                                dateMyStart1 = dateMyStart1.AddDays(-1)
                                dateMyStart = dateMyStart1
                            Else
                                temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & intMonth & "-" & Year(dateMyStart).ToString
                                dateMyStart = ToDateMdy(temp_date_payment)
                            End If
                        Case "WEEKLY"
                            dateMyStart = dateMyStart.AddDays(7)
                        Case "SEMI-MONTHLY"
                            If pIsEndOfMonth Then
                                ' The 15th is taken from the month of the previous date. After the
                                ' first row, one month is added, so Jan 31 leads to Feb 15.
                                temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & datedue1 & "-" & Year(dateMyStart).ToString
                                dateMyStart1 = ToDateMdy(temp_date_payment)
                                If pBlnAdd1Month Then
                                Else
                                    dateMyStart1 = dateMyStart1.AddMonths(1)
                                End If
                                dateMyStart = dateMyStart1
                            Else
                                ' The month-end date is taken in the same month as the previous
                                ' 15th. In a month without a 31st it falls back to the last day,
                                ' e.g. Feb 15 leads to Feb 28. Both branches of the inner check
                                ' add the same month.
                                temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & datedue2 & "-" & Year(dateMyStart).ToString
                                If Not IsDateMdy(temp_date_payment) Then
                                    str_date = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-01-" & Year(dateMyStart).ToString
                                    dateMyStart1 = ToDateMdy(str_date)
                                    If pBlnAdd1Month Then
                                        dateMyStart1 = dateMyStart1.AddMonths(1)
                                    Else
                                        dateMyStart1 = dateMyStart1.AddMonths(1)
                                    End If
                                    dateMyStart1 = dateMyStart1.AddDays(-1)
                                    dateMyStart = dateMyStart1
                                Else
                                    temp_date_payment = Strings.Right("00" & Month(dateMyStart).ToString, 2) & "-" & datedue2 & "-" & Year(dateMyStart).ToString
                                    dateMyStart1 = ToDateMdy(temp_date_payment)
                                    dateMyStart = dateMyStart1
                                End If
                            End If
                        Case "QUARTERLY"
                            dateMyStart = dateMyStart.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            dateMyStart = dateMyStart.AddMonths(6)
                        Case "ANNUAL"
                            dateMyStart = dateMyStart.AddMonths(12)
                        Case "LUMPSUM"
                            dateMyStart = dateMyStart.AddDays(pTerms)
                    End Select
                End If
                ' The fee is 0 here when it is not amortized, so the installment is then principal
                ' plus interest. In the deducted-in-advance case interest is 0 and the installment
                ' is principal plus fee.
                total_amount = Math.Round(total_principal + total_interest + total_service_fee, 2)
                balance = Math.Round(balance - total_principal - total_interest - total_service_fee, 2)

                With MySQLCommand
                    .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@idproject", ProjectID)
                    .Parameters.AddWithValue("@idloan", Loan_ID)
                    .Parameters.AddWithValue("@pay_order", idamort)
                    .Parameters.AddWithValue("@date_payment", Format(dateMyStart, "yyyy-MM-dd"))
                    .Parameters.AddWithValue("@amount", total_amount)
                    .Parameters.AddWithValue("@service", total_service_fee)
                    .Parameters.AddWithValue("@interest", total_interest)
                    .Parameters.AddWithValue("@principal", total_principal)
                    .Parameters.AddWithValue("@balance", balance)
                    .ExecuteNonQuery()

                End With

                ' As an example, with a first payment on Jan 10 the SEMI-MONTHLY rows fall on Jan
                ' 15, Jan 31, Feb 15 and Feb 28. With Jan 20 they start on Jan 31, then Feb 15.
                If pIsEndOfMonth Then
                    pIsEndOfMonth = False
                Else
                    pIsEndOfMonth = True
                End If


                If pBlnAdd1Month Then
                    pBlnAdd1Month = False
                End If
            Next

            ' Parameters are cleared so the bare COMMIT carries none of the last insert's values.
            ' Only after this do the rows and the loan update become permanent.
            MySQLCommand.Parameters.Clear()
            MySQLCommand.CommandText = "COMMIT"
            MySQLCommand.ExecuteNonQuery()

            ' Reloads the saved schedule into the grid. The text boxes then get the regular
            ' figures computed before the loop.
            Call FillData_Amortization()
            ' The regular installment, as stored on the loan row, not the adjusted last row.
            TextBoxAmortization.Text = FormatNumber(total_amount1, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(total_principal1, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(total_interest1, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount1, 2, TriState.True, TriState.True)
            ' dateMyStart now holds the last row's date, the same value saved as maturity on the
            ' loan row.
            DateTimePickerMaturityDate.Value = dateMyStart
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' Rows written before a failure and the delete of the old schedule are rolled back.
            Try
                ' A failing ROLLBACK is swallowed by the empty Catch, so the user still sees the
                ' message of the error that stopped the schedule.
                MySQLCommand.CommandText = "ROLLBACK"
                MySQLCommand.Parameters.Clear()
                MySQLCommand.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Disposing the command does not close myConn, which stays open for the rest of the
            ' form.
            MySQLCommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub 'straight with service fee for straight

End Class
