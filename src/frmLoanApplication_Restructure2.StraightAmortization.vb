' Posts or un-posts a loan restructure document and builds its straight amortization schedule.
' CalculateAmort_Straight splits the loan, the total interest from Compute_TotalInterest and an
' optional service fee into equal rounded installments. It rewrites the amort rows for the loan
' and project inside one transaction, then stores the totals and maturity on the loan row and on
' the form. PostTran runs from a click on the posted box and needs a saved loan; posting also
' needs an existing schedule. It flips the posted and released boxes, saves, and enables or
' disables the form's layout to match.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both directions ask for confirmation, save, and then reload the loan with RefreshLoan. Every
    ''' exit taken inside the Try still passes through the Finally, which restores the default
    ''' cursor.
    ''' </summary>
    Private Sub PostTran()
        ' Users who are neither admins nor hold AddRight leave silently. Anyone else needs a loan
        ' that has been saved, meaning a positive Loan_ID.
        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        Else
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
        End If
        Try
            ' A checked posted box takes the un-post path; an unchecked one takes the post path.
            If CheckBoxPosted.Checked Then
                'For UNPOST
                If gbAdminStatus = False Then
                    ' Only admins may un-post. Others leave without a message.
                    Exit Sub
                Else
                    ' Outside initial mode, a lock reported by TransactionLock for the document
                    ' date also stops the un-post without a message.
                    If gbInitial_Mode = False And TransactionLock(Me.DateTimePickerDocDate.Value) = True Then
                        Exit Sub
                    End If
                End If

                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxPosted.Checked = False
                    ' EndEdit commits pending edits in the binding source before Update writes the
                    ' table. A failed save puts the box back.
                    Try
                        myBindingSourceLoan.EndEdit()
                        Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        ' Rethrowing hands the error to the outer Catch, so the enable, refresh
                        ' and success message below are skipped.
                        Throw
                    End Try
                    ' Un-posting re-enables the layout that a successful post disables.
                    TableLayout_Enable()
                    RefreshLoan()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Text)
                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' A schedule must exist before posting. CalculateAmort_Straight is the code
                    ' here that writes one.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Text)
                        ' Exit Try goes straight to the Finally. No box has been changed yet at
                        ' this point.
                        Exit Try
                    End If
                    ' Posting also clears the released box. Its old value is kept so a failed
                    ' SaveDataTable can restore both boxes exactly as they were.
                    Dim was_released As Boolean = CheckBoxReleased.Checked
                    CheckBoxPosted.Checked = True
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() = True Then
                        RefreshLoan()
                        TableLayout_Disable()
                        ' Resetting here keeps the wait cursor off while the success box is open;
                        ' the Finally resets it again.
                        Cursor = Cursors.Default 'Change the cursor to default style.
                        MsgBox("Post successful.", MsgBoxStyle.Information, Text)
                    Else
                        ' When SaveDataTable returns False, no message is shown here; only the two
                        ' boxes are put back.
                        CheckBoxPosted.Checked = False
                        CheckBoxReleased.Checked = was_released
                    End If
                End If
            End If
        Catch myerror As Exception
            ' Any exception, including one rethrown from the un-post save, is shown as a bare
            ' message.
            MsgBox(myerror.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the schedule for Loan_ID and ProjectID from the form's inputs. It writes a row 0
    ''' with the grant date and full balance, then one row per payment carrying equal rounded shares
    ''' of principal, interest and fee. The last row absorbs the rounding so the balance ends at
    ''' zero. It then writes the totals and maturity onto the loan row, commits, and mirrors the
    ''' figures into the form. Any exception rolls back the whole rebuild and is shown as a message.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim cmd As New MySqlCommand
        Dim vPaymentAmount As Double = 0
        Dim ils_day_payment As Integer = 0
        Try
            Dim vMonthly As Boolean
            Dim vIsAddOn, vIsDeducted As String
            Dim vDateTimePickerDueDate, vDateTimePickerDateGranted As Date
            Dim vLastDayOfMonth, vMonth As String
            Dim vsemi_monthly As Boolean
            Dim vDateTimePickerSecondPayment As Date
            Dim vLoanAmount, vTotal_TotalLoanAmount, vAmortization, vInterestAmount, vTotalInterest As Double
            Dim vServiceFeeAmortize As Boolean
            Dim vTotalLoanAmount, vPrinciple, vServiceFee, vTermLoan, vNumberPayment As Double
            Dim vTotalServiceFee As Double
            Dim vServiceFeeRate, vInterestRate As Double
            Dim vInterestAmountDuplicate, vPrincipleDuplicate, vServiceFeeDuplicate As Double
            Dim vNextDate As Date
            Dim vFirstOfMonth As String
            Cursor = Cursors.WaitCursor
            vDateTimePickerDateGranted = Me.DateTimePickerDateGranted.Value
            vDateTimePickerDueDate = Me.DateTimePickerFirstPayment.Value
            ' The first due date's day is remembered so monthly steps can return to it after a
            ' short month has forced an earlier day.
            ils_day_payment = vDateTimePickerDueDate.Day
            cmd.Connection = myConn
            ' The delete and the inserts run in one transaction: a box that fails to convert
            ' below rolls the delete back.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            'Delete amort records if it is existing
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            vTotalLoanAmount = TextBoxLoanAmount.Text
            vTotal_TotalLoanAmount = 0
            vTotalInterest = 0
            vInterestAmount = 0
            vInterestRate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            vPrinciple = 0
            vIsAddOn = ""
            vIsDeducted = ""
            vServiceFeeRate = TextBoxServiceFeeRate.Text / 100
            vServiceFee = 0
            vTotalServiceFee = 0

            vLoanAmount = TextBoxLoanAmount.Text
            vTermLoan = TextBoxTerms.Text
            vNumberPayment = TextBoxNumberPayment.Text
            vServiceFeeAmortize = CheckBoxServiceFeeAmortize.Checked
            vPrinciple = 0
            vServiceFee = 0
            vInterestAmount = 0
            vAmortization = 0
            ' Add-on and deducted are stored as "1"/"0" strings and are mutually exclusive.
            ' Anything other than the add-on radio counts as deducted.
            If RadioButtonAddOn1.Checked = True Then
                vIsAddOn = "1"
                vIsDeducted = "0"
            Else
                vIsAddOn = "0"
                vIsDeducted = "1"
            End If
            ' Example: 10,000 over 3 payments gives a principal of 3,333.33 per row; the leftover
            ' cent is taken up by the last row.
            vPrinciple = Math.Round(vLoanAmount / vNumberPayment, 2)
            vTotalInterest = Compute_TotalInterest()
            ' Interest per row is the total interest spread evenly, e.g. 900 over 3 payments gives
            ' 300.
            vInterestAmount = Math.Round(vTotalInterest / vNumberPayment, 2)
            vTotal_TotalLoanAmount = vLoanAmount
            ' Add-on loans carry the interest both in the starting balance and in each row.
            ' Deducted loans set per-row interest to 0, so the balance is only the loan plus any
            ' amortized fee.
            If RadioButtonAddOn1.Checked Then
                vTotal_TotalLoanAmount = vLoanAmount + vTotalInterest
            Else
                vInterestAmount = 0
            End If
            ' When the fee is amortized, each row carries loan times rate divided by the number of
            ' payments, and the whole fee joins the starting balance. Otherwise the fee stays out
            ' of the schedule and out of the installment.
            If (CheckBoxServiceFeeAmortize.Checked = True) Then
                vServiceFee = Math.Round(vLoanAmount * vServiceFeeRate / vNumberPayment, 2)
                vTotalServiceFee = Math.Round(vLoanAmount * vServiceFeeRate, 2)
                vTotal_TotalLoanAmount = vTotal_TotalLoanAmount + vTotalServiceFee
            Else
                vServiceFee = 0
            End If
            ' From here on vTotalLoanAmount is the running balance, reduced by each row's payment,
            ' while vTotal_TotalLoanAmount keeps the starting total.
            vTotalLoanAmount = vTotal_TotalLoanAmount
            vAmortization = Math.Round(vPrinciple + vInterestAmount + vServiceFee, 2)
            ' The regular shares are copied before the loop because the last row overwrites
            ' vPrinciple. The loan row and the form show these regular values, not the adjusted
            ' last one.
            vPrincipleDuplicate = vPrinciple
            vInterestAmountDuplicate = vInterestAmount
            vServiceFeeDuplicate = vServiceFee
            ' Row 0 is the opening line of the schedule: pay order 0, the grant date, zero amounts
            ' and the full starting balance.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, " &
                    "principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", vTotal_TotalLoanAmount)
            cmd.ExecuteNonQuery()

            ' For semi-monthly schedules, vMonthly chooses the next half-month date. It starts
            ' true for a first due day of 15 or earlier and flips after every row, so a mid-month
            ' start is followed by a month-end date and the reverse.
            vMonthly = False
            If ils_day_payment <= 15 Then
                vMonthly = True
            End If

            ' The half-month days default to the 15th and the 31st. The variable-dates option
            ' replaces them with the two text boxes.
            vMonth = "15"
            vLastDayOfMonth = "31"

            vsemi_monthly = True
            If Me.CheckBoxVariableDates.Checked Then
                vMonth = Me.TextBox1stHalf.Text
                vLastDayOfMonth = Me.TextBox2ndHalf.Text
            End If

            Dim ctr As Integer
            ' The final row is handled by the first branch, which inserts it, updates the loan row
            ' and leaves the loop. The code after that branch therefore runs only for earlier
            ' rows.
            For ctr = 1 To vNumberPayment
                If ctr = vNumberPayment Then
                    ' With a single payment, the last row keeps the first due date.
                    If vNumberPayment > 1 Then
                        ' These date steps mirror the ones used for rows 2 onward further down the
                        ' loop. A change to one set has to be made in both.
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(1)
                            Case "MONTHLY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(1)
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                    vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                    vNextDate = ToDateMdy(vFirstOfMonth)
                                    vNextDate = vNextDate.AddMonths(1)
                                    vNextDate = vNextDate.AddDays(-1)
                                    vDateTimePickerDueDate = vNextDate
                                Else
                                    vDateTimePickerDueDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString)
                                End If
                            Case "WEEKLY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If vMonthly Then
                                    vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                    If Not vsemi_monthly Then
                                        vNextDate = vNextDate.AddMonths(1)
                                    End If
                                    vDateTimePickerDueDate = vNextDate
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                        vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                        vNextDate = ToDateMdy(vFirstOfMonth)
                                        If Not vsemi_monthly Then
                                            vNextDate = vNextDate.AddMonths(1)
                                        End If
                                        vNextDate = vNextDate.AddDays(-1)
                                        vDateTimePickerDueDate = vNextDate
                                    Else
                                        vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                        vDateTimePickerDueDate = vNextDate
                                    End If
                                End If
                            Case "QUARTERLY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(6)
                            Case "ANNUAL"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(12)
                            Case "LUMPSUM"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(vTermLoan)
                        End Select
                    End If
                    ' The last principal is set to the balance left after this row's interest and
                    ' fee, so the payment equals the remaining balance. Example: 10,000 add-on
                    ' with 900 interest over 3 leaves balances 10,900, 7,266.67 and 3,633.34. The
                    ' last principal is then 3,333.34, the payment 3,633.34 and the balance 0.
                    If vServiceFeeAmortize Then
                        vPrinciple = Math.Round(vPrinciple - (vPrinciple + vInterestAmount + vServiceFee - vTotalLoanAmount), 2)
                        vTotalLoanAmount = Math.Round(vTotalLoanAmount - vPrinciple - vInterestAmount - vServiceFee, 2)
                        vPaymentAmount = Math.Round(vPrinciple + vInterestAmount + vServiceFee, 2)
                    Else
                        ' Without an amortized fee, vServiceFee is 0, so only interest is taken
                        ' out of the remaining balance.
                        vPrinciple = Math.Round(vPrinciple - (vPrinciple + vInterestAmount - vTotalLoanAmount), 2)
                        vTotalLoanAmount = Math.Round(vTotalLoanAmount - vPrinciple - vInterestAmount, 2)
                        vPaymentAmount = Math.Round(vPrinciple + vInterestAmount, 2)
                    End If

                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, " &
                        "principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", ctr)
                    cmd.Parameters.AddWithValue("@date_payment", Format(vDateTimePickerDueDate, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", vPaymentAmount)
                    cmd.Parameters.AddWithValue("@service", vServiceFee)
                    cmd.Parameters.AddWithValue("@interest", vInterestAmount)
                    cmd.Parameters.AddWithValue("@principal", vPrinciple)
                    cmd.Parameters.AddWithValue("@balance", vTotalLoanAmount)
                    cmd.ExecuteNonQuery()
                    vDateTimePickerSecondPayment = vDateTimePickerDueDate
                    'Update  important information in loan
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, " &
                            "l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, " &
                            "l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted " &
                            "WHERE l.idloan=@idloan"
                    ' The loan row receives the starting total, the regular installment and its
                    ' shares, the add-on/deducted flags, and the last row's due date as maturity.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", vTotal_TotalLoanAmount)
                    cmd.Parameters.AddWithValue("@amortization", vAmortization)
                    cmd.Parameters.AddWithValue("@principal", vPrincipleDuplicate)
                    cmd.Parameters.AddWithValue("@interest", vInterestAmountDuplicate)
                    cmd.Parameters.AddWithValue("@service_fee", vServiceFeeDuplicate)
                    cmd.Parameters.AddWithValue("@maturity", Format(vDateTimePickerSecondPayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", vIsAddOn)
                    cmd.Parameters.AddWithValue("@deducted", vIsDeducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()
                    ' Marks the form's result as OK. The commit and form updates after the loop
                    ' still run in this call.
                    Me.DialogResult = DialogResult.OK
                    Exit For
                End If
                ' The first row keeps the first due date from the picker, and each later row steps
                ' from the previous due date by payment mode. A mode text not listed leaves the
                ' date unchanged.
                If ctr > 1 Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(1)
                        Case "MONTHLY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(1)
                            ' If the remembered day does not exist in the new month, the month's
                            ' last day is used instead. Starting Jan 31 gives Feb 28 or 29, then
                            ' Mar 31, because the date is rebuilt from the remembered day rather
                            ' than kept from AddMonths.
                            If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                vNextDate = ToDateMdy(vFirstOfMonth)
                                vNextDate = vNextDate.AddMonths(1)
                                vNextDate = vNextDate.AddDays(-1)
                                vDateTimePickerDueDate = vNextDate
                            Else
                                vDateTimePickerDueDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString)
                            End If
                        Case "WEEKLY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' Example with a first due date of Jan 15: Jan 31, Feb 15, Feb 28.
                            ' Starting Jan 20 instead gives Feb 15, Feb 28, Mar 15.
                            If vMonthly Then
                                vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                ' vsemi_monthly is already False once dates start stepping at the
                                ' second row, so this move into the next month is taken each time
                                ' it is reached.
                                If Not vsemi_monthly Then
                                    vNextDate = vNextDate.AddMonths(1)
                                End If
                                vDateTimePickerDueDate = vNextDate
                            Else
                                ' A month-end day missing from the month (the 31st in a 30-day
                                ' month) falls back to the month's last day: first of the month,
                                ' plus a month when vsemi_monthly is False, minus one day.
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                    vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                    vNextDate = ToDateMdy(vFirstOfMonth)
                                    If Not vsemi_monthly Then
                                        vNextDate = vNextDate.AddMonths(1)
                                    End If
                                    vNextDate = vNextDate.AddDays(-1)
                                    vDateTimePickerDueDate = vNextDate
                                Else
                                    vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                    vDateTimePickerDueDate = vNextDate
                                End If
                            End If
                        Case "QUARTERLY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(6)
                        Case "ANNUAL"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(12)
                        Case "LUMPSUM"
                            ' Lump-sum steps add the term as a number of days.
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(vTermLoan)
                    End Select
                End If
                ' Regular rows pay the equal shares and reduce the running balance by the same
                ' sum.
                vPaymentAmount = Math.Round(vPrinciple + vInterestAmount + vServiceFee, 2)
                vTotalLoanAmount = Math.Round(vTotalLoanAmount - vPrinciple - vInterestAmount - vServiceFee, 2)

                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, " &
                "principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", ctr)
                cmd.Parameters.AddWithValue("@date_payment", Format(vDateTimePickerDueDate, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", vPaymentAmount)
                cmd.Parameters.AddWithValue("@service", vServiceFee)
                cmd.Parameters.AddWithValue("@interest", vInterestAmount)
                cmd.Parameters.AddWithValue("@principal", vPrinciple)
                cmd.Parameters.AddWithValue("@balance", vTotalLoanAmount)
                cmd.ExecuteNonQuery()
                ' Flips the half-month choice for the next semi-monthly step; other modes ignore
                ' it.
                If vMonthly Then
                    vMonthly = False
                Else
                    vMonthly = True
                End If
                ' Cleared after the first row and never set again.
                If vsemi_monthly Then
                    vsemi_monthly = False
                End If
            Next

            ' Reached only without an exception, so the delete, every insert and the loan update
            ' become permanent together.
            cmd.CommandText = "COMMIT"
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()
            ' FillData_Amortization runs only after the commit, so it sees the finished schedule.
            FillData_Amortization()
            Me.TextBoxAmortization.Text = FormatNumber(vAmortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxPrincipal.Text = FormatNumber(vPrincipleDuplicate, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxInterest.Text = FormatNumber(vInterestAmountDuplicate, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxServiceFee.Text = FormatNumber(vServiceFeeDuplicate, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(vTotal_TotalLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The maturity picker gets the last due date, the same value written to the loan row.
            Me.DateTimePickerMaturityDate.Value = vDateTimePickerDueDate
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            Try
                ' A failing ROLLBACK is swallowed so that the original error is the one shown.
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' The command is disposed on every path; the shared connection is not closed here.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click on the posted box runs the whole post or un-post flow.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(sender As Object, e As EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

End Class
