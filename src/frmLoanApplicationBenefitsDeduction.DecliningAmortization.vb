' Builds a declining-balance repayment schedule for the loan shown on this form and stores it. It
' also filters keystrokes in the two rate boxes and toggles the cancelled and released flags.
' CalculateAmort_Declining reads the form's inputs and clears the loan's rows in amort. It then
' writes an opening row, one row per payment and an update to the loan record, all inside one
' MySQL transaction on myConn. The transaction is committed or rolled back before
' FillData_Amortization reloads the grid. Each payment's interest is charged on the balance left
' by the row before it, so the rows must be built in order. The rate-box handlers share the
' decimal_point field, and CancelTran and ReleaseLoan save their checkbox change through
' SaveDataTable.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Principal is a fixed share of the loan per payment, rounded to cents, and the last row takes
    ''' whatever balance remains. Interest is the per-period rate times the running balance.
    ''' Example: 1000 over 3 monthly payments at 12% a year with no fee gives a rate of 0.01. The
    ''' rows then pay 333.33 + 10.00, 333.33 + 6.67 and 333.34 + 3.33, leaving balances of 666.67,
    ''' 333.34 and 0. A failure at any step rolls the whole schedule back and shows the exception
    ''' message.
    ''' </summary>
    Private Sub CalculateAmort_Declining()
        Dim Com As New MySqlCommand
        Dim pay_day As Integer
        Dim amort As Double
        Dim i As Integer
        Dim prin As Double
        Dim int As Double
        Dim total_int As Double
        Dim service_fee As Double
        Dim strAddon As String
        Dim strDeduct As String
        Dim delFirstPayBy As Boolean
        Dim fpb As String
        Dim fpe As String
        Dim flag_initial_fpe As Boolean
        Dim maturity As Date
        Dim strdatefpb As String
        Dim fpbDate As Date
        Dim strdatefpe As String
        Dim fpeDate As Date
        Dim total_service_fee As Double
        Dim service_fee_amount As Double
        Dim loan_amount As Double
        Dim interest_amount As Double
        Dim terms_amount As Double
        Dim noofpayment_amount As Double
        Dim serviceFeeAmortize As Boolean
        Dim PrincipalPayment As Double
        Dim InterestRate As Double
        Dim total_loan_amount As Double
        Dim total_int_SL As Double
        Dim inte_rate_SL As Double
        Dim total_amort As Double

        Try
            Cursor = Cursors.WaitCursor
            Dim dateDateGranted As Date = DateTimePickerDateGranted.Value
            Dim firstPaymentDate As Date = DateTimePickerFirstPayment.Value
            ' The day of the picked first payment date serves two purposes. It is the day
            ' reapplied every month in MONTHLY mode, and it decides whether SEMI-MONTHLY starts on
            ' the 15th or at month end.
            pay_day = firstPaymentDate.Day
            ' Every statement below, including the transaction commands, runs through this one
            ' command on myConn, so they all share the session the transaction is open on.
            Com.Connection = myConn
            'DELETE FIRST THE PAYMENTS
            ' Inside a transaction, so input that fails to convert below rolls the delete back.
            Com.CommandText = "START TRANSACTION"
            Com.ExecuteNonQuery()
            Com.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            Com.Parameters.Clear()
            Com.Parameters.AddWithValue("@idloan", Loan_ID)
            Com.Parameters.AddWithValue("@idproject", ProjectID)
            Com.ExecuteNonQuery()
            i = 0
            ' amort is the running balance; this starting value is replaced by total_loan_amount
            ' before the first row is written.
            amort = CDbl(TextBoxLoanAmount.Text)
            total_loan_amount = 0
            total_int = 0
            int = 0
            ' Only a yearly rate on monthly terms is scaled, e.g. 12% becomes 0.12 / 12 = 0.01 per
            ' period. Every other combination, including any interest_type other than YEAR,
            ' applies the entered rate unchanged to each period.
            inte_rate_SL = CDbl(TextBoxInterestRate.Text) / 100
            If interest_type = "YEAR" Then
                Select Case terms_type
                    Case "YEAR"
                    Case "MONTH" : inte_rate_SL = inte_rate_SL / 12
                    Case "DAY"
                End Select
            End If
            prin = 0
            strAddon = ""
            strDeduct = ""

            ' Fee rate as a fraction of the loan amount, e.g. 2 entered gives 0.02.
            service_fee = CDbl(TextBoxServiceFeeRate.Text) / 100

            total_service_fee = 0
            service_fee_amount = 0
            loan_amount = CDbl(TextBoxLoanAmount.Text)
            terms_amount = CDbl(TextBoxTerms.Text)
            noofpayment_amount = CDbl(TextBoxNumberPayment.Text)
            serviceFeeAmortize = CheckBoxServiceFeeAmortize.Checked

            PrincipalPayment = 0
            InterestRate = 0
            total_int_SL = 0
            interest_amount = 0
            ' The loan record stores addon and deducted as the strings 1 and 0, with exactly one
            ' of them set to 1.
            If RadioButtonAddOn1.Checked Then
                strAddon = "1"
                strDeduct = "0"
            Else
                strAddon = "0"
                strDeduct = "1"
            End If

            ' Math.Round rounds exact halves to even by default. The cent left over from rounding
            ' here is absorbed by the last row, which repays the real balance instead of prin.
            prin = Math.Round(loan_amount / noofpayment_amount, 2)
            ' This interest figure is replaced for each row by the balance-based one, so it only
            ' reaches TextBoxInterest when the loop writes no rows.
            total_int = Compute_TotalInterest()
            int = Math.Round(total_int / noofpayment_amount, 2)
            ' total_loan_amount is both the total saved on the loan record and row 0's balance;
            ' only an amortized fee raises it above the loan amount.
            total_loan_amount = loan_amount
            ' The balance starts at the loan amount, with add-on interest too: every instalment
            ' pays interest on the balance, so the add-on total in it would be billed again as
            ' principal.
            If Not RadioButtonAddOn1.Checked Then
                int = 0
            End If
            ' With the fee amortized, the whole fee is added to the balance and each row bills a
            ' per-payment share. Example: 2% of 1000 gives service_fee_amount 20.00,
            ' total_loan_amount 1020 and total_service_fee round(20 / 3, 2) = 6.67 over 3
            ' payments.
            If CheckBoxServiceFeeAmortize.Checked Then
                total_service_fee = Math.Round((loan_amount * service_fee) / noofpayment_amount, 2)
                service_fee_amount = Math.Round(loan_amount * service_fee, 2)
                total_loan_amount = total_loan_amount + service_fee_amount
            Else
                ' A zero fee share makes the later subtraction of total_service_fee from the
                ' balance a no-op, and the service column is stored as 0.
                total_service_fee = 0
            End If
            ' From here amort is the running balance: each row reads it for interest and then
            ' lowers it.
            amort = total_loan_amount
            ' Row 0 is the opening line. It is dated on the grant date, has zero amount, interest
            ' and principal, and carries the full starting balance including any amortized fee.
            Com.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            Com.Parameters.Clear()
            Com.Parameters.AddWithValue("@idproject", ProjectID)
            Com.Parameters.AddWithValue("@idloan", Loan_ID)
            Com.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            Com.Parameters.AddWithValue("@balance", total_loan_amount)
            Com.ExecuteNonQuery()
            delFirstPayBy = False
            ' delFirstPayBy picks the 15th (True) or month end (False) for the next semi-monthly
            ' date. It flips after every row, so a first payment day of 15 or earlier starts on
            ' the 15th.
            If pay_day <= 15 Then
                delFirstPayBy = True
            End If
            ' These are the day parts of the two semi-monthly dates; day 31 falls back to the
            ' month's last day in shorter months.
            fpb = "15"
            fpe = "31"
            ' flag_initial_fpe is True only while row 1 is built, so the first semi-monthly date
            ' stays in the first payment date's month.
            flag_initial_fpe = True
            ' Rows before the last advance the date and then share the interest and insert code at
            ' the bottom of the loop. The last row has its own block, which also updates the loan
            ' and leaves with Exit For.
            For i = 1 To noofpayment_amount
                If i = noofpayment_amount Then
                    ' With a single payment the date is not advanced, so that payment falls on the
                    ' picked first payment date.
                    If noofpayment_amount > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY" : firstPaymentDate = firstPaymentDate.AddDays(1)
                            Case "MONTHLY"
                                firstPaymentDate = firstPaymentDate.AddMonths(1)
                                strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & pay_day & "-" & Year(firstPaymentDate).ToString
                                ' A day the month lacks, such as 31 in April, is replaced by the
                                ' month's last day. The code takes the 1st, adds a month and
                                ' subtracts a day: Apr 1, then May 1, then Apr 30.
                                If Not IsDateMdy(strdatefpe) Then
                                    strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & "01-" & Year(firstPaymentDate).ToString
                                    fpeDate = ToDateMdy(strdatefpe)
                                    fpeDate = fpeDate.AddMonths(1)
                                    fpeDate = fpeDate.AddDays(-1)
                                    firstPaymentDate = fpeDate
                                Else
                                    strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & pay_day & "-" & Year(firstPaymentDate).ToString
                                    firstPaymentDate = ToDateMdy(strdatefpe)
                                End If
                            Case "WEEKLY" : firstPaymentDate = firstPaymentDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' The 15th here always moves to the next month, because this block
                                ' only runs for a row after row 1.
                                If delFirstPayBy Then
                                    strdatefpb = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & fpb & "-" & Year(firstPaymentDate).ToString
                                    fpbDate = ToDateMdy(strdatefpb)
                                    fpbDate = fpbDate.AddMonths(1)
                                    firstPaymentDate = fpbDate
                                Else
                                    strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & fpe & "-" & Year(firstPaymentDate).ToString
                                    If Not IsDateMdy(strdatefpe) Then
                                        strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & "01-" & Year(firstPaymentDate).ToString
                                        fpeDate = ToDateMdy(strdatefpe)
                                        fpeDate = fpeDate.AddMonths(1)
                                        fpeDate = fpeDate.AddDays(-1)
                                        firstPaymentDate = fpeDate
                                    Else
                                        strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & fpe & "-" & Year(firstPaymentDate).ToString
                                        fpeDate = ToDateMdy(strdatefpe)
                                        firstPaymentDate = fpeDate
                                    End If
                                End If
                            Case "QUARTERLY" : firstPaymentDate = firstPaymentDate.AddMonths(3)
                            Case "SEMI-ANNUAL" : firstPaymentDate = firstPaymentDate.AddMonths(6)
                            Case "ANNUAL" : firstPaymentDate = firstPaymentDate.AddMonths(12)
                            Case "LUMPSUM" : firstPaymentDate = firstPaymentDate.AddDays(terms_amount)
                        End Select
                    End If
                    If serviceFeeAmortize Then
                        ' prin - (prin - amort) is just amort, so the last instalment repays the
                        ' remaining balance less its fee share and the schedule ends at zero.
                        ' Example: 1000 over 3 payments gives prin 333.33 for two rows and 333.34
                        ' here.
                        prin = Math.Round(prin - (prin - amort) - total_service_fee, 2)

                        ' As on every other row, interest is taken on the balance before this
                        ' payment.
                        int = Math.Round(amort * inte_rate_SL, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then int = Math.Round(int / 2, 2)
                        ' With the fee amortized this ends at 0, because prin was set to the
                        ' balance less the fee share. Example: a balance of 340.00 with fee share
                        ' 6.67 gives prin 333.33, interest 3.40 at 0.01 and an amount of 343.40.
                        amort = Math.Round((amort - prin - total_service_fee), 2)
                        total_amort = Math.Round(prin + int + total_service_fee, 2)
                    Else
                        ' This is the balance before this payment, so the closing balance below
                        ' comes out at 0.
                        prin = Math.Round(prin - (prin - amort), 2)

                        int = Math.Round(amort * inte_rate_SL, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then int = Math.Round(int / 2, 2)
                        amort = Math.Round((amort - prin), 2)
                        total_amort = Math.Round(prin + int, 2)
                    End If
                    Com.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    Com.Parameters.Clear()
                    Com.Parameters.AddWithValue("@idproject", ProjectID)
                    Com.Parameters.AddWithValue("@idloan", Loan_ID)
                    Com.Parameters.AddWithValue("@pay_order", i)
                    Com.Parameters.AddWithValue("@date_payment", Format(firstPaymentDate, "yyyy-MM-dd"))
                    Com.Parameters.AddWithValue("@amount", total_amort)
                    Com.Parameters.AddWithValue("@service", total_service_fee)
                    Com.Parameters.AddWithValue("@interest", int)
                    Com.Parameters.AddWithValue("@principal", prin)
                    Com.Parameters.AddWithValue("@balance", amort)
                    Com.ExecuteNonQuery()

                    maturity = firstPaymentDate
                    ' The loan record takes the last row's amount, principal and interest, and its
                    ' date as maturity; the WHERE clause matches on idloan alone.
                    Com.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    Com.Parameters.Clear()
                    Com.Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                    Com.Parameters.AddWithValue("@amortization", total_amort)
                    Com.Parameters.AddWithValue("@principal", prin)
                    Com.Parameters.AddWithValue("@interest", int)
                    Com.Parameters.AddWithValue("@service_fee", total_service_fee)
                    Com.Parameters.AddWithValue("@maturity", Format(maturity, "yyyy-MM-dd"))
                    Com.Parameters.AddWithValue("@addon", strAddon)
                    Com.Parameters.AddWithValue("@deducted", strDeduct)
                    Com.Parameters.AddWithValue("@idloan", Loan_ID)
                    Com.ExecuteNonQuery()

                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                ElseIf i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY" : firstPaymentDate = firstPaymentDate.AddDays(1)
                        Case "MONTHLY"
                            ' The first instalment keeps the picked first payment date; only
                            ' SEMI-MONTHLY comes here for it, to anchor on the 15th or month end.
                            If Not flag_initial_fpe Then
                                firstPaymentDate = firstPaymentDate.AddMonths(1)
                            End If
                            ' The string is month-day-year, read month first whatever the regional
                            ' format. pay_day is reapplied every month, so a day clipped
                            ' in a short month comes back later: pay_day 31 gives Apr 30, then May
                            ' 31.
                            strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & pay_day & "-" & Year(firstPaymentDate).ToString
                            If Not IsDateMdy(strdatefpe) Then
                                strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & "01-" & Year(firstPaymentDate).ToString
                                fpeDate = ToDateMdy(strdatefpe)
                                fpeDate = fpeDate.AddMonths(1)
                                fpeDate = fpeDate.AddDays(-1)
                                firstPaymentDate = fpeDate
                            Else
                                strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & pay_day & "-" & Year(firstPaymentDate).ToString
                                firstPaymentDate = ToDateMdy(strdatefpe)
                            End If
                        Case "WEEKLY" : firstPaymentDate = firstPaymentDate.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' Example: a first payment on Jan 10 gives row 1 on Jan 15 with no
                            ' month added, then Jan 31, Feb 15, and Feb 28 or 29 through the
                            ' month-end fallback. A start on Jan 20 gives Jan 31, then Feb 15.
                            If delFirstPayBy Then
                                strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & fpb & "-" & Year(firstPaymentDate).ToString
                                fpeDate = ToDateMdy(strdatefpe)
                                If Not flag_initial_fpe Then
                                    fpeDate = fpeDate.AddMonths(1)
                                End If
                                firstPaymentDate = fpeDate
                            Else
                                strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & fpe & "-" & Year(firstPaymentDate).ToString
                                If Not IsDateMdy(strdatefpe) Then
                                    strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & "01-" & Year(firstPaymentDate).ToString
                                    fpeDate = ToDateMdy(strdatefpe)
                                    fpeDate = fpeDate.AddMonths(1)
                                    fpeDate = fpeDate.AddDays(-1)
                                    firstPaymentDate = fpeDate
                                Else
                                    strdatefpe = Microsoft.VisualBasic.Right("00" & Month(firstPaymentDate).ToString, 2) & "-" & fpe & "-" & Year(firstPaymentDate).ToString
                                    fpeDate = ToDateMdy(strdatefpe)
                                    firstPaymentDate = fpeDate
                                End If
                            End If
                        Case "QUARTERLY" : firstPaymentDate = firstPaymentDate.AddMonths(3)
                        Case "SEMI-ANNUAL" : firstPaymentDate = firstPaymentDate.AddMonths(6)
                        Case "ANNUAL" : firstPaymentDate = firstPaymentDate.AddMonths(12)
                        ' LUMPSUM steps by the term count read as a number of days.
                        Case "LUMPSUM" : firstPaymentDate = firstPaymentDate.AddDays(terms_amount)
                    End Select
                End If
                ' Interest uses the balance before this payment. Example: balance 1020, rate 0.01,
                ' prin 333.33 and fee share 6.67 give interest 10.20, an amount of 350.20 and a
                ' new balance of 680.00.
                int = Math.Round(amort * inte_rate_SL, 2)
                ' This keys on list position, not the mode text, so reordering the items in
                ' ComboBoxModePayment changes which mode gets halved interest. The service fee
                ' share is already per payment.
                If ComboBoxModePayment.SelectedIndex = 2 Then
                    int = Math.Round(int / 2, 2)
                End If
                total_amort = Math.Round(prin + int + total_service_fee, 2)
                ' The balance holds the amortized fee, so each payment takes its share off too.
                amort = Math.Round(amort - prin - total_service_fee, 2)
                Com.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                Com.Parameters.Clear()
                Com.Parameters.AddWithValue("@idproject", ProjectID)
                Com.Parameters.AddWithValue("@idloan", Loan_ID)
                Com.Parameters.AddWithValue("@pay_order", i)
                Com.Parameters.AddWithValue("@date_payment", Format(firstPaymentDate, "yyyy-MM-dd"))
                Com.Parameters.AddWithValue("@amount", total_amort)
                Com.Parameters.AddWithValue("@service", total_service_fee)
                Com.Parameters.AddWithValue("@interest", int)
                Com.Parameters.AddWithValue("@principal", prin)
                Com.Parameters.AddWithValue("@balance", amort)
                Com.ExecuteNonQuery()

                ' The flip after each written row alternates between the 15th and month end. It
                ' also flips in the other modes, where the value is never read.
                If delFirstPayBy Then
                    delFirstPayBy = False
                Else
                    delFirstPayBy = True
                End If
                If flag_initial_fpe Then
                    flag_initial_fpe = False
                End If
            Next

            ' Committing here makes the delete, every row and the loan update visible together.
            Com.CommandText = "COMMIT"
            Com.Parameters.Clear()
            Com.ExecuteNonQuery()

            ' FillData_Amortization runs after the commit so it reads the new rows. The text boxes
            ' then show the last row's figures, because those are what the loop leaves in these
            ' variables.
            FillData_Amortization()
            TextBoxAmortization.Text = FormatNumber(total_amort, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(prin, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(int, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' firstPaymentDate now holds the last row's date, the same value saved as maturity.
            DateTimePickerMaturityDate.Value = firstPaymentDate
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            ' The rollback has its own Try, so an error from the rollback itself is dropped and
            ' the original exception's message is still shown.
            Try
                Com.Parameters.Clear()
                Com.CommandText = "ROLLBACK"
                Com.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' The wait cursor set at the start is restored here on both success and failure.
            Com.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' KeyPress runs before the character reaches the box, so Text and SelectionStart here show the
    ''' state before the key is applied.
    ''' </summary>
    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Try
            ' Keys.Back is 8, the backspace code, and Keys.Delete is 46, the code of the period.
            ' So digits, backspace and the period pass, and any other key is blanked to Chr(0).
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> Keys.Back And Asc(e.KeyChar) <> Keys.Delete Then e.KeyChar = Chr(0)
            ' This branch handles the period. A second period is swallowed, and when the text
            ' is longer than four characters its last four are selected, so the next digits
            ' overwrite them.
            If Asc(e.KeyChar) = Keys.Delete Then
                Dim well As Integer
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If
                well = 4
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 And TextBoxInterestRate.Text.Length > well Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - well
                    TextBoxInterestRate.SelectionLength = well
                End If
            End If
            ' InStr gives the 1-based position of the period, or 0 when there is none, while
            ' SelectionStart is 0-based. So decimal_point is False only when the caret is before
            ' the period. Example: for 12.5, II is 3; caret 2 gives False and caret 3 gives True.
            ' With no period, II is 0 and the result is always True.
            Dim II As Integer = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            Dim IContrl As Integer = TextBoxInterestRate.SelectionStart
            Select Case IContrl
                Case Is < II : decimal_point = False
                Case Else : decimal_point = True
            End Select
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' This box is filtered the same way as the interest rate box and writes the same decimal_point
    ''' field, so that field reflects whichever of the two boxes last got a key.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Try
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> Keys.Back And Asc(e.KeyChar) <> Keys.Delete Then e.KeyChar = Chr(0)
            If Asc(e.KeyChar) = Keys.Delete Then
                Dim well As Integer
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If
                well = 4
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 And TextBoxServiceFeeRate.Text.Length > well Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - well
                    TextBoxServiceFeeRate.SelectionLength = well
                End If
            End If
            Dim II As Integer = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            Dim IContrl As Integer = TextBoxServiceFeeRate.SelectionStart
            Select Case IContrl
                Case Is < II : decimal_point = False
                Case Else : decimal_point = True
            End Select
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for admins and never once the document is posted. Each branch asks for
    ''' confirmation and then flips CheckBoxCancelled.
    ''' </summary>
    Private Sub CancelTran()
        If Not gbAdminStatus Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        Try
            If CheckBoxCancelled.Checked Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' The box is set before SaveDataTable so the save carries the new state. When
                    ' the save returns False, the box is set back.
                    CheckBoxCancelled.Checked = False
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxCancelled.Checked = True
                    End If
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before SaveDataTable holds up the form.
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxCancelled.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Unlike CancelTran there is no admin check; only a posted document blocks it. The box stays
    ''' as set whatever SaveDataTable returns, and only a True result shows a message.
    ''' </summary>
    Private Sub ReleaseLoan()
        If CheckBoxPosted.Checked Then Exit Sub
        Try
            If CheckBoxReleased.Checked Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Me.Text)
                    End If
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Me.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
