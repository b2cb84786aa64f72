' Builds a straight-line repayment schedule for the current loan and stores it in the amort table,
' all inside one database transaction on myConn. CalculateAmort_Straight_ORG reads the amount,
' rate, terms, number of payments, payment mode and service-fee options from the form, derives
' total interest from the mode, and splits principal, interest and fee evenly across the payments.
' It deletes the loan's old schedule rows, writes an opening row holding the starting balance,
' then one dated row per instalment with its running balance. On the last instalment it absorbs
' the rounding and writes the summary figures back to the loan row. After the commit it calls
' FillData_Amortization and shows the figures on the form, and any exception rolls everything
' back.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every input is read from form controls and every write goes through one command on the
    ''' shared connection, so Loan_ID, ProjectID and myConn must be set before this runs. Numeric
    ''' text boxes are converted implicitly, so text that is not a number throws and lands in the
    ''' Catch, which rolls back.
    ''' </summary>
    Private Sub CalculateAmort_Straight_ORG()

        Dim comPayables As New MySqlCommand
        Dim amortization As Double = 0
        Dim row1 As String
        Dim row2 As String

        ' Day of month of the first payment. Monthly schedules return to this day every month that
        ' has it.
        Dim d As Integer
        ' True while the next semi-monthly instalment falls on the 15th and False while it falls
        ' on the month end. It starts from whether the first-payment day is on or before the 15th
        ' and flips after every row.
        Dim dcheck As Boolean
        d = 0

        ' True only during the first loop pass. Semi-monthly dating uses it so the first 15th
        ' stays in the first-payment month and later ones move a month ahead.
        Dim pay As Boolean

        Dim LoanAmnt As Double
        Dim AddOnRate As Double
        ' Loan amount as entered, kept unchanged as the base for interest and fee, while LoanAmnt
        ' becomes the running balance.
        Dim addOnN As Double

        Dim totalInterests As Double
        Dim Interest As Double
        Dim terms As Double
        Dim payday As Double

        ' Day numbers used to build semi-monthly dates. 31 is tried first and replaced by the
        ' month's last day when the month is shorter.
        Dim terms1 As String
        Dim terms2 As String
        Dim maturityDate As System.DateTime

        Dim ServiceFeeRate As Double
        Dim ServiceFeeAmortization As Double
        Dim ServiceFeeAmortize As Boolean

        Dim principal As Double

        Dim totalLoanAmount As Double

        Dim dateGrant As System.DateTime
        Dim dateFirstPayment As System.DateTime

        Try

            Me.Cursor = Cursors.WaitCursor
            dateGrant = DateTimePickerDateGranted.Value
            dateFirstPayment = DateTimePickerFirstPayment.Value

            d = dateFirstPayment.Day

            ' The transaction is opened with plain SQL on the shared connection, so the delete and
            ' all inserts below become permanent together at COMMIT or are undone at ROLLBACK.
            comPayables.Connection = myConn
            comPayables.CommandText = "START TRANSACTION"
            comPayables.ExecuteNonQuery()
            ' The old schedule is removed first so that regenerating never leaves duplicate
            ' pay_order rows. Because this runs before any input is parsed, a bad input still
            ' rolls this delete back.
            comPayables.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            comPayables.Parameters.Clear()
            comPayables.Parameters.AddWithValue("@idloan", Loan_ID)
            comPayables.Parameters.AddWithValue("@idproject", ProjectID)
            comPayables.ExecuteNonQuery()

            LoanAmnt = TextBoxLoanAmount.Text
            totalLoanAmount = 0
            totalInterests = 0
            Interest = 0
            ' The percentage becomes a fraction rounded to four places, e.g. 2.5 becomes 0.025.
            AddOnRate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            principal = 0
            row1 = ""
            row2 = ""
            ServiceFeeRate = TextBoxServiceFeeRate.Text / 100
            ServiceFeeAmortization = 0
            addOnN = TextBoxLoanAmount.Text
            terms = TextBoxTerms.Text
            payday = TextBoxNumberPayment.Text

            ServiceFeeAmortize = CheckBoxServiceFeeAmortize.Checked

            Dim forPayment As Double = 0
            Dim forPrincipal As Double = 0
            Dim forInterest As Double = 0
            Dim forService As Double = 0

            ' The branches differ in where interest lives. Deducted in advance keeps it out of the
            ' instalments and the balance, while the other branch spreads it over every instalment
            ' and adds it to the balance. row1 and row2 become the loan's addon and deducted
            ' flags, and they are always opposite.
            If (RadioButtonDeductedInAdvance1.Checked = True) Then

                ' A mode text matching none of the cases leaves totalInterests at zero, and the
                ' date stepping below then leaves every instalment on the first-payment date.
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        ' Daily and lump-sum terms are scaled by 12/360, e.g. 10,000 at 0.02 for
                        ' 90 terms gives 10,000 × 0.02 × 12 × 0.25 = 600.
                        totalInterests = addOnN * AddOnRate * 12 * (terms / 360)

                    Case "MONTHLY"
                        ' Monthly, weekly and semi-monthly multiply by terms directly: 10,000 at
                        ' 0.02 for 6 terms gives 1,200.
                        totalInterests = addOnN * AddOnRate * terms

                    Case "WEEKLY"
                        totalInterests = addOnN * AddOnRate * terms

                    Case "SEMI-MONTHLY"
                        totalInterests = addOnN * AddOnRate * terms

                    Case "QUARTERLY"
                        ' Quarterly, semi-annual and annual multiply by a further 12, so 10,000 at
                        ' 0.02 for 1 term gives 2,400.
                        totalInterests = addOnN * AddOnRate * terms * 12

                    Case "SEMI-ANNUAL"
                        totalInterests = addOnN * AddOnRate * terms * 12

                    Case "ANNUAL"
                        totalInterests = addOnN * AddOnRate * terms * 12

                    Case "LUMPSUM"
                        totalInterests = addOnN * AddOnRate * 12 * (terms / 360)

                End Select

                ' When interest is deducted in advance, the instalments carry no interest, and the
                ' balance starts at the loan amount, plus the service fee when the fee is amortized.
                ' forInterest still records each payment's share on the loan.
                Interest = 0

                ' Equal principal per payment, rounded to cents, with the rounding remainder
                ' settled on the last instalment. The count is read from the text box here, the
                ' same value as payday.
                principal = Math.Round(addOnN / TextBoxNumberPayment.Text, 2)
                amortization = Math.Round(principal + Interest, 2)

                row1 = "0"
                row2 = "1"

                forPayment = amortization
                forPrincipal = principal
                ' forInterest is only reported on the loan and the form, e.g. 1,200 over 6
                ' payments gives 200. Interest stays zero in every schedule row.
                forInterest = Math.Round(totalInterests / payday, 2)
                ' The fee is a flat percentage of the loan amount spread evenly, e.g. 10,000 at
                ' 0.03 over 6 gives 50 per payment. It is computed before the check below zeroes
                ' it when the fee is not amortized.
                ServiceFeeAmortization = Math.Round((addOnN * ServiceFeeRate / payday), 2)

                forService = ServiceFeeAmortization

                If ServiceFeeAmortize = False Then
                    ServiceFeeAmortization = 0
                Else
                    amortization = Math.Round(principal + Interest + ServiceFeeAmortization, 2)
                    forPayment = amortization
                    ' With an amortized fee the starting balance includes the whole fee, e.g.
                    ' 10,000 + 300 = 10,300, so that instalments carrying their fee share count it
                    ' down to zero.
                    LoanAmnt = Math.Round(addOnN + (addOnN * ServiceFeeRate), 2)
                End If

            Else
                'NO DEDUCTION

                Select Case ComboBoxModePayment.Text
                    ' Same interest formulas as the deducted branch.
                    Case "DAILY"
                        totalInterests = addOnN * AddOnRate * 12 * (terms / 360)

                    Case "MONTHLY"
                        totalInterests = addOnN * AddOnRate * terms

                    Case "WEEKLY"
                        totalInterests = addOnN * AddOnRate * terms

                    Case "SEMI-MONTHLY"
                        totalInterests = addOnN * AddOnRate * terms

                    Case "QUARTERLY"
                        totalInterests = addOnN * AddOnRate * terms * 12

                    Case "SEMI-ANNUAL"
                        totalInterests = addOnN * AddOnRate * terms * 12

                    Case "ANNUAL"
                        totalInterests = addOnN * AddOnRate * terms * 12

                    Case "LUMPSUM"
                        totalInterests = addOnN * AddOnRate * 12 * (terms / 360)

                End Select

                ' Interest and principal are spread evenly and rounded separately, e.g. 1,200 and
                ' 10,000 over 6 give 200 and 1,666.67.
                Interest = Math.Round(totalInterests / payday, 2)
                principal = Math.Round(addOnN / payday, 2)
                ServiceFeeAmortization = Math.Round((addOnN * ServiceFeeRate / payday), 2)
                forService = ServiceFeeAmortization
                If ServiceFeeAmortize = True Then
                    amortization = Math.Round(principal + Interest + ServiceFeeAmortization, 2)
                    ' Here the starting balance also carries the total interest, e.g. 10,000 +
                    ' 1,200 + 300 = 11,500 with an amortized 3% fee.
                    LoanAmnt = Math.Round(addOnN + totalInterests + (addOnN * ServiceFeeRate), 2)
                Else
                    amortization = Math.Round(principal + Interest, 2)
                    LoanAmnt = Math.Round(addOnN + totalInterests, 2)
                End If

                row1 = "1"
                row2 = "0"

                forPayment = amortization
                forPrincipal = principal
                forInterest = Interest

                ' Zeroing the fee after the amounts are set keeps it out of each row's service
                ' column and out of each row's balance reduction.
                If ServiceFeeAmortize = False Then
                    ServiceFeeAmortization = 0
                End If

            End If
            ' totalLoanAmount keeps the starting balance, because LoanAmnt is decremented row by
            ' row below.
            totalLoanAmount = LoanAmnt

            'insert first amortization
            comPayables.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            comPayables.Parameters.Clear()
            comPayables.Parameters.AddWithValue("@idproject", ProjectID)
            comPayables.Parameters.AddWithValue("@idloan", Loan_ID)
            comPayables.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            comPayables.Parameters.AddWithValue("@balance", LoanAmnt)
            comPayables.ExecuteNonQuery()

            dcheck = False
            If d <= 15 Then
                dcheck = True
            End If

            terms1 = "15"
            terms2 = "31"
            pay = True

            ' payday is a Double, and the loop bound is its CInt value. The last-row branch fires
            ' only when count equals payday exactly, so a whole number of payments is expected.
            For count As Integer = 1 To CInt(payday)

                ' The last instalment is handled on its own. It steps the date like the general
                ' code below, recomputes principal so the balance lands on zero, writes its row,
                ' updates the loan and leaves the loop, so the general insert never runs for it.
                If count = payday Then
                    If payday > 1 Then

                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                dateFirstPayment = dateFirstPayment.AddDays(1)

                            Case "MONTHLY"
                                dateFirstPayment = dateFirstPayment.AddMonths(1)

                                ' AddMonths clamps to the month's last day, e.g. 31 January
                                ' becomes 28 February and then 28 March. Rebuilding with day d
                                ' restores 31 March. A month without day d, such as April, falls
                                ' back to its last day: first of the month, plus one month, minus
                                ' one day.
                                If Not IsDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & d & "-" & Year(dateFirstPayment).ToString) Then

                                    ' The date strings are built month-day-year and are read so
                                    ' whatever the regional format.
                                    Dim newconvStr As String = Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-01-" & Year(dateFirstPayment).ToString
                                    Dim newDateConv As Date = ToDateMdy(newconvStr)
                                    newDateConv = newDateConv.AddMonths(1)
                                    newDateConv = newDateConv.AddDays(-1)
                                    dateFirstPayment = newDateConv

                                Else
                                    dateFirstPayment = ToDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & d & "-" & Year(dateFirstPayment).ToString)
                                End If

                            Case "WEEKLY"
                                dateFirstPayment = dateFirstPayment.AddDays(7)

                            Case "SEMI-MONTHLY"
                                ' For a first payment on 10 March the dates run 15 March, 31
                                ' March, 15 April, 30 April. The 15th is built in the current
                                ' month and moved a month ahead after the first pass, because the
                                ' current date is by then the previous month end.
                                If dcheck = True Then
                                    Dim newDateConv As Date = ToDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & terms1 & "-" & Year(dateFirstPayment).ToString)
                                    If pay = False Then
                                        newDateConv = newDateConv.AddMonths(1)
                                    End If
                                    dateFirstPayment = newDateConv
                                Else
                                    ' A month without a 31st takes its last day from its 1st, e.g.
                                    ' 1 April plus one month minus one day gives 30 April.
                                    If Not IsDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & terms2 & "-" & Year(dateFirstPayment).ToString) Then
                                        Dim convstr As String = Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-01-" & Year(dateFirstPayment).ToString
                                        Dim newDateConv As Date = ToDateMdy(convstr)
                                        If pay = False Then
                                            newDateConv = newDateConv.AddMonths(1)
                                        End If
                                        newDateConv = newDateConv.AddDays(-1)
                                        dateFirstPayment = newDateConv
                                    Else
                                        Dim newDateConv As Date = ToDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & terms2 & "-" & Year(dateFirstPayment).ToString)
                                        dateFirstPayment = newDateConv
                                    End If
                                End If

                            Case "QUARTERLY"
                                dateFirstPayment = dateFirstPayment.AddMonths(3)

                            Case "SEMI-ANNUAL"
                                dateFirstPayment = dateFirstPayment.AddMonths(6)

                            Case "ANNUAL"
                                dateFirstPayment = dateFirstPayment.AddMonths(12)

                            Case "LUMPSUM"
                                dateFirstPayment = dateFirstPayment.AddDays(terms)

                        End Select

                    End If

                    If ServiceFeeAmortize = True Then
                        ' The last principal is whatever clears the remaining balance: the regular
                        ' principal minus the regular payment's overshoot. For example, 10,000
                        ' over 3 with no interest or fee pays 3,333.33 twice and leaves 3,333.34,
                        ' so the last principal becomes 3,333.34 and the balance 0.
                        principal = Math.Round((principal - ((principal + Interest + ServiceFeeAmortization) - LoanAmnt)), 2)
                        LoanAmnt = Math.Round(LoanAmnt - principal - Interest - ServiceFeeAmortization, 2)
                        amortization = Math.Round(principal + Interest + ServiceFeeAmortization, 2)
                    Else
                        principal = Math.Round((principal - ((principal + Interest) - LoanAmnt)), 2)
                        LoanAmnt = Math.Round(LoanAmnt - principal - Interest, 2)
                        amortization = Math.Round(principal + Interest, 2)
                    End If

                    comPayables.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    comPayables.Parameters.Clear()
                    comPayables.Parameters.AddWithValue("@idproject", ProjectID)
                    comPayables.Parameters.AddWithValue("@idloan", Loan_ID)
                    comPayables.Parameters.AddWithValue("@pay_order", count)
                    comPayables.Parameters.AddWithValue("@date_payment", Format(dateFirstPayment, "yyyy-MM-dd"))
                    comPayables.Parameters.AddWithValue("@amount", amortization)
                    comPayables.Parameters.AddWithValue("@service", ServiceFeeAmortization)
                    comPayables.Parameters.AddWithValue("@interest", Interest)
                    comPayables.Parameters.AddWithValue("@principal", principal)
                    comPayables.Parameters.AddWithValue("@balance", LoanAmnt)
                    comPayables.ExecuteNonQuery()

                    maturityDate = dateFirstPayment

                    ' The loan row is updated only here, so a schedule that never reaches this
                    ' branch leaves the loan's previous summary in place. The stored figures are
                    ' the regular per-payment values, not the adjusted last ones.
                    comPayables.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    comPayables.Parameters.Clear()
                    comPayables.Parameters.AddWithValue("@total_loan_amount", totalLoanAmount)
                    comPayables.Parameters.AddWithValue("@amortization", forPayment)
                    comPayables.Parameters.AddWithValue("@principal", forPrincipal)
                    comPayables.Parameters.AddWithValue("@interest", forInterest)
                    comPayables.Parameters.AddWithValue("@service_fee", ServiceFeeAmortization)
                    comPayables.Parameters.AddWithValue("@maturity", Format(maturityDate, "yyyy-MM-dd"))
                    comPayables.Parameters.AddWithValue("@addon", row1)
                    comPayables.Parameters.AddWithValue("@deducted", row2)
                    comPayables.Parameters.AddWithValue("@idloan", Loan_ID)
                    comPayables.ExecuteNonQuery()
                    ' Setting DialogResult closes a modally shown form once control returns to it.
                    ' The commit and the form updates below still run first.
                    Me.DialogResult = DialogResult.OK
                    Exit For

                End If

                ' From the second pass on, each instalment is dated one step after the previous
                ' one, so the first keeps the first-payment date, as in the single-payment case.
                ' Semi-monthly also runs it on the first pass to snap onto the 15th or month end.
                If count > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then

                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            dateFirstPayment = dateFirstPayment.AddDays(1)

                        Case "MONTHLY"
                            dateFirstPayment = dateFirstPayment.AddMonths(1)

                            ' Same day-of-month restoration as in the last-instalment branch.
                            If Not IsDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & d & "-" & Year(dateFirstPayment).ToString) Then

                                Dim newconvStr As String = Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-01-" & Year(dateFirstPayment).ToString
                                Dim newDateConv As Date = ToDateMdy(newconvStr)
                                newDateConv = newDateConv.AddMonths(1)
                                newDateConv = newDateConv.AddDays(-1)
                                dateFirstPayment = newDateConv

                            Else
                                dateFirstPayment = ToDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & d & "-" & Year(dateFirstPayment).ToString)
                            End If

                        Case "WEEKLY"
                            dateFirstPayment = dateFirstPayment.AddDays(7)

                        Case "SEMI-MONTHLY"
                            If dcheck = True Then
                                Dim newDateConv As Date = ToDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & terms1 & "-" & Year(dateFirstPayment).ToString)
                                If pay = False Then
                                    newDateConv = newDateConv.AddMonths(1)
                                End If
                                dateFirstPayment = newDateConv
                            Else
                                If Not IsDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & terms2 & "-" & Year(dateFirstPayment).ToString) Then
                                    Dim convstr As String = Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-01-" & Year(dateFirstPayment).ToString
                                    Dim newDateConv As Date = ToDateMdy(convstr)
                                    newDateConv = newDateConv.AddMonths(1)
                                    newDateConv = newDateConv.AddDays(-1)
                                    dateFirstPayment = newDateConv
                                Else
                                    Dim newDateConv As Date = ToDateMdy(Strings.Right("00" & Month(dateFirstPayment).ToString, 2) & "-" & terms2 & "-" & Year(dateFirstPayment).ToString)
                                    dateFirstPayment = newDateConv
                                End If
                            End If

                        Case "QUARTERLY"
                            dateFirstPayment = dateFirstPayment.AddMonths(3)

                        Case "SEMI-ANNUAL"
                            dateFirstPayment = dateFirstPayment.AddMonths(6)

                        Case "ANNUAL"
                            dateFirstPayment = dateFirstPayment.AddMonths(12)

                        Case "LUMPSUM"
                            dateFirstPayment = dateFirstPayment.AddDays(terms)
                    End Select

                End If

                ' Regular rows take the fixed per-payment amounts. ServiceFeeAmortization is zero
                ' unless the fee is amortized, so it then drops out of both the payment and the
                ' balance.
                amortization = Math.Round(principal + Interest + ServiceFeeAmortization, 2)
                ' Balance after this row, e.g. 11,500 minus (1,666.67 + 200 + 50) gives 9,583.33.
                LoanAmnt = Math.Round(LoanAmnt - principal - Interest - ServiceFeeAmortization, 2)

                comPayables.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                comPayables.Parameters.Clear()
                comPayables.Parameters.AddWithValue("@idproject", ProjectID)
                comPayables.Parameters.AddWithValue("@idloan", Loan_ID)
                comPayables.Parameters.AddWithValue("@pay_order", count)
                comPayables.Parameters.AddWithValue("@date_payment", Format(dateFirstPayment, "yyyy-MM-dd"))
                comPayables.Parameters.AddWithValue("@amount", amortization)
                comPayables.Parameters.AddWithValue("@service", ServiceFeeAmortization)
                comPayables.Parameters.AddWithValue("@interest", Interest)
                comPayables.Parameters.AddWithValue("@principal", principal)
                comPayables.Parameters.AddWithValue("@balance", LoanAmnt)
                comPayables.ExecuteNonQuery()

                ' Alternates between the 15th and the month end for the next semi-monthly date.
                If dcheck = True Then
                    dcheck = False
                Else
                    dcheck = True
                End If
                ' pay only ever goes from True to False, marking the end of the first pass.
                If pay = True Then
                    pay = False
                End If

            Next

            ' COMMIT makes the delete and all inserted rows permanent together.
            ' FillData_Amortization is called only after it succeeds.
            comPayables.CommandText = "COMMIT"
            comPayables.Parameters.Clear()
            comPayables.ExecuteNonQuery()
            FillData_Amortization()

            ' The summary boxes show the regular principal, interest and fee, with the starting
            ' balance as the total. amortization holds the amount of the last instalment computed.
            TextBoxAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(forPrincipal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(forInterest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(ServiceFeeAmortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(totalLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' After the loop, dateFirstPayment is the last instalment's date, which is also the
            ' stored maturity.
            DateTimePickerMaturityDate.Value = dateFirstPayment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)

        Catch ex As Exception
            ' The rollback has its own Try whose failure is ignored, so the message shown is
            ' always the original error.
            Try
                comPayables.CommandText = "ROLLBACK"
                comPayables.Parameters.Clear()
                comPayables.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on success and failure alike, disposing the command and restoring the cursor
            ' set at the start.
            comPayables.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
