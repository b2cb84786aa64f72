#Region "Imports"

Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

#End Region ' Imports

Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

#Region "Variables"


#End Region

#Region "Subs and Methods"

    ''' <summary>
    ''' Rebuilds the whole schedule for this loan and project: deletes the old amort rows, writes an
    ''' opening row 0 and one row per payment, then updates the loan's totals and maturity date.
    ''' Every input is read from the form's controls.
    ''' </summary>
    Private Sub CalculateAmort_Declining()
        Dim command As MySqlCommand = New MySqlCommand()
        Dim psql As String
        Dim dategranted, datepayment, maturitydate As Date
        Dim addon As String = ""
        Dim deducted As String = ""
        Dim modepayment As String
        Dim term As Double = 0
        Dim servicefeeAmortize As Boolean
        Dim dd As Integer = 0

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Input	    Description	    
            ' _______________________________________________________
            ' Loan Amount   Loan Amount based on Preferred Amount.
            ' Int. Rate     Interest Rate.
            ' Term          Period in Months.
            ' Int Type      Interest Rate Type: YEAR, MONTH, DAY
            ' Term Type     Period Type:        YEAR, MONTH, DAY
            ' _______________________________________________________
            ' Output        Description
            ' _______________________________________________________
            ' Loan Amount   Total Loan Amount.
            ' Amortization  Total Amortization.
            ' Principal     Principal per Payment.
            ' Interest      Interest per Payment.
            ' Balance       Balance

            dategranted = DateTimePickerDateGranted.Value
            datepayment = DateTimePickerFirstPayment.Value

            dd = datepayment.Day

            ' Remove all amortization
            command.Connection = Module1.myConn
            command.CommandText = "START TRANSACTION"
            command.ExecuteNonQuery()
            ' Module1.myConn must already be open; it is neither opened nor closed here. The old
            ' schedule is deleted before any text box is converted, so a non-numeric entry below
            ' ends in the Catch, which rolls this delete back.
            command.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.ExecuteNonQuery()

            Dim Pay_Order As Integer = 0

            ' Loan Amount
            Dim LoanAmount As Double = TextBoxLoanAmount.Text ' MYSQL: In decimals (0.00), ".00"

            Dim _Total_Service_Fee As Double = 0 ' Total Service Fee 
            Dim _Total_Interest As Double = 0 ' Total Interest

            Dim Total_Loan_Amt As Double = 0
            Dim Total_Amortization As Double = 0
            Dim Total_SF_Amort As Double = 0

            Dim Interest_Rate As Double = 0
            Interest_Rate = TextBoxInterestRate.Text / 100 ' Value 0 to 100%

            ' Only a yearly rate with a monthly term is converted; every other combination uses
            ' the entered rate per period as it stands. Example: 12 entered as a yearly rate
            ' becomes 0.12 / 12 = 0.01 a month.
            If interest_type = "YEAR" Then
                ' Get month
                Select Case terms_type
                    Case "YEAR"
                    Case "MONTH"
                        Interest_Rate = Interest_Rate / 12
                    Case "DAY"
                End Select
            End If

            Dim Principal As Double = 0
            Dim Interest As Double = 0

            ' Service Fee Rate, value 0 to 100%
            Dim Service_Fee_Rate As Double = TextBoxServiceFeeRate.Text / 100

            Dim dbl_LoanAmount As Double = 0 ' Stored value
            Dim term_number As Double = 0 ' Total Number of Payments

            Dim Payment As Double = 0 ' MYSQL: Store in decimals (0.00), ".00"

            dbl_LoanAmount = TextBoxLoanAmount.Text
            term = TextBoxTerms.Text
            term_number = TextBoxNumberPayment.Text

            servicefeeAmortize = CheckBoxServiceFeeAmortize.Checked

            Dim computed_end_date As Date = Nothing

            ' AMORTIZATION CALCULATION

            If RadioButtonAddOn1.Checked = True Then
                ' Exactly one of the addon and deducted flags is "1"; both are written to the loan
                ' row with the last payment.
                addon = "1" ' Post to table
                deducted = "0"
            Else
                addon = "0" ' Post to table
                deducted = "1"
            End If

            ' Initial setup for Principal
            Principal = Math.Round((dbl_LoanAmount / term_number), 2)
            ' Initial setup for Interest
            _Total_Interest = Compute_TotalInterest()
            Interest = Math.Round((_Total_Interest / term_number), 2)
            ' Initial setup for Loan Amount
            Total_Loan_Amt = dbl_LoanAmount ' Initialize Loan Amount
            ' Principal per row comes from the loan amount alone, and add-on interest stays out of
            ' the balance: every row pays interest on the balance, so the add-on total in it would
            ' be paid again in the last row's principal. An amortized service fee is in the balance
            ' and comes off row by row with each row's fee. Example: 12,000.00 over 12 payments
            ' with a 10% amortized fee starts at 13,200.00 and takes 1,000.00 + 100.00 a row.
            If RadioButtonAddOn1.Checked = False Then
                ' if Unchecked, Reset to Zero, because Deducted as one lump sum when loan granted.
                Interest = 0.0
            End If

            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' Declining with Amortization, service fee divided by the number of payments
                ' P840.00 = P12,500 * 10% / 146 Repayment
                _Total_Service_Fee = Math.Round(((dbl_LoanAmount * Service_Fee_Rate) / term_number), 2)

                ' P1,560.00 = P15,600.00 * 10%
                Total_SF_Amort = Math.Round((dbl_LoanAmount * Service_Fee_Rate), 2)

                Total_Loan_Amt = Total_Loan_Amt + Total_SF_Amort
            Else
                ' Reset if Un-Checked
                ' No divide service fee by months
                _Total_Service_Fee = 0
                Total_SF_Amort = 0
            End If

            ' Taken before the loop starts reducing Total_Loan_Amt. This opening total, including
            ' the amortized fee, is what is stored as total_loan_amount and shown as the total.
            Total_Amortization = Total_Loan_Amt

            ' Insert Payment Record into Amortization SQL table
            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            ' Row pay_order 0 holds the grant date and the opening balance with zero amounts,
            ' ahead of the payment rows numbered from 1.
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            command.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            command.Parameters.AddWithValue("@balance", Total_Loan_Amt)
            command.ExecuteNonQuery()

            ' A first-payment day of 15 or less starts the semi-monthly schedule on the 15th, a
            ' later day on the month's end; sp15 then flips after every row. Example: a first
            ' payment on the 10th gives the 15th, the end of that month, the next 15th, then the
            ' next month's end.
            Dim sp15 As Boolean = False
            ' Validate number days of First Payment Date
            If dd <= 15 Then '1, 2, 3, .... 13, 14, 15
                ' start processing semi-month at 15th of month
                sp15 = True
            End If

            Dim valsp15 As String = "15"
            ' Tried first as the end-of-month day; in a month without a 31st IsDate fails and the
            ' last day is computed instead, e.g. the 30th for April.
            Dim valsetEnd As String = "31"

            Dim firstLoop As Boolean = True

            ' With zero payments the loop body never runs, so no payment row is written and the
            ' loan row is not updated.
            For Pay_Order = 1 To term_number

                ' The last payment is written inside this block and the loop exits, so the date
                ' step and amount step further down never run for it. Its principal becomes the
                ' whole remaining balance, which takes up rounding drift. Example: 10,000.00 over
                ' 3 payments is 3,333.33 a row; after two rows 3,333.34 remains, so the last
                ' principal is 3,333.34 and the balance ends at 0.00.
                If Pay_Order = term_number Then

                    ' If Number of months is greater than 1, process maturity date
                    If term_number > 1 Then

                        ' The last row advances its date here by the same rules as the regular
                        ' step further down. With a single payment no step is taken, so that row
                        ' keeps the first-payment date as entered.
                        modepayment = ComboBoxModePayment.Text
                        Select Case modepayment
                            Case "DAILY"
                                datepayment = datepayment.AddDays(1)
                            Case "MONTHLY"
                                datepayment = datepayment.AddMonths(1)
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                                If Not IsDateMdy(psql) Then
                                    computed_end_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString())
                                    computed_end_date = computed_end_date.AddMonths(1)
                                    computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                    datepayment = computed_end_date
                                Else
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                                    datepayment = ToDateMdy(psql)
                                End If
                            Case "WEEKLY"
                                datepayment = datepayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' 15, then end of month, then next month 15
                                If sp15 = True Then
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsp15 & "-" & Year(datepayment).ToString()
                                    computed_end_date = ToDateMdy(psql)
                                    computed_end_date = computed_end_date.AddMonths(1)
                                    datepayment = computed_end_date
                                Else
                                    ' if sp15 = False
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                    If Not IsDateMdy(psql) Then
                                        ' Check if month is diff to apply to end of each month
                                        computed_end_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString())
                                        computed_end_date = computed_end_date.AddMonths(1)
                                        computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                        datepayment = computed_end_date
                                    Else
                                        psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                        datepayment = ToDateMdy(psql)
                                    End If
                                End If
                            Case "QUARTERLY"
                                datepayment = datepayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                datepayment = datepayment.AddMonths(6)
                            Case "ANNUAL"
                                datepayment = datepayment.AddMonths(12)
                            Case "LUMPSUM"
                                datepayment = datepayment.AddDays(term)
                                ' Terms stored in days
                        End Select

                    End If
                    ' For Last Repayment item
                    ' To remove decimal in last row

                    If servicefeeAmortize = True Then
                        ' Initial setup for Principal
                        Principal = Math.Round(Total_Loan_Amt - _Total_Service_Fee, 2)
                        ' Initial setup for Interest
                        Interest = Math.Round(Total_Loan_Amt * Interest_Rate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then Interest = Math.Round(Interest / 2, 2)
                        ' loan amount minus principal that make the loan balance zero.
                        Total_Loan_Amt = Math.Round(Total_Loan_Amt - Principal - _Total_Service_Fee, 2)
                        ' Initialize Amortization, add interest
                        Payment = Math.Round(Principal + Interest + _Total_Service_Fee, 2)
                    Else
                        ' Initial setup for Principal
                        Principal = Math.Round((Principal - (Principal - Total_Loan_Amt)), 2)
                        ' Initial setup for Interest
                        Interest = Math.Round(Total_Loan_Amt * Interest_Rate, 2)
                        If ComboBoxModePayment.SelectedIndex = 2 Then Interest = Math.Round(Interest / 2, 2)
                        ' loan amount minus principal that make the loan balance zero.
                        Total_Loan_Amt = Math.Round((Total_Loan_Amt - Principal), 2)
                        Payment = Math.Round(Principal + Interest, 2)
                    End If

                    ' Add this as good loan repayment
                    command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@idproject", ProjectID)
                    command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    command.Parameters.AddWithValue("@pay_order", Pay_Order)
                    command.Parameters.AddWithValue("@date_payment", Format(datepayment, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@amount", Payment)
                    command.Parameters.AddWithValue("@service", _Total_Service_Fee)
                    command.Parameters.AddWithValue("@interest", Interest)
                    command.Parameters.AddWithValue("@principal", Principal)
                    command.Parameters.AddWithValue("@balance", Total_Loan_Amt)
                    command.ExecuteNonQuery()

                    ' The loan row takes its maturity from this last payment date, and its
                    ' amortization, principal, interest and service fee from this last row.
                    maturitydate = datepayment

                    ' Update so that application will be able to fetch the past loan's Maturity Date
                    command.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@total_loan_amount", Total_Amortization)
                    command.Parameters.AddWithValue("@amortization", Payment)
                    command.Parameters.AddWithValue("@principal", Principal)
                    command.Parameters.AddWithValue("@interest", Interest)
                    command.Parameters.AddWithValue("@service_fee", _Total_Service_Fee)
                    command.Parameters.AddWithValue("@maturity", Format(maturitydate, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@addon", addon)
                    command.Parameters.AddWithValue("@deducted", deducted)
                    command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    command.ExecuteNonQuery()

                    ' On a form shown with ShowDialog, setting this makes the dialog close with
                    ' OK.
                    DialogResult = Windows.Forms.DialogResult.OK

                    Exit For ' End For loop
                End If

                ' Row 1 keeps the first payment date; semi-monthly moves it to its 15th or month end.
                If Pay_Order > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    modepayment = ComboBoxModePayment.Text
                    Select Case modepayment
                        Case "DAILY"
                            datepayment = datepayment.AddDays(1)
                        Case "MONTHLY"
                            ' On the first row MONTHLY and SEMI-MONTHLY do not advance, so row 1
                            ' falls in the month of the first-payment date.
                            If firstLoop = False Then
                                datepayment = datepayment.AddMonths(1)
                            End If
                            ' Equal amounts on every month
                            psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                            If Not IsDateMdy(psql) Then
                                ' The first of the month plus one month minus one day is that
                                ' month's last day, e.g. the 29th for February in a leap year.
                                computed_end_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString())
                                computed_end_date = computed_end_date.AddMonths(1)
                                computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                datepayment = computed_end_date
                            Else
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                                datepayment = ToDateMdy(psql)
                            End If
                        Case "WEEKLY"
                            datepayment = datepayment.AddDays(7)
                            ' Equal amounts on every 7 days
                        Case "SEMI-MONTHLY"
                            ' First Payment 
                            '  1. Check if before or after 15
                            '   1. Process the first payment
                            '   2. By numbers of days from start date setup two go by 15
                            '   3. until 30/28, then go by Day 15
                            '       1. 15 then, end
                            If sp15 = True Then
                                ' loop 2 months. 1 for now that is 15, and 1 next month 15
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsp15 & "-" & Year(datepayment).ToString()
                                computed_end_date = ToDateMdy(psql)
                                ' Next month 15
                                If firstLoop = False Then
                                    computed_end_date = computed_end_date.AddMonths(1)
                                End If
                                datepayment = computed_end_date
                            Else
                                ' if sp15 = False
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                If Not IsDateMdy(psql) Then
                                    ' Check if month is diff to apply to end of each month
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString()
                                    computed_end_date = ToDateMdy(psql)
                                    computed_end_date = computed_end_date.AddMonths(1)
                                    computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                    datepayment = computed_end_date
                                Else
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                    datepayment = ToDateMdy(psql)
                                End If
                            End If
                        Case "QUARTERLY"
                            datepayment = datepayment.AddMonths(3)
                            ' Equal amounts every 3 months
                        Case "SEMI-ANNUAL"
                            datepayment = datepayment.AddMonths(6)
                            ' Equal amounts every 6 months
                        Case "ANNUAL"
                            datepayment = datepayment.AddMonths(12)
                            ' Equal amounts every 12 months
                        Case "LUMPSUM"
                            datepayment = datepayment.AddDays(term)
                            ' Terms stored in days
                    End Select
                End If

                ' Declining balance: interest is on the balance before this row's principal is
                ' subtracted. Example: 10,000.00 at 1% a period gives 100.00 now and 90.00 on the
                ' next row once 1,000.00 principal has been paid.
                Interest = Math.Round((Total_Loan_Amt * Interest_Rate), 2)

                ' Semi-monthly is detected here by list position, not by the text the date steps
                ' compare, so reordering the payment-mode items changes which mode gets halved
                ' interest. The fee is already spread over the payment count.
                If ComboBoxModePayment.SelectedIndex = 2 Then
                    ' Semi-monthly
                    Interest = Math.Round((Interest / 2), 2)
                End If

                Payment = Math.Round((Principal + Interest + _Total_Service_Fee), 2)
                ' Loan Amount after Payment
                Total_Loan_Amt = Math.Round(Total_Loan_Amt - Principal - _Total_Service_Fee, 2)

                ' Insert SQL command to execute add record
                ' MYSQL Table: amort
                command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@idproject", ProjectID)
                command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                command.Parameters.AddWithValue("@pay_order", Pay_Order)
                command.Parameters.AddWithValue("@date_payment", Format(datepayment, "yyyy-MM-dd"))
                command.Parameters.AddWithValue("@amount", Payment)
                command.Parameters.AddWithValue("@service", _Total_Service_Fee)
                command.Parameters.AddWithValue("@interest", Interest)
                command.Parameters.AddWithValue("@principal", Principal)
                command.Parameters.AddWithValue("@balance", Total_Loan_Amt)
                command.ExecuteNonQuery()

                ' Alternate between the 15th and the end of the month
                If sp15 = True Then
                    sp15 = False
                Else
                    sp15 = True
                End If

                If firstLoop = True Then
                    firstLoop = False
                End If

            Next

            ' Reached only when every statement above succeeded; any exception goes to the Catch
            ' and skips this COMMIT.
            command.CommandText = "COMMIT"
            command.ExecuteNonQuery()

            ' Refresh
            FillData_Amortization()
            ' Display results based on the amortization computation
            TextBoxAmortization.Text = FormatNumber(Payment, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(Principal, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(Interest, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(_Total_Service_Fee, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber((Total_Amortization), 2, TriState.True, TriState.True)

            DateTimePickerMaturityDate.Value = datepayment

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)

        Catch ex As Exception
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

    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress

        Dim str_format As Integer
        Dim pos_point As Integer
        Dim pos_cursor As Integer

        Try
            ' Only digits, backspace (8) and the decimal point (46) get through; a point is also
            ' dropped when the text already has one.
            If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
                e.KeyChar = ""
            End If

            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If

                ' Select right most characters and check current cursor position
                str_format = 4
                If TextBoxInterestRate.Text.Length > str_format Then
                    TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - str_format
                    TextBoxInterestRate.SelectionLength = str_format
                End If
            End If

            ' InStr is 1-based and gives 0 when there is no point, so decimal_point is True when
            ' the caret is after the point or there is no point at all. The caret is read before
            ' this key goes into the text.
            pos_point = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            pos_cursor = TextBoxInterestRate.SelectionStart

            If pos_cursor < pos_point Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ModuleDatagridview.ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub

    ''' <summary>
    ''' Same entry rules as TextBoxInterestRate_KeyPress. Both handlers write the same decimal_point
    ''' field, so it reflects whichever box last had a key pressed.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress

        Dim str_format As Integer
        Dim pos_point As Integer
        Dim pos_cursor As Integer

        Try
            If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
                e.KeyChar = ""
            End If

            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If

                ' Select right most characters and check current cursor position
                str_format = 4
                If TextBoxServiceFeeRate.Text.Length > str_format Then
                    TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - str_format
                    TextBoxServiceFeeRate.SelectionLength = str_format
                End If
            End If

            pos_point = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            pos_cursor = TextBoxServiceFeeRate.SelectionStart

            If pos_cursor < pos_point Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ModuleDatagridview.ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the cancelled flag after a Yes confirmation and saves. Users without admin status
    ''' and posted documents are turned away with no message.
    ''' </summary>
    Private Sub CancelTran()

        ' Allow all Administrator, Senior Loans officer and Loans Officers
        If gbAdminStatus = False Then
            Exit Sub
        End If

        ' Not allowed to cancel if this has been posted.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Try
            If CheckBoxCancelled.Checked = True Then
                ' Check if user wanted to un-cancel the document.
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Unchecked Cancel
                    CheckBoxCancelled.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            Else
                ' if not cancelled
                ' Check if user wanted to cancel the document.
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Checked Cancel
                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the wait cursor show before the save starts.
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Text)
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
    ''' The same confirm-and-save toggle as CancelTran, for the released flag. A posted document is
    ''' left unchanged with no message.
    ''' </summary>
    Private Sub ReleaseLoan()
        ' Not allowed to release if this has been posted.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Try

            If CheckBoxReleased.Checked = True Then
                ' Check if user wanted to unrelease the loan.
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Unchecked Released Loan
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            Else
                ' Check if user wanted to release the loan.
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Checked Released Loan
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
    End Sub

#End Region

End Class
