' Builds a straight-line repayment schedule for the loan open on this form and saves it in one
' MySQL transaction. It deletes the loan's existing amort rows and derives equal per-installment
' shares: principal always, interest only for add-on loans, and service fee only when the fee is
' amortized. It then writes a zero row holding the opening balance and one row per installment,
' stepping the payment date by the chosen mode. The last installment takes up the rounding so the
' balance ends at zero, and its figures and date are copied into the loan record and the form's
' fields. The work goes through the form's shared connection myConn and uses the Loan_ID and
' ProjectID values.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Regenerates the schedule from the form's current inputs; the numeric text boxes go through
    ''' CDbl, so empty or non-numeric input throws inside the Try and ends in the rollback path.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim strsql As New MySqlCommand
        Dim fee As Double = 0
        Dim day_payment As Integer = 0

        Try
            Cursor = Cursors.WaitCursor
            Dim sem_monthly As String
            Dim day_pull As String
            Dim isEnd As Boolean

            Dim dategranted As Date = DateTimePickerDateGranted.Value
            Dim date_payment As Date = DateTimePickerFirstPayment.Value
            day_payment = date_payment.Day
            Dim addon As String
            Dim deductedau As String

            ' One command object carries every statement, so @idproject is bound once here and
            ' reused by each later statement that names it; START TRANSACTION and the DELETE run
            ' first so a recalculation replaces the loan's previous schedule instead of adding to
            ' it.
            strsql.Connection = myConn
            strsql.Parameters.AddWithValue("@idproject", ProjectID)
            strsql.CommandText = "START TRANSACTION"
            strsql.ExecuteNonQuery()
            strsql.CommandText = "DELETE FROM amort WHERE idloan='" & Loan_ID & "'AND idproject=@idproject"
            strsql.ExecuteNonQuery()

            Dim loanamount, interest_amort, principal_amort As Double
            Dim total_interest As Double
            Dim servicefee_rate, servicefee, total_servicefee As Double
            Dim interest_rate, numpayment, terms As Double
            Dim isDeducted As Boolean
            Dim maturity As Date
            Dim total_amort As Double
            Dim totalloanamount As Double

            total_amort = CDbl(TextBoxLoanAmount.Text)
            totalloanamount = 0
            total_interest = 0
            interest_amort = 0
            interest_rate = Math.Round((CDbl(TextBoxInterestRate.Text)) / 100, 4)
            principal_amort = 0
            addon = ""
            deductedau = ""
            servicefee_rate = CDbl((TextBoxServiceFeeRate.Text)) / 100
            servicefee = 0
            total_servicefee = 0


            loanamount = CDbl(TextBoxLoanAmount.Text)
            terms = CDbl(TextBoxTerms.Text)
            numpayment = CDbl((TextBoxNumberPayment.Text))
            ' isDeducted mirrors the amortize checkbox; when it is false servicefee stays 0, so
            ' the two final-row branches below give the same figures.
            isDeducted = CheckBoxServiceFeeAmortize.Checked

            ' addon and deductedau are stored on the loan as "1" or "0" and are always set
            ' opposite each other.
            If RadioButtonAddOn1.Checked Then
                addon = "1"
                deductedau = "0"
            Else
                addon = "0"
                deductedau = "1"
            End If

            ' Each share is rounded to cents, so the shares times numpayment can miss the total by
            ' a few cents, which the final installment corrects; for example 1000 over 3 payments
            ' gives 333.33 per row.
            principal_amort = Math.Round(loanamount / numpayment, 2)
            total_interest = Compute_TotalInterest()
            interest_amort = Math.Round((total_interest / numpayment), 2)

            totalloanamount = loanamount
            ' With add-on interest the whole interest joins the balance to repay; otherwise the
            ' per-row interest is zeroed, so rows carry principal and any fee only.
            If RadioButtonAddOn1.Checked Then
                totalloanamount = loanamount + total_interest
            Else
                interest_amort = 0
            End If

            ' The fee is split per installment and its total added to the balance; for example
            ' 1000 at 2% over 4 payments gives 5.00 per row and 20.00 added.
            If CheckBoxServiceFeeAmortize.Checked Then
                servicefee = Math.Round((loanamount * servicefee_rate) / numpayment, 2)
                total_servicefee = Math.Round((loanamount * servicefee_rate), 2)
                totalloanamount = totalloanamount + total_servicefee
            Else
                servicefee = 0
            End If

            ' From here total_amort is the running balance, reduced by each row written below.
            total_amort = totalloanamount

            ' Row 0, dated on the grant date, records only the opening balance; installments
            ' follow with pay_order 1 to numpayment.
            strsql.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,'" & Loan_ID & "','0','" & Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd") & "','0','0','0','" & totalloanamount & "')"
            strsql.ExecuteNonQuery()

            Dim ctr As Integer
            Dim dayDivider As Boolean = False

            ' dayDivider chooses the half of the month for the next semi-monthly date; it starts
            ' true for a first payment on or before the 15th and flips after every row.
            If day_payment <= 15 Then
                dayDivider = True
            End If

            ' sem_monthly and day_pull are the mid-month and month-end target days for
            ' semi-monthly mode; isEnd stays true only until the first row is written.
            sem_monthly = "15"
            day_pull = "31"
            isEnd = True

            For ctr = 1 To numpayment

                ' The last installment writes its own row, updates the loan and leaves with Exit
                ' For, so the shared insert further down runs only for earlier rows.
                If ctr = numpayment Then
                    If numpayment > 1 Then

                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                date_payment = date_payment.AddDays(1)
                            Case "MONTHLY"
                                date_payment = date_payment.AddMonths(1)
                                ' AddMonths clamps to a shorter month's last day and would keep
                                ' that smaller day afterwards; re-applying day_payment restores
                                ' it. Example: a first payment on Jan 31 gives Feb 28, because 31
                                ' does not fit and the first of the month plus one month less one
                                ' day is used. The next date is Mar 31, not Mar 28.
                                If CInt(day_payment) > Date.DaysInMonth(date_payment.Year, date_payment.Month) Then
                                    Dim sDate As Date
                                    Dim orig As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                    sDate = ToDateMdy(orig)
                                    sDate = sDate.AddMonths(1)
                                    sDate = sDate.AddDays(-1)
                                    date_payment = sDate
                                Else
                                    date_payment = New Date(date_payment.Year, date_payment.Month, CInt(day_payment))
                                End If
                            Case "WEEKLY"
                                date_payment = date_payment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Dates alternate between the 15th and the month end. Example: a
                                ' first payment on Jan 10 gives Jan 31, Feb 15, Feb 28, Mar 15,
                                ' Mar 31. The 15th moves into the next month because isEnd is
                                ' already false, and day 31 falls back to the month's last day
                                ' when the month is shorter.
                                Dim semidate As Date
                                If dayDivider Then
                                    semidate = New Date(date_payment.Year, date_payment.Month, CInt(sem_monthly))
                                    If Not isEnd Then
                                        semidate = semidate.AddMonths(1)
                                    End If
                                    date_payment = semidate
                                Else
                                    If CInt(day_pull) > Date.DaysInMonth(date_payment.Year, date_payment.Month) Then
                                        Dim orig1 As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                        semidate = ToDateMdy(orig1)
                                        If Not isEnd Then
                                            semidate = semidate.AddMonths(1)
                                        End If
                                        semidate = semidate.AddDays(-1)
                                        date_payment = semidate
                                    Else
                                        semidate = New Date(date_payment.Year, date_payment.Month, CInt(day_pull))
                                        date_payment = semidate
                                    End If
                                End If
                            Case "QUARTERLY"
                                date_payment = date_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                date_payment = date_payment.AddMonths(6)
                            Case "ANNUAL"
                                date_payment = date_payment.AddMonths(12)
                            Case "LUMPSUM"
                                ' LUMPSUM treats terms as a count of days.
                                date_payment = date_payment.AddDays(terms)
                        End Select
                    End If


                    ' The final principal becomes whatever balance remains after this row's
                    ' interest and fee, so the balance ends at exactly 0. Example: 1000 over 3
                    ' rows leaves 333.34 before the last row, so principal and amount are 333.34
                    ' and the balance 0.
                    If isDeducted Then
                        principal_amort = Math.Round((principal_amort) - ((principal_amort + interest_amort + servicefee) - total_amort), 2)
                        total_amort = Math.Round((total_amort) - principal_amort - interest_amort - servicefee, 2)
                        fee = Math.Round(principal_amort + interest_amort + servicefee, 2)
                    Else
                        principal_amort = Math.Round((principal_amort) - ((principal_amort + interest_amort) - total_amort), 2)
                        total_amort = Math.Round((total_amort) - principal_amort - interest_amort, 2)
                        fee = Math.Round(principal_amort + interest_amort, 2)
                    End If

                    strsql.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,'" & Loan_ID & "','" & ctr & "','" & Format(date_payment, "yyyy-MM-dd") & "','" & (fee) & "','" & (CDbl(servicefee)) & "','" & interest_amort & "','" & principal_amort & "','" & (total_amort) & "')"
                    strsql.ExecuteNonQuery()

                    ' The loan record takes the final row's figures: amortization and principal
                    ' are the adjusted last installment, and maturity is its date.
                    maturity = date_payment

                    strsql.CommandText = "UPDATE loan l " & _
                        "SET l.total_loan_amount='" & (totalloanamount) & "', " & _
                        "l.amortization='" & fee & "', " & _
                        "l.principal='" & principal_amort & "', " & _
                        "l.interest='" & interest_amort & "', " & _
                        "l.service_fee='" & servicefee & "', " & _
                        "l.maturity='" & Format(maturity, "yyyy-MM-dd") & "', " & _
                        "l.addon='" & addon & "', " & _
                        "l.deducted='" & deductedau & "' " & _
                        "WHERE l.idloan= '" & Loan_ID & "'"

                    strsql.ExecuteNonQuery()

                    ' Setting DialogResult to OK reports success to the caller; for a form shown
                    ' with ShowDialog this also closes it after the method returns.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' Row 1 keeps the picked first-payment date; later rows step from the previous
                    ' row's date exactly as described for the last installment above.
                    If ctr > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                date_payment = date_payment.AddDays(1)
                            Case "MONTHLY"
                                date_payment = date_payment.AddMonths(1)
                                If CInt(day_payment) > Date.DaysInMonth(date_payment.Year, date_payment.Month) Then
                                    Dim sDate As Date
                                    Dim orig As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                    sDate = ToDateMdy(orig)
                                    sDate = sDate.AddMonths(1)
                                    sDate = sDate.AddDays(-1)
                                    date_payment = sDate
                                Else
                                    date_payment = New Date(date_payment.Year, date_payment.Month, CInt(day_payment))
                                End If
                            Case "WEEKLY"
                                date_payment = date_payment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                Dim semidate As Date
                                If dayDivider Then
                                    semidate = New Date(date_payment.Year, date_payment.Month, CInt(sem_monthly))
                                    If Not isEnd Then
                                        semidate = semidate.AddMonths(1)
                                    End If
                                    date_payment = semidate
                                Else
                                    If CInt(day_pull) > Date.DaysInMonth(date_payment.Year, date_payment.Month) Then
                                        Dim orig1 As String = Microsoft.VisualBasic.Right("00" & Month(date_payment).ToString, 2) & "-" & "01" & "-" & Year(date_payment).ToString
                                        semidate = ToDateMdy(orig1)
                                        If Not isEnd Then
                                            semidate = semidate.AddMonths(1)
                                        End If
                                        semidate = semidate.AddDays(-1)
                                        date_payment = semidate
                                    Else
                                        semidate = New Date(date_payment.Year, date_payment.Month, CInt(day_pull))
                                        date_payment = semidate
                                    End If
                                End If
                            Case "QUARTERLY"
                                date_payment = date_payment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                date_payment = date_payment.AddMonths(6)
                            Case "ANNUAL"
                                date_payment = date_payment.AddMonths(12)
                            Case "LUMPSUM"
                                date_payment = date_payment.AddDays(terms)
                        End Select

                    End If


                End If

                ' Each earlier row repays the same rounded shares, and their sum is both the row's
                ' amount and the reduction in the running balance.
                fee = Math.Round(principal_amort + interest_amort + servicefee, 2)
                total_amort = Math.Round((total_amort) - principal_amort - interest_amort - servicefee, 2)

                strsql.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,'" & Loan_ID & "','" & ctr & "','" & Format(date_payment, "yyyy-MM-dd") & "','" & (fee) & "','" & (CDbl(servicefee)) & "','" & interest_amort & "','" & principal_amort & "','" & (total_amort) & "')"
                strsql.ExecuteNonQuery()

                ' Flipping the half of the month here makes semi-monthly dates alternate; clearing
                ' isEnd after the first row makes later mid-month dates move into the following
                ' month.
                If dayDivider Then
                    dayDivider = False
                Else
                    dayDivider = True
                End If

                If isEnd = True Then
                    isEnd = False
                End If

            Next

            ' This runs only after every row has been written. On an exception, the catch block
            ' rolls back, shows the message and no COMMIT is sent.
            strsql.CommandText = "COMMIT"
            strsql.ExecuteNonQuery()

            ' After the commit the grid is refreshed, and the fields show the last installment's
            ' values, which can differ by cents from the earlier rows.
            FillData_Amortization()

            TextBoxAmortization.Text = FormatNumber(fee, 2, True, True)
            TextBoxPrincipal.Text = FormatNumber(principal_amort, 2, True, True)
            TextBoxInterest.Text = FormatNumber(interest_amort, 2, True, True)
            TextBoxServiceFee.Text = FormatNumber(servicefee, 2, True, True)
            TextBoxTotalLoanAmount.Text = FormatNumber(totalloanamount, 2, True, True)
            DateTimePickerMaturityDate.Value = date_payment
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            ' The rollback runs in its own Try so that a failure there does not hide the original
            ' error message.
            Try
                strsql.CommandText = "ROLLBACK"
                strsql.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            ' This runs on success and failure alike, releasing the command and restoring the
            ' cursor set at the start.
            strsql.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
