' Posts or un-posts a car loan and builds its equal-principal payment schedule in the amort table.
' PostTran flips the posted flag and saves it, either through the bound adapter or through
' SaveDataTable, and it refuses to post until Check_AmortizationExist finds schedule rows.
' CalculateAmort_Straight writes those rows and then rewrites the loan row's totals and maturity
' inside one manual transaction on the shared connection myConn. Both methods depend on Loan_ID
' and ProjectID, and the loan must already be saved so that Loan_ID is positive.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationCar
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Toggles the posted state. An unchecked box leads to posting and a checked box leads to
    ''' un-posting, and each path saves the change and then locks or unlocks the edit layout to
    ''' match.
    ''' </summary>
    Private Sub PostTran()
        ' Only administrators or users with AddRight get past this point; everyone else leaves
        ' silently.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        ' A loan that is not yet saved has no positive Loan_ID, so there is no row to post and the
        ' schedule check would find nothing.
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", vbInformation + vbOKOnly, Text)
            Exit Sub
        End If

        Try
            If CheckBoxPosted.Checked Then
                ' Un-posting is reserved for administrators, and outside initial mode
                ' TransactionLock on the document date can block it as well.
                If Not gbAdminStatus Then Exit Sub
                If Not gbInitial_Mode Then
                    If TransactionLock(DateTimePickerDocDate.Value) Then Exit Sub
                End If

                If MsgBox("Do you want to UN-POST this DOCUMENT?", vbYesNo + vbCritical, Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' The flag changes before EndEdit so that the pending edit is committed to the
                    ' data set row that the adapter then writes for table 0.
                    CheckBoxPosted.Checked = False

                    myBindingSourceLoan.EndEdit()
                    Try
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Catch
                        ' Nothing was saved, so the box shows the stored state again.
                        CheckBoxPosted.Checked = True
                        ' The rethrow lands in the outer Catch, which shows the message, and the
                        ' Finally still restores the cursor.
                        Throw
                    End Try

                    'enable all edit
                    TableLayout_Enable()
                    MsgBox("UN-Post successful.", vbInformation + vbOKOnly, Text)
                    ' Leaving here still runs the outer Finally, so the wait cursor is reset.
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", vbYesNo + vbCritical, Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    'check amortization
                    If Not Check_AmortizationExist() Then
                        MsgBox("No Amortization. Please create it first!.", vbInformation + vbOKOnly, Text)
                        Exit Sub
                    End If

                    ' Posting also clears the released flag, so the old value is kept in case the
                    ' save fails and the boxes must show the stored state again.
                    Dim released_before As Boolean = CheckBoxReleased.Checked
                    CheckBoxPosted.Checked = True
                    CheckBoxReleased.Checked = False

                    ' SaveDataTable reports success as a Boolean. Only on success is the loan
                    ' reloaded and editing disabled.
                    If SaveDataTable() Then
                        RefreshLoan()
                        TableLayout_Disable()

                        Me.Cursor = Cursors.Default
                        MsgBox("Post successful.", vbInformation + vbOKOnly, Text)
                    Else
                        ' Nothing was saved, so the boxes show the stored state again.
                        CheckBoxPosted.Checked = False
                        CheckBoxReleased.Checked = released_before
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
    ''' Click is used rather than CheckedChanged, so the Checked assignments made inside PostTran
    ''' raise no event and cannot re-enter it.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ''' <summary>
    ''' Regenerates the whole schedule. It deletes the old rows, writes a row 0 holding the opening
    ''' balance, writes one row per payment with the last row absorbing rounding, and finally
    ''' updates the loan's summary fields. Any exception rolls everything back.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim mycommand As New MySqlCommand
        Dim b_principal As Double = 0
        ' Holds the day of the month of the first payment. Monthly dates return to this day
        ' whenever the month has it.
        Dim day_grant As Integer = 0

        Try
            Dim is_spare As Boolean
            Dim spare_first As String
            Dim DateGrant As Date
            Dim FirstPay As Date
            Dim is_firstmonth As Boolean
            Dim NewDate As Date
            Dim ptotalcollect As Double
            Dim p_terms As Double
            Dim por_ab As Double
            Dim num_payment As Double
            Dim serv_fee As Double
            Dim is_second As Boolean
            Dim b As Double
            Dim principal_amount As Double
            Dim decimalCurrent As Double
            Dim total_principal As Double
            Dim total_interest As Double
            Dim LoanAmount As Double
            Dim TotalInterest As Double
            Dim total_amortization As Double
            Dim daily_principal As Double
            Dim daily_interest As Double
            Dim idx As Integer
            Dim interest_rate As Double
            Dim service_fee_rate As Double
            Dim service_fee As Double
            Dim total_service_fee As Double
            Dim total_loan_amount As Double

            Dim stringAddOn As String
            Dim stringDeduct As String
            Dim StringDate As String
            Dim sNewDate As Date
            Dim str_last As String

            Me.Cursor = Cursors.WaitCursor

            DateGrant = DateTimePickerDateGranted.Value
            FirstPay = DateTimePickerFirstPayment.Value
            day_grant = FirstPay.Day

            mycommand.Connection = myConn

            ' Every later command runs on this same connection, so the delete, the inserts and the
            ' loan update commit or roll back together. myConn must already be open.
            mycommand.CommandText = "START TRANSACTION"
            mycommand.ExecuteNonQuery()

            'delete amortization if existing
            mycommand.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            mycommand.Parameters.Clear()
            mycommand.Parameters.AddWithValue("@idloan", Loan_ID)
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)
            mycommand.ExecuteNonQuery()

            'principal loan
            LoanAmount = CDbl(TextBoxLoanAmount.Text)

            total_loan_amount = 0
            total_interest = 0

            decimalCurrent = 0

            interest_rate = CDbl(TextBoxInterestRate.Text) / 100
            interest_rate = Math.Round(interest_rate, 4)

            daily_principal = 0

            stringAddOn = ""
            stringDeduct = ""

            service_fee_rate = CDbl(TextBoxServiceFeeRate.Text) / 100

            service_fee = 0
            total_service_fee = 0

            principal_amount = CDbl(TextBoxLoanAmount.Text)
            p_terms = CDbl(TextBoxTerms.Text)
            num_payment = CDbl(TextBoxNumberPayment.Text)
            is_second = (CheckBoxServiceFeeAmortize.Checked)
            por_ab = 0
            serv_fee = 0
            ptotalcollect = 0
            b = 0

            ' The add-on and deducted flags are opposite "1"/"0" strings that are later written to
            ' the loan row.
            If RadioButtonAddOn1.Checked Then
                stringAddOn = "1"
                stringDeduct = "0"
            Else
                stringAddOn = "0"
                stringDeduct = "1"
            End If

            ' Each payment carries an equal share of principal rounded to cents. For example,
            ' 10,000 over 12 payments gives 833.33, and the lost cents are recovered in the last
            ' row.
            por_ab = CDbl(principal_amount) / CDbl(num_payment) 'por_ab solo
            por_ab = Math.Round(por_ab, 2)

            'total interest
            TotalInterest = Compute_TotalInterest()
            total_interest = TotalInterest / num_payment
            total_interest = Math.Round(total_interest, 2)

            total_loan_amount = principal_amount 'principal

            ' With add-on, the interest is part of the balance and of every payment. With
            ' deducted, the schedule carries zero interest.
            If RadioButtonAddOn1.Checked Then 'compute add on
                total_loan_amount = principal_amount + TotalInterest
            Else
                total_interest = 0
            End If

            'service_fee
            If CheckBoxServiceFeeAmortize.Checked = True Then
                service_fee = (principal_amount * service_fee_rate) / num_payment
                service_fee = Math.Round(service_fee, 2)
                total_service_fee = principal_amount * service_fee_rate
                total_service_fee = Math.Round(total_service_fee, 2)
                total_loan_amount = total_loan_amount + total_service_fee
            Else
                service_fee = 0
            End If

            ' total_principal serves as the running balance that each inserted row reports.
            total_principal = total_loan_amount

            'total amortization
            total_amortization = por_ab + total_interest + service_fee
            total_amortization = Math.Round(total_amortization, 2)

            ' These copies keep the regular per-payment figures for the loan row and the text
            ' boxes, because por_ab is changed for the last payment. From here on,
            ' total_service_fee holds the per-payment fee rather than the total.
            decimalCurrent = por_ab
            daily_interest = total_interest
            total_service_fee = service_fee


            ' Row 0 sits on the grant date with zero amounts and carries the full starting
            ' balance.
            mycommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            mycommand.Parameters.Clear()
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)
            mycommand.Parameters.AddWithValue("@idloan", Loan_ID)
            mycommand.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            mycommand.Parameters.AddWithValue("@balance", total_loan_amount)
            mycommand.ExecuteNonQuery()

            'beginning Here

            is_spare = False

            ' For semi-monthly payments, a first payment on or before the 15th starts the
            ' alternation on the end-of-month date. A later first payment starts it on the 15th.
            If day_grant <= 15 Then
                is_spare = True
            End If

            spare_first = "15"
            str_last = "31"
            is_firstmonth = True


            ' Payment 1 keeps the first-payment date unchanged, each later payment moves the date
            ' forward, and the last payment is handled in its own branch, which ends the loop.
            For idx = 1 To num_payment

                ' The last payment moves the date only when there is more than one payment,
                ' settles the balance to zero and writes the loan summary.
                If idx = num_payment Then 'process last payment
                    If num_payment > 1 Then
                        'Update NewDate
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                FirstPay = FirstPay.AddDays(1)
                            Case "MONTHLY"
                                FirstPay = FirstPay.AddMonths(1)

                                ' Monthly dates go back to the day_grant day when the month has
                                ' that day, and otherwise fall on the last day of the month. For
                                ' example, with day 31, Jan 31 moves to Feb 28 and then to Mar 31.
                                If Not IsDateMdy(Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & day_grant & "-" & Year(FirstPay).ToString) Then 'end of month
                                    StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-01-" & Year(FirstPay).ToString

                                    sNewDate = ToDateMdy(StringDate)

                                    sNewDate = sNewDate.AddMonths(1)
                                    sNewDate = sNewDate.AddDays(-1)
                                    FirstPay = sNewDate
                                Else
                                    StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & day_grant & "-" & Year(FirstPay).ToString
                                    FirstPay = ToDateMdy(StringDate)
                                End If
                            Case "WEEKLY"
                                FirstPay = FirstPay.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Semi-monthly dates alternate between the 15th and the month end.
                                ' For example, starting Jan 10 gives Jan 10, Jan 31, Feb 15, Feb
                                ' 28 or 29, Mar 15 and so on. The month end comes from the first
                                ' of the month plus one month minus one day when the 31st does not
                                ' exist.
                                If is_spare Then
                                    StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & spare_first & "-" & Year(FirstPay).ToString
                                    sNewDate = ToDateMdy(StringDate)
                                    If Not is_firstmonth Then
                                        sNewDate = sNewDate.AddMonths(1)
                                    End If
                                    FirstPay = sNewDate
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & str_last & "-" & Year(FirstPay).ToString) Then 'end of month
                                        StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-01-" & Year(FirstPay).ToString

                                        sNewDate = ToDateMdy(StringDate)
                                        If Not is_firstmonth Then
                                            sNewDate = sNewDate.AddMonths(1)
                                        End If
                                        sNewDate = sNewDate.AddDays(-1)

                                        FirstPay = sNewDate
                                    Else
                                        StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & str_last & "-" & Year(FirstPay).ToString

                                        sNewDate = ToDateMdy(StringDate)
                                        FirstPay = sNewDate
                                    End If
                                End If

                            Case "QUARTERLY"
                                FirstPay = FirstPay.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                FirstPay = FirstPay.AddMonths(6)
                            Case "ANNUAL"
                                FirstPay = FirstPay.AddMonths(12)
                            Case "LUMPSUM"
                                ' A lump sum moves the date by the term taken as a number of days.
                                FirstPay = FirstPay.AddDays(p_terms)
                        End Select
                    End If

                    ' The last principal is set to whatever leaves a zero balance. For example,
                    ' with 10,000 deducted over 12 payments, the balance after 11 payments of
                    ' 833.33 is 833.37, so por_ab becomes 833.33 - (833.33 - 833.37) = 833.37 and
                    ' the balance becomes 0.
                    If is_second = True Then
                        por_ab = Math.Round(por_ab - ((por_ab + total_interest + service_fee) - total_principal), 2)
                        total_principal = Math.Round(total_principal - por_ab - total_interest - service_fee, 2)
                        b_principal = Math.Round((por_ab + total_interest + service_fee), 2)
                    Else
                        ' This branch is the same settlement without the service fee, since no fee
                        ' was amortized.
                        por_ab = Math.Round(por_ab - ((por_ab + total_interest) - total_principal), 2)
                        total_principal = Math.Round(total_principal - por_ab - total_interest, 2)
                        b_principal = Math.Round((por_ab + total_interest), 2)
                    End If

                    mycommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    mycommand.Parameters.Clear()
                    mycommand.Parameters.AddWithValue("@idproject", ProjectID)
                    mycommand.Parameters.AddWithValue("@idloan", Loan_ID)
                    mycommand.Parameters.AddWithValue("@pay_order", idx)
                    mycommand.Parameters.AddWithValue("@date_payment", Format(FirstPay, "yyyy-MM-dd"))
                    mycommand.Parameters.AddWithValue("@amount", b_principal)
                    mycommand.Parameters.AddWithValue("@service", service_fee)
                    mycommand.Parameters.AddWithValue("@interest", total_interest)
                    mycommand.Parameters.AddWithValue("@principal", por_ab)
                    mycommand.Parameters.AddWithValue("@balance", total_principal)

                    mycommand.ExecuteNonQuery()
                    NewDate = FirstPay
                    ' The loan row receives the regular payment figures kept earlier, not the
                    ' adjusted last ones, and its maturity is set to the last payment date.
                    mycommand.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    mycommand.Parameters.Clear()
                    mycommand.Parameters.AddWithValue("@total_loan_amount", total_loan_amount)
                    mycommand.Parameters.AddWithValue("@amortization", total_amortization)
                    mycommand.Parameters.AddWithValue("@principal", decimalCurrent)
                    mycommand.Parameters.AddWithValue("@interest", daily_interest)
                    mycommand.Parameters.AddWithValue("@service_fee", total_service_fee)
                    mycommand.Parameters.AddWithValue("@maturity", Format(NewDate, "yyyy-MM-dd"))
                    mycommand.Parameters.AddWithValue("@addon", stringAddOn)
                    mycommand.Parameters.AddWithValue("@deducted", stringDeduct)
                    mycommand.Parameters.AddWithValue("@idloan", Loan_ID)

                    mycommand.ExecuteNonQuery()

                    ' On a form shown as a dialog, setting DialogResult closes the form after this
                    ' handler finishes.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                End If

                ' Only payments after the first move the date, using the same per-mode rules as
                ' the last-payment branch.
                If idx > 1 Then 'process 2nd payment skip 1st
                    'Update NewDate
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            FirstPay = FirstPay.AddDays(1)
                        Case "MONTHLY"
                            FirstPay = FirstPay.AddMonths(1)

                            If Not IsDateMdy(Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & day_grant & "-" & Year(FirstPay).ToString) Then 'end of month
                                StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-01-" & Year(FirstPay).ToString

                                sNewDate = ToDateMdy(StringDate)

                                sNewDate = sNewDate.AddMonths(1)

                                sNewDate = sNewDate.AddDays(-1)

                                FirstPay = sNewDate
                            Else
                                StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & day_grant & "-" & Year(FirstPay).ToString
                                FirstPay = ToDateMdy(StringDate)
                            End If
                        Case "WEEKLY"
                            FirstPay = FirstPay.AddDays(7)
                        Case "SEMI-MONTHLY"
                            If is_spare Then
                                StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & spare_first & "-" & Year(FirstPay).ToString
                                sNewDate = ToDateMdy(StringDate)
                                If Not is_firstmonth Then
                                    sNewDate = sNewDate.AddMonths(1)
                                End If
                                FirstPay = sNewDate
                            Else
                                If Not IsDateMdy(Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & str_last & "-" & Year(FirstPay).ToString) Then 'end of month
                                    StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-01-" & Year(FirstPay).ToString

                                    sNewDate = ToDateMdy(StringDate)
                                    If Not is_firstmonth Then
                                        sNewDate = sNewDate.AddMonths(1)
                                    End If
                                    sNewDate = sNewDate.AddDays(-1)

                                    FirstPay = sNewDate
                                Else
                                    StringDate = Microsoft.VisualBasic.Strings.Right("00" + Month(FirstPay).ToString, 2) & "-" & str_last & "-" & Year(FirstPay).ToString

                                    sNewDate = ToDateMdy(StringDate)
                                    FirstPay = sNewDate
                                End If
                            End If

                        Case "QUARTERLY"
                            FirstPay = FirstPay.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            FirstPay = FirstPay.AddMonths(6)
                        Case "ANNUAL"
                            FirstPay = FirstPay.AddMonths(12)
                        Case "LUMPSUM"
                            FirstPay = FirstPay.AddDays(p_terms)
                    End Select
                End If


                ' A regular row carries the equal principal, interest and fee, and the running
                ' balance drops by the full payment. For example, 11,400 becomes 10,450 after the
                ' first 950.00.
                b_principal = Math.Round((por_ab + total_interest + service_fee), 2)
                total_principal = Math.Round((total_principal - por_ab - total_interest - service_fee), 2)


                mycommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                mycommand.Parameters.Clear()
                mycommand.Parameters.AddWithValue("@idproject", ProjectID)
                mycommand.Parameters.AddWithValue("@idloan", Loan_ID)
                mycommand.Parameters.AddWithValue("@pay_order", idx)
                mycommand.Parameters.AddWithValue("@date_payment", Format(FirstPay, "yyyy-MM-dd"))
                mycommand.Parameters.AddWithValue("@amount", b_principal)
                mycommand.Parameters.AddWithValue("@service", service_fee)
                mycommand.Parameters.AddWithValue("@interest", total_interest)
                mycommand.Parameters.AddWithValue("@principal", por_ab)
                mycommand.Parameters.AddWithValue("@balance", total_principal)
                mycommand.ExecuteNonQuery()

                ' Flipping this flag after every payment makes semi-monthly dates alternate
                ' between the 15th and the month end.
                If is_spare = True Then
                    is_spare = False
                Else
                    is_spare = True
                End If

                If is_firstmonth Then
                    is_firstmonth = False
                End If
            Next


            mycommand.Parameters.Clear()
            ' Parameters are cleared so that the plain COMMIT statement runs without leftover
            ' values.
            mycommand.CommandText = ("COMMIT")
            mycommand.ExecuteNonQuery()


            'display result
            FillData_Amortization()

            TextBoxAmortization.Text = FormatNumber(total_amortization, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(decimalCurrent, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(daily_interest, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(total_service_fee, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan_amount, 2, TriState.True, TriState.True)
            ' After the loop, FirstPay holds the last payment date, which matches the maturity
            ' stored on the loan row.
            DateTimePickerMaturityDate.Value = FirstPay


            MsgBox("Amortization created successfully.", vbInformation + vbOKOnly, Text)
        Catch ex As Exception
            ' The rollback undoes the delete and any inserts. The empty Catch keeps a failing
            ' rollback from hiding the original error message.
            Try
                mycommand.Parameters.Clear()
                mycommand.CommandText = "ROLLBACK"
                mycommand.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' Disposing the command does not close the shared connection, which other code keeps
            ' using.
            mycommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
