Imports MySql.Data.MySqlClient
Imports System.Timers
Imports PririBex.CSLMath

Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    Private Sub CalculateAmort_Declining()
        Dim cmd As New MySqlCommand
        Dim amort As Double = 0
        Dim dtpMonthPay As Integer = 0
        Try

            Me.Cursor = Cursors.WaitCursor
            Dim DateTimeGranted As DateTime = Me.DateTimePickerDateGranted.Value
            Dim dtp As DateTime = Me.DateTimePickerFirstPayment.Value
            ' Kept separately so monthly dates can return to this day after dtp is clamped to a
            ' short month's end.
            dtpMonthPay = dtp.Day

            With cmd
                .Connection = myConn
                .CommandText = "START TRANSACTION"
                .ExecuteNonQuery()
                ' Removes the previous schedule so a rerun replaces it rather than appending. This
                ' runs before the text fields are converted below. A blank or non-numeric field
                ' then rolls it back in the Catch, which shows the error.
                .CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                .Parameters.AddWithValue("@idproject", ProjectID)
                .ExecuteNonQuery()

                Dim amrtCounter As Integer

                'Amortization
                Dim amort_loan As Double
                Dim amort_terms As Double
                Dim amort_total_interest As Double
                Dim amort_total_service As Double
                Dim amort_rate As Double
                Dim amort_principal As Double
                Dim amort_interest As Double
                Dim amort_service_fee_rate As Double
                Dim amort_service_fee As Double
                Dim amort_total_loan_amount As Double

                Dim amort_loan_amount As Double
                Dim amort_date As Date
                Dim amort_total_number As Double
                Dim amort_interestAmortize As Boolean


                Dim addon As String
                Dim deducted As String

                amrtCounter = 0

                '----- Initialize variables from fields
                amort_loan = TextBoxLoanAmount.Text
                amort_total_loan_amount = 0

                amort_total_interest = 0
                amort_interest = 0
                ' The rate is made per period only when interest is yearly and terms are monthly.
                ' Example: 12 becomes 0.12 / 12 = 0.01. Every other combination uses the entered
                ' rate as is.
                amort_rate = TextBoxInterestRate.Text / 100
                If interest_type = "YEAR" Then
                    Select Case terms_type
                        Case "YEAR"
                        Case "MONTH"
                            amort_rate = amort_rate / 12
                        Case "DAY"
                    End Select
                End If

                amort_principal = 0
                addon = ""
                deducted = ""

                amort_service_fee_rate = TextBoxServiceFeeRate.Text / 100
                amort_service_fee = 0
                amort_total_service = 0


                amort_loan_amount = TextBoxLoanAmount.Text
                amort_terms = TextBoxTerms.Text
                amort_total_number = TextBoxNumberPayment.Text
                amort_interestAmortize = CheckBoxServiceFeeAmortize.Checked

                amort = 0
                amort_principal = 0
                amort_interest = 0
                amort_service_fee = 0

                ' addon and deducted are stored as "1"/"0" text flags in the loan summary.
                If RadioButtonAddOn1.Checked Then
                    addon = "1"
                    deducted = "0"
                Else
                    addon = "0"
                    deducted = "1"
                End If

                ' Fixed principal per payment, rounded to cents. Example: 10,000 over 12 payments
                ' gives 833.33 each; the last payment absorbs the 0.04 difference.
                amort_principal = Math.Round(amort_loan_amount / amort_total_number, 2)
                amort_total_interest = Compute_TotalInterest()
                amort_interest = Math.Round(amort_total_interest / amort_total_number, 2)
                ' The balance starts at the principal, with add-on interest too: every period pays
                ' interest on the balance, so the add-on total in it would be billed again as
                ' principal.
                amort_total_loan_amount = amort_loan_amount ' principal
                If Not RadioButtonAddOn1.Checked Then
                    ' Overwritten in the loop, where each period's interest comes from the running
                    ' balance.
                    amort_interest = 0
                End If

                'service fee
                If CheckBoxServiceFeeAmortize.Checked Then
                    ' Example: 10,000 at a 2% fee over 12 payments gives 16.67 per payment and
                    ' 200.00 in total, which is added to the balance.
                    amort_service_fee = Math.Round(amort_loan_amount * amort_service_fee_rate / amort_total_number, 2)
                    amort_total_service = Math.Round(amort_loan_amount * amort_service_fee_rate, 2)
                    amort_total_loan_amount = amort_total_loan_amount + amort_total_service
                Else
                    amort_service_fee = 0

                End If

                ' The running balance starts at the total, including any amortized fee. Each
                ' period's interest is charged on this balance.
                amort_loan = amort_total_loan_amount
                ' Pay order 0 records the opening balance on the grant date with no payment.
                .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idproject", ProjectID)
                .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                .Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
                .Parameters.AddWithValue("@balance", amort_total_loan_amount)
                .ExecuteNonQuery()


                Dim carry_over As Boolean = False
                ' A first payment on day 15 or earlier starts the semi-monthly cycle on the
                ' first-half day; a later day starts it on the second-half day.
                If dtpMonthPay <= 15 Then
                    carry_over = True
                End If

                Dim first_half As String = "15"
                Dim second_half As String = "31"
                Dim not_add_first As Boolean = True
                If CheckBoxVariableDates.Checked Then
                    ' first_half is never checked with IsDate, so it must be a day every month
                    ' has. Only second_half is clamped to the month's last day.
                    first_half = TextBox1stHalf.Text
                    second_half = TextBox2ndHalf.Text
                End If


                For amrtCounter = 1 To amort_total_number


                    If amrtCounter = amort_total_number Then


                        ' With a single payment the date is not advanced, so that payment falls on
                        ' the first-payment date itself.
                        If amort_total_number > 1 Then
                            '----------------------------- DATEADD Maturity DAte ---------------------------
                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    dtp = dtp.AddDays(1)
                                Case "MONTHLY"
                                    dtp = dtp.AddMonths(1)

                                    'check if end of month or not
                                    Dim dateTemp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                    If Not IsDateMdy(dateTemp) Then
                                        '31 february does not exist!

                                        Dim today As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                        Dim first_day As Date = ToDateMdy(today)
                                        first_day = first_day.AddMonths(1)
                                        first_day = first_day.AddDays(-1)
                                        dtp = first_day

                                    Else
                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                        dtp = ToDateMdy(temp)
                                    End If


                                Case "WEEKLY"
                                    dtp = dtp.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    If carry_over Then
                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & first_half & "-" & Year(dtp).ToString
                                        Dim s As Date = ToDateMdy(temp)
                                        s = s.AddMonths(1)
                                        dtp = s
                                    Else

                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString
                                        If Not IsDateMdy(temp) Then
                                            Dim today2 As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                            Dim first_day2 As Date = ToDateMdy(today2)
                                            first_day2 = first_day2.AddMonths(1)
                                            first_day2 = first_day2.AddDays(-1)
                                            dtp = first_day2
                                        Else


                                            Dim s As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString)
                                            dtp = s

                                        End If

                                    End If

                                Case "QUARTERLY"
                                    dtp = dtp.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    dtp = dtp.AddMonths(6)
                                Case "ANNUAL"
                                    dtp = dtp.AddMonths(12)
                                Case "LUMPSUM"
                                    ' LUMPSUM moves the date forward by the term count, read as
                                    ' days.
                                    dtp = dtp.AddDays(amort_terms)
                            End Select
                        End If

                        If amort_interestAmortize Then
                            ' The final principal is the remaining balance less this row's fee,
                            ' so the balance ends at zero without collecting the fee again. This
                            ' includes rounding residue. Example: 10,000 over 3 payments of
                            ' 3,333.33 leaves 3,333.34 here.
                            amort_principal = Math.Round(amort_loan - amort_service_fee, 2)
                            amort_interest = Math.Round(amort_loan * amort_rate, 2)
                            If Me.ComboBoxModePayment.SelectedIndex = 2 Then amort_interest = Math.Round(amort_interest / 2, 2)
                            amort_loan = Math.Round(amort_loan - amort_principal - amort_service_fee, 2)
                            amort = Math.Round(amort_principal + amort_interest + amort_service_fee, 2)
                        Else
                            amort_principal = Math.Round((amort_principal - (amort_principal - amort_loan)), 2)
                            amort_interest = Math.Round(amort_loan * amort_rate, 2)
                            If Me.ComboBoxModePayment.SelectedIndex = 2 Then amort_interest = Math.Round(amort_interest / 2, 2)
                            amort_loan = Math.Round((amort_loan - amort_principal), 2)
                            amort = Math.Round(amort_principal + amort_interest, 2)
                        End If



                        '----------------------------- Variable Amortization ---------------------------
                        .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                        .Parameters.AddWithValue("@pay_order", amrtCounter)
                        .Parameters.AddWithValue("@date_payment", Format(dtp, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@amount", amort)
                        .Parameters.AddWithValue("@service", amort_service_fee)
                        .Parameters.AddWithValue("@interest", amort_interest)
                        .Parameters.AddWithValue("@principal", amort_principal)
                        .Parameters.AddWithValue("@balance", amort_loan)
                        .ExecuteNonQuery()
                        '----------------------------------------------------------------------------------


                        amort_date = dtp

                        '---- Updating of Loan Overview ----
                        .CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@total_loan_amount", amort_total_loan_amount)
                        .Parameters.AddWithValue("@amortization", amort)
                        .Parameters.AddWithValue("@principal", amort_principal)
                        .Parameters.AddWithValue("@interest", amort_interest)
                        .Parameters.AddWithValue("@service_fee", amort_service_fee)
                        .Parameters.AddWithValue("@maturity", Format(amort_date, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@addon", addon)
                        .Parameters.AddWithValue("@deducted", deducted)
                        .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                        .ExecuteNonQuery()
                        Me.DialogResult = Windows.Forms.DialogResult.OK

                        Exit For

                    Else

                        ' The first payment keeps the first payment date; semi-monthly moves it to
                        ' its 15th or month end.
                        If amrtCounter > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                            '----------------------------- DATEADD Maturity DAte ---------------------------

                            Select Case ComboBoxModePayment.Text
                                Case "DAILY"
                                    dtp = dtp.AddDays(1)
                                Case "MONTHLY"
                                    ' not_add_first is True only in the first pass. The first
                                    ' payment therefore stays in the first-payment month with its
                                    ' day reset, and later passes move forward one month.
                                    If Not not_add_first Then
                                        dtp = dtp.AddMonths(1)
                                    End If

                                    'check if end of month or not
                                    Dim dateTemp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                    If Not IsDateMdy(dateTemp) Then

                                        '31 february does not exist!
                                        Dim today As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                        Dim first_day As Date = ToDateMdy(today)
                                        first_day = first_day.AddMonths(1)
                                        first_day = first_day.AddDays(-1)
                                        dtp = first_day

                                    Else

                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                        dtp = ToDateMdy(temp)
                                    End If


                                Case "WEEKLY"
                                    dtp = dtp.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    ' Example with days 15 and 31 and a first payment on the 10th:
                                    ' the 15th of that month, then its 31st or last day, then the
                                    ' 15th of the next month. The month advances because dtp still
                                    ' sits in the earlier month before AddMonths(1).
                                    If carry_over Then
                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & first_half & "-" & Year(dtp).ToString
                                        Dim s As Date = ToDateMdy(temp)
                                        If Not not_add_first Then
                                            s = s.AddMonths(1)
                                        End If
                                        dtp = s
                                    Else

                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString

                                        If Not IsDateMdy(temp) Then

                                            Dim today As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                            Dim first_day As Date = ToDateMdy(today)
                                            first_day = first_day.AddMonths(1)
                                            first_day = first_day.AddDays(-1)
                                            dtp = first_day


                                        Else


                                            Dim s As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString)
                                            dtp = s

                                        End If


                                    End If

                                Case "QUARTERLY"
                                    dtp = dtp.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    dtp = dtp.AddMonths(6)
                                Case "ANNUAL"
                                    dtp = dtp.AddMonths(12)
                                Case "LUMPSUM"
                                    dtp = dtp.AddDays(amort_terms)
                            End Select
                        End If

                        ' Interest is charged on the balance before this period's principal comes
                        ' off, which is what makes it decline. Example: 10,000 at 0.01 gives
                        ' 100.00 first, then 91.67 on 9,166.67.
                        amort_interest = Math.Round(amort_loan * amort_rate, 2)

                        ' Index 2 of ComboBoxModePayment gets half the period interest (the fee is
                        ' already spread over the payment count), so this depends on the item order
                        ' of that list. The final payment above is halved the same way.
                        If Me.ComboBoxModePayment.SelectedIndex = 2 Then
                            amort_interest = Math.Round(amort_interest / 2, 2)

                        End If

                        amort = Math.Round(amort_principal + amort_interest + amort_service_fee, 2)

                        amort_loan = Math.Round(amort_loan - amort_principal - amort_service_fee, 2)

                        '----------------------------- Variable Amortization ---------------------------
                        .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                        .Parameters.AddWithValue("@pay_order", amrtCounter)
                        .Parameters.AddWithValue("@date_payment", Format(dtp, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@amount", amort)
                        .Parameters.AddWithValue("@service", amort_service_fee)
                        .Parameters.AddWithValue("@interest", amort_interest)
                        .Parameters.AddWithValue("@principal", amort_principal)
                        .Parameters.AddWithValue("@balance", amort_loan)
                        .ExecuteNonQuery()


                        ' Alternates the half-month used by SEMI-MONTHLY; the other modes ignore
                        ' it.
                        If carry_over Then
                            carry_over = False
                        Else
                            carry_over = True
                        End If

                        If not_add_first Then
                            not_add_first = False
                        End If


                    End If
                Next amrtCounter


                ' Reached only when every insert and the summary update succeeded; any exception
                ' jumps to the Catch before this.
                .CommandText = "COMMIT"
                .ExecuteNonQuery()
                FillData_Amortization()
                ' These show the last payment's figures, matching the loan summary.
                TextBoxAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxPrincipal.Text = FormatNumber(amort_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxInterest.Text = FormatNumber(amort_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxServiceFee.Text = FormatNumber(amort_service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxTotalLoanAmount.Text = FormatNumber(amort_total_loan_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
                DateTimePickerMaturityDate.Value = dtp

                Dim message As String = "Amortization created successfully."
                MsgBox(message, MsgBoxStyle.Information, Me.Text)
            End With

        Catch ex As Exception
            Try
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub TextBoxInterestRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxInterestRate.KeyPress
        Try
            ' Only digits, backspace (8) and the period (46) pass; anything else becomes a null
            ' character. Char.IsNumber also passes other Unicode numerals, which then fail the
            ' later conversion to Double.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ChrW(0)
            End If


            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = ChrW(0)

                ' When a period is typed into text longer than four characters, the last four are
                ' selected, so the typed period replaces them.
                Dim MaxDigitsAfterDecimal As Integer = 4
                If TextBoxInterestRate.Text.Length > MaxDigitsAfterDecimal Then 'This is the maximum number of digits after the dot

                    TextBoxInterestRate.SelectionStart = (TextBoxInterestRate.Text.Length - MaxDigitsAfterDecimal)
                    TextBoxInterestRate.SelectionLength = MaxDigitsAfterDecimal

                End If
            End If


            Dim intLocation, intSelectionStart As Integer
            ' InStr is 1-based and returns 0 when there is no period. decimal_point is therefore
            ' True when the caret is after the period or the text has none. Both rate boxes write
            ' the same decimal_point field, so the last keypress wins.
            intLocation = InStr(TextBoxInterestRate.Text, ".", CompareMethod.Text)
            intSelectionStart = TextBoxInterestRate.SelectionStart

            'If user is editing before the decimal point
            If intSelectionStart < intLocation Then
                decimal_point = False
            Else
                decimal_point = True
            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Same input rules as TextBoxInterestRate_KeyPress.
    ''' </summary>
    Private Sub TextBoxServiceFeeRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeRate.KeyPress
        Try
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ChrW(0)
            End If


            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = ChrW(0)

                Dim MaxDigitsAfterDecimal As Integer = 4
                If TextBoxServiceFeeRate.Text.Length > MaxDigitsAfterDecimal Then 'This is the maximum number of digits after the dot

                    TextBoxServiceFeeRate.SelectionStart = (TextBoxServiceFeeRate.Text.Length - MaxDigitsAfterDecimal)
                    TextBoxServiceFeeRate.SelectionLength = MaxDigitsAfterDecimal

                End If
            End If


            Dim intLocation, intSelectionStart As Integer
            intLocation = InStr(TextBoxServiceFeeRate.Text, ".", CompareMethod.Text)
            intSelectionStart = TextBoxServiceFeeRate.SelectionStart

            'If user is editing before the decimal point
            If intSelectionStart < intLocation Then
                decimal_point = False
            Else
                decimal_point = True
            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try


    End Sub

    Private Sub CancelTran()
        ' Only administrators may cancel or un-cancel, and posted documents can be neither.
        If gbAdminStatus = True Then

            If CheckBoxPosted.Checked = True Then
                Exit Sub

            End If
            Try

                If CheckBoxCancelled.Checked = True Then
                    If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        CheckBoxCancelled.Checked = False
                        ' If SaveDataTable returns False, the checkbox keeps its new state and no
                        ' message is shown.
                        If SaveDataTable() = True Then
                            Me.Cursor = Cursors.Default
                            MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Me.Text)
                        End If

                    End If


                Else

                    If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Lets the wait cursor paint before the save blocks the UI thread.
                        Application.DoEvents()
                        CheckBoxCancelled.Checked = True
                        If SaveDataTable() = True Then
                            Me.Cursor = Cursors.Default
                            MsgBox("Cancel successful.", MsgBoxStyle.Information, Me.Text)
                        End If

                    End If
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Unlike CancelTran, there is no administrator check here; only posted documents are refused.
    ''' </summary>
    Private Sub ReleaseLoan()

        If CheckBoxPosted.Checked = True Then
            Exit Sub

        End If
        Try
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Me.Text)
                    End If

                End If


            Else

                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxReleased.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Me.Text)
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
