' Builds a declining-balance repayment schedule for the loan on this form, writes it as rows of
' the amort table, and copies the final row's figures to the loan table and to the form. The
' schedule method reads every input from the form's boxes and runs the delete, the inserts and the
' loan update in one MySQL transaction on the shared connection. If any step throws, it rolls all
' of them back. Two key handlers keep the rate boxes to digits and one decimal point, and record
' in a form field which side of the point the caret sits. The cancel and release toggles flip a
' check box after confirmation and persist it through SaveDataTable.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight_Restructure
    Inherits System.Windows.Forms.Form

#Region "Methods"
    ''' <summary>
    ''' Each row's principal is a fixed share of the loan, while its interest is the period rate
    ''' times the balance still owed before that row, so interest falls as the balance falls.
    ''' Example with no fee: 12,000 over 12 payments at 1% per period gives principal 1,000. Row 1
    ''' pays 120 interest and leaves 11,000, row 2 pays 110 and leaves 10,000, and the last row pays
    ''' off the remaining 1,000 with 10 interest.
    ''' </summary>
    Private Sub CalculateAmort_Declining()

        Dim sqlcom As New MySqlCommand, amortization As Double = 0.0, threshold As Integer = 0
        Dim cnt As Integer
        Dim semi_terms, semi_semi_terms As String
        Dim semi_month, semi_description As Boolean
        Dim add_on, deduct, first_day As String
        Dim maturity_date, loop_start_date, dtsemi As Date

        Dim TotalSubTotalLoanAmount, outstanding, interest_rate, interest, principal, total_interest, number_of_payments, number_of_terms, InputtedTotalLoanAmount, total_service_fee_rate, total_service_fee, unit_service_fee As Double
        Dim amortize_service_fee As Boolean

        Try
            Me.Cursor = Cursors.WaitCursor

            loop_start_date = DateTimePickerFirstPayment.Value

            ' The day of the first payment date becomes the target day for monthly steps. It also
            ' decides whether a semi-monthly schedule starts on the 15th (day 15 or earlier) or on
            ' the month end.
            threshold = loop_start_date.Day
            ' Every statement, including START TRANSACTION, COMMIT and ROLLBACK, goes through this
            ' one command on myConn, so they all act in the same MySQL session and transaction.
            sqlcom.Connection = myConn

            ' The old schedule is deleted first, so recomputing replaces the rows instead of
            ' adding a second set of pay_order values. A failure below rolls it back.
            sqlcom.CommandText = "START TRANSACTION"
            sqlcom.ExecuteNonQuery()
            sqlcom.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            sqlcom.Parameters.Clear()
            sqlcom.Parameters.AddWithValue("@idloan", Loan_ID)
            sqlcom.Parameters.AddWithValue("@idproject", ProjectID)
            sqlcom.ExecuteNonQuery()

            cnt = 0
            ' Converting the box text to Double throws on an empty or non-numeric entry, and that
            ' happens after the delete, inside the transaction.
            outstanding = TextBoxLoanAmount.Text
            TotalSubTotalLoanAmount = 0
            total_interest = 0
            interest = 0.0
            ' Percent becomes a fraction. An entry of 12 gives 0.12, and yearly interest on
            ' monthly terms gives 0.01 per period; any other pairing leaves the rate as entered.
            interest_rate = TextBoxInterestRate.Text / 100
            If interest_type = "YEAR" Then
                Select Case terms_type
                    Case "YEAR" 'no changes
                    Case "MONTH"
                        interest_rate = interest_rate / 12
                    Case "DAY"

                End Select
            End If
            principal = 0.0
            add_on = "" : deduct = ""
            ' Same conversion for the fee: an entry of 2 means 0.02 of the loan amount.
            total_service_fee_rate = TextBoxServiceFeeRate.Text / 100
            total_service_fee = 0.0
            unit_service_fee = 0.0
            InputtedTotalLoanAmount = TextBoxLoanAmount.Text

            number_of_terms = TextBoxTerms.Text
            ' The payment count both divides the loan into equal principal parts and sets how many
            ' schedule rows the loop writes.
            number_of_payments = TextBoxNumberPayment.Text
            amortize_service_fee = CheckBoxServiceFeeAmortize.Checked

            ' Exactly one of the two text flags is "1"; both are stored on the loan row at the
            ' end.
            If RadioButtonAddOn1.Checked Then
                add_on = "1"
                deduct = "0"
            Else
                add_on = "0" : deduct = "1"
            End If

            ' The fixed principal per row, rounded to cents. For 10,000 over 3 payments it is
            ' 3,333.33, and the last row absorbs the rounding by repaying the 3,333.34 still owed.
            principal = Math.Round(InputtedTotalLoanAmount / number_of_payments, 2)

            total_interest = Compute_TotalInterest()
            interest = Math.Round(total_interest / number_of_payments, 2)


            ' The balance that payments reduce is the loan amount alone, with add-on too: every
            ' row pays interest on the balance, so the add-on total in it would be billed again
            ' as principal.
            TotalSubTotalLoanAmount = InputtedTotalLoanAmount
            If Not RadioButtonAddOn1.Checked Then
                interest = 0
            End If

            If CheckBoxServiceFeeAmortize.Checked Then
                ' The fee is spread evenly: 12,000 at 2% gives a whole fee of 240, billed as 20 on
                ' each of 12 rows. The 240 is added to the starting balance, so the per-row fee
                ' deductions bring it back down to zero.
                total_service_fee = Math.Round((InputtedTotalLoanAmount * total_service_fee_rate / number_of_payments), 2)
                unit_service_fee = Math.Round((InputtedTotalLoanAmount * total_service_fee_rate), 2)
                TotalSubTotalLoanAmount = TotalSubTotalLoanAmount + unit_service_fee
            Else
                total_service_fee = 0
            End If

            ' From here on, outstanding is the running balance that each row reduces. Row 0
            ' records that starting balance on the grant date, with zero amount, interest and
            ' principal.
            outstanding = TotalSubTotalLoanAmount
            sqlcom.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            sqlcom.Parameters.Clear()
            sqlcom.Parameters.AddWithValue("@idproject", ProjectID)
            sqlcom.Parameters.AddWithValue("@idloan", Loan_ID)
            sqlcom.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            sqlcom.Parameters.AddWithValue("@balance", TotalSubTotalLoanAmount)
            sqlcom.ExecuteNonQuery()

            semi_month = False
            ' Semi-monthly schedules alternate between the 15th and the month end. A first payment
            ' on day 15 or earlier starts on the 15th, and a later day starts on the month end;
            ' semi_month flips after every row to switch sides.
            If threshold <= 15 Then semi_month = True

            ' These day values are converted with CInt when dates are built. Day 31 is clamped to
            ' the month's last day whenever the month is shorter.
            semi_terms = "15"
            semi_semi_terms = "31"
            ' Stays True only while the first row is built, so that row keeps its month instead of
            ' stepping one month forward.
            semi_description = True
            ' The last payment is recognised by cnt reaching number_of_payments; it is handled in
            ' its own block, which ends the loop with Exit For.
            For cnt = 1 To number_of_payments

                'add days to loop date
                If cnt = number_of_payments Then
                    ' With a single payment the date is not stepped, so that one payment falls on
                    ' the first payment date itself.
                    If number_of_payments > 1 Then
                        ' The last row steps its date as the other rows do. The one difference is
                        ' semi-monthly, which always moves the 15th into the next month, because
                        ' the first-row exception cannot apply here.
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                loop_start_date = loop_start_date.AddDays(1)
                            Case "MONTHLY"
                                loop_start_date = loop_start_date.AddMonths(1)
                                'IF LAST DAY OF THE FEBRUARY TO ASSIGN IS OTHER THEN SPECIFIED DAY ADD MONTH IT WOULD DEFAULT THE VALUE TO LAST DAY OF FEBRUARY
                                If CInt(threshold) > Date.DaysInMonth(loop_start_date.Year, loop_start_date.Month) Then
                                    first_day = Microsoft.VisualBasic.Right("00" & Month(loop_start_date).ToString, 2) & "-01-" & Year(loop_start_date).ToString
                                    dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, 1)
                                    dtsemi = dtsemi.AddMonths(1)
                                    dtsemi = dtsemi.AddDays(-1)
                                    loop_start_date = dtsemi
                                Else
                                    loop_start_date = New Date(loop_start_date.Year, loop_start_date.Month, CInt(threshold))
                                End If

                            Case "WEEKLY"
                                loop_start_date = loop_start_date.AddDays(7)
                            Case "SEMI-MONTHLY"
                                'Get the gap between current day and threshold
                                'If threshold-gap then add to next date else add to the succeeding

                                '1 - 15; 16 - 30; 17 - 31
                                If semi_month Then
                                    ' After a month-end row, the 15th moves into the next month,
                                    ' e.g. January 31 is followed by February 15.
                                    dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, CInt(semi_terms))
                                    dtsemi = dtsemi.AddMonths(1)

                                    loop_start_date = dtsemi
                                Else
                                    ' Day 31 when the month has it, otherwise the month's last
                                    ' day, e.g. February 28 in a non-leap year.
                                    If CInt(semi_semi_terms) > Date.DaysInMonth(loop_start_date.Year, loop_start_date.Month) Then
                                        first_day = Microsoft.VisualBasic.Right("00" & Month(loop_start_date).ToString, 2) & "-01-" & Year(loop_start_date).ToString
                                        dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, 1)
                                        dtsemi = dtsemi.AddMonths(1)
                                        dtsemi = dtsemi.AddDays(-1)
                                        loop_start_date = dtsemi
                                    Else
                                        dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, CInt(semi_semi_terms))
                                        loop_start_date = dtsemi
                                    End If
                                End If
                            Case "QUARTERLY"
                                loop_start_date = loop_start_date.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                loop_start_date = loop_start_date.AddMonths(6)
                            Case "ANNUAL"
                                loop_start_date = loop_start_date.AddMonths(12)
                            Case "LUMPSUM"
                                ' Lumpsum treats the term count as a number of days to add.
                                loop_start_date = loop_start_date.AddDays(number_of_terms)
                        End Select
                    End If
                    'last payment
                    If amortize_service_fee Then
                        ' The last row takes the outstanding balance less its fee, so the balance
                        ' ends at zero and the fee is not collected again in the principal.
                        principal = Math.Round(outstanding - total_service_fee, 2)
                        ' Interest on the balance before this last payment. Mode index 2 halves
                        ' it: 1,000 at 1% gives 10, halved to 5.
                        interest = Math.Round(outstanding * interest_rate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest = Math.Round(interest / 2, 2) ' semi monthly
                        ' With a fee, principal plus fee equals the old balance, so this leaves
                        ' zero. Example: 1,020 less 1,000 less 20.
                        outstanding = Math.Round(outstanding - principal - total_service_fee, 2)
                        amortization = Math.Round(principal + interest + total_service_fee, 2)
                    Else
                        ' The expression reduces to the outstanding balance itself, so the final
                        ' principal is whatever remains after the earlier rows' rounding, and the
                        ' balance ends at zero.
                        principal = Math.Round(principal - (principal - outstanding), 2)
                        interest = Math.Round(outstanding * interest_rate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest = Math.Round(interest / 2, 2) ' semi monthly
                        outstanding = Math.Round(outstanding - principal, 2)
                        amortization = Math.Round(principal + interest, 2)
                    End If
                    ' Unlike the opening row's insert, this one fills the service column with the
                    ' per-row fee.
                    sqlcom.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    sqlcom.Parameters.Clear()
                    sqlcom.Parameters.AddWithValue("@idproject", ProjectID)
                    sqlcom.Parameters.AddWithValue("@idloan", Loan_ID)
                    sqlcom.Parameters.AddWithValue("@pay_order", cnt)
                    sqlcom.Parameters.AddWithValue("@date_payment", Format(loop_start_date, "yyyy-MM-dd"))
                    sqlcom.Parameters.AddWithValue("@amount", amortization)
                    sqlcom.Parameters.AddWithValue("@service", total_service_fee)
                    sqlcom.Parameters.AddWithValue("@interest", interest)
                    sqlcom.Parameters.AddWithValue("@principal", principal)
                    sqlcom.Parameters.AddWithValue("@balance", outstanding)
                    sqlcom.ExecuteNonQuery()

                    maturity_date = loop_start_date
                    ' The loan row gets the last row's amortization, principal, interest and fee,
                    ' the schedule total including any fee, and the last date as maturity. It runs
                    ' before COMMIT, so it is undone together with the rows if a later step fails.
                    sqlcom.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    sqlcom.Parameters.Clear()
                    sqlcom.Parameters.AddWithValue("@total_loan_amount", TotalSubTotalLoanAmount)
                    sqlcom.Parameters.AddWithValue("@amortization", amortization)
                    sqlcom.Parameters.AddWithValue("@principal", principal)
                    sqlcom.Parameters.AddWithValue("@interest", interest)
                    sqlcom.Parameters.AddWithValue("@service_fee", total_service_fee)
                    sqlcom.Parameters.AddWithValue("@maturity", Format(maturity_date, "yyyy-MM-dd"))
                    sqlcom.Parameters.AddWithValue("@addon", add_on)
                    sqlcom.Parameters.AddWithValue("@deducted", deduct)
                    sqlcom.Parameters.AddWithValue("@idloan", Loan_ID)
                    sqlcom.ExecuteNonQuery()
                    ' For a form opened with ShowDialog, setting DialogResult closes it once this
                    ' handler returns.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                'add days here (the first row keeps the first payment date; semi-monthly moves it to
                ' its 15th or month end)
                If cnt > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            loop_start_date = loop_start_date.AddDays(1)
                        Case "MONTHLY"
                            If Not semi_description Then
                                loop_start_date = loop_start_date.AddMonths(1)
                            End If
                            'IF LAST DAY OF THE FEBRUARY TO ASSIGN IS OTHER THEN SPECIFIED DAY ADD MONTH IT WOULD DEFAULT THE VALUE TO LAST DAY OF FEBRUARY
                            If CInt(threshold) > Date.DaysInMonth(loop_start_date.Year, loop_start_date.Month) Then
                                first_day = Microsoft.VisualBasic.Right("00" & Month(loop_start_date).ToString, 2) & "-01-" & Year(loop_start_date).ToString
                                dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, 1)
                                dtsemi = dtsemi.AddMonths(1)
                                dtsemi = dtsemi.AddDays(-1)
                                loop_start_date = dtsemi
                            Else
                                loop_start_date = New Date(loop_start_date.Year, loop_start_date.Month, CInt(threshold))
                            End If
                        Case "WEEKLY"
                            loop_start_date = loop_start_date.AddDays(7)
                        Case "SEMI-MONTHLY"
                            'Get the gap between current day and threshold
                            'If threshold-gap then add to next date else add to the succeeding

                            '1 - 15; 16 - 30; 17 - 31
                            If semi_month Then
                                ' For a first payment of January 10, the rows run January 15,
                                ' January 31, February 15, February 28, and so on.
                                dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, CInt(semi_terms))
                                If Not semi_description Then
                                    dtsemi = dtsemi.AddMonths(1)
                                End If
                                loop_start_date = dtsemi
                            Else
                                ' For a first payment of January 20, the rows run January 31,
                                ' February 15, February 28, March 15, and so on.
                                If CInt(semi_semi_terms) > Date.DaysInMonth(loop_start_date.Year, loop_start_date.Month) Then
                                    first_day = Microsoft.VisualBasic.Right("00" & Month(loop_start_date).ToString, 2) & "-01-" & Year(loop_start_date).ToString
                                    dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, 1)
                                    dtsemi = dtsemi.AddMonths(1)
                                    dtsemi = dtsemi.AddDays(-1)
                                    loop_start_date = dtsemi
                                Else
                                    dtsemi = New Date(loop_start_date.Year, loop_start_date.Month, CInt(semi_semi_terms))
                                    loop_start_date = dtsemi
                                End If
                            End If
                        Case "QUARTERLY"
                            loop_start_date = loop_start_date.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            loop_start_date = loop_start_date.AddMonths(6)
                        Case "ANNUAL"
                            loop_start_date = loop_start_date.AddMonths(12)
                        Case "LUMPSUM"
                            loop_start_date = loop_start_date.AddDays(number_of_terms)
                    End Select
                End If
                ' Declining interest is taken on the balance before this row's principal comes
                ' off, e.g. 11,000 at 1% gives 110.
                interest = Math.Round(outstanding * interest_rate, 2)

                ' Halving goes by list position, not by the mode's text, so it depends on the
                ' combo box keeping the semi-monthly entry at index 2.
                If ComboBoxModePayment.SelectedIndex = 2 Then
                    'semi monthly
                    interest = Math.Round(interest / 2, 2)
                End If

                ' With a fee, the row amount is principal plus interest plus the per-row fee. For
                ' a 12,000 loan at 1% with a 240 fee, row 1 is 1,000 + 122.40 + 20 = 1,142.40,
                ' since interest is taken on the 12,240 balance.
                amortization = Math.Round(principal + interest + total_service_fee, 2)

                ' The fee comes off the balance along with the principal, because the whole fee
                ' was added to the starting balance.
                outstanding = Math.Round(outstanding - principal - total_service_fee, 2)
                sqlcom.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                sqlcom.Parameters.Clear()
                sqlcom.Parameters.AddWithValue("@idproject", ProjectID)
                sqlcom.Parameters.AddWithValue("@idloan", Loan_ID)
                sqlcom.Parameters.AddWithValue("@pay_order", cnt)
                sqlcom.Parameters.AddWithValue("@date_payment", Format(loop_start_date, "yyyy-MM-dd"))
                sqlcom.Parameters.AddWithValue("@amount", amortization)
                sqlcom.Parameters.AddWithValue("@service", total_service_fee)
                sqlcom.Parameters.AddWithValue("@interest", interest)
                sqlcom.Parameters.AddWithValue("@principal", principal)
                sqlcom.Parameters.AddWithValue("@balance", outstanding)
                sqlcom.ExecuteNonQuery()
                ' The flip happens after every row in every mode, but only the semi-monthly steps
                ' read it.
                If semi_month Then
                    semi_month = False
                Else
                    semi_month = True
                End If
                ' Only the first row skips the month step, so every schedule starts on or in the
                ' first-payment month.
                If semi_description Then semi_description = False
            Next

            ' Reached only when no statement threw, so the delete, all rows and the loan update
            ' become permanent together.
            sqlcom.CommandText = "COMMIT"
            sqlcom.ExecuteNonQuery()

            FillData_Amortization()

            ' The boxes show the last row's amounts, since these variables still hold that row's
            ' values, and the schedule total with any fee added.
            TextBoxAmortization.Text = FormatNumber(amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(TotalSubTotalLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' The maturity picker gets the last row's date, the same value written to the loan's
            ' maturity column.
            DateTimePickerMaturityDate.Value = loop_start_date

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
        Catch ex As Exception
            ' The rollback has its own Try, so an error raised by it is swallowed and the message
            ' shown is still the original failure's.
            Try
                sqlcom.Parameters.Clear()
                sqlcom.CommandText = "ROLLBACK"
                sqlcom.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            sqlcom.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Allows digits, backspace (code 8) and the period (code 46), and blanks any other key by
    ''' setting it to Chr(0). A second period is blanked too. Char.IsNumber also admits other
    ''' Unicode numeric characters, not only 0 to 9.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Try


            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If
            Dim decimal_point_pos, pos As Integer
            ' Runs only for a period that passed the filter, because a rejected key is already
            ' Chr(0) at this point.
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If
                ' Typing '.' into text longer than four characters that already holds a point
                ' selects the last four, so the next digits replace the decimals.
                pos = 4
                If TextBoxInterestRate.Text.Length > pos AndAlso InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - pos
                    TextBoxInterestRate.SelectionLength = pos
                End If
            End If
            ' InStr is 1-based and returns 0 when there is no point, while SelectionStart is
            ' 0-based. In "12.5" the point is at 3, so a caret at 2 (before the point) sets
            ' decimal_point False and a caret at 3 (after it) sets True. With no point, the flag
            ' is always True.
            decimal_point_pos = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            pos = TextBoxInterestRate.SelectionStart
            If pos < decimal_point_pos Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same filtering and one-point rule as the interest rate handler, applied to the service fee
    ''' box. It writes the same decimal_point field, so the flag reflects whichever box last
    ''' received a key.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Try


            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If
            Dim decimal_point_pos, pos As Integer
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If
                ' With a point already present and more than four characters, the last four are
                ' selected, so the digits typed next replace them.
                pos = 4
                If TextBoxServiceFeeRate.Text.Length > pos AndAlso InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - pos
                    TextBoxServiceFeeRate.SelectionLength = pos
                End If
            End If
            decimal_point_pos = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            pos = TextBoxServiceFeeRate.SelectionStart
            If pos < decimal_point_pos Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub
#End Region

#Region "Other Functions"
    ''' <summary>
    ''' Toggles the document's cancelled state, only when gbAdminStatus is set and the document is
    ''' not posted. Failing either check returns without a message.
    ''' </summary>
    Private Sub CancelTran()
        If Not gbAdminStatus Then Exit Sub
        If CheckBoxPosted.Checked Then
            Exit Sub
        End If

        Try
            ' The check box is flipped before SaveDataTable runs. The success message depends on
            ' its True result; on False the box keeps its new state and no message appears.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
                    CheckBoxCancelled.Checked = False
                    If SaveDataTable() Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                    End If
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
                    ' DoEvents lets the wait cursor paint before the save holds the UI thread.
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    If SaveDataTable() Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cancel successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Restores the cursor whether the user answered No, the save failed or it threw.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the released state with the same confirm-flip-save flow as cancelling. Here only a
    ''' posted document blocks the change; there is no admin check.
    ''' </summary>
    Private Sub ReleaseLoan()
        If CheckBoxPosted.Checked Then
            Exit Sub
        End If

        Try
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
                    CheckBoxReleased.Checked = False
                    ' As with cancelling, a False result from SaveDataTable leaves the box flipped
                    ' with no message shown.
                    If SaveDataTable() Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                    End If
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    If SaveDataTable() Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
