' Posts or un-posts a housing loan document, and builds its straight-line amortization schedule in
' the amort table. PostTran runs from the Posted checkbox click. It sets the Posted and Released
' flags on the loan and saves them, putting the checkboxes back when a save fails, and it refuses
' to post until an amortization exists. CalculateAmort_Straight reads the loan figures from the
' form's text boxes. Inside one MySQL transaction on the shared connection myConn, it replaces the
' loan's amort rows and updates the loan row's totals, then reloads the schedule grid and writes
' the figures back to the form. Both methods key their database work on Loan_ID, and the amort
' rows also on ProjectID.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationHousing
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The checkbox's current value picks the path: a checked box leads to un-posting, an unchecked
    ''' one to posting. A user with neither admin status nor add rights gets no response at all.
    ''' </summary>
    Private Sub PostTran()
        If (gbAdminStatus Or AddRight) = False Then
            Exit Sub
        End If
        ' A loan without a positive ID has no saved row to post, so the user is told to save
        ' first.
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Try
            ' Un-posting needs admin status. Outside initial mode it is also blocked when
            ' TransactionLock reports the document date as locked.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then
                    Exit Sub
                End If
                If gbInitial_Mode = False Then
                    If ModuleTools.TransactionLock(DateTimePickerDocDate.Value) = True Then
                        Exit Sub
                    End If
                End If
                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor show before the save runs.
                    Application.DoEvents()
                    CheckBoxPosted.Checked = False
                    ' EndEdit pushes the checkbox change into the bound row, so the adapter's
                    ' Update writes it. A failed save shows the loan posted again.
                    Try
                        myBindingSourceLoan.EndEdit()
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        ' Rethrowing sends the error to the outer Catch, which shows its message,
                        ' so TableLayout_Enable and the success message are skipped.
                        Throw
                    End Try
                    TableLayout_Enable()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)
                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Exit Sub inside the Try still runs the Finally block, so the wait cursor is
                    ' reset even though posting stops here.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    End If

                    ' Posting clears Released, so its prior value is kept to restore if
                    ' SaveDataTable reports failure.
                    Dim wasReleased As Boolean = CheckBoxReleased.Checked
                    CheckBoxPosted.Checked = True
                    CheckBoxReleased.Checked = False
                    ' Failure is signalled by a False return and undone in the Else branch. An
                    ' exception instead goes to the outer Catch and leaves the checkboxes as set
                    ' here.
                    If SaveDataTable() Then
                        RefreshLoan()
                        TableLayout_Disable()
                        ' The cursor is reset before the message box so the form doesn't look busy
                        ' while the dialog waits; Finally resets it again afterwards.
                        Me.Cursor = Cursors.Default
                        MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                    Else
                        CheckBoxPosted.Checked = False
                        CheckBoxReleased.Checked = wasReleased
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
    ''' Every click goes through PostTran, which decides between posting and un-posting from the
    ''' checkbox state.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(sender As Object, e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ''' <summary>
    ''' Builds a straight-line schedule with equal principal, equal interest (add-on loans only) and
    ''' an equal service fee each period. The last row absorbs rounding so the balance ends at zero.
    ''' Row 0 records the starting balance on the grant date, and rows 1 to N hold the payments.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim cmd As New MySqlCommand
        Dim PrincipalAmort As Double = 0
        Dim tmpDay As Integer = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim tmpDate As Date = DateTimePickerDateGranted.Value
            Dim FirstPayDate As Date = DateTimePickerFirstPayment.Value
            ' tmpDay keeps the first payment's day of month. Monthly dates return to it after a
            ' short month, and it also picks which half of the month the semi-monthly cycle starts
            ' in.
            tmpDay = FirstPayDate.Day

            cmd.Connection = myConn
            ' The delete and the new rows form one transaction, committed below, so an error
            ' rolls back to the old schedule.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            ' Text that is not a number throws here and goes to the Catch, which rolls back, so
            ' the COMMIT further down is never reached and the old schedule stays.
            Dim vLoanAmount As Double = Me.TextBoxLoanAmount.Text
            Dim vLoanTotalAmount As Double = 0
            Dim vTotalInterest As Double = 0
            Dim vInterest As Double = 0
            Dim vInterestRate As Double = Math.Round(Me.TextBoxInterestRate.Text / 100, 4)
            Dim vPrincipal As Double = 0
            Dim vAddon As String = ""
            Dim vDeducted As String = ""
            ' The service fee rate is entered as a percentage, so 2 becomes 0.02.
            Dim vService_Fee_Rate As Double = Me.TextBoxServiceFeeRate.Text / 100
            Dim vServiceFee As Double = 0
            Dim vTotalServiceFee As Double = 0
            '! ----new variables
            Dim vLoan As Double = Me.TextBoxLoanAmount.Text
            Dim vNum_Terms As Double = Me.TextBoxTerms.Text
            Dim vNum_Payments As Double = Me.TextBoxNumberPayment.Text
            Dim bolService_Fee_Amortize As Boolean = Me.CheckBoxServiceFeeAmortize.Checked
            Dim vAmortization As Double = 0
            Dim vTotalAmortization As Double = 0
            Dim vPrinAmort As Double = 0
            Dim vTotalPayment As Double = 0

            '! Compute Amortization
            If Me.RadioButtonAddOn1.Checked = True Then
                vAddon = "1"
                vDeducted = "0"
            Else
                vAddon = "0"
                vDeducted = "1"
            End If


            ' Principal per payment is rounded to cents: 1,000 over 3 payments gives 333.33, and
            ' the leftover cent is collected on the last row.
            vPrinAmort = Math.Round(vLoan / vNum_Payments, 2) 'Divide the amount granted by term of the loan then divide by the mode of payment

            vTotalInterest = Compute_TotalInterest() 'General Formula.

            ' Interest is spread evenly the same way: a total of 100 over 3 payments gives 33.33
            ' per row.
            vInterest = Math.Round(vTotalInterest / vNum_Payments, 2) 'Divide the total interest by number of months/days/ etc. Per mode of payment

            vLoanTotalAmount = vLoan

            ' Add-on loans carry the interest inside the schedule, so it is added to the total and
            ' charged on each row. Otherwise the per-row interest becomes zero and the total stays
            ' at the loan amount.
            If Me.RadioButtonAddOn1.Checked = True Then
                vLoanTotalAmount = vLoan + vTotalInterest
            Else
                vInterest = 0
            End If


            '! Compute Service fee
            If Me.CheckBoxServiceFeeAmortize.Checked = True Then
                vServiceFee = Math.Round(vLoan * vService_Fee_Rate / vNum_Payments, 2) 'Divide the amount granted by term of the loan then divide by the mode of payment
                vTotalServiceFee = Math.Round(vLoan * vService_Fee_Rate, 2)
                vLoanTotalAmount = vLoanTotalAmount + vTotalServiceFee 'General Formula.
            Else
                vServiceFee = 0
            End If

            ' From here vLoanAmount is the running balance: it starts at the full total and drops
            ' by each row's payment.
            vLoanAmount = vLoanTotalAmount
            '! Compute payments

            vAmortization = Math.Round(vPrinAmort + vInterest + vServiceFee, 2)

            ' These keep the per-payment figures from before the last row changes vPrinAmort, and
            ' they are what the loan row and the form receive.
            Dim vTotalPrincipal As Double = vPrinAmort
            Dim vTotalInterestPayment As Double = vInterest
            Dim vTotalServicePayment As Double = vServiceFee

            ' Row 0 marks the grant date with zero amounts and the full total as its balance.
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", vLoanTotalAmount)
            cmd.ExecuteNonQuery()


            ' boolSemi flips after every regular row, so semi-monthly dates alternate between the
            ' 15th and the month end. A first payment on or before the 15th makes the second date
            ' a month end.
            Dim boolSemi As Boolean = False
            If tmpDay <= 15 Then
                boolSemi = True
            End If

            Dim DayHalf1 As String = "15"
            Dim DayHalf2 As String = "31"

            Dim bolFirst As Boolean = True
            ' Row 1 is dated on the first payment date itself, and from row 2 on the date advances
            ' before the row is written. The last row is handled in the block below, which leaves
            ' with Exit For, so the code after that block covers only rows 1 to N-1. A count below
            ' 1 writes no payment rows.
            For cntr As Integer = 1 To vNum_Payments
                ' With a single payment this block runs on row 1 and keeps the first payment date,
                ' because the date advances only when there is more than one payment.
                If cntr = vNum_Payments Then
                    If vNum_Payments > 1 Then
                        ' This is the same date stepping as in the block further down, repeated
                        ' here because this branch exits the loop before reaching it.
                        Select Case Me.ComboBoxModePayment.Text
                            Case "DAILY"
                                FirstPayDate = FirstPayDate.AddDays(1)
                            Case "MONTHLY"
                                FirstPayDate = FirstPayDate.AddMonths(1)
                                If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & tmpDay & "-" & Year(FirstPayDate).ToString) = False Then
                                    Dim tmpDate1 As String
                                    tmpDate1 = Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-01-" & Year(FirstPayDate).ToString
                                    Dim tmpHolder1 As Date = ToDateMdy(tmpDate1)
                                    tmpHolder1 = tmpHolder1.AddMonths(1)
                                    tmpHolder1 = tmpHolder1.AddDays(-1)
                                    FirstPayDate = tmpHolder1
                                Else
                                    FirstPayDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & tmpDay & "-" & Year(FirstPayDate).ToString)
                                End If
                            Case "WEEKLY"
                                FirstPayDate = FirstPayDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If boolSemi = True Then
                                    Dim tmpHolder1 As Date
                                    tmpHolder1 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & DayHalf1 & "-" & Year(FirstPayDate).ToString)
                                    If bolFirst = False Then
                                        tmpHolder1 = tmpHolder1.AddMonths(1)
                                    End If
                                    FirstPayDate = tmpHolder1
                                Else
                                    Dim tmpDate1 As String
                                    tmpDate1 = Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & DayHalf2 & "-" & Year(FirstPayDate).ToString
                                    If IsDateMdy(tmpDate1) = False Then
                                        Dim tmpHolder1 As Date
                                        tmpHolder1 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-01-" & Year(FirstPayDate).ToString)
                                        If bolFirst = False Then
                                            tmpHolder1 = tmpHolder1.AddMonths(1)
                                        End If
                                        tmpHolder1 = tmpHolder1.AddDays(-1)
                                        FirstPayDate = tmpHolder1
                                    Else
                                        Dim tmpHolder1 As Date
                                        tmpHolder1 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & DayHalf2 & "-" & Year(FirstPayDate).ToString)
                                        FirstPayDate = tmpHolder1
                                    End If

                                End If
                            Case "QUARTERLY"
                                FirstPayDate = FirstPayDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                FirstPayDate = FirstPayDate.AddMonths(6)
                            Case "ANNUAL"
                                FirstPayDate = FirstPayDate.AddMonths(12)
                            Case "LUMPSUM"
                                FirstPayDate = FirstPayDate.AddDays(vNum_Terms)
                        End Select

                    End If
                    If bolService_Fee_Amortize = True Then
                        ' The last principal becomes whatever clears the balance, which is the
                        ' balance minus this row's interest and fee, so the new balance is 0. For
                        ' example, a 1,000 add-on loan with 100 interest over 3 payments has
                        ' 366.68 left before row 3, so the principal becomes 366.68 - 33.33 =
                        ' 333.35 instead of 333.33.
                        vPrinAmort = Math.Round(vPrinAmort - (vPrinAmort + vInterest + vServiceFee - vLoanAmount), 2)
                        vLoanAmount = Math.Round(vLoanAmount - vPrinAmort - vInterest - vServiceFee, 2)
                        PrincipalAmort = Math.Round(vPrinAmort + vInterest + vServiceFee, 2)
                    Else
                        ' This is the same adjustment without the fee. vServiceFee is already 0
                        ' when the fee isn't amortized, so both branches give equal figures in
                        ' that case.
                        vPrinAmort = Math.Round(vPrinAmort - (vPrinAmort + vInterest - vLoanAmount), 2)
                        vLoanAmount = Math.Round(vLoanAmount - vPrinAmort - vInterest, 2)
                        PrincipalAmort = Math.Round(vPrinAmort + vInterest, 2)
                    End If

                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", cntr)
                    cmd.Parameters.AddWithValue("@date_payment", Format(FirstPayDate, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", PrincipalAmort)
                    cmd.Parameters.AddWithValue("@service", vServiceFee)
                    cmd.Parameters.AddWithValue("@interest", vInterest)
                    cmd.Parameters.AddWithValue("@principal", vPrinAmort)
                    cmd.Parameters.AddWithValue("@balance", vLoanAmount)
                    cmd.ExecuteNonQuery()
                    ' The last payment date becomes the maturity saved on the loan.
                    tmpDate = FirstPayDate


                    ' The loan row's totals are written only on the last row, inside the same
                    ' transaction, so the loan and its schedule commit together.
                    cmd.CommandText = "UPDATE loan l " & _
                                      "SET l.total_loan_amount=@total_loan_amount, " & _
                                      "l.amortization=@amortization, " & _
                                      "l.principal=@principal, " & _
                                      "l.interest=@interest, " & _
                                      "l.service_fee=@service_fee, " & _
                                     "l.maturity=@maturity, l.addon=@addon, " & _
                                     "l.deducted=@deducted WHERE l.idloan= @idloan"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", vLoanTotalAmount)
                    cmd.Parameters.AddWithValue("@amortization", vAmortization)
                    cmd.Parameters.AddWithValue("@principal", vTotalPrincipal)
                    cmd.Parameters.AddWithValue("@interest", vTotalInterestPayment)
                    cmd.Parameters.AddWithValue("@service_fee", vTotalServicePayment)
                    cmd.Parameters.AddWithValue("@maturity", Format(tmpDate, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", vAddon)
                    cmd.Parameters.AddWithValue("@deducted", vDeducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()

                    ' Setting DialogResult closes the form once this handler returns if it was
                    ' opened with ShowDialog. The method still goes on to commit and fill the
                    ' fields below.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                '! change code 2012-08-09; added semi-monthly.
                If cntr > 1 Then
                    'Next Pay date
                    Select Case Me.ComboBoxModePayment.Text
                        Case "DAILY"
                            FirstPayDate = FirstPayDate.AddDays(1)
                        ' Monthly dates try to return to the original day. For a first payment on
                        ' Jan 31, AddMonths gives a day in late February, 02-31 is not a date, and
                        ' the 1st plus a month minus a day gives February's last day. Next time,
                        ' AddMonths lands on Mar 28 or 29, but 03-31 is valid, so the date goes
                        ' back to Mar 31.
                        Case "MONTHLY"
                            FirstPayDate = FirstPayDate.AddMonths(1)
                            If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & tmpDay & "-" & Year(FirstPayDate).ToString) = False Then
                                Dim tmpDate1 As String
                                tmpDate1 = Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-01-" & Year(FirstPayDate).ToString
                                Dim tmpHolder1 As Date = ToDateMdy(tmpDate1)
                                tmpHolder1 = tmpHolder1.AddMonths(1)
                                tmpHolder1 = tmpHolder1.AddDays(-1)
                                FirstPayDate = tmpHolder1
                            Else
                                FirstPayDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & tmpDay & "-" & Year(FirstPayDate).ToString)
                            End If
                        Case "WEEKLY"
                            FirstPayDate = FirstPayDate.AddDays(7)
                        ' A trace starting Jan 10: row 1 is Jan 10 and row 2 is the 31st of
                        ' January. Row 3 takes the 15th moved a month on, Feb 15. For row 4, the
                        ' 31st fails in February, so the 1st plus a month minus a day gives
                        ' February's last day.
                        Case "SEMI-MONTHLY"
                            If boolSemi = True Then
                                Dim tmpHolder1 As Date
                                tmpHolder1 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & DayHalf1 & "-" & Year(FirstPayDate).ToString)
                                If bolFirst = False Then
                                    tmpHolder1 = tmpHolder1.AddMonths(1)
                                End If
                                FirstPayDate = tmpHolder1
                            Else
                                Dim tmpDate1 As String
                                tmpDate1 = Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & DayHalf2 & "-" & Year(FirstPayDate).ToString
                                If IsDateMdy(tmpDate1) = False Then
                                    Dim tmpHolder1 As Date
                                    tmpHolder1 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-01-" & Year(FirstPayDate).ToString)
                                    If bolFirst = False Then
                                        tmpHolder1 = tmpHolder1.AddMonths(1)
                                    End If
                                    tmpHolder1 = tmpHolder1.AddDays(-1)
                                    FirstPayDate = tmpHolder1
                                Else
                                    Dim tmpHolder1 As Date
                                    tmpHolder1 = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(FirstPayDate).ToString, 2) & "-" & DayHalf2 & "-" & Year(FirstPayDate).ToString)
                                    FirstPayDate = tmpHolder1
                                End If

                            End If
                        Case "QUARTERLY"
                            FirstPayDate = FirstPayDate.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            FirstPayDate = FirstPayDate.AddMonths(6)
                        Case "ANNUAL"
                            FirstPayDate = FirstPayDate.AddMonths(12)
                        Case "LUMPSUM"
                            ' LUMPSUM adds the term count as days.
                            FirstPayDate = FirstPayDate.AddDays(vNum_Terms)
                    End Select
                End If

                ' Regular rows pay the even shares, so the balance falls by the same amount each
                ' time until the last row.
                PrincipalAmort = Math.Round(vPrinAmort + vInterest + vServiceFee, 2)


                vLoanAmount = Math.Round(vLoanAmount - vPrinAmort - vInterest - vServiceFee, 2)

                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", cntr)
                cmd.Parameters.AddWithValue("@date_payment", Format(FirstPayDate, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", PrincipalAmort)
                cmd.Parameters.AddWithValue("@service", vServiceFee)
                cmd.Parameters.AddWithValue("@interest", vInterest)
                cmd.Parameters.AddWithValue("@principal", vPrinAmort)
                cmd.Parameters.AddWithValue("@balance", vLoanAmount)
                cmd.ExecuteNonQuery()

                If boolSemi = True Then
                    boolSemi = False
                Else
                    boolSemi = True
                End If

                If bolFirst = True Then
                    bolFirst = False
                End If

            Next
            ' This is reached only when every insert and update succeeded. An exception before it
            ' goes to the Catch, which rolls back.
            cmd.CommandText = "COMMIT"
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()
            ' The grid is reloaded from the committed rows, then the form fields show the regular
            ' payment and totals used above.
            FillData_Amortization()

            Me.TextBoxAmortization.Text = FormatNumber(vAmortization, 2, TriState.True, TriState.True)
            Me.TextBoxPrincipal.Text = FormatNumber(vTotalPrincipal, 2, TriState.True, TriState.True)
            Me.TextBoxInterest.Text = FormatNumber(vTotalInterestPayment, 2, TriState.True, TriState.True)
            Me.TextBoxServiceFee.Text = FormatNumber(vTotalServicePayment, 2, TriState.True, TriState.True)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(vLoanTotalAmount, 2, TriState.True, TriState.True)
            ' After the last row, FirstPayDate holds the final payment date, the same value saved
            ' as the maturity.
            Me.DateTimePickerMaturityDate.Value = FirstPayDate

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            ' The rollback has its own empty Catch, so a failed rollback does not replace the
            ' original error message shown next.
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Only the command is disposed here; the shared connection myConn is left as it is.
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
