' Builds a declining-balance amortization schedule for the loan on this form and stores it, along
' with the form's cancel, release, key-filtering and button-enabling helpers.
' CalculateAmort_Declining reads amounts, rates and dates from the form's controls. Inside one
' MySQL transaction on myConn it deletes the loan's existing amort rows, writes an opening row and
' then a row for each payment, updates the loan row from the last payment, and commits. Any
' exception rolls that batch back. After the commit it reloads the schedule through
' FillData_Amortization and shows the last row's figures. CancelTran and ReleaseLoan flip a status
' checkbox and persist it through SaveDataTable.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row's interest is the running balance times the periodic rate, while the principal per
    ''' row stays fixed at loan amount divided by payment count. The row where due_index reaches the
    ''' payment count takes whatever balance is left as its principal, so the schedule closes at 0.
    ''' </summary>
    Private Sub CalculateAmort_Declining()

        ' One command object carries every statement, including START TRANSACTION, COMMIT and
        ' ROLLBACK, so all of them run on the same connection; Finally disposes it.
        Dim command As New MySqlCommand
        Dim paydate As Integer
        Dim total_amortization As Double = 0
        paydate = 0

        Try

            Me.Cursor = Cursors.WaitCursor
            Dim _dateGranted As Date = DateTimePickerDateGranted.Value
            Dim _datePayment As Date = DateTimePickerFirstPayment.Value
            ' Day of the first payment, e.g. 31 for a first payment on the 31st. MONTHLY uses it
            ' to get back to that day after a shorter month.
            paydate = _datePayment.Day

            command.Connection = myConn
            ' The transaction is opened as plain SQL and ends either at the COMMIT after the loop
            ' or at the ROLLBACK in the Catch, so a failure anywhere leaves the old schedule in
            ' place.
            command.CommandText = "START TRANSACTION"
            command.ExecuteNonQuery()
            ' Deleting first makes a recalculation replace the loan's schedule instead of adding a
            ' second set of rows.
            command.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@idloan", Loan_ID)
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.ExecuteNonQuery()

            Dim due_index As Integer = 0
            ' CDbl throws on empty or non-numeric text. The Catch below rolls the delete above back
            ' and shows the message.
            Dim LoanAmount As Double = CDbl(TextBoxLoanAmount.Text)
            Dim TotalLoanAmount As Double = 0
            Dim TotalInterest As Double = 0
            Dim MPR_Interest As Double = 0
            ' Entered as a percent. Example: 12 with interest_type "YEAR" and terms_type "MONTH"
            ' gives 0.12 / 12 = 0.01 per row. Every other combination keeps the entered value
            ' divided by 100.
            Dim _InterestRate As Double = CDbl(TextBoxInterestRate.Text) / 100
            If interest_type = "YEAR" Then
                Select Case terms_type
                    Case "YEAR"
                    Case "MONTH"
                        _InterestRate = _InterestRate / 12
                    Case "DAY"
                End Select
            End If
            Dim MPR_Principal As Double = 0
            Dim Addon As String = ""
            Dim Deducted As String = ""
            Dim _ServiceFeeRate As Double = CDbl(TextBoxServiceFeeRate.Text) / 100
            Dim MPR_Service As Double = 0
            Dim TotalService As Double = 0
            Dim _LoanAmount As Double = CDbl(TextBoxLoanAmount.Text)
            Dim _TotalLoanTerm As Double = CDbl(TextBoxTerms.Text)
            Dim _PaymentNumbers As Double = CDbl(TextBoxNumberPayment.Text)
            Dim service_fee_deduct_amortize As Boolean = CheckBoxServiceFeeAmortize.Checked
            Dim Principal As Double = 0
            Dim Interest As Double = 0
            Dim Service As Double = 0
            Dim Balance As Double = 0
            Dim _dateMaturity As Date 'from first payment as end of loan maturity

            ' Addon and Deducted are always opposite "1"/"0" strings, and both are written to the
            ' loan row in the final update.
            If RadioButtonAddOn1.Checked Then
                Addon = "1"
                Deducted = "0"
            Else
                Addon = "0"
                Deducted = "1"
            End If

            ' Math.Round rounds midpoints to even by default. Example: 10000 over 3 payments gives
            ' 3333.33 per row, and the rounding leftover is absorbed by the last row.
            MPR_Principal = Math.Round(_LoanAmount / _PaymentNumbers, 2)
            TotalInterest = Compute_TotalInterest()
            MPR_Interest = Math.Round(TotalInterest / _PaymentNumbers, 2)
            TotalLoanAmount = _LoanAmount
            ' The balance starts at the loan amount plus any amortized service, with add-on
            ' interest too: every row pays interest on the balance, so the add-on total in it
            ' would be billed again as principal.
            If Not RadioButtonAddOn1.Checked Then
                MPR_Interest = 0
            End If

            ' Example: 10000 at a 3 percent fee over 3 payments gives TotalService 300 and
            ' MPR_Service 100 per row, so the opening balance is 10300. When the box is unchecked,
            ' every row's fee is 0 and none of it enters the balance.
            If CheckBoxServiceFeeAmortize.Checked Then
                MPR_Service = Math.Round(_LoanAmount * _ServiceFeeRate / _PaymentNumbers, 2)
                TotalService = Math.Round(_LoanAmount * _ServiceFeeRate, 2)
                TotalLoanAmount = TotalLoanAmount + TotalService
            Else
                MPR_Service = 0
            End If
            ' From here on LoanAmount is the running balance that each row reduces.
            LoanAmount = TotalLoanAmount

            ' The opening row, pay_order 0, is dated on the grant date with zero amounts and
            ' carries the full starting balance.
            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.Parameters.AddWithValue("@idloan", Loan_ID)
            command.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            command.Parameters.AddWithValue("@balance", TotalLoanAmount)
            command.ExecuteNonQuery()
            Dim do_once As Boolean = False
            ' do_once chooses the semi-monthly half: True moves the next date to a 15th and False
            ' moves it to a month end. A first payment on or before the 15th therefore starts on
            ' the 15th.
            If paydate <= 15 Then do_once = True 'for semimonthly_day1 payments
            Dim mday_semimonthly1st As String = "15"
            Dim mday_semimonthly_end As String = "31" '2016-03-20 check for payments on every 15 of the month and the End of Month of semi monthly payments
            ' SemiMonthEndYes is True only while the first row is built. It keeps the semi-monthly
            ' 15th branch from jumping a month before the first date is placed.
            Dim SemiMonthEndYes As Boolean = True
            ' Every row before the last goes through the general path further down. The last row
            ' takes the branch just below, which also updates the loan row and leaves the loop.
            For due_index = 1 To _PaymentNumbers

                If due_index = _PaymentNumbers Then
                    ' With a single payment, the only row keeps the first payment date as picked.
                    If _PaymentNumbers > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                _datePayment = _datePayment.AddDays(1)
                            Case "MONTHLY"
                                _datePayment = _datePayment.AddMonths(1)
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & paydate & "-" & Year(_datePayment).ToString) Then 'for semimonthly_month_30
                                    _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-01-" & Year(_datePayment).ToString).AddMonths(1).AddDays(-1)
                                Else
                                    _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & paydate & "-" & Year(_datePayment).ToString)
                                End If
                            Case "WEEKLY"
                                _datePayment = _datePayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' On the last row, semi-monthly goes to the 15th of the following
                                ' month when do_once is set, and to the end of the current month
                                ' otherwise, matching the general path's alternation.
                                If do_once Then 'check for payments on every 15
                                    _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & mday_semimonthly1st & "-" & Year(_datePayment).ToString).AddMonths(1)
                                Else
                                    ' The built string is month-day-year, read as such whatever the
                                    ' regional format.
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & mday_semimonthly_end & "-" & Year(_datePayment).ToString) Then
                                        _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-01-" & Year(_datePayment).ToString).AddMonths(1).AddDays(-1)
                                    Else
                                        _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & mday_semimonthly_end & "-" & Year(_datePayment).ToString)
                                    End If
                                End If
                            Case "QUARTERLY"
                                _datePayment = _datePayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                _datePayment = _datePayment.AddMonths(6)
                            Case "ANNUAL"
                                _datePayment = _datePayment.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM treats the term box as a number of days added to the
                                ' date.
                                _datePayment = _datePayment.AddDays(_TotalLoanTerm)
                        End Select

                    End If
                    If service_fee_deduct_amortize Then

                        ' The last principal takes the remaining balance less this row's fee, so
                        ' the balance ends at 0 and the fee is not collected a second time.
                        ' Example with no add-on and no amortized service: 10000 over 3 payments
                        ' gives 3333.33 per row, 3333.34 remains after two rows, and that becomes
                        ' the last principal.
                        MPR_Principal = Math.Round(LoanAmount - MPR_Service, 2)
                        ' The last row's interest is still taken on the balance before its
                        ' principal comes off, and it is halved when the mode combo's selected
                        ' index is 2, as on the other rows.
                        MPR_Interest = Math.Round(LoanAmount * _InterestRate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then MPR_Interest = Math.Round(MPR_Interest / 2, 2)
                        LoanAmount = Math.Round(LoanAmount - MPR_Principal - MPR_Service, 2)
                        total_amortization = Math.Round(MPR_Principal + MPR_Interest + MPR_Service, 2)
                    Else

                        ' The expression reduces to LoanAmount, so the whole remaining balance
                        ' becomes the principal and the balance written below is 0.
                        MPR_Principal = Math.Round(MPR_Principal - (MPR_Principal - LoanAmount), 2)
                        MPR_Interest = Math.Round(LoanAmount * _InterestRate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then MPR_Interest = Math.Round(MPR_Interest / 2, 2)
                        LoanAmount = Math.Round(LoanAmount - MPR_Principal, 2)
                        total_amortization = Math.Round(MPR_Principal + MPR_Interest, 2)
                    End If
                    command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@idproject", ProjectID)
                    command.Parameters.AddWithValue("@idloan", Loan_ID)
                    command.Parameters.AddWithValue("@pay_order", due_index)
                    command.Parameters.AddWithValue("@date_payment", Format(_datePayment, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@amount", total_amortization)
                    command.Parameters.AddWithValue("@service", MPR_Service)
                    command.Parameters.AddWithValue("@interest", MPR_Interest)
                    command.Parameters.AddWithValue("@principal", MPR_Principal)
                    command.Parameters.AddWithValue("@balance", LoanAmount)
                    command.ExecuteNonQuery()
                    ' The last payment date becomes the maturity stored on the loan.
                    _dateMaturity = _datePayment
                    ' The loan row gets the last row's amount, principal, interest and fee as its
                    ' per-payment figures, together with the total loan amount and the
                    ' add-on/deducted flags.
                    command.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    command.Parameters.AddWithValue("@amortization", total_amortization)
                    command.Parameters.AddWithValue("@principal", MPR_Principal)
                    command.Parameters.AddWithValue("@interest", MPR_Interest)
                    command.Parameters.AddWithValue("@service_fee", MPR_Service)
                    command.Parameters.AddWithValue("@maturity", Format(_dateMaturity, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@addon", Addon)
                    command.Parameters.AddWithValue("@deducted", Deducted)
                    command.Parameters.AddWithValue("@idloan", Loan_ID)
                    command.ExecuteNonQuery()
                    ' If the form was shown with ShowDialog, setting DialogResult also closes it
                    ' after this handler returns.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                ' The first row keeps the first payment date; semi-monthly moves it to its 15th or
                ' month end.
                If due_index > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    ' Advances the date for every non-final row except the first. Semi-monthly is
                    ' the exception and is placed on its first row too.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            _datePayment = _datePayment.AddDays(1)
                        Case "MONTHLY"
                            If Not SemiMonthEndYes Then _datePayment = _datePayment.AddMonths(1)
                            ' Example: a first payment on Jan 31 gives paydate 31. AddMonths
                            ' yields Feb 28 in a non-leap year, and 02-31 is not a date, so the
                            ' row falls on the last day of February. The next AddMonths gives Mar
                            ' 28, and 03-31 is valid, so that row is back on the 31st.
                            If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & paydate & "-" & Year(_datePayment).ToString) Then 'for semimonthly_month_30
                                _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-01-" & Year(_datePayment).ToString).AddMonths(1).AddDays(-1)
                            Else
                                _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & paydate & "-" & Year(_datePayment).ToString)
                            End If
                        Case "WEEKLY"
                            _datePayment = _datePayment.AddDays(7)
                        ' Example with a first payment on Mar 10: rows fall on Mar 15, Mar 31, Apr
                        ' 15 and Apr 30. With a first payment on Mar 20 they fall on Mar 31, Apr
                        ' 15 and Apr 30, because the 15th branch adds a month once SemiMonthEndYes
                        ' is False.
                        Case "SEMI-MONTHLY"
                            If do_once Then 'check for payments on every 15
                                _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & mday_semimonthly1st & "-" & Year(_datePayment).ToString)
                                If Not SemiMonthEndYes Then _datePayment = _datePayment.AddMonths(1)
                            Else
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & mday_semimonthly_end & "-" & Year(_datePayment).ToString) Then
                                    _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-01-" & Year(_datePayment).ToString).AddMonths(1).AddDays(-1)
                                Else
                                    _datePayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(_datePayment).ToString, 2) & "-" & mday_semimonthly_end & "-" & Year(_datePayment).ToString)
                                End If
                            End If
                        Case "QUARTERLY"
                            _datePayment = _datePayment.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            _datePayment = _datePayment.AddMonths(6)
                        Case "ANNUAL"
                            _datePayment = _datePayment.AddMonths(12)
                        Case "LUMPSUM" 'lumpsum
                            _datePayment = _datePayment.AddDays(_TotalLoanTerm)
                    End Select
                End If

                ' Interest is taken on the balance before this row's principal is removed, which
                ' is what makes it declining. The balance drops by principal and fee.
                MPR_Interest = Math.Round(LoanAmount * _InterestRate, 2)
                If ComboBoxModePayment.SelectedIndex = 2 Then
                    ' The service share is already spread over the semi-monthly payment count.
                    MPR_Interest = Math.Round(MPR_Interest / 2, 2)
                End If

                ' Example with 10000 over 3 payments at 0.01 and no fee: row 1 has interest
                ' 100.00, amount 3433.33 and balance 6666.67. Row 2 has interest 66.67, amount
                ' 3400.00 and balance 3333.34. The last row has principal 3333.34, interest 33.33
                ' and amount 3366.67.
                total_amortization = Math.Round((MPR_Principal + MPR_Interest + MPR_Service), 2)
                ' The amortized fee in the opening balance comes off with each row's principal.
                LoanAmount = Math.Round(LoanAmount - MPR_Principal - MPR_Service, 2)
                command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@idproject", ProjectID)
                command.Parameters.AddWithValue("@idloan", Loan_ID)
                command.Parameters.AddWithValue("@pay_order", due_index)
                command.Parameters.AddWithValue("@date_payment", Format(_datePayment, "yyyy-MM-dd"))
                command.Parameters.AddWithValue("@amount", total_amortization)
                command.Parameters.AddWithValue("@service", MPR_Service)
                command.Parameters.AddWithValue("@interest", MPR_Interest)
                command.Parameters.AddWithValue("@principal", MPR_Principal)
                command.Parameters.AddWithValue("@balance", LoanAmount)
                command.ExecuteNonQuery()

                ' The flag flips after every row in every mode, but only SEMI-MONTHLY reads it.
                If do_once Then
                    do_once = False
                Else
                    do_once = True
                End If
                If SemiMonthEndYes Then SemiMonthEndYes = False
            Next
            ' The commit happens only after every row and the loan update have succeeded; the
            ' screen is refreshed after that.
            command.CommandText = "COMMIT"
            command.Parameters.Clear()
            command.ExecuteNonQuery()

            FillData_Amortization()
            ' These boxes show the values left from the last row written, not the first row's
            ' figures.
            TextBoxAmortization.Text = FormatNumber(total_amortization, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(MPR_Principal, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(MPR_Interest, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(MPR_Service, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, TriState.True, TriState.True)
            ' The maturity picker ends on the same date stored as maturity in the loan row.
            DateTimePickerMaturityDate.Value = _datePayment

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information + vbOKOnly, Me.Text)
        Catch ex As Exception
            ' The inner Try keeps a failing ROLLBACK from replacing the original error, so the
            ' user sees the message of what actually failed.
            Try
                command.CommandText = "ROLLBACK"
                command.Parameters.Clear()
                command.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            command.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Digits, backspace (8) and the period (46) pass; any other key is replaced by Chr(0), which
    ''' keeps it out of the box.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        ' A period is also refused when the text already holds one, so typed input contains at
        ' most one decimal point.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same digit, backspace and single-period filter to the service fee rate box.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless gbAdminStatus is True and the document is not posted. The cancelled box
    ''' is set before SaveDataTable runs and put back when the save returns False.
    ''' </summary>
    Private Sub CancelTran()
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        Try
            'during cancellation
            If CheckBoxCancelled.Checked Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    Dim blnSave As Boolean = SaveDataTable()
                    If blnSave Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", vbInformation, Me.Text)
                    Else
                        CheckBoxCancelled.Checked = True
                    End If
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the save occupies the UI thread.
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    Dim blnSave As Boolean = SaveDataTable()
                    If blnSave Then
                        ' The cursor is reset before the message box, so the box is not shown with
                        ' a wait cursor; Finally resets it again on every path.
                        Me.Cursor = Cursors.Default
                        MsgBox("Cancel successful.", vbInformation, Me.Text)
                    Else
                        CheckBoxCancelled.Checked = False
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
    ''' Unlike CancelTran, this requires no admin status and is blocked only by the posted box. It
    ''' toggles the released box and saves through SaveDataTable.
    ''' </summary>
    Private Sub ReleaseLoan()
        If CheckBoxPosted.Checked Then Exit Sub
        Try
            If CheckBoxReleased.Checked Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False
                    Dim blnSave As Boolean = SaveDataTable()
                    If blnSave Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", vbInformation, Me.Text)
                    End If
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    Dim blnSave As Boolean = SaveDataTable()
                    If blnSave Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", vbInformation, Me.Text)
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
    ''' Turns the client, comaker and record buttons back on for editing.
    ''' </summary>
    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
    End Sub

    ''' <summary>
    ''' Search stays enabled, and the starting-number and add buttons keep whatever state they
    ''' already had.
    ''' </summary>
    Private Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSearch.Enabled = True
    End Sub

    ''' <summary>
    ''' Adding a comaker is handed entirely to AddNewRecord_Comaker.
    ''' </summary>
    Private Sub ToolStripButtonAddComaker_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub

End Class
