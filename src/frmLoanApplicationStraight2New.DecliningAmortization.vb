' Builds and stores a loan schedule in which each row repays a fixed share of principal and pays
' interest on the balance still owed, and also handles some of the form's input and status
' actions. CalculateAmort_Declining reads the loan terms from the form's controls. Inside one
' database transaction on the shared connection myConn, it replaces the loan's amort rows and
' updates its loan record, then reloads the grid and summary boxes. Two KeyPress handlers limit
' the interest and service-fee rate boxes to numeric input and share the form-level decimal_point
' flag. CancelTran and ReleaseLoan flip a status checkbox after the user confirms, then persist it
' through SaveDataTable.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight2New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an opening row (pay_order 0) at the grant date, then one row per payment. Each row's
    ''' principal is the fixed share rounded to cents, its interest is the running balance times the
    ''' period rate, and the last row absorbs whatever rounding left in the balance. One command
    ''' object is reused for every statement, so its text and parameters are reset before each use.
    ''' </summary>
    Private Sub CalculateAmort_Declining()
        Dim MysqlConn3 As MySqlCommand = New MySqlCommand
        Dim ContractualPayment As Double = 0
        Dim Day_Granted As Integer = 0
        Dim Running_Principal As Double = 0
        Dim addon, deducted As String
        Dim i As Integer
        Dim Amortization As Double
        Dim PrincipalPayment As Double
        Dim FixedPrincipal As Double
        Dim InterestRate As Double
        Dim InterestPayment As Double
        Dim TotalInterest As Double
        Dim TotalLoanAmount As Double
        Dim LoanServiceFeeRate As Double
        Dim ServicePayment As Double
        Dim service_payment_first As Double
        Dim Number_of_Payment As Double
        Dim savingsPrincipal As Double
        Dim savingsInterest As Double
        Dim withdrawnEarnings As Double
        Dim temp01, temp02 As Double
        Dim UseNewFormula As Boolean
        Dim NewContract As Boolean
        Dim LumpSum As Boolean
        Dim new_firstday, new_secondday As String
        Dim txtMaturityDate As Date
        Dim v_payment_date, v_maturity_date As DateTime

        Try
            Cursor = Cursors.WaitCursor

            v_maturity_date = DateTimePickerDateGranted.Value
            v_payment_date = DateTimePickerFirstPayment.Value
            Day_Granted = v_payment_date.Day
            MysqlConn3.Connection = myConn

            ' The old rows are deleted and the text boxes are parsed only after the transaction
            ' starts. A non-numeric entry then throws into the Catch, and the rollback there
            ' restores the deleted schedule.
            MysqlConn3.CommandText = "START TRANSACTION"
            MysqlConn3.ExecuteNonQuery()

            'delete all amortization
            MysqlConn3.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            MysqlConn3.Parameters.Clear()
            MysqlConn3.Parameters.AddWithValue("@idloan", Loan_ID)
            MysqlConn3.Parameters.AddWithValue("@idproject", ProjectID)
            MysqlConn3.ExecuteNonQuery()

            i = 0

            ' Amortization is the running balance and is overwritten with the opening balance
            ' before the loop; each row's balance is the value after that row's payment.
            Amortization = CDbl(TextBoxLoanAmount.Text)
            TotalLoanAmount = 0
            TotalInterest = 0
            InterestPayment = 0

            'convert interest in monthly %
            InterestRate = CDbl(TextBoxInterestRate.Text) / 100

            ' A yearly rate with monthly terms becomes a monthly rate: 12 entered gives 0.12, then
            ' 0.01 per month. Other combinations keep the entered rate as a fraction.
            Select Case interest_type
                Case "YEAR"
                    Select Case terms_type
                        Case "YEAR"
                        Case "MONTH"
                            InterestRate = InterestRate / 12
                        Case "DAY"

                    End Select
            End Select
            FixedPrincipal = 0
            addon = ""
            deducted = ""

            LoanServiceFeeRate = CDbl(TextBoxServiceFeeRate.Text) / 100
            ServicePayment = 0
            service_payment_first = 0


            PrincipalPayment = CDbl(TextBoxLoanAmount.Text)
            ' The terms value is kept here and is used only as the number of days to add between
            ' LUMPSUM payments.
            savingsPrincipal = CDbl(TextBoxTerms.Text)
            Number_of_Payment = CDbl(TextBoxNumberPayment.Text)

            UseNewFormula = CheckBoxServiceFeeAmortize.Checked
            temp01 = 0
            temp02 = 0
            savingsInterest = 0
            withdrawnEarnings = 0

            ' The add-on and deducted flags are stored as the text "1" or "0" and always take
            ' opposite values.
            If RadioButtonAddOn1.Checked = True Then
                addon = "1"
                deducted = "0"
            Else
                addon = "0"
                deducted = "1"
            End If

            'compute fixed principal
            FixedPrincipal = Math.Round(PrincipalPayment / Number_of_Payment, 2)
            'compute total interest
            TotalInterest = Compute_TotalInterest()
            'fixed interest payment
            InterestPayment = Math.Round(TotalInterest / Number_of_Payment, 2)
            'total loan amount
            TotalLoanAmount = PrincipalPayment

            ' With add-on too, total interest stays out of the opening balance: every row pays
            ' interest on the balance, so the add-on total in it would be billed again as the last
            ' row's principal.
            If RadioButtonAddOn1.Checked = False Then
                InterestPayment = 0
            End If


            If CheckBoxServiceFeeAmortize.Checked Then
                ' Fee of 2% on 10,000 over 12 payments: 200 in total, and 16.67 per row. The
                ' opening balance becomes 10,200, and each row then removes its principal plus
                ' 16.67. When the box is unchecked, ServicePayment stays 0 and the balance is the
                ' principal alone.
                ServicePayment = Math.Round(PrincipalPayment * LoanServiceFeeRate / Number_of_Payment, 2)
                service_payment_first = Math.Round(PrincipalPayment * LoanServiceFeeRate, 2)
                TotalLoanAmount = TotalLoanAmount + service_payment_first
            Else
                ServicePayment = 0
            End If


            'amortization at date loan granted
            Amortization = TotalLoanAmount
            ' The opening row carries only the starting balance, dated on the grant date, with
            ' zero amount, interest and principal.
            MysqlConn3.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            MysqlConn3.Parameters.Clear()
            MysqlConn3.Parameters.AddWithValue("@idproject", ProjectID)
            MysqlConn3.Parameters.AddWithValue("@idloan", Loan_ID)
            MysqlConn3.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            MysqlConn3.Parameters.AddWithValue("@balance", TotalLoanAmount)
            MysqlConn3.ExecuteNonQuery()

            NewContract = False
            ' Day_Granted is the day of the first payment date. A day of 15 or earlier starts
            ' semi-monthly schedules on the first-half day; a later day starts them on the
            ' second-half day.
            If Day_Granted <= 15 Then
                NewContract = True
            End If

            new_firstday = "15"
            new_secondday = "31"
            LumpSum = True

            ' The half-month days come from the text boxes as raw text and are placed straight
            ' into the month-day-year strings built below.
            If CheckBoxVariableDates.Checked Then
                new_firstday = TextBox1stHalf.Text
                new_secondday = TextBox2ndHalf.Text
            End If


            'amortization breakdown
            For i = 1 To Number_of_Payment
                If i = Number_of_Payment Then
                    If Number_of_Payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                v_payment_date = v_payment_date.AddDays(1)
                            Case "MONTHLY"
                                v_payment_date = v_payment_date.AddMonths(1)

                                ' The last row's monthly date uses the same rule as the regular
                                ' rows: one month later, set to Day_Granted, or to the month's
                                ' last day when the month is shorter.
                                If IsDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & Day_Granted & "-" & Year(v_payment_date).ToString) = False Then
                                    v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-01-" & Year(v_payment_date).ToString).AddMonths(1).AddDays(-1)
                                Else
                                    v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & Day_Granted & "-" & Year(v_payment_date).ToString)
                                End If
                            Case "WEEKLY"
                                v_payment_date = v_payment_date.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' The last row's semi-monthly date alternates with the rows before
                                ' it, in the same way as in the regular branch below.
                                If NewContract Then
                                    v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & new_firstday & "-" & Year(v_payment_date).ToString())
                                    v_payment_date = v_payment_date.AddMonths(1)
                                Else
                                    If IsDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & new_secondday & "-" & Year(v_payment_date).ToString) = False Then
                                        v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-01-" & Year(v_payment_date).ToString).AddMonths(1).AddDays(-1)
                                    Else
                                        v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & new_secondday & "-" & Year(v_payment_date).ToString)
                                    End If
                                End If
                            Case "QUARTERLY"
                                v_payment_date = v_payment_date.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                v_payment_date = v_payment_date.AddMonths(6)
                            Case "ANNUAL"
                                v_payment_date = v_payment_date.AddMonths(12)
                            Case "LUMPSUM"
                                v_payment_date = v_payment_date.AddDays(savingsPrincipal)
                        End Select
                    End If

                    If UseNewFormula Then
                        ' The last row takes the remaining balance less its fee, so the balance
                        ' ends at 0 and the fee is not collected a second time in the principal.
                        ' With 10,000 over 12 payments, no add-on and no fee, rows 1 to 11 take
                        ' 833.33 each and this row takes 833.37.
                        FixedPrincipal = Math.Round(Amortization - ServicePayment, 2)
                        InterestPayment = Math.Round(Amortization * InterestRate, 2)
                        ' Semi-monthly is detected by the combo box's item position 2 rather than
                        ' its text, so reordering the combo items changes which mode halves the
                        ' interest.
                        If ComboBoxModePayment.SelectedIndex = 2 Then
                            InterestPayment = Math.Round(InterestPayment / 2, 2)
                        End If
                        Amortization = Math.Round(Amortization - FixedPrincipal - ServicePayment, 2)
                        ContractualPayment = Math.Round(FixedPrincipal + InterestPayment + ServicePayment, 2)
                    Else
                        ' This expression reduces to the remaining balance, so the last principal
                        ' equals whatever the earlier rounded rows left.
                        FixedPrincipal = Math.Round(FixedPrincipal - (FixedPrincipal - Amortization), 2)
                        InterestPayment = Math.Round(Amortization * InterestRate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then
                            InterestPayment = Math.Round(InterestPayment / 2, 2)
                        End If
                        Amortization = Math.Round(Amortization - FixedPrincipal, 2)
                        ContractualPayment = Math.Round(FixedPrincipal + InterestPayment, 2)
                    End If


                    MysqlConn3.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    MysqlConn3.Parameters.Clear()
                    MysqlConn3.Parameters.AddWithValue("@idproject", ProjectID)
                    MysqlConn3.Parameters.AddWithValue("@idloan", Loan_ID)
                    MysqlConn3.Parameters.AddWithValue("@pay_order", i)
                    MysqlConn3.Parameters.AddWithValue("@date_payment", Format(v_payment_date, "yyyy-MM-dd"))
                    MysqlConn3.Parameters.AddWithValue("@amount", ContractualPayment)
                    MysqlConn3.Parameters.AddWithValue("@service", ServicePayment)
                    MysqlConn3.Parameters.AddWithValue("@interest", InterestPayment)
                    MysqlConn3.Parameters.AddWithValue("@principal", FixedPrincipal)
                    MysqlConn3.Parameters.AddWithValue("@balance", Amortization)
                    MysqlConn3.ExecuteNonQuery()

                    'update loan details
                    txtMaturityDate = v_payment_date
                    ' LumpSum is still True here only when there is a single payment, so
                    ' Running_Principal becomes that row's principal. Otherwise it keeps the first
                    ' row's principal.
                    If LumpSum = True Then
                        Running_Principal = FixedPrincipal
                    End If
                    ' The loan record stores the opening balance as the total, one row's principal
                    ' as principal, the per-row fee as service_fee and the last row's date as
                    ' maturity. The amortization and interest columns are set to 0.
                    MysqlConn3.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization='0', l.principal=@principal, l.interest='0', l.service_fee=@service_fee" & _
                    ", l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    MysqlConn3.Parameters.Clear()
                    MysqlConn3.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    MysqlConn3.Parameters.AddWithValue("@principal", Running_Principal)
                    MysqlConn3.Parameters.AddWithValue("@service_fee", ServicePayment)
                    MysqlConn3.Parameters.AddWithValue("@maturity", Format(txtMaturityDate, "yyyy-MM-dd"))
                    MysqlConn3.Parameters.AddWithValue("@addon", addon)
                    MysqlConn3.Parameters.AddWithValue("@deducted", deducted)
                    MysqlConn3.Parameters.AddWithValue("@idloan", Loan_ID)
                    MysqlConn3.ExecuteNonQuery()

                    ' When the form is shown modally, setting DialogResult closes it after this
                    ' method returns. The schedule refresh and message below still run first.
                    DialogResult = Windows.Forms.DialogResult.OK

                    Exit For
                End If

                ' For row 1, only semi-monthly changes the date; every other mode keeps the picked
                ' first payment date.
                If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then

                    ' The first row keeps the first payment date; semi-monthly moves it to its 15th
                    ' or month end.
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            v_payment_date = v_payment_date.AddDays(1)
                        Case "MONTHLY"
                            ' The date is rebuilt from Day_Granted each month because AddMonths
                            ' clamps the day. Jan 31 becomes Feb 28 (or 29), and without the
                            ' rebuild every later month would stay on the 28th. The rebuild moves
                            ' March back to the 31st.
                            If Not LumpSum Then
                                v_payment_date = v_payment_date.AddMonths(1)
                            End If

                            ' Dates are rebuilt as month-day-year text and read as such whatever
                            ' the regional format. When the month
                            ' lacks that day, the first of the month plus one month minus one day
                            ' gives its last day: day 31 in April becomes April 30.
                            If IsDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & Day_Granted & "-" & Year(v_payment_date).ToString) = False Then
                                v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-01-" & Year(v_payment_date).ToString).AddMonths(1).AddDays(-1)
                            Else
                                v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & Day_Granted & "-" & Year(v_payment_date).ToString)
                            End If
                        Case "WEEKLY"
                            v_payment_date = v_payment_date.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' NewContract flips after each row. With a first payment on the 10th
                            ' and default days, row 1 lands on the 15th of that month (no month
                            ' added while LumpSum is True). Row 2 lands on the 31st or month end.
                            ' Row 3 lands on the 15th of the following month, and so on.
                            If NewContract Then
                                v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & new_firstday & "-" & Year(v_payment_date).ToString())
                                If Not LumpSum Then
                                    v_payment_date = v_payment_date.AddMonths(1)
                                End If
                            Else
                                If IsDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & new_secondday & "-" & Year(v_payment_date).ToString) = False Then
                                    v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-01-" & Year(v_payment_date).ToString).AddMonths(1).AddDays(-1)
                                Else
                                    v_payment_date = ToDateMdy(Strings.Right("00" & Month(v_payment_date).ToString, 2) & "-" & new_secondday & "-" & Year(v_payment_date).ToString)
                                End If
                            End If
                        Case "QUARTERLY"
                            v_payment_date = v_payment_date.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            v_payment_date = v_payment_date.AddMonths(6)
                        Case "ANNUAL"
                            v_payment_date = v_payment_date.AddMonths(12)
                        Case "LUMPSUM"
                            v_payment_date = v_payment_date.AddDays(savingsPrincipal)
                    End Select

                End If

                ' Interest uses the balance before this row's payment. With 10,000 at 0.01, row 1
                ' pays 100.00 and leaves 9,166.67, so row 2 pays 91.67.
                InterestPayment = Math.Round(Amortization * InterestRate, 2)

                If ComboBoxModePayment.SelectedIndex = 2 Then
                    'if semi-monthly
                    ' The fee is already spread over the semi-monthly payment count, so only the
                    ' monthly interest is halved.
                    InterestPayment = Math.Round(InterestPayment / 2, 2)
                End If
                'contractual payment
                ContractualPayment = Math.Round(FixedPrincipal + InterestPayment + ServicePayment, 2)
                'pay current balance (the fee in the opening balance is paid off row by row)
                Amortization = Math.Round(Amortization - FixedPrincipal - ServicePayment, 2)

                'insert amortization
                MysqlConn3.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                MysqlConn3.Parameters.Clear()
                MysqlConn3.Parameters.AddWithValue("@idproject", ProjectID)
                MysqlConn3.Parameters.AddWithValue("@idloan", Loan_ID)
                MysqlConn3.Parameters.AddWithValue("@pay_order", i)
                MysqlConn3.Parameters.AddWithValue("@date_payment", Format(v_payment_date, "yyyy-MM-dd"))
                MysqlConn3.Parameters.AddWithValue("@amount", ContractualPayment)
                MysqlConn3.Parameters.AddWithValue("@service", ServicePayment)
                MysqlConn3.Parameters.AddWithValue("@interest", InterestPayment)
                MysqlConn3.Parameters.AddWithValue("@principal", FixedPrincipal)
                MysqlConn3.Parameters.AddWithValue("@balance", Amortization)
                MysqlConn3.ExecuteNonQuery()

                ' Each row flips which half of the month the next semi-monthly date uses.
                If NewContract = True Then
                    NewContract = False
                Else
                    NewContract = True
                End If

                ' LumpSum marks only the first row. It captures that row's principal for the loan
                ' record and the principal box, and stops first-row date handling in later rows.
                If LumpSum = True Then
                    Running_Principal = FixedPrincipal
                    LumpSum = False
                End If

            Next i

            ' Commits only after the last row and the loan update succeed; any exception before
            ' this point goes to the rollback below.
            MysqlConn3.CommandText = "COMMIT"
            MysqlConn3.ExecuteNonQuery()

            ' The grid is reloaded from the stored rows after the commit, so it shows what was
            ' actually saved.
            FillData_Amortization()
            'display total principal
            TextBoxPrincipal.Text = FormatNumber(Running_Principal, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, TriState.True, TriState.True)
            'get last date
            DateTimePickerMaturityDate.Value = v_payment_date

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            Try
                ' The rollback failing is swallowed, so the message shown is the exception that
                ' stopped the schedule rather than the rollback error.
                MysqlConn3.CommandText = "ROLLBACK"
                MysqlConn3.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so the wait cursor is always cleared.
            MysqlConn3.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Dim periodPosition As Integer
        Dim maxLen As Integer

        Try
            ' Digits, backspace (8) and the period (46) pass; any other key has its KeyChar
            ' overwritten so it is not typed as entered.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If
            ' A second period is refused because InStr returns a nonzero position when the text
            ' already holds one.
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If
                ' When a period is typed into text longer than six characters, the last six
                ' characters are selected, so the typed key replaces that selection.
                maxLen = 6
                If TextBoxInterestRate.Text.Length > maxLen Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - maxLen
                    TextBoxInterestRate.SelectionLength = maxLen
                End If
            End If

            ' InStr is 1-based and SelectionStart is 0-based. In "12.5" the period is at 3, so a
            ' caret at 2 (just before it) gives False and a caret at 3 (just after it) gives True.
            ' With no period, InStr returns 0 and the flag is True.
            periodPosition = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            If TextBoxInterestRate.SelectionStart < periodPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ModuleDatagridview.ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Same filtering as the interest rate box, with a four-character limit. It writes the same
    ''' form-level decimal_point flag, so that flag reflects whichever box was typed in last.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Dim periodPosition As Integer
        Dim maxLen As Integer

        Try
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If
                maxLen = 4
                If TextBoxServiceFeeRate.Text.Length > maxLen Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - maxLen
                    TextBoxServiceFeeRate.SelectionLength = maxLen
                End If
            End If

            periodPosition = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            If TextBoxServiceFeeRate.SelectionStart < periodPosition Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ModuleDatagridview.ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the cancelled status in either direction after a Yes answer; No leaves everything
    ''' unchanged. Non-admin users leave before any prompt.
    ''' </summary>
    Private Sub CancelTran()

        'admin only
        If gbAdminStatus = False Then Exit Sub
        Try
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle), Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    ' SaveDataTable persists the checkbox state. The audit entry and success
                    ' message follow only when it reports success.
                    If SaveDataTable() Then
                        Cursor = Cursors.Default

                        ' audit trail
                        audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                        ' The audit text is "#" plus the loan number, a slash, and the document
                        ' date as yyyy-MM-dd.
                        audit_reference = "#" & TextBoxLoanNumber.Text
                        audit_activity = "UN-CANCELLED"
                        audit_str = audit_reference & " / " & audit_doc_date
                        Add_Audit_Trail(audit_activity, "LOAN", audit_str)
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Text)
                    Else
                        ' A failed save puts the checkbox back, so the form does not show a status
                        ' that was not stored.
                        CheckBoxCancelled.Checked = True
                    End If
                    ' After the un-cancel prompt is answered Yes, the method returns here whether
                    ' or not the save worked.
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle), Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    If SaveDataTable() Then
                        Cursor = Cursors.Default

                        ' audit trail
                        audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                        audit_reference = "#" & TextBoxLoanNumber.Text
                        audit_activity = "CANCELLED"
                        audit_str = audit_reference & " / " & audit_doc_date
                        Add_Audit_Trail(audit_activity, "LOAN", audit_str)
                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Text)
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
    ''' Toggles the released status with the same confirm-then-save pattern as CancelTran, but
    ''' without an admin check or an audit entry.
    ''' </summary>
    Private Sub ReleaseLoan()

        ' A posted loan cannot be released or un-released.
        If CheckBoxPosted.Checked Then Exit Sub
        Try
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle), Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False
                    ' Unlike the cancel path, a failed save here leaves the checkbox at its new
                    ' value.
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle), Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Text)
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
