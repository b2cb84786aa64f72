' Rebuilds a loan's straight amortization schedule in the amort table from the values typed on the
' form, then writes summary figures back to the loan row and onto the form. The work runs inside
' one SQL transaction on the shared connection myConn. It deletes the loan's old rows, inserts an
' opening row numbered 0 with the starting balance, then inserts one row per instalment with its
' date, amount, fee, interest, principal and running balance, and updates the loan row while
' writing the last instalment. The per-instalment figures are fixed before the loop, and the last
' instalment absorbs the rounding remainder so the balance ends at zero. After the commit the grid
' is refilled and the summary boxes are set; an exception rolls the transaction back and shows its
' message.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the loan amount, rate, terms, payment count, fee rate, payment mode and dates from the
    ''' form, plus the form-level Loan_ID, ProjectID, interest_type and terms_type, and replaces the
    ''' stored schedule for that loan and project. DialogResult is set to OK only when the last
    ''' instalment is written.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORIG2()
        Dim cmdCreate As New MySqlCommand
        Dim netPayment As Double = 0
        Dim intDay As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim skipBreak As Boolean
            Dim LmP_ADDON As String
            Dim LmP_DEDUCTED As String

            Dim DateGranted As Date = Me.DateTimePickerDateGranted.Value
            Dim DateFirstPayment As Date = Me.DateTimePickerFirstPayment.Value

            ' The first payment's day of month is kept for MONTHLY steps and decides, through
            ' skipBreak, whether SEMI-MONTHLY dates start on the 15th or at month end.
            intDay = DateFirstPayment.Day


            ' START TRANSACTION and COMMIT are sent as plain statements on myConn, which this
            ' method never opens, so the connection must already be open; the DELETE and every
            ' INSERT and UPDATE below fall inside that one transaction.
            cmdCreate.Connection = myConn
            cmdCreate.CommandText = "START TRANSACTION"
            cmdCreate.ExecuteNonQuery()
            ' The old schedule is deleted before any text box is parsed, so a bad number throws
            ' after this point; the ROLLBACK in the handler then restores the deleted rows.
            cmdCreate.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmdCreate.Parameters.Clear()
            cmdCreate.Parameters.AddWithValue("@idloan", Me.Loan_ID)
            cmdCreate.Parameters.AddWithValue("@idproject", ProjectID)
            cmdCreate.ExecuteNonQuery()


            Dim DTotalLoanAmount As Double
            Dim DInterest As Double
            Dim DBalance As Double

            Dim DLoanAmount As Double
            Dim DInterestPayment As Double
            Dim VATABLE_INTEREST As Double

            Dim DInterestRate As Double
            Dim DPrincipal As Double

            Dim DServiceFeeP As Double

            Dim DTerms As Double
            Dim DNumberPayment As Double
            Dim BServiceFeeAmort As Boolean

            Dim _TotalDue3 As Double
            Dim _Principal22 As Double
            Dim _InterestPayment22 As Double
            Dim _ServiceFee As Double

            ' The deducted-in-advance branch only adds an amortized fee to this, so its opening
            ' balance is otherwise the loan amount.
            DBalance = CDbl(Me.TextBoxLoanAmount.Text)

            DTotalLoanAmount = 0 'total loan amount
            DInterest = 0 'total interest

            DInterestPayment = 0 '1/2 monthly interest
            ' The percentage becomes a fraction rounded to four places, so 1.5 becomes 0.015 and
            ' any digits past the fourth decimal of the fraction are dropped.
            DInterestRate = Math.Round(CDbl(Me.TextBoxInterestRate.Text) / 100, 4)
            DPrincipal = 0  '1/2 monthly principal
            LmP_ADDON = ""
            LmP_DEDUCTED = ""

            ' Unlike the interest rate, the fee rate is not rounded. A fee rate of 3 on a loan of
            ' 10000 over 6 payments later gives a per-instalment fee of 50.
            DServiceFeeP = CDbl(Me.TextBoxServiceFeeRate.Text) / 100 'Convert to Decimal service fee
            _ServiceFee = 0

            DLoanAmount = CDbl(Me.TextBoxLoanAmount.Text)
            DTerms = CDbl(Me.TextBoxTerms.Text)
            ' DNumberPayment drives every per-instalment division and the loop count; with zero
            ' the divisions give infinite or undefined values, the loop body never runs, only the
            ' opening row is written, the loan row is not updated and DialogResult stays unset.
            DNumberPayment = CDbl(Me.TextBoxNumberPayment.Text)

            BServiceFeeAmort = Me.CheckBoxServiceFeeAmortize.Checked

            _TotalDue3 = 0
            _Principal22 = 0
            _InterestPayment22 = 0
            VATABLE_INTEREST = 0

            ' Deducted in advance: schedule rows carry zero interest and each instalment repays
            ' principal only, plus the fee when it is amortized. DInterest here feeds only the
            ' per-instalment interest figure stored on the loan row.
            If Me.RadioButtonDeductedInAdvance1.Checked = True Then
                Select Case Me.ComboBoxModePayment.Text
                    Case "DAILY"
                        ' DAILY and LUMPSUM count the terms in days: 10000 at 0.02 over 90 days
                        ' gives 10000 * 0.02 * 12 * 0.25 = 600. MONTHLY, WEEKLY and SEMI-MONTHLY
                        ' multiply by the terms directly, the three longer modes add a factor of
                        ' 12, and any other mode text leaves DInterest at zero.
                        DInterest = DLoanAmount * DInterestRate * 12 * (DTerms / 360)
                    Case "MONTHLY"
                        DInterest = DLoanAmount * DInterestRate * DTerms
                    Case "WEEKLY"
                        DInterest = DLoanAmount * DInterestRate * DTerms
                    Case "SEMI-MONTHLY"
                        DInterest = DLoanAmount * DInterestRate * DTerms
                    Case "QUARTERLY"
                        DInterest = DLoanAmount * DInterestRate * DTerms * 12
                    Case "SEMI-ANNUAL"
                        DInterest = DLoanAmount * DInterestRate * DTerms * 12
                    Case "ANNUAL"
                        DInterest = DLoanAmount * DInterestRate * DTerms * 12
                    Case "LUMPSUM"
                        DInterest = DLoanAmount * DInterestRate * 12 * (DTerms / 360)
                End Select

                DInterestPayment = 0
                ' Principal is split evenly and rounded to cents, so 10000 over 6 payments gives
                ' 1666.67; the last instalment later takes the difference this rounding leaves.
                DPrincipal = Math.Round((DLoanAmount / CDbl(Me.TextBoxNumberPayment.Text)), 2)
                netPayment = Math.Round((DPrincipal + DInterestPayment), 2)

                LmP_ADDON = "0"
                LmP_DEDUCTED = "1"

                _TotalDue3 = netPayment
                _Principal22 = DPrincipal
                ' The interest stored on the loan is the deducted total spread per instalment,
                ' although the schedule rows record no interest.
                _InterestPayment22 = Math.Round(DInterest / DNumberPayment, 2)

                _ServiceFee = Math.Round(DLoanAmount * DServiceFeeP / DNumberPayment, 2)

                VATABLE_INTEREST = _ServiceFee

                ' Without amortization the fee is zeroed, so the loop writes no fee and the
                ' balance stays the loan amount. With it the balance grows by the full fee and the
                ' regular amount is principal plus fee: 12000 at a fee rate of 2 over 12 payments
                ' gives a balance of 12240 and instalments of 1020.
                If BServiceFeeAmort = False Then
                    _ServiceFee = 0
                Else
                    DBalance = Math.Round(DLoanAmount + (DLoanAmount * DServiceFeeP), 2)
                    _TotalDue3 = Math.Round(DPrincipal + _ServiceFee, 2)
                End If

            Else
                ' Add-on interest of a yearly rate over YEAR, MONTH or DAY terms; any other rate is
                ' per term unit.
                If interest_type = "YEAR" Then
                    Select Case terms_type
                        Case "YEAR"
                            ' With a yearly rate the terms are brought to years before
                            ' multiplying; YEAR terms are used as they are.
                            DInterest = Math.Round(DLoanAmount * DInterestRate * DTerms, 2)
                        Case "MONTH"
                            ' Months become years rounded to two places, so 18 gives 1.5 but 10
                            ' gives 0.83 and interest is figured on 0.83 years. DTerms keeps this
                            ' converted value afterwards, and the LUMPSUM date step below reads
                            ' it.
                            DTerms = Math.Round(DTerms / 12, 2)
                            DInterest = Math.Round(DLoanAmount * DInterestRate * DTerms, 2)
                        Case "DAY"
                            DTerms = Math.Round(DTerms, 0)
                            ' Days are rounded to whole days and charged on a 360-day year; a
                            ' terms_type other than YEAR, MONTH or DAY leaves DInterest at zero.
                            DInterest = Math.Round(DLoanAmount * DInterestRate * (DTerms / 360), 2)
                    End Select
                Else
                    ' For 10000 at 0.02 over 6 terms this gives 1200 of interest.
                    DInterest = Math.Round(DLoanAmount * DInterestRate * DTerms, 2)
                End If

                ' Continuing the example with 6 payments and a fee rate of 3: interest 200,
                ' principal 1666.67 and fee 50 per instalment.
                DInterestPayment = Math.Round(DInterest / DNumberPayment, 2)
                DPrincipal = Math.Round(DLoanAmount / DNumberPayment, 2)
                _ServiceFee = Math.Round(DLoanAmount * DServiceFeeP / DNumberPayment, 2)

                VATABLE_INTEREST = _ServiceFee

                ' The opening balance holds everything the borrower will pay, so the loop can
                ' subtract whole instalments from it. In the example the amortized case gives
                ' 1916.67 per instalment on a balance of 11500; without amortization it is 1866.67
                ' on 11200.
                If BServiceFeeAmort = True Then
                    netPayment = Math.Round(DPrincipal + DInterestPayment + _ServiceFee, 2)
                    DBalance = Math.Round(DLoanAmount + DInterest + (DLoanAmount * DServiceFeeP), 2)
                Else
                    netPayment = Math.Round(DPrincipal + DInterestPayment, 2)
                    DBalance = Math.Round(DLoanAmount + DInterest, 2)
                End If


                ' The flags are written to the loan row as the strings 1 and 0.
                LmP_ADDON = "1"
                LmP_DEDUCTED = "0"

                _TotalDue3 = netPayment
                _Principal22 = DPrincipal
                _InterestPayment22 = DInterestPayment

                ' The fee is zeroed only after netPayment was figured, but the loop recomputes
                ' netPayment from the zeroed fee, so the written rows agree with it.
                If BServiceFeeAmort = False Then
                    _ServiceFee = 0
                End If
            End If

            ' The total stored on the loan is the opening balance, which includes add-on interest
            ' and the amortized fee where they apply.
            DTotalLoanAmount = DBalance

            ' Row 0 records the grant date and opening balance with zero amount, interest and
            ' principal; every later row's balance counts down from it.
            cmdCreate.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmdCreate.Parameters.Clear()
            cmdCreate.Parameters.AddWithValue("@idproject", ProjectID)
            cmdCreate.Parameters.AddWithValue("@idloan", Me.Loan_ID)
            cmdCreate.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmdCreate.Parameters.AddWithValue("@balance", DBalance)
            cmdCreate.ExecuteNonQuery()

            ' skipBreak picks the SEMI-MONTHLY target for the coming instalment: True means the
            ' 15th, False the month end. It starts True when the first payment falls on or before
            ' the 15th.
            skipBreak = False
            If intDay <= 15 Then
                skipBreak = True
            End If

            Dim intday2 As String = "15"
            Dim intLastDay As String = "31"
            Dim MyNewDate As Date

            ' breaknga is True only during instalment 1, so the first SEMI-MONTHLY date stays in
            ' the first payment's month and later 15th targets move one month ahead.
            Dim breaknga As Boolean = True
            ' Each pass advances DateFirstPayment from the previous instalment's date and
            ' subtracts one instalment from DBalance, so both carry state from pass to pass.
            For X As Integer = 1 To CInt(DNumberPayment)
                ' The last instalment takes its own path, which absorbs the rounding remainder,
                ' updates the loan row and leaves the loop.
                If X = DNumberPayment Then
                    ' With a single payment the date is not moved, so the one instalment falls on
                    ' the first-payment date.
                    If DNumberPayment > 1 Then
                        Select Case Me.ComboBoxModePayment.Text
                            Case "DAILY"
                                DateFirstPayment = DateFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                DateFirstPayment = DateFirstPayment.AddMonths(1)
                                ' The date is rebuilt from its year, month and the kept day. If
                                ' the kept day does not
                                ' exist, the date falls back to the month's last day. For example,
                                ' Jan 31 gives Feb 28, then Mar 31.
                                If intDay > Date.DaysInMonth(Year(DateFirstPayment), Month(DateFirstPayment)) Then
                                    Dim NewDate As String = (Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString)
                                    MyNewDate = New Date(Year(DateFirstPayment), Month(DateFirstPayment), 1)
                                    MyNewDate = MyNewDate.AddMonths(1)
                                    MyNewDate = MyNewDate.AddDays(-1)
                                    DateFirstPayment = MyNewDate

                                Else
                                    DateFirstPayment = New Date(Year(DateFirstPayment), Month(DateFirstPayment), intDay)

                                End If

                            Case "WEEKLY"
                                DateFirstPayment = DateFirstPayment.AddDays(7)
                            Case "SEMI-MONTHLY" '15 and last day of the month
                                ' By the last instalment breaknga has already been cleared during
                                ' instalment 1, so a 15th target here always moves to the next
                                ' month.
                                If skipBreak = True Then
                                    MyNewDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & intday2 & "-" & Year(DateFirstPayment).ToString)
                                    If breaknga = False Then
                                        MyNewDate = MyNewDate.AddMonths(1)
                                    End If
                                    DateFirstPayment = MyNewDate
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & intLastDay & "-" & Year(DateFirstPayment).ToString) Then
                                        Dim NewDate As String = (Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString)
                                        MyNewDate = ToDateMdy(NewDate)
                                        If breaknga = False Then
                                            MyNewDate = MyNewDate.AddMonths(1)
                                        End If
                                        MyNewDate = MyNewDate.AddDays(-1)
                                        DateFirstPayment = MyNewDate

                                    Else
                                        MyNewDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & intLastDay & "-" & Year(DateFirstPayment).ToString)
                                        DateFirstPayment = MyNewDate
                                    End If
                                End If
                            Case "QUARTERLY"
                                DateFirstPayment = DateFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(12)
                            Case "LUMPSUM"
                                DateFirstPayment = DateFirstPayment.AddDays(CDbl(DTerms))
                        End Select
                    End If

                    If BServiceFeeAmort = True Then
                        ' Principal becomes what is left of the balance after this instalment's
                        ' interest and fee, which clears the balance. In the add-on example
                        ' 1916.65 remains after five instalments, so principal is 1916.65 - 200 -
                        ' 50 = 1666.65 and the amount 1916.65.
                        DPrincipal = Math.Round(DPrincipal - (DPrincipal + DInterestPayment + _ServiceFee - DBalance), 2) 'principal
                        DBalance = Math.Round(DBalance - DPrincipal - DInterestPayment - _ServiceFee, 2) 'principal bal
                        netPayment = Math.Round(DPrincipal + DInterestPayment + _ServiceFee, 2) ' interest+amort+service fee
                    Else
                        ' Same remainder rule without a fee: principal equals the remaining
                        ' balance less the interest.
                        DPrincipal = Math.Round(DPrincipal - (DPrincipal + DInterestPayment - DBalance), 2)
                        DBalance = Math.Round(DBalance - DPrincipal - DInterestPayment, 2)
                        netPayment = Math.Round(DPrincipal + DInterestPayment, 2)
                    End If

                    cmdCreate.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmdCreate.Parameters.Clear()
                    cmdCreate.Parameters.AddWithValue("@idproject", ProjectID)
                    cmdCreate.Parameters.AddWithValue("@idloan", Me.Loan_ID)
                    cmdCreate.Parameters.AddWithValue("@pay_order", X)
                    cmdCreate.Parameters.AddWithValue("@date_payment", Format(DateFirstPayment, "yyyy-MM-dd"))
                    cmdCreate.Parameters.AddWithValue("@amount", netPayment)
                    cmdCreate.Parameters.AddWithValue("@service", _ServiceFee)
                    cmdCreate.Parameters.AddWithValue("@interest", DInterestPayment)
                    cmdCreate.Parameters.AddWithValue("@principal", DPrincipal)
                    cmdCreate.Parameters.AddWithValue("@balance", DBalance)
                    cmdCreate.ExecuteNonQuery()

                    Dim DateNewPayment As Date
                    DateNewPayment = DateFirstPayment
                    ' The loan row is updated only here, on the loop's last pass, and it gets the
                    ' regular amount, principal and interest fixed before the loop rather than the
                    ' adjusted last instalment.
                    cmdCreate.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    cmdCreate.Parameters.Clear()
                    cmdCreate.Parameters.AddWithValue("@total_loan_amount", DTotalLoanAmount)
                    cmdCreate.Parameters.AddWithValue("@amortization", _TotalDue3)
                    cmdCreate.Parameters.AddWithValue("@principal", _Principal22)
                    cmdCreate.Parameters.AddWithValue("@interest", _InterestPayment22)
                    cmdCreate.Parameters.AddWithValue("@service_fee", _ServiceFee)
                    ' Maturity is the last instalment's date.
                    cmdCreate.Parameters.AddWithValue("@maturity", Format(DateNewPayment, "yyyy-MM-dd"))
                    cmdCreate.Parameters.AddWithValue("@addon", LmP_ADDON)
                    cmdCreate.Parameters.AddWithValue("@deducted", LmP_DEDUCTED)
                    cmdCreate.Parameters.AddWithValue("@idloan", Me.Loan_ID)
                    cmdCreate.ExecuteNonQuery()

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' Instalment 1 keeps the first-payment date, except that SEMI-MONTHLY moves it
                    ' to the 15th or the month end.
                    If X > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case Me.ComboBoxModePayment.Text
                            Case "DAILY"
                                DateFirstPayment = DateFirstPayment.AddDays(1)
                            Case "MONTHLY"
                                DateFirstPayment = DateFirstPayment.AddMonths(1)
                                If intDay > Date.DaysInMonth(Year(DateFirstPayment), Month(DateFirstPayment)) Then
                                    Dim NewDate As String = (Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString)
                                    MyNewDate = New Date(Year(DateFirstPayment), Month(DateFirstPayment), 1)
                                    MyNewDate = MyNewDate.AddMonths(1)
                                    MyNewDate = MyNewDate.AddDays(-1)
                                    DateFirstPayment = MyNewDate

                                Else
                                    DateFirstPayment = New Date(Year(DateFirstPayment), Month(DateFirstPayment), intDay)

                                End If

                            Case "WEEKLY"
                                DateFirstPayment = DateFirstPayment.AddDays(7)
                            Case "SEMI-MONTHLY" '15 and last day of the month
                                ' For a first payment on January 10, instalment 1 falls on January
                                ' 15, then January 31, February 15 and the last day of February,
                                ' alternating as skipBreak flips after each row. A start on
                                ' January 20 gives January 31, then February 15.
                                If skipBreak = True Then
                                    ' The 15th is built in the current date's month and moved a
                                    ' month ahead once breaknga is False, because the current date
                                    ' is then the previous month's end.
                                    MyNewDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & intday2 & "-" & Year(DateFirstPayment).ToString)
                                    If breaknga = False Then
                                        MyNewDate = MyNewDate.AddMonths(1)
                                    End If
                                    DateFirstPayment = MyNewDate
                                Else
                                    ' The string holds the month's first day in month-day-year
                                    ' order when the 31st is rejected; adding a month and taking
                                    ' away a day lands on that month's last day, such as April 30
                                    ' or February 28 or 29.
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & intLastDay & "-" & Year(DateFirstPayment).ToString) Then
                                        Dim NewDate As String = (Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-01-" & Year(DateFirstPayment).ToString)
                                        MyNewDate = ToDateMdy(NewDate)
                                        MyNewDate = MyNewDate.AddMonths(1)
                                        MyNewDate = MyNewDate.AddDays(-1)
                                        DateFirstPayment = MyNewDate

                                    Else
                                        MyNewDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateFirstPayment).ToString, 2) & "-" & intLastDay & "-" & Year(DateFirstPayment).ToString)
                                        DateFirstPayment = MyNewDate
                                    End If
                                End If


                            Case "QUARTERLY"
                                DateFirstPayment = DateFirstPayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(6)
                            Case "ANNUAL"
                                DateFirstPayment = DateFirstPayment.AddMonths(12)
                            Case "LUMPSUM"
                                DateFirstPayment = DateFirstPayment.AddDays(CDbl(DTerms))
                        End Select
                    End If


                    ' Every regular instalment has the same amount; _ServiceFee is zero here
                    ' unless the fee is amortized, and DInterestPayment is zero for
                    ' deducted-in-advance loans.
                    netPayment = Math.Round(DPrincipal + DInterestPayment + _ServiceFee, 2)
                    ' The balance falls by the whole instalment, so in the add-on example 11500
                    ' drops by 1916.67 each time and is 1916.65 after five instalments.
                    DBalance = Math.Round(DBalance - DPrincipal - DInterestPayment - _ServiceFee, 2)


                    cmdCreate.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmdCreate.Parameters.Clear()
                    cmdCreate.Parameters.AddWithValue("@idproject", ProjectID)
                    cmdCreate.Parameters.AddWithValue("@idloan", Me.Loan_ID)
                    cmdCreate.Parameters.AddWithValue("@pay_order", X)
                    cmdCreate.Parameters.AddWithValue("@date_payment", Format(DateFirstPayment, "yyyy-MM-dd"))
                    cmdCreate.Parameters.AddWithValue("@amount", netPayment)
                    cmdCreate.Parameters.AddWithValue("@service", _ServiceFee)
                    cmdCreate.Parameters.AddWithValue("@interest", DInterestPayment)
                    cmdCreate.Parameters.AddWithValue("@principal", DPrincipal)
                    cmdCreate.Parameters.AddWithValue("@balance", DBalance)
                    cmdCreate.ExecuteNonQuery()

                    ' The flip happens in every mode, but only SEMI-MONTHLY reads it.
                    If skipBreak = True Then
                        skipBreak = False
                    Else
                        skipBreak = True
                    End If

                    If breaknga = True Then
                        breaknga = False
                    End If
                End If
            Next


            ' The commit follows the loop whether or not the last branch ran.
            cmdCreate.CommandText = "COMMIT"
            cmdCreate.Parameters.Clear()
            cmdCreate.ExecuteNonQuery()

            ' The grid is refilled only after the commit, so it reads the newly written rows.
            Call FillData_Amortization()

            ' The regular amortization stored on the loan is shown, not the last instalment with
            ' its rounding adjustment.
            Me.TextBoxAmortization.Text = FormatNumber(_TotalDue3, 2, TriState.True, TriState.True)
            Me.TextBoxPrincipal.Text = FormatNumber(_Principal22, 2, TriState.True, TriState.True)
            Me.TextBoxInterest.Text = FormatNumber(_InterestPayment22, 2, TriState.True, TriState.True)
            ' The fee box shows zero when the fee is not amortized, because _ServiceFee was zeroed
            ' above.
            Me.TextBoxServiceFee.Text = FormatNumber(_ServiceFee, 2, TriState.True, TriState.True)


            Me.TextBoxTotalLoanAmount.Text = FormatNumber(DTotalLoanAmount, 2, TriState.True, TriState.True)
            ' After the loop DateFirstPayment holds the last instalment's date, the same maturity
            ' stored on the loan.
            Me.DateTimePickerMaturityDate.Value = DateFirstPayment


            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            ' Any failure, from an unparsable text box to a database error, lands here; the
            ' rollback undoes the DELETE and any inserted rows, and a failure of the rollback
            ' itself is ignored so the original message still shows.
            Try
                cmdCreate.CommandText = "ROLLBACK"
                cmdCreate.Parameters.Clear()
                cmdCreate.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' The command is disposed and the cursor restored on every path; disposing the command
            ' leaves the shared connection as it was.
            cmdCreate.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
