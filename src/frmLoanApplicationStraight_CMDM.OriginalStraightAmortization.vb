' Rebuilds one loan's straight-line amortization schedule in the amort table and writes the
' per-instalment figures back to the loan row, all in one transaction on the shared myConn
' connection. The method reads the amount, rates, terms, payment count and payment mode from the
' form's controls. It deletes the loan's old schedule rows and computes total interest for the
' chosen mode. Principal, interest and, optionally, the service fee are then split evenly across
' the payments. It inserts an opening row holding the starting balance, then one row per
' instalment with its date and running balance; the last instalment absorbs rounding so the
' balance ends at zero. On success it commits, reloads the grid through FillData_Amortization and
' shows the regular instalment figures; on any exception it rolls back and shows the error.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs myConn open and Loan_ID and ProjectID set, because every statement runs on that
    ''' connection and is keyed by those two values. Each call replaces the whole schedule: earlier
    ''' rows are deleted first, so running it again after changing inputs regenerates the rows
    ''' rather than appending to them.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()
        ' One command object is reused for every statement, with its parameters cleared before
        ' each one, and it is disposed in Finally.
        Dim cmd As New MySqlCommand
        Dim totalamort As Double = 0
        Dim dayPayment As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dategranted As Date = DateTimePickerDateGranted.Value
            Dim firstpayment As Date = DateTimePickerFirstPayment.Value
            ' dayPayment keeps the first payment's day of month. MONTHLY dates return to it after
            ' a short month, and it decides which half of the month SEMI-MONTHLY starts in.
            dayPayment = firstpayment.Day
            cmd.Connection = myConn
            ' The transaction is opened with plain SQL on the shared connection. Everything up to
            ' COMMIT, including the delete below and the loan update, is undone by the ROLLBACK in
            ' the Catch block.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            ' Text boxes are converted to numbers implicitly. Non-numeric text throws here, after
            ' the delete has already run, and the Catch block then rolls that delete back.
            Dim dbllnamt As Double = TextBoxLoanAmount.Text
            Dim dbltotal As Double = 0
            Dim dblinterest As Double = 0
            Dim dblinterestAmort As Double = 0
            ' The percentage becomes a fraction rounded to four places, e.g. 2.5 gives 0.025 and
            ' 1.23456 gives 0.0123.
            Dim dblinterestRate As Double = Math.Round(TextBoxInterestRate.Text / 100, 4)
            Dim dblprincipal As Double = 0
            Dim addon As String = ""
            Dim deducted As String = ""
            Dim dblservicefeeRate As Double = TextBoxServiceFeeRate.Text / 100
            Dim dblservicefeeAmort As Double = 0
            Dim dblprincipal_lnamt As Double = TextBoxLoanAmount.Text
            Dim terms As Double = TextBoxTerms.Text
            Dim noOfPayment As Double = TextBoxNumberPayment.Text
            Dim servicefeeamortize As Boolean = CheckBoxServiceFeeAmortize.Checked
            Dim dblamortPay As Double = 0
            Dim dblprincipalPay As Double = 0
            Dim dblInterestPay As Double = 0
            Dim dblservicefeePay As Double = 0

            ' Deducted in advance: interest is left out of the instalments (dblinterestAmort is
            ' 0), and the balance starts at the face amount, plus the fee when it is amortized.
            ' dblInterestPay still carries interest
            ' per payment for the loan record.
            If RadioButtonDeductedInAdvance1.Checked = True Then
                ' Total interest depends on the mode. MONTHLY, WEEKLY and SEMI-MONTHLY use rate
                ' times terms; QUARTERLY, SEMI-ANNUAL and ANNUAL use rate times terms times 12;
                ' DAILY and LUMPSUM use rate times 12 times terms over 360. E.g. 10,000 at 2 with
                ' terms 6 MONTHLY gives 1,200. Any other mode text leaves interest at 0.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * 12 * (terms / 360)
                    Case "MONTHLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms
                    Case "WEEKLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms
                    Case "SEMI-MONTHLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms
                    Case "QUARTERLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms * 12
                    Case "SEMI-ANNUAL"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms * 12
                    Case "ANNUAL"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms * 12
                    Case "LUMPSUM"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * 12 * (terms / 360)
                End Select
                dblinterestAmort = 0
                ' Principal per instalment is the face amount split evenly and rounded to cents,
                ' e.g. 10,000 over 6 gives 1,666.67. The last instalment later corrects the
                ' leftover cents.
                dblprincipal = Math.Round(dblprincipal_lnamt / TextBoxNumberPayment.Text, 2)
                totalamort = Math.Round((dblprincipal) + dblinterestAmort, 2)
                addon = "0"
                deducted = "1"
                dblamortPay = totalamort
                dblprincipalPay = dblprincipal
                dblInterestPay = Math.Round(dblinterest / noOfPayment, 2)
                ' The fee per payment is the face amount times the fee rate, spread over the
                ' payments, e.g. 12,000 at 2 percent over 6 gives 40. It enters the instalment and
                ' balance only when the fee is amortized.
                dblservicefeeAmort = Math.Round(dblprincipal_lnamt * dblservicefeeRate / noOfPayment, 2)
                dblservicefeePay = dblservicefeeAmort
                If servicefeeamortize = False Then
                    dblservicefeeAmort = 0
                Else
                    totalamort = Math.Round(dblprincipal + dblinterestAmort + dblservicefeeAmort, 2)
                    dblamortPay = totalamort
                    ' With the fee amortized, the opening balance is face plus the whole fee. E.g.
                    ' 12,000 + 240 = 12,240, which is paid down by 6 instalments of 2,040.
                    dbllnamt = Math.Round(dblprincipal_lnamt + (dblprincipal_lnamt * dblservicefeeRate), 2)
                End If
            Else
                ' Same interest rules as the deducted branch, but here the interest is spread into
                ' every instalment.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * 12 * (terms / 360)
                    Case "MONTHLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms
                    Case "WEEKLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms
                    Case "SEMI-MONTHLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms
                    Case "QUARTERLY"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms * 12
                    Case "SEMI-ANNUAL"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms * 12
                    Case "ANNUAL"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * terms * 12
                    Case "LUMPSUM"
                        dblinterest = dblprincipal_lnamt * dblinterestRate * 12 * (terms / 360)
                End Select
                ' Add-on example: 10,000 at 2 over 6 MONTHLY gives interest 1,200 and 200 per
                ' payment. Principal is 1,666.67, the instalment is 1,866.67 and the opening
                ' balance is 11,200 (plus the whole fee when it is amortized).
                dblinterestAmort = Math.Round(dblinterest / noOfPayment, 2)
                dblprincipal = Math.Round(dblprincipal_lnamt / noOfPayment, 2)
                dblservicefeeAmort = Math.Round(dblprincipal_lnamt * dblservicefeeRate / noOfPayment, 2)
                dblservicefeePay = dblservicefeeAmort
                If servicefeeamortize = True Then
                    totalamort = Math.Round((dblprincipal) + dblinterestAmort + dblservicefeeAmort, 2)
                    dbllnamt = Math.Round(dblprincipal_lnamt + dblinterest + (dblprincipal_lnamt * dblservicefeeRate), 2)
                Else
                    totalamort = Math.Round((dblprincipal) + dblinterestAmort, 2)
                    dbllnamt = Math.Round(dblprincipal_lnamt + dblinterest, 2)
                End If
                addon = "1"
                deducted = "0"
                dblamortPay = totalamort
                dblprincipalPay = dblprincipal
                dblInterestPay = dblinterestAmort
                ' The fee is zeroed only after the figures above are computed. When it is not
                ' amortized, the instalment sums, the service column and the loan's service_fee
                ' therefore all hold 0.
                If servicefeeamortize = False Then
                    dblservicefeeAmort = 0
                End If
            End If
            'total amort
            dbltotal = dbllnamt
            ' Row 0 records the opening balance on the granted date with zero amounts. From here
            ' dbllnamt is the running balance that each instalment reduces.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", dbllnamt)
            cmd.ExecuteNonQuery()
            'first amort
            Dim dStopMonthLastDay As Boolean = False
            ' SEMI-MONTHLY dates alternate between the 15th and the month end. A first-payment day
            ' up to 15 starts on the 15th; a later day starts on the month end.
            If dayPayment <= 15 Then
                dStopMonthLastDay = True
            End If
            ' The semi-monthly days are strings converted with CInt where used. semimonthEOM is
            ' True only during instalment 1, so the first 15th stays in the first-payment month.
            ' Every later 15th follows a month end and is moved into the next month.
            Dim semimonth As String = "15"
            Dim semimonthdate As String = "31"
            Dim semimonthEOM As Boolean = True
            Dim dtamort As Date
            Dim dtlastpayment As Date
            ' Each regular pass advances the date and inserts an instalment. The last pass instead
            ' absorbs rounding, writes the loan row and leaves the loop.
            For i As Integer = 1 To noOfPayment
                If i = noOfPayment Then 'last payment
                    ' A single-payment loan keeps the first-payment date as both its only
                    ' instalment date and its maturity.
                    If noOfPayment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                firstpayment = firstpayment.AddDays(1)
                            Case "MONTHLY"
                                firstpayment = firstpayment.AddMonths(1)
                                ' These dates are built from year, month and day numbers. The
                                ' day is pulled back to the original
                                ' first-payment day when the month allows it. E.g. starting on Jan
                                ' 31: Feb 28, then Mar 31.
                                If dayPayment > Date.DaysInMonth(Year(firstpayment), Month(firstpayment)) Then
                                    dtamort = New Date(Year(firstpayment), Month(firstpayment), 1)
                                    dtamort = dtamort.AddMonths(1)
                                    dtamort = dtamort.AddDays(-1)
                                    firstpayment = dtamort
                                Else
                                    firstpayment = New Date(Year(firstpayment), Month(firstpayment), dayPayment)
                                End If
                            Case "WEEKLY"
                                firstpayment = firstpayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If dStopMonthLastDay = True Then
                                    dtlastpayment = New Date(Year(firstpayment), Month(firstpayment), CInt(semimonth))
                                    If semimonthEOM = False Then
                                        dtlastpayment = dtlastpayment.AddMonths(1)
                                    End If
                                    firstpayment = dtlastpayment
                                Else
                                    ' By the last pass semimonthEOM is already False, so this path
                                    ' moves from the 1st to the next month before stepping back a
                                    ' day, landing on this month's end.
                                    If CInt(semimonthdate) > Date.DaysInMonth(Year(firstpayment), Month(firstpayment)) Then
                                        dtlastpayment = New Date(Year(firstpayment), Month(firstpayment), 1)
                                        If semimonthEOM = False Then
                                            dtlastpayment = dtlastpayment.AddMonths(1)
                                        End If
                                        dtlastpayment = dtlastpayment.AddDays(-1)
                                        firstpayment = dtlastpayment
                                    Else
                                        dtlastpayment = New Date(Year(firstpayment), Month(firstpayment), CInt(semimonthdate))
                                        firstpayment = dtlastpayment
                                    End If
                                End If

                            Case "QUARTERLY"
                                firstpayment = firstpayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                firstpayment = firstpayment.AddMonths(6)
                            Case "ANNUAL"
                                firstpayment = firstpayment.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM steps forward from the previous date by terms days.
                                firstpayment = firstpayment.AddDays(terms)
                        End Select
                    End If
                    If servicefeeamortize = True Then
                        ' The last principal is cut so the instalment exactly clears what is left
                        ' (principal = balance - interest - fee), which brings the balance below
                        ' to 0. E.g. 11,200 after five payments of 1,866.67 leaves 1,866.65,
                        ' giving principal 1,666.65 and a last instalment of 1,866.65.
                        dblprincipal = Math.Round(dblprincipal - (dblprincipal + dblinterestAmort + dblservicefeeAmort - dbllnamt), 2)
                        dbllnamt = Math.Round(dbllnamt - dblprincipal - dblinterestAmort - dblservicefeeAmort, 2)
                        totalamort = Math.Round(dblprincipal + dblinterestAmort + dblservicefeeAmort, 2)

                    Else
                        ' Same balancing as above, without the fee.
                        dblprincipal = Math.Round(dblprincipal - (dblprincipal + dblinterestAmort - dbllnamt), 2)
                        dbllnamt = Math.Round(dbllnamt - dblprincipal - dblinterestAmort, 2)
                        totalamort = Math.Round(dblprincipal + dblinterestAmort, 2)

                    End If
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", totalamort)
                    cmd.Parameters.AddWithValue("@service", dblservicefeeAmort)
                    cmd.Parameters.AddWithValue("@interest", dblinterestAmort)
                    cmd.Parameters.AddWithValue("@principal", dblprincipal)
                    cmd.Parameters.AddWithValue("@balance", dbllnamt)
                    cmd.ExecuteNonQuery()
                    ' dtlastpayment also serves as scratch for SEMI-MONTHLY dates, so it is set to
                    ' the final date here just before it is written as the loan's maturity.
                    dtlastpayment = firstpayment

                    ' The loan row gets the regular instalment figures saved before the loop, not
                    ' the adjusted last ones. It also gets the opening balance as
                    ' total_loan_amount and the addon/deducted flags.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", dbltotal)
                    cmd.Parameters.AddWithValue("@amortization", dblamortPay)
                    cmd.Parameters.AddWithValue("@principal", dblprincipalPay)
                    cmd.Parameters.AddWithValue("@interest", dblInterestPay)
                    cmd.Parameters.AddWithValue("@service_fee", dblservicefeeAmort)
                    cmd.Parameters.AddWithValue("@maturity", Format(dtlastpayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", addon)
                    cmd.Parameters.AddWithValue("@deducted", deducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()
                    ' On a form shown as a dialog, setting DialogResult closes it after the
                    ' current event finishes, so the commit and messages below still run first.
                    DialogResult = Windows.Forms.DialogResult.OK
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
                                If dayPayment > Date.DaysInMonth(Year(firstpayment), Month(firstpayment)) Then
                                    dtamort = New Date(Year(firstpayment), Month(firstpayment), 1)
                                    dtamort = dtamort.AddMonths(1)
                                    dtamort = dtamort.AddDays(-1)
                                    firstpayment = dtamort
                                Else
                                    firstpayment = New Date(Year(firstpayment), Month(firstpayment), dayPayment)
                                End If
                            Case "WEEKLY"
                                firstpayment = firstpayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' E.g. a first payment on Jan 10 gives Jan 15, Jan 31, Feb 15, Feb
                                ' 28. Starting on Jan 20 gives Jan 31, Feb 15, Feb 28.
                                If dStopMonthLastDay = True Then
                                    dtlastpayment = New Date(Year(firstpayment), Month(firstpayment), CInt(semimonth))
                                    If semimonthEOM = False Then
                                        dtlastpayment = dtlastpayment.AddMonths(1)
                                    End If
                                    firstpayment = dtlastpayment
                                Else
                                    If CInt(semimonthdate) > Date.DaysInMonth(Year(firstpayment), Month(firstpayment)) Then
                                        dtlastpayment = New Date(Year(firstpayment), Month(firstpayment), 1)
                                        dtlastpayment = dtlastpayment.AddMonths(1)
                                        dtlastpayment = dtlastpayment.AddDays(-1)
                                        firstpayment = dtlastpayment
                                    Else
                                        dtlastpayment = New Date(Year(firstpayment), Month(firstpayment), CInt(semimonthdate))
                                        firstpayment = dtlastpayment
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
                    ' The fee is added here in both modes. It is already 0 when not amortized, so
                    ' this sum matches dblamortPay.
                    totalamort = Math.Round(dblprincipal + dblinterestAmort + dblservicefeeAmort, 2)
                    dbllnamt = Math.Round(dbllnamt - dblprincipal - dblinterestAmort - dblservicefeeAmort, 2)

                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", totalamort)
                    cmd.Parameters.AddWithValue("@service", dblservicefeeAmort)
                    cmd.Parameters.AddWithValue("@interest", dblinterestAmort)
                    cmd.Parameters.AddWithValue("@principal", dblprincipal)
                    cmd.Parameters.AddWithValue("@balance", dbllnamt)
                    cmd.ExecuteNonQuery()
                    ' The half-month flag flips after every regular instalment in any mode, but
                    ' only SEMI-MONTHLY reads it.
                    If dStopMonthLastDay = True Then
                        dStopMonthLastDay = False
                    Else
                        dStopMonthLastDay = True
                    End If
                    If semimonthEOM = True Then
                        semimonthEOM = False
                    End If

                End If
            Next
            ' Reached only after every insert and the loan update succeed; it makes the delete and
            ' the new rows permanent.
            cmd.CommandText = "COMMIT"
            cmd.Parameters.Clear()

            cmd.ExecuteNonQuery()

            ' The grid is reloaded after the commit, so it reads the new rows.
            Call FillData_Amortization()
            ' totalamort now holds the last instalment, which can differ from the regular amount
            ' by the rounding absorbed there. The boxes show the regular instalment figures.
            TextBoxAmortization.Text = FormatNumber(dblamortPay, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(dblprincipalPay, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(dblInterestPay, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(dblservicefeeAmort, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(dbltotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' firstpayment now holds the last instalment's date, the same value written as
            ' maturity.
            DateTimePickerMaturityDate.Value = firstpayment
            MsgBox("Amortization created successfully.", vbInformation, Text)
        Catch ex As Exception
            ' The rollback has its own Try, so a failure there, such as a lost connection, is
            ' ignored and the original error is the one shown.
            Try
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on both paths, so the cursor is restored even after an error.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
