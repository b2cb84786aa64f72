' Builds and saves a declining-balance repayment schedule for a car loan, and also holds the
' keystroke filters for the rate boxes and the cancel and release toggles.
' CalculateAmort_Declining reads the form's inputs and wraps its work in one explicit MySQL
' transaction on the shared connection myConn. Inside it, it deletes the loan's old amort rows,
' writes a pay_order 0 opening row and then one row per payment, and writes the summary back to
' the loan table from the final payment row. After the commit it fills the grid and the summary
' boxes from that final row. CancelTran and ReleaseLoan flip a status checkbox and persist it
' through SaveDataTable, and the two KeyPress handlers both write the form-level decimal_point
' flag.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form

    Private Sub CalculateAmort_Declining()
        Dim comm As New MySqlCommand
        Dim due_date As Date
        Dim date_granted As Date
        Dim day1st As Integer
        Dim amort As Double = 0
        Dim add_on As String
        Dim deducted As String
        Dim firstpayment As String
        Dim lastpayment As String
        Dim maturity As Date
        Dim datess As Date
        Dim principal, total_loan_amount, total_interest As Double
        Dim service_fee_rate, service_fee, total_service_fee, loan_amount_with_service_fee As Double
        Dim exact_pay, interest_diminishing, service_fee_diminishing, loan_amount_diminishing As Double
        Dim interest_rate As Double
        Dim number_payment As Double
        Dim loan_amount As Double
        Dim interest As Double
        Dim interest_amortized As Boolean
        Dim first_period As Boolean
        Dim numpayment As Integer
        Dim termdays As Double
        Dim chkservicefee As Boolean

        day1st = 0
        Try
            Cursor = Cursors.WaitCursor

            'getting first payment
            date_granted = DateTimePickerDateGranted.Value
            ' The first due date is used as-is for payment 1 in every mode except SEMI-MONTHLY,
            ' which snaps it to the 15th or to month end.
            due_date = DateTimePickerFirstPayment.Value
            day1st = due_date.Day ' getting the day, this is going to be maintained until we get to the final payment
            'reading the numeric boxes before the schedule is cleared
            loan_amount = CDbl(TextBoxLoanAmount.Text)
            interest_rate = CDbl(TextBoxInterestRate.Text) / 100
            service_fee_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
            termdays = CDbl(TextBoxTerms.Text)
            number_payment = CDbl(TextBoxNumberPayment.Text)
            ' START TRANSACTION and COMMIT are sent as plain statements on the shared connection,
            ' so the delete and every insert and update below only take effect together.
            comm.Connection = myConn
            comm.CommandText = "START TRANSACTION"
            comm.ExecuteNonQuery()
            comm.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            comm.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            comm.Parameters.AddWithValue("@idproject", ProjectID)
            ' The numeric boxes are read above, so an empty or non-numeric box stops the
            ' routine before the existing rows are deleted.
            comm.ExecuteNonQuery() 'clearing all data in amortization based on loan id

            'working on amortization
            numpayment = 0
            'setting amortization
            loan_amount = CDbl(TextBoxLoanAmount.Text)
            total_loan_amount = 0
            total_interest = 0
            interest = 0

            interest_rate = CDbl(TextBoxInterestRate.Text) / 100
            ' A yearly rate is divided by 12 only when the terms are in months; YEAR and DAY
            ' terms, and any interest_type other than YEAR, keep the entered rate. For example,
            ' 24% a year on month terms gives 0.24 / 12 = 0.02 per period.
            If interest_type = "YEAR" Then
                Select Case terms_type
                    Case "YEAR"
                        'equal to the loan term| LEAVE IT LIKE THAT
                    Case "MONTH"
                        interest_rate = interest_rate / 12
                    Case "DAY"

                End Select
            End If

            principal = 0
            add_on = ""
            deducted = ""
            service_fee_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
            total_service_fee = 0 ' used in loop
            service_fee = 0 'used in loop
            loan_amount_with_service_fee = CDbl(TextBoxLoanAmount.Text)
            termdays = CDbl(TextBoxTerms.Text)
            number_payment = CDbl(TextBoxNumberPayment.Text)
            chkservicefee = CheckBoxServiceFeeAmortize.Checked 'diminishing and pay with fi period
            interest_diminishing = 0
            service_fee_diminishing = 0
            exact_pay = 0
            loan_amount_diminishing = 0

            ' These "1"/"0" strings are stored as the loan's addon and deducted flags in the final
            ' UPDATE; exactly one of them is "1".
            If RadioButtonAddOn1.Checked Then
                add_on = "1"
                deducted = "0"
            Else
                add_on = "0"
                deducted = "1"
            End If

            'amort computation
            principal = Math.Round(loan_amount_with_service_fee / number_payment, 2) 'presision is 2
            total_interest = Compute_TotalInterest() 'this is computed based on period, terms and interst rate is monthly or none regular
            interest = Math.Round(total_interest / number_payment, 2)
            total_loan_amount = loan_amount_with_service_fee
            ' Add-on loans too leave the total interest out of the opening balance: every row pays
            ' interest on the balance, so the add-on total in it would be billed again as principal.
            If Not RadioButtonAddOn1.Checked Then
                interest = 0
            End If
            If CheckBoxServiceFeeAmortize.Checked Then
                ' total_service_fee is the per-payment fee charged on every row, while service_fee
                ' is the whole fee added once to the opening balance. For example, 10,000 at 3%
                ' over 3 payments gives 300 in total and 100 per row, for an opening balance of
                ' 10,300.
                total_service_fee = Math.Round(loan_amount_with_service_fee * service_fee_rate / number_payment, 2)
                service_fee = Math.Round(loan_amount_with_service_fee * service_fee_rate, 2) 'service fee every month | for diminishing
                total_loan_amount = total_loan_amount + service_fee
            Else
                total_service_fee = 0
            End If

            ' From here on loan_amount is the running balance; each row reduces it and writes it
            ' as that row's balance.
            loan_amount = total_loan_amount
            'inserting first row
            comm.Parameters.Clear()
            comm.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, " &
                               "balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            comm.Parameters.AddWithValue("@idproject", ProjectID)
            comm.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            comm.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            comm.Parameters.AddWithValue("@balance", CStr(total_loan_amount))
            comm.ExecuteNonQuery()
            '===============================================

            'computing due date
            interest_amortized = False
            ' This flag picks the next half-month date in SEMI-MONTHLY mode: True means the 15th
            ' comes next, False means month end. Every row flips it, so the dates alternate.
            If day1st <= 15 Then
                interest_amortized = True
            End If
            firstpayment = "15"
            lastpayment = "31"
            first_period = True
            ' Number_payment is rounded to an Integer for the loop bound; the last iteration
            ' always leaves through the final-payment branch with Exit For.
            For numpayment = 1 To CInt(number_payment) Step 1 'table, loop
                ' With a single payment, no date step runs, so that one payment falls on the
                ' chosen first payment date.
                If numpayment = number_payment Then
                    If number_payment > 1 Then
                        'this is for the last payment
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                due_date = due_date.AddDays(1)
                            Case "MONTHLY"
                                due_date = due_date.AddMonths(1)
                                ' Day1st is used again every month, so a short month does not pull
                                ' later dates earlier. When the month has no such day, the date
                                ' falls back to the month's last day, built as the 1st plus one
                                ' month minus one day.
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                            & day1st & "-" & Year(due_date).ToString) Then
                                    Dim ss As String
                                    ss = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-01-" & Year(due_date).ToString
                                    datess = ToDateMdy(ss)
                                    datess = datess.AddMonths(1)
                                    datess = datess.AddDays(-1)
                                    due_date = datess
                                Else
                                    due_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                            & day1st & "-" & Year(due_date).ToString)
                                End If
                            Case "WEEKLY"
                                due_date = due_date.AddDays(7)
                            Case "SEMI-MONTHLY"
                                'description for semi monthly
                                If interest_amortized Then
                                    datess = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                        & firstpayment & "-" & Year(due_date).ToString)
                                    datess = datess.AddMonths(1)
                                    due_date = datess
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                            & lastpayment & "-" & Year(due_date).ToString) Then

                                        Dim stirr As String
                                        stirr = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-01-" & Year(due_date).ToString
                                        datess = ToDateMdy(stirr)
                                        datess = datess.AddMonths(1)
                                        datess = datess.AddDays(-1)
                                        due_date = datess
                                    Else
                                        datess = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                             & lastpayment & "-" & Year(due_date).ToString)
                                        due_date = datess
                                    End If
                                End If
                            Case "QUARTERLY"
                                due_date = due_date.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                due_date = due_date.AddMonths(6)
                            Case "ANNUAL"
                                due_date = due_date.AddMonths(12)
                            Case "LUMPSUM"
                                due_date = due_date.AddDays(termdays)
                        End Select

                    End If
                    'SERVICE FEE INSERTION ON PAYMENT LAST
                    If chkservicefee Then
                        ' Principal minus (principal minus balance) equals the remaining balance,
                        ' so the last row pays off whatever is left. For example, 10,000 over 3
                        ' payments leaves 10,000 − 2 × 3,333.33 = 3,333.34 as the final principal,
                        ' and the closing balance comes to 0.
                        principal = Math.Round(principal - (principal - loan_amount) - total_service_fee, 2)
                        interest = Math.Round(loan_amount * interest_rate, 2)
                        ' Index 2 of the mode combo is treated as the half-month mode, so the
                        ' period interest is halved. This test uses the list position, while the
                        ' date steps use the mode text.
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest = Math.Round(interest / 2, 2) 'semi monthly
                        loan_amount = Math.Round(loan_amount - principal - total_service_fee, 2)
                        amort = Math.Round(principal + interest + total_service_fee, 2)
                    Else

                        principal = Math.Round(principal - (principal - loan_amount), 2)
                        interest = Math.Round(loan_amount * interest_rate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then interest = Math.Round(interest / 2, 2) 'semi monthly
                        loan_amount = Math.Round(loan_amount - principal, 2)
                        amort = Math.Round(principal + interest, 2)
                    End If

                    comm.Parameters.Clear()
                    comm.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, " &
                                      "balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    comm.Parameters.AddWithValue("@idproject", ProjectID)
                    comm.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    comm.Parameters.AddWithValue("@pay_order", CStr(numpayment))
                    comm.Parameters.AddWithValue("@date_payment", Format(due_date, "yyyy-MM-dd"))
                    comm.Parameters.AddWithValue("@amount", CStr(amort))
                    comm.Parameters.AddWithValue("@service", CStr(total_service_fee))
                    comm.Parameters.AddWithValue("@interest", CStr(interest))
                    comm.Parameters.AddWithValue("@principal", CStr(principal))
                    comm.Parameters.AddWithValue("@balance", CStr(loan_amount))
                    comm.ExecuteNonQuery()
                    ' The loan summary is written only here, so amortization, principal and
                    ' interest hold the final row's values, not those of a typical row. Only
                    ' idloan is matched in this UPDATE.
                    maturity = due_date
                    Dim stirng As String
                    stirng = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount" &
                           ", l.amortization=@amortization" &
                           ", l.principal=@principal" &
                           ", l.interest=@interest" &
                           ", l.service_fee=@service_fee" &
                           ", l.maturity=@maturity" &
                           ", l.addon=@addon" &
                           ", l.deducted=@deducted" &
                           " WHERE l.idloan= @idloan"

                    comm.Parameters.Clear()
                    comm.CommandText = stirng
                    comm.Parameters.AddWithValue("@total_loan_amount", CStr(total_loan_amount))
                    comm.Parameters.AddWithValue("@amortization", CStr(amort))
                    comm.Parameters.AddWithValue("@principal", CStr(principal))
                    comm.Parameters.AddWithValue("@interest", CStr(interest))
                    comm.Parameters.AddWithValue("@service_fee", CStr(total_service_fee))
                    comm.Parameters.AddWithValue("@maturity", Format(maturity, "yyyy-MM-dd"))
                    comm.Parameters.AddWithValue("@addon", add_on)
                    comm.Parameters.AddWithValue("@deducted", deducted)
                    comm.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    comm.ExecuteNonQuery()
                    ' Setting DialogResult to OK marks a completed schedule for whatever opened
                    ' this form.
                    DialogResult = System.Windows.Forms.DialogResult.OK
                    Exit For
                End If
                ' For payment 1, the date only moves in SEMI-MONTHLY mode, to snap it onto the
                ' half-month grid; all other modes keep the picked date.
                If numpayment > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            due_date = due_date.AddDays(1)
                        Case "MONTHLY"
                            ' For example, with a first due date of Jan 31, row 2 is Feb 28 or 29
                            ' through the month-end fallback. Row 3 steps to Mar 28 or 29 but is
                            ' reset to Mar 31 because day1st is reapplied.
                            If Not first_period Then
                                due_date = due_date.AddMonths(1)
                            End If
                            If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                        & day1st & "-" & Year(due_date).ToString) Then
                                Dim ss As String
                                ss = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-01-" & Year(due_date).ToString
                                datess = ToDateMdy(ss)
                                datess = datess.AddMonths(1)
                                datess = datess.AddDays(-1)
                                due_date = datess
                            Else
                                due_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                        & day1st & "-" & Year(due_date).ToString)
                            End If
                        Case "WEEKLY"
                            due_date = due_date.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' Worked trace with a first due date of Mar 10 (day1st ≤ 15): row 1 is
                            ' Mar 15, row 2 is Mar 31 and row 3 is Apr 15. Row 4 is Apr 30, where
                            ' the "31" string fails and the last day of April is built.
                            If interest_amortized Then
                                datess = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                    & firstpayment & "-" & Year(due_date).ToString)
                                If Not first_period Then
                                    datess = datess.AddMonths(1)
                                End If
                                due_date = datess
                            Else
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                        & lastpayment & "-" & Year(due_date).ToString) Then

                                    Dim stirr As String
                                    stirr = Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-01-" & Year(due_date).ToString
                                    datess = ToDateMdy(stirr)
                                    datess = datess.AddMonths(1)
                                    datess = datess.AddDays(-1)
                                    due_date = datess
                                Else
                                    datess = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(due_date).ToString, 2) & "-" _
                                         & lastpayment & "-" & Year(due_date).ToString)
                                    due_date = datess
                                End If
                            End If
                        Case "QUARTERLY"
                            due_date = due_date.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            due_date = due_date.AddMonths(6)
                        Case "ANNUAL"
                            due_date = due_date.AddMonths(12)
                        Case "LUMPSUM"
                            due_date = due_date.AddDays(termdays)
                    End Select
                End If

                ' Interest is taken on the balance before this row's principal is removed. For
                ' example, a balance of 12,000 at 0.02 gives 240; the balance then drops by the
                ' principal and fee, so the next row's interest is lower.
                interest = Math.Round(loan_amount * interest_rate, 2)
                If ComboBoxModePayment.SelectedIndex = 2 Then 'semi monthly
                    interest = Math.Round(interest / 2, 2)
                End If

                amort = Math.Round(principal + interest + total_service_fee, 2)
                ' The per-row fee is removed from the balance with the principal, so the fee added
                ' to the opening balance is used up over the payments.
                loan_amount = Math.Round(loan_amount - principal - total_service_fee, 2)
                comm.Parameters.Clear()
                comm.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, " &
                                    "balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                comm.Parameters.AddWithValue("@idproject", ProjectID)
                comm.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                comm.Parameters.AddWithValue("@pay_order", CStr(numpayment))
                comm.Parameters.AddWithValue("@date_payment", Format(due_date, "yyyy-MM-dd"))
                comm.Parameters.AddWithValue("@amount", CStr(amort))
                comm.Parameters.AddWithValue("@service", CStr(total_service_fee))
                comm.Parameters.AddWithValue("@interest", CStr(interest))
                comm.Parameters.AddWithValue("@principal", CStr(principal))
                comm.Parameters.AddWithValue("@balance", CStr(loan_amount))
                comm.ExecuteNonQuery()
                ' The half-month flag flips after every written row so that the 15th and month-end
                ' dates alternate.
                If interest_amortized Then
                    interest_amortized = False
                Else
                    interest_amortized = True
                End If
                If first_period Then
                    first_period = False
                End If
            Next

            ' The commit runs only after the loop has written every row; any exception before this
            ' point goes to the rollback in the Catch block.
            comm.Parameters.Clear()
            comm.CommandText = "COMMIT"
            comm.ExecuteNonQuery()
            FillData_Amortization() 'filldata in amortizatio table in data grid view and make it visible
            ' These boxes show the final row's amort, principal and interest, because the
            ' variables keep their last loop values.
            TextBoxAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(principal, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(interest, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True)
            ' Due_date now holds the last row's date, which is the same value stored as
            ' l.maturity.
            DateTimePickerMaturityDate.Value = due_date 'maturity date
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)

        Catch ex As Exception
            ' The rollback's own failure is swallowed so that the original error message is still
            ' shown.
            Try
                comm.Parameters.Clear()
                comm.CommandText = "ROLLBACK"
                comm.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed; the shared connection myConn stays open for other
            ' callers.
            comm.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Filters keystrokes for the interest-rate box and records in decimal_point whether the caret
    ''' sits after the decimal point. The check runs on the text as it was before this key is
    ''' applied.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress

        Dim cpos As Integer
        Dim vpos As Integer

        Try
            ' Setting KeyChar to Chr(0) drops the key, so only digits, backspace (8) and '.' (46)
            ' get through.
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If

            If Asc(e.KeyChar) = 46 Then
                ' A second point is refused when the text already contains one.
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If

                Dim chp As Integer = 4
                ' When '.' is pressed on text longer than 4 characters, the last 4 characters are
                ' selected, so an accepted point replaces them. For example, "12345" becomes "1.".
                If TextBoxInterestRate.Text.Length > chp Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - chp
                    TextBoxInterestRate.SelectionLength = chp

                End If
            End If

            ' InStr gives the 1-based position of '.' or 0 when there is none, while
            ' SelectionStart is 0-based. For example, in "12.5" the caret before the point (2)
            ' gives False and the caret after it (3) gives True; with no point at all the flag is
            ' always True.
            vpos = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            cpos = TextBoxInterestRate.SelectionStart

            If cpos < vpos Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same filter and the same decimal_point update to the service-fee rate box, so
    ''' the flag reflects whichever of the two boxes was typed in last.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Dim cpos As Integer
        Dim vpos As Integer
        Try
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If

            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If

                Dim chp As Integer = 4
                If TextBoxServiceFeeRate.Text.Length > chp Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - chp
                    TextBoxServiceFeeRate.SelectionLength = chp

                End If
            End If

            vpos = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            cpos = TextBoxServiceFeeRate.SelectionStart

            If cpos < vpos Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the cancelled state after a confirmation, but only for admin users and only while
    ''' the document is not posted.
    ''' </summary>
    Private Sub CancelTran()

        If Not gbAdminStatus Then Exit Sub

        If CheckBoxPosted.Checked Then Exit Sub
        Try

            If CheckBoxCancelled.Checked Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False

                    ' If the save fails, the checkbox is put back so the form matches what was
                    ' stored; the same rule holds in the cancel branch below.
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxCancelled.Checked = True
                    End If
                Else
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then

                    ' DoEvents lets the wait cursor appear before the save blocks the UI thread.
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True

                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxCancelled.Checked = False
                    End If
                Else
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' The cursor is reset here too, covering the paths that exit early or fail.
            Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Toggles the released state after a confirmation while the document is not posted; unlike
    ''' CancelTran, it has no admin check.
    ''' </summary>
    Private Sub ReleaseLoan()

        If CheckBoxPosted.Checked Then Exit Sub
        Try
            If CheckBoxReleased.Checked Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False

                    ' Only a True result from SaveDataTable shows the success message; the
                    ' checkbox keeps its new value either way.
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                Else
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then

                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True

                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                Else
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Cursor = Cursors.Default

        End Try
    End Sub

End Class
