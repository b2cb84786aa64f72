' Builds a declining-balance repayment schedule for a housing loan from the form's inputs, stores
' it in the amort table and writes the final figures back to the loan row.
' CalculateAmort_Declining reads every input box first, then runs one MySQL transaction on myConn.
' That transaction deletes the old rows, inserts an opening row and one row per payment, updates
' the loan, and commits, or rolls back if anything fails. Two KeyPress handlers limit the rate
' boxes to numeric input and track the caret position in decimal_point. CancelTran and ReleaseLoan
' flip a status checkbox after confirmation and persist it through SaveDataTable.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits Form

    ''' <summary>
    ''' Each row's interest is the current balance times the per-period rate, and principal is a
    ''' fixed share of the bare loan. The last row takes whatever balance remains, so the schedule
    ''' always closes at zero. Dates move by the payment mode named in ComboBoxModePayment.Text. The
    ''' final row also writes the loan's totals and maturity and sets the result shown in the text
    ''' boxes.
    ''' </summary>
    Private Sub CalculateAmort_Declining()
        Dim cmd As New MySqlCommand
        Dim AmortDue As Double = 0.0
        Dim PayDay As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim DateGranted As Date = DateTimePickerDateGranted.Value

            Dim DateDue As Date = DateTimePickerFirstPayment.Value
            ' PayDay keeps the requested day of the month so monthly dates can return to it after
            ' a short month pulls them earlier.
            PayDay = DateDue.Day

            Dim i As Integer = 0
            Dim LoanAmount As Double = CDbl(TextBoxLoanAmount.Text) ' Total Loan Amount
            Dim total_payment As Double = 0.0
            Dim total_interest As Double = 0.0
            Dim interest_payment As Double = 0.0
            ' The rate is entered as a percentage, so 12 becomes 0.12.
            Dim InterestRate As Double = CDbl(TextBoxInterestRate.Text) / 100
            ' Only a yearly rate over monthly terms is converted, so 12% becomes 0.01 per period.
            ' Every other combination of interest_type and terms_type uses the entered rate per
            ' period unchanged.
            Select Case interest_type
                Case "YEAR"
                    Select Case terms_type
                        Case "YEAR"
                        Case "MONTH"
                            InterestRate = InterestRate / 12
                        Case "DAY"
                    End Select
            End Select

            Dim principal_payment As Double = 0.0
            Dim interest_addon As String = ""
            Dim interest_deducted As String = ""
            ' The service fee rate is a percentage of the bare loan, like the interest rate.
            Dim ServiceFeeRate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100

            Dim total_service_fee_amortize As Double = 0.0
            Dim total_service_fee_per_employee_amortize As Double = 0.0
            Dim loan As Double = CDbl(TextBoxLoanAmount.Text) ' Loan Amount
            Dim terms_duration As Double = CDbl(TextBoxTerms.Text) ' Terms Duration
            Dim terms_number_payment As Double = CDbl(TextBoxNumberPayment.Text) ' Terms Number of Payments
            Dim servicefee_amortize As Boolean = CheckBoxServiceFeeAmortize.Checked 'Amortize Service Fee

            Dim TotalPrincipalDue As Double = 0.0
            Dim TotalInterestDue As Double = 0.0
            Dim fee As Double = 0
            Dim remaining_balance As Double = 0.0
            'Get Add-On rate or deducted
            If RadioButtonAddOn1.Checked = True Then
                ' These "1"/"0" strings are stored in the loan row's addon and deducted columns on
                ' the last payment.
                interest_addon = "1"
                interest_deducted = "0"
            Else
                interest_addon = "0"
                interest_deducted = "1"
            End If

            'Get the Amortization Due per principal of the Loan
            principal_payment = Math.Round(loan / terms_number_payment, 2)

            ' Get the interest payment on every amortization
            total_interest = Compute_TotalInterest()
            ' Inside the loop this figure is recomputed for every row, so the value set here
            ' survives only if the loop runs no rows.
            interest_payment = Math.Round(total_interest / terms_number_payment, 2)

            ' Get the remaining balance of the loan per payment
            total_payment = loan
            ' The add-on method too leaves the total interest out of the amount owed: every payment
            ' pays interest on the balance, so the add-on total in it would be billed again as
            ' principal.
            If RadioButtonAddOn1.Checked = False Then
                interest_payment = 0.0
            End If
            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The per-payment fee is rounded on its own, so n times it can miss the whole fee
                ' by a cent. For example, 100000 at 1% over 3 gives 333.33 per row against 1000 in
                ' total, and the last row's principal absorbs the difference.
                total_service_fee_amortize = Math.Round(loan * ServiceFeeRate / terms_number_payment, 2)
                total_service_fee_per_employee_amortize = Math.Round(loan * ServiceFeeRate, 2)
                total_payment = total_payment + total_service_fee_per_employee_amortize
            Else
                total_service_fee_amortize = 0.0
            End If
            ' The declining balance starts from the loan plus the whole amortized service fee.
            ' Later interest is charged on that figure, not on the bare loan.
            LoanAmount = total_payment

            ' The command must use the same connection for every statement, because the
            ' transaction applies to that connection only.
            cmd.Connection = myConn
            ' The delete and the new rows form one transaction, committed below, so an error
            ' rolls back to the old schedule.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            ' Existing rows are removed once every box has been read, so running this again
            ' replaces the schedule instead of adding a second set of pay_order rows, and a box
            ' that does not convert leaves the old schedule in place.
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            'Insert New Amortization
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            ' The pay_order 0 row records the opening balance on the grant date, with zero amount,
            ' interest and principal. The payment rows follow as pay_order 1 to n.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", total_payment)
            cmd.ExecuteNonQuery()
            ' Semi-monthly dates alternate between the 15th and the month end. A first-payment day
            ' of 15 or earlier starts on the 15th, and a later day starts on the month end.
            Dim SemiDueOnMiddleDay As Boolean = False
            If PayDay <= 15 Then SemiDueOnMiddleDay = True
            Dim SemiMiddleDay As String = "15"
            Dim SemiLastDay As String = "31"
            Dim first_payment As Boolean = True
            ' Rows 1 to n-1 go through the Else branch. Row n takes the If branch, which also
            ' updates the loan and leaves the loop.
            For i = 1 To terms_number_payment
                If i = terms_number_payment Then
                    If terms_number_payment > 1 Then
                        ' On the last row the date always advances one period. When there is a
                        ' single payment, the row stays on the first-payment date.
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                DateDue = DateDue.AddDays(1)
                            Case "MONTHLY"
                                DateDue = DateDue.AddMonths(1)

                                ' The date is built as month-day-year text and parsed in that
                                ' order, whatever the culture. When PayDay does not exist in the
                                ' month (for example the 31st in February), the month's last day
                                ' is used instead.
                                If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & PayDay & "-" & Year(DateDue).ToString) = False Then
                                    ' The first of the month plus one month minus one day gives
                                    ' that month's last day. For example, 02-01-2024 becomes
                                    ' 2024-02-29.
                                    DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-01-" & Year(DateDue).ToString).AddMonths(1).AddDays(-1)
                                Else
                                    DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & PayDay & "-" & Year(DateDue).ToString)
                                End If
                            Case "WEEKLY"
                                DateDue = DateDue.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If SemiDueOnMiddleDay = True Then
                                    ' Here the 15th of the current month is moved one month ahead,
                                    ' because the previous row fell on the month end of that
                                    ' month.
                                    DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & SemiMiddleDay & "-" & Year(DateDue).ToString).AddMonths(1)
                                Else
                                    If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & SemiLastDay & "-" & Year(DateDue).ToString) = False Then
                                        DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-01-" & Year(DateDue).ToString).AddMonths(1).AddDays(-1)
                                    Else
                                        DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & SemiLastDay & "-" & Year(DateDue).ToString)
                                    End If
                                End If
                            Case "QUARTERLY"
                                DateDue = DateDue.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DateDue = DateDue.AddMonths(6)
                            Case "ANNUAL"
                                DateDue = DateDue.AddMonths(12)
                            Case "LUMPSUM"
                                DateDue = DateDue.AddDays(terms_duration)
                        End Select

                    End If

                    ' Both branches set the last principal so that the closing balance computes to
                    ' exactly zero.
                    If servicefee_amortize = True Then 'Check if tagged as amortize
                        ' This simplifies to the remaining balance less this row's fee. For
                        ' example, 100000 over 3 payments gives 33333.33 twice, which leaves
                        ' 33333.34 as the last principal.
                        principal_payment = Math.Round(principal_payment - (principal_payment - LoanAmount) - total_service_fee_amortize, 2) ' The last amortization of principal
                        ' Interest is rounded, and halved for semi-monthly, as on the other rows.
                        interest_payment = Math.Round(LoanAmount * InterestRate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest_payment = Math.Round(interest_payment / 2, 2)
                        ' With the principal set to the balance less the fee, subtracting both
                        ' leaves 0.
                        LoanAmount = Math.Round(LoanAmount - principal_payment - total_service_fee_amortize, 2)
                        AmortDue = Math.Round(principal_payment + interest_payment + total_service_fee_amortize, 2)

                    Else
                        ' Without a fee share, the last principal equals the whole remaining
                        ' balance.
                        principal_payment = Math.Round(principal_payment - (principal_payment - LoanAmount), 2)
                        interest_payment = Math.Round(LoanAmount * InterestRate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest_payment = Math.Round(interest_payment / 2, 2)
                        LoanAmount = Math.Round(LoanAmount - principal_payment, 2)
                        AmortDue = Math.Round(principal_payment + interest_payment, 2)
                    End If
                    ' This row includes the service column, which the opening row leaves out.
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(DateDue, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", AmortDue)
                    cmd.Parameters.AddWithValue("@service", total_service_fee_amortize)
                    cmd.Parameters.AddWithValue("@interest", interest_payment)
                    cmd.Parameters.AddWithValue("@principal", principal_payment)
                    cmd.Parameters.AddWithValue("@balance", LoanAmount)
                    cmd.ExecuteNonQuery()

                    Dim MaturityDate As Date = DateDue

                    ' The loan row takes the last row's amount, principal and interest, and the
                    ' last due date as maturity. total_loan_amount is the loan plus the whole
                    ' amortized fee.
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", total_payment)
                    cmd.Parameters.AddWithValue("@amortization", AmortDue)
                    cmd.Parameters.AddWithValue("@principal", principal_payment)
                    cmd.Parameters.AddWithValue("@interest", interest_payment)
                    cmd.Parameters.AddWithValue("@service_fee", total_service_fee_amortize)
                    cmd.Parameters.AddWithValue("@maturity", Format(MaturityDate, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", interest_addon)
                    cmd.Parameters.AddWithValue("@deducted", interest_deducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()

                    ' Setting DialogResult closes the form when it was opened with ShowDialog. The
                    ' code after the loop still runs first.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' The first row falls on the first-payment date itself. Semi-monthly still
                    ' anchors it on the 15th or the month end of that month.
                    If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        ' Monthly example: 31 Jan plus one month gives 28 Feb, where day 31 does
                        ' not exist, so the month end stays. The next step gives 28 Mar, which is
                        ' then pinned back to PayDay 31.
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                DateDue = DateDue.AddDays(1)
                            Case "MONTHLY"
                                ' first_payment is already False by row 2, so monthly dates always
                                ' advance here before being pinned to PayDay.
                                If first_payment = False Then
                                    DateDue = DateDue.AddMonths(1)
                                End If

                                If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & PayDay & "-" & Year(DateDue).ToString) = False Then
                                    DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-01-" & Year(DateDue).ToString).AddMonths(1).AddDays(-1)
                                Else
                                    DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & PayDay & "-" & Year(DateDue).ToString)
                                End If
                            Case "WEEKLY"
                                DateDue = DateDue.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If SemiDueOnMiddleDay = True Then
                                    ' For example, a first payment on 10 Mar gives 15 Mar for row
                                    ' 1, 31 Mar for row 2 and 15 Apr for row 3. The AddMonths is
                                    ' skipped only on the first row, so that row stays in its own
                                    ' month.
                                    DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & SemiMiddleDay & "-" & Year(DateDue).ToString)
                                    If first_payment = False Then DateDue = DateDue.AddMonths(1)
                                Else
                                    If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & SemiLastDay & "-" & Year(DateDue).ToString) = False Then
                                        DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-01-" & Year(DateDue).ToString).AddMonths(1).AddDays(-1)
                                    Else
                                        DateDue = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(DateDue).ToString, 2) & "-" & SemiLastDay & "-" & Year(DateDue).ToString)
                                    End If
                                End If
                            Case "QUARTERLY"
                                DateDue = DateDue.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DateDue = DateDue.AddMonths(6)
                            Case "ANNUAL"
                                DateDue = DateDue.AddMonths(12)
                            Case "LUMPSUM"
                                DateDue = DateDue.AddDays(terms_duration)
                        End Select
                    End If
                    ' Example: a balance of 103000 at 0.01 per period gives 1030.00 interest on
                    ' row 1.
                    interest_payment = Math.Round(LoanAmount * InterestRate, 2)
                    ' Index 2 depends on the order of items in the payment-mode list. For that
                    ' mode (semi-monthly), the interest of the period is halved. The fee share is
                    ' already per payment, so it stays whole.
                    If ComboBoxModePayment.SelectedIndex = 2 Then
                        interest_payment = Math.Round(interest_payment / 2, 2)
                    End If
                    ' Each row's amount is the fixed principal share, plus this period's interest,
                    ' plus the fee share. The total therefore falls as the balance falls.
                    AmortDue = Math.Round(principal_payment + interest_payment + total_service_fee_amortize, 2)
                    ' The balance drops after interest is worked out, so each period's interest
                    ' uses the previous balance. The fee paid comes off with the principal, since
                    ' the opening balance includes the whole fee.
                    LoanAmount = Math.Round(LoanAmount - principal_payment - total_service_fee_amortize, 2)
                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", i)
                    cmd.Parameters.AddWithValue("@date_payment", Format(DateDue, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", AmortDue)
                    cmd.Parameters.AddWithValue("@service", total_service_fee_amortize)
                    cmd.Parameters.AddWithValue("@interest", interest_payment)
                    cmd.Parameters.AddWithValue("@principal", principal_payment)
                    cmd.Parameters.AddWithValue("@balance", LoanAmount)
                    cmd.ExecuteNonQuery()

                    ' This flips after every row, whatever the mode. It only affects semi-monthly
                    ' dates.
                    If SemiDueOnMiddleDay = True Then
                        SemiDueOnMiddleDay = False
                    Else
                        SemiDueOnMiddleDay = True
                    End If

                    If first_payment = True Then first_payment = False
                End If
            Next

            ' Parameters from the last insert or update are cleared so they are not sent with the
            ' COMMIT.
            cmd.Parameters.Clear()
            ' Ends the transaction started above.
            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()

            ' The boxes show the last row's figures, because each variable holds the value from
            ' the final loop pass.
            Call FillData_Amortization()
            TextBoxAmortization.Text = FormatNumber(AmortDue, 2, vbTrue, vbTrue)
            TextBoxPrincipal.Text = FormatNumber(principal_payment, 2, vbTrue, vbTrue)
            TextBoxInterest.Text = FormatNumber(interest_payment, 2, vbTrue, vbTrue)
            TextBoxServiceFee.Text = FormatNumber(total_service_fee_amortize, 2, vbTrue, vbTrue)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_payment, 2, vbTrue, vbTrue)
            ' After the loop, DateDue holds the last due date, which is the maturity written to
            ' the loan row.
            DateTimePickerMaturityDate.Value = CDate(DateDue)

            MsgBox("Amortization created successfully.", vbInformation + vbOKOnly, Me.Text)
        Catch ex As Exception
            ' The rollback has its own Try, so a failure there cannot hide the original error
            ' message shown next.
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' This runs on success and on failure alike, so the wait cursor is always reset.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Filters typing in the interest rate box to digits, backspace (code 8) and a single period
    ''' (code 46). Other keys are replaced before the box receives them.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Dim NumberOfDigitsAfterDecimal As Integer
        Dim PointPlace As Integer
        Try
            If Not Char.IsNumber(e.KeyChar) And (Asc(e.KeyChar) <> 8) And (Asc(e.KeyChar) <> 46) Then
                e.KeyChar = ""
            End If
            ' This test runs after the filter, so a rejected key no longer reads as 46 here.
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If
                NumberOfDigitsAfterDecimal = 4
                If TextBoxInterestRate.Text.Length > NumberOfDigitsAfterDecimal Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - NumberOfDigitsAfterDecimal
                    TextBoxInterestRate.SelectionLength = NumberOfDigitsAfterDecimal
                End If
            End If

            ' InStr is 1-based and returns 0 when there is no period, while SelectionStart is
            ' 0-based. For "12.5", PointPlace is 3: a caret at 2 sets decimal_point False and a
            ' caret at 3 sets it True. With no period, decimal_point is always True.
            PointPlace = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            Select Case TextBoxInterestRate.SelectionStart
                Case Is < PointPlace
                    decimal_point = False
                Case Else
                    decimal_point = True
            End Select
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation + vbOKOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same filtering and caret tracking as the interest rate box, applied to the service fee rate
    ''' box. Both write the shared decimal_point field.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Dim NumberOfDigitsAfterDecimal As Integer
        Dim PointPlace As Integer
        Try
            If Not Char.IsNumber(e.KeyChar) And (Asc(e.KeyChar) <> 8) And (Asc(e.KeyChar) <> 46) Then
                e.KeyChar = ""
            End If
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If
                NumberOfDigitsAfterDecimal = 4
                If TextBoxServiceFeeRate.Text.Length > NumberOfDigitsAfterDecimal Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - NumberOfDigitsAfterDecimal
                    TextBoxServiceFeeRate.SelectionLength = NumberOfDigitsAfterDecimal
                End If
            End If

            PointPlace = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            Select Case TextBoxServiceFeeRate.SelectionStart
                Case Is < PointPlace
                    decimal_point = False
                Case Else
                    decimal_point = True
            End Select
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation + vbOKOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Only administrators can toggle cancellation, and only on documents that are not posted.
    ''' </summary>
    Private Sub CancelTran()
        If Not gbAdminStatus Then Return
        If CheckBoxPosted.Checked = True Then
            Return
        End If

        Try

            ' The checkbox is flipped before SaveDataTable so the save stores the new state. When
            ' the save returns False, the box is set back so the screen matches what was stored.
            If Me.CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.CheckBoxCancelled.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", vbInformation + vbOKOnly, Me.Text)
                    Else
                        Me.CheckBoxCancelled.Checked = True
                    End If
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the save blocks the UI thread.
                    Application.DoEvents()
                    Me.CheckBoxCancelled.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cancel successful.", vbInformation + vbOKOnly, Me.Text)
                    Else
                        Me.CheckBoxCancelled.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the released flag with confirmation and saves it through SaveDataTable. There is no
    ''' administrator check here, and posted documents are left alone.
    ''' </summary>
    Private Sub ReleaseLoan()
        If CheckBoxPosted.Checked = True Then
            Return
        End If

        Try
            ' As in CancelTran, the checkbox value is what SaveDataTable stores, so it is set
            ' before the save.
            If Me.CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.CheckBoxReleased.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", vbInformation + vbOKOnly, Me.Text)
                    End If
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    Me.CheckBoxReleased.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", vbInformation + vbOKOnly, Me.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
