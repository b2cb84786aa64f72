' Rebuilds a loan's stored repayment schedule on the diminishing-balance method and handles two
' related form actions. CreateAmortizationDiminishing replaces the loan's amort rows for the
' project inside one transaction. It fixes an equal instalment through CalcAmort, then walks the
' payment dates, splitting each instalment into interest on the running balance and principal, and
' ends with a final row that clears the balance. After the commit it shows the totals and maturity
' date on the form and saves the bound loan row. The radio button handler keeps the
' interest-method controls consistent, and the print handler checks rights and print setup before
' opening the printing form.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers pass myTerms as a count of months; for semi-monthly it is doubled below, after the
    ''' instalment is worked out. FirstPaymentDate sets the starting month and, for non-payroll
    ''' monthly schedules, the day of month reused on every row. FirstHalfDate_Str and
    ''' SecondHalfDate_Str are day numbers as text, spliced into month-first date strings.
    ''' </summary>
    Private Sub CreateAmortizationDiminishing(ByVal myModePayment As String, ByVal FirstPaymentDate As Date, ByVal LoanId As String, ByVal myLoanAmount As Double, ByVal myInterestRate As Double, ByVal DateGranted As Date, ByVal myTerms As Integer, ByVal FirstHalfDate_Str As String, ByVal SecondHalfDate_Str As String, amortization_org As Double)
        Dim myCommand As New MySqlCommand
        Dim myTrans As MySqlTransaction = Nothing
        Dim myAmort As Double
        Dim myTotalPrincipal As Double = 0, myTotalInterest As Double = 0
        Dim myLastDate As Date = FirstPaymentDate
        Dim myForDate As Date, fDate As Date, pDay As Integer, pDay15 As Boolean = False
        myForDate = FirstPaymentDate
        myAmort = 0
        pDay = FirstPaymentDate.Day
        ' pDay15 decides whether the first semi-monthly row lands on the first-half day (first
        ' payment on or before the 15th) or on the second-half day. It flips after each non-final
        ' semi-monthly row.
        If pDay <= 15 Then
            pDay15 = True
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            myCommand.Connection = myConn
            ' BeginTransaction needs myConn to be open already; it is neither opened nor closed
            ' here. Both parameters are added once and reused by every statement run through
            ' myCommand.
            myTrans = myConn.BeginTransaction()
            myCommand.Transaction = myTrans
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand.Parameters.AddWithValue("@idloan", LoanId)

            ' Clearing first keeps old rows from sitting beside the new ones. Because the delete
            ' is inside the transaction, it is undone if any later step fails.
            myCommand.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            myCommand.ExecuteNonQuery()

            '--------------

            Dim myOrder As Integer = 0
            ' myLoanAmount1 is the running balance, reduced row by row, while myLoanAmount stays
            ' untouched for the total shown on the form.
            Dim myLoanAmount1 As Double = Math.Round(myLoanAmount, 2)

            Dim myPrincipal As Double = 0
            Dim myInterest As Double = 0
            Dim myInterestRate2 As Double = 0


            If myModePayment = "SEMI-MONTHLY" Then
                myInterestRate2 = myInterestRate / 24 / 100
            Else
                myInterestRate2 = myInterestRate / 12 / 100
            End If

            Dim myTotalBalance As Double = 0, myMyFirstPaymentDate As Date = FirstPaymentDate
            Dim mFirstLoop As Boolean = True
            Dim myBalanceServiceFee As Double = 0
            ' The text is converted implicitly. A blank or non-numeric entry throws, which lands
            ' in the Catch and rolls back the delete.
            Dim myServiceFee As Double = TextBoxServiceFeeFixAmt.Text
            Dim myServiceFeeAmort As Double = 0
            myBalanceServiceFee = myServiceFee

            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The amortised fee is divided by the number of instalment rows. For example, 600
                ' over 12 monthly instalments gives 50.00 per row. Semi-monthly doubles the rows.
                If myModePayment = "SEMI-MONTHLY" Then
                    myServiceFeeAmort = Math.Round(myBalanceServiceFee / (myTerms * 2), 2)
                Else
                    myServiceFeeAmort = Math.Round(myBalanceServiceFee / myTerms, 2)
                End If
            End If

            Dim myTotalInterestService As Double = 0
            myTotalInterestService = Math.Round(myLoanAmount1 + myBalanceServiceFee, 2)
            Dim myTotalAutoAmort As Double = 0
            myTotalAutoAmort = Math.Round(myAmort + myServiceFeeAmort, 2)

            ' With add-on, the fee joins the financed balance before CalcAmort, so the instalment,
            ' the interest and the opening balance row all include it. Otherwise the fee reaches
            ' the rows only through the service column, and only when amortised.
            If CheckBoxServiceFeeAddOn.Checked = True Then
                myLoanAmount1 = Math.Round(myLoanAmount1 + myBalanceServiceFee, 2)
            End If

            ' CalcAmort receives the month count before any doubling and halves the monthly
            ' payment itself for semi-monthly.
            myAmort = Math.Round(CalcAmort(myLoanAmount1, myTerms, myModePayment, myInterestRate), 2)
            ' Row 0 is the opening line: dated on the grant date, with zero amounts and the full
            ' starting balance.
            myCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) " & _
            "values(@idproject,@idloan,'0','" & Format(DateGranted, "yyyy-MM-dd") & "','0','0','0','" & myLoanAmount1 & "')"
            myCommand.ExecuteNonQuery()

            ' From here myTerms counts rows. For example, 12 months semi-monthly becomes 24 rows,
            ' each charging interest for half a month.
            If myModePayment = "SEMI-MONTHLY" Then
                myTerms = myTerms * 2
            End If

            ' Rows 1 to myTerms-1 pay the fixed instalment. The last row instead pays whatever
            ' balance is left plus its interest, which absorbs rounding drift. If myTerms is zero
            ' or less, the loop never runs: only row 0 is written, DialogResult is not set to OK,
            ' and the maturity date stays at FirstPaymentDate.
            For a As Integer = 1 To myTerms
                If a = myTerms Then
                    If myModePayment <> "SEMI-MONTHLY" Then
                        ' The first row keeps FirstPaymentDate's month. Each later monthly row
                        ' steps one month forward before its day is fixed.
                        If mFirstLoop = False Then
                            myForDate = myForDate.AddMonths(1)
                        End If
                        Dim ResultDate As String = ""
                        If RadioButtonPayroll.Checked = True Then
                            ResultDate = myForDate.Month & "/" & SecondHalfDate_Str & "/" & myForDate.Year
                            ' These month-first date strings are read so whatever the regional
                            ' format. If the day does not exist in that month,
                            ' the date falls back to the month's last day: first of the month,
                            ' plus one month, minus one day. For example, 2/31/2024 becomes
                            ' 02/29/2024.
                            If IsDateMdy(ResultDate) Then
                                myForDate = ToDateMdy(myForDate.Month & "/" & SecondHalfDate_Str & "/" & myForDate.Year)
                            Else
                                Dim month1 As String = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-01-" & Microsoft.VisualBasic.Year(myForDate).ToString
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(month1)
                                Date2 = Date2.AddMonths(1)
                                Date2 = Date2.AddDays(-1)
                                myForDate = Date2
                            End If
                        Else
                            ' Non-payroll rows rebuild the day from pDay each month rather than
                            ' carrying it forward. A start on 31 March gives 30 April (fallback),
                            ' then 31 May, because AddMonths lands on 30 May and the day is reset
                            ' to 31.
                            ResultDate = myForDate.Month & "/" & pDay.ToString & "/" & myForDate.Year
                            If IsDateMdy(ResultDate) Then
                                myForDate = ToDateMdy(myForDate.Month & "/" & pDay.ToString & "/" & myForDate.Year)
                            Else
                                Dim month1 As String = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-01-" & Microsoft.VisualBasic.Year(myForDate).ToString
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(month1)
                                Date2 = Date2.AddMonths(1)
                                Date2 = Date2.AddDays(-1)
                                myForDate = Date2
                            End If
                        End If
                    Else
                        ' On the last semi-monthly row, a first-half turn moves to next month's
                        ' first-half day. For example, after a row on 30 January the final row
                        ' falls on 15 February.
                        If pDay15 = True Then
                            Dim ResultDate As String = ""
                            ResultDate = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Microsoft.VisualBasic.Year(myForDate).ToString
                            Dim Date2 As New Date
                            Date2 = ToDateMdy(ResultDate)
                            fDate = Date2.AddMonths(1)
                            myForDate = fDate
                        Else
                            ' A second-half turn stays in the month of the previous row, falling
                            ' back to that month's last day when the day does not exist.
                            Dim ResultDate As String = ""
                            ResultDate = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Microsoft.VisualBasic.Year(myForDate).ToString
                            If IsDateMdy(ResultDate) Then
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(ResultDate)
                                myForDate = Date2
                            Else
                                Dim month1 As String = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-01" & "-" & Microsoft.VisualBasic.Year(myForDate).ToString
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(month1)
                                Date2 = Date2.AddMonths(1)
                                Date2 = Date2.AddDays(-1)
                                myForDate = Date2
                            End If
                        End If
                    End If
                    ' The whole remaining balance is paid as principal, so the last row's stored
                    ' balance is zero.
                    myPrincipal = myLoanAmount1
                    myTotalPrincipal += myPrincipal
                    If myModePayment = "SEMI-MONTHLY" Then
                        ' 0.041666… is 1/24 and 0.083333… is 1/12, so the interest is the balance
                        ' times the annual rate for half a month or for one month.
                        myInterest = Math.Round(CDbl(myLoanAmount1) * (myInterestRate / 100) * (0.041666666666666664), 2)
                    Else
                        myInterest = Math.Round(CDbl(myLoanAmount1) * (myInterestRate / 100) * (0.08333333333333333), 2)
                    End If

                    myTotalInterest += myInterest
                    myLoanAmount1 -= myPrincipal

                    If CheckBoxServiceFeeAmortize.Checked = True Then
                        ' The amount column holds principal plus interest only. The amortised fee
                        ' is stored separately in the service column and is not added to amount.
                        myCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) " & _
                        "values(@idproject,@idloan,'" & a & "','" & Format(myForDate, "yyyy-MM-dd") & "','" & Math.Round(myPrincipal + myInterest, 2) & "','" & _
                        myInterest & "','" & myPrincipal & "','" & myServiceFeeAmort & "','" & myLoanAmount1 & "')"
                        myCommand.ExecuteNonQuery()
                    Else
                        myCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) " & _
                        "values(@idproject,@idloan,'" & a & "','" & Format(myForDate, "yyyy-MM-dd") & "','" & Math.Round(myPrincipal + myInterest, 2) & "','" & _
                        myInterest & "','" & myPrincipal & "','" & myLoanAmount1 & "')"
                        myCommand.ExecuteNonQuery()
                    End If


                    fDate = myForDate

                    ' Setting DialogResult on a form shown modally closes it with OK. The Catch
                    ' resets it to None on failure.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For

                Else
                    If myModePayment <> "SEMI-MONTHLY" Then
                        If mFirstLoop = False Then
                            myForDate = myForDate.AddMonths(1)
                        End If
                        Dim ResultDate As String = ""
                        If RadioButtonPayroll.Checked = True Then
                            ResultDate = myForDate.Month & "/" & SecondHalfDate_Str & "/" & myForDate.Year
                            If IsDateMdy(ResultDate) Then
                                myForDate = ToDateMdy(myForDate.Month & "/" & SecondHalfDate_Str & "/" & myForDate.Year)
                            Else
                                Dim month1 As String = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-01-" & Microsoft.VisualBasic.Year(myForDate).ToString
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(month1)
                                Date2 = Date2.AddMonths(1)
                                Date2 = Date2.AddDays(-1)
                                myForDate = Date2
                            End If
                        Else
                            ResultDate = myForDate.Month & "/" & pDay.ToString & "/" & myForDate.Year
                            If IsDateMdy(ResultDate) Then
                                myForDate = ToDateMdy(myForDate.Month & "/" & pDay.ToString & "/" & myForDate.Year)
                            Else
                                Dim month1 As String = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-01-" & Microsoft.VisualBasic.Year(myForDate).ToString
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(month1)
                                Date2 = Date2.AddMonths(1)
                                Date2 = Date2.AddDays(-1)
                                myForDate = Date2
                            End If
                        End If

                        ' Example: 12,000 at 12% over 12 months gives an instalment of about
                        ' 1,066.19. Row 1 then takes 120.00 interest and 946.19 principal, leaving
                        ' 11,053.81.
                        myInterest = Math.Round(CDbl(myLoanAmount1) * (myInterestRate / 100) * (0.08333333333333333), 2)
                        myTotalInterest += myInterest
                        myPrincipal = Math.Round(myAmort - myInterest, 2)
                        myTotalPrincipal += myPrincipal
                        ' Rounding the balance after each row keeps it at two decimals, so the
                        ' next row's interest is computed from the same figure that was written.
                        myLoanAmount1 = Math.Round(Math.Round(myLoanAmount1, 2) - myPrincipal, 2)


                        If CheckBoxServiceFeeAmortize.Checked = True Then
                            myCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) " & _
                            "values(@idproject,@idloan,'" & a & "','" & Format(myForDate, "yyyy-MM-dd") & "','" & myAmort & "','" & _
                            myInterest & "','" & myPrincipal & "','" & myServiceFeeAmort & "','" & myLoanAmount1 & "')"
                            myCommand.ExecuteNonQuery()
                        Else
                            myCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) " & _
                            "values(@idproject,@idloan,'" & a & "','" & Format(myForDate, "yyyy-MM-dd") & "','" & myAmort & "','" & _
                            myInterest & "','" & myPrincipal & "','" & myLoanAmount1 & "')"
                            myCommand.ExecuteNonQuery()
                        End If


                    Else
                        ' FROM 1 TO LAST NUMBER OF PAYMENTS
                        If pDay15 = True Then

                            ' Semi-monthly dates alternate, and the first payment's own day is not
                            ' reused. With a first payment on 10 January and half days 15 and 30,
                            ' rows fall on 15 Jan, 30 Jan, 15 Feb, the last day of February, 15
                            ' Mar and so on.
                            Dim ResultDate As String = ""
                            ResultDate = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-" & FirstHalfDate_Str & "-" & Microsoft.VisualBasic.Year(myForDate).ToString
                            ' Only the first row keeps the current month. Every later first-half
                            ' row follows a second-half row, so it moves into the next month.
                            If mFirstLoop = False Then
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(ResultDate)
                                fDate = Date2.AddMonths(1)
                            Else
                                fDate = ToDateMdy(ResultDate)
                            End If

                            myForDate = fDate
                        Else

                            ' A first payment after the 15th starts on the second-half day of its
                            ' own month. The toggle then sends the next row to the first-half day
                            ' of the following month.
                            Dim ResultDate As String = ""
                            ResultDate = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Microsoft.VisualBasic.Year(myForDate).ToString
                            If IsDateMdy(ResultDate) Then
                                Dim ResultDate1 As String = ""
                                ResultDate1 = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-" & SecondHalfDate_Str & "-" & Microsoft.VisualBasic.Year(myForDate).ToString
                                fDate = ToDateMdy(ResultDate1)
                                myForDate = fDate
                            Else
                                Dim month1 As String = Microsoft.VisualBasic.Strings.Right("00" & Microsoft.VisualBasic.Month(myForDate).ToString, 2) & "-01" & "-" & Microsoft.VisualBasic.Year(myForDate).ToString
                                Dim Date2 As New Date
                                Date2 = ToDateMdy(month1)
                                Date2 = Date2.AddMonths(1)
                                Date2 = Date2.AddDays(-1)
                                myForDate = Date2
                            End If

                        End If

                        If myModePayment = "SEMI-MONTHLY" Then
                            ' Example: for 12,000 at 12%, the semi-monthly instalment is about
                            ' 533.09, and row 1 takes 60.00 interest and 473.09 principal.
                            myInterest = Math.Round(CDbl(myLoanAmount1) * (myInterestRate / 100) * (0.041666666666666664), 2)
                        Else
                            myInterest = Math.Round(CDbl(myLoanAmount1) * (myInterestRate2 / 100) * (0.08333333333333333), 2)
                        End If

                        myTotalInterest += myInterest
                        myPrincipal = Math.Round(myAmort - myInterest, 2)
                        myTotalPrincipal += myPrincipal
                        myLoanAmount1 = Math.Round(Math.Round(myLoanAmount1, 2) - myPrincipal, 2)

                        If CheckBoxServiceFeeAmortize.Checked = True Then
                            myCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, service, balance) " & _
                            "values(@idproject,@idloan,'" & a & "','" & Format(myForDate, "yyyy-MM-dd") & "','" & myAmort & "','" & _
                            myInterest & "','" & myPrincipal & "','" & myServiceFeeAmort & "','" & myLoanAmount1 & "')"
                            myCommand.ExecuteNonQuery()
                        Else
                            myCommand.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) " & _
                            "values(@idproject,@idloan,'" & a & "','" & Format(myForDate, "yyyy-MM-dd") & "','" & myAmort & "','" & _
                            myInterest & "','" & myPrincipal & "','" & myLoanAmount1 & "')"
                            myCommand.ExecuteNonQuery()
                        End If

                        ' The toggle runs only after non-final semi-monthly rows, because the
                        ' final row leaves the loop before reaching this point.
                        If pDay15 = True Then
                            pDay15 = False
                        Else
                            pDay15 = True
                        End If

                    End If
                End If
                If mFirstLoop = True Then
                    mFirstLoop = False
                End If
            Next

            ' The total shown is the amount passed in, without any add-on fee. Both amortization
            ' fields show the fixed instalment, not the final row's amount.
            TextBoxTotalLoanAmount.Text = FormatNumber(myLoanAmount, 2)
            TextBoxAmortization.Text = FormatNumber(myAmort, 2)
            TextBoxCurrentAmortization.Text = FormatNumber(myAmort, 2)
            ' The maturity date is the date of the last row written.
            DateTimePickerMaturityDate.Value = myForDate

            myTrans.Commit()
            myTrans = Nothing

            ' Pending edits on the bound loan row are saved after the schedule rows. The amort
            ' changes above are committed together first.
            Me.Validate()
            Me.myBindingSourceLoan.EndEdit()
            Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))

        Catch myerror As Exception
            ' A failure is reported. Uncommitted amort changes are rolled back.
            If myTrans IsNot Nothing Then
                myTrans.Rollback()
            End If
            ' None keeps a modally shown form open after the failure, so the user can retry.
            Me.DialogResult = Windows.Forms.DialogResult.None
            MsgBox(myerror.Message & "- Diminishing")
        Finally
            myCommand.Dispose()
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Equal-payment instalment for a monthly schedule: Pmt with the annual rate divided by 12,
    ''' over myTerms months, made positive because Pmt returns a negative payment for a positive
    ''' present value. For semi-monthly the monthly payment is simply halved and rounded, so myTerms
    ''' must still be in months.
    ''' </summary>
    Private Function CalcAmort(ByVal myLoanAmount As Double, ByVal myTerms As Double, ByVal myModePayment As String, ByVal myInterestRate As Double) As Double
        CalcAmort = 0
        Dim Pmt As Double

        Dim PV As Double = myLoanAmount
        Dim Rate As Double
        Dim NPer As Double = myTerms

        Rate = 0
        Pmt = 0
        Rate = myInterestRate / 12 / 100
        Pmt = System.Math.Abs(Microsoft.VisualBasic.Pmt(Rate, NPer, PV, 0, 0))
        If myModePayment = "SEMI-MONTHLY" Then
            Pmt = Math.Round(Pmt / 2, 2)
        End If

        CalcAmort = Pmt
    End Function

    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDiminishing.CheckedChanged
        ' Checking diminishing clears add-on, deducted-in-advance and straight, and makes the
        ' declining box available but unticked. Unchecking falls back to add-on and straight, and
        ' disables and clears declining.
        If Me.RadioButtonDiminishing.Checked = True Then
            Me.RadioButtonAddOn1.Checked = False
            Me.RadioButtonDeductedInAdvance1.Checked = False
            Me.CheckBoxDeclining.Checked = False
            Me.CheckBoxDeclining.Enabled = True
            Me.RadioButtonStraight.Checked = False
        Else
            Me.RadioButtonAddOn1.Checked = True
            Me.RadioButtonDeductedInAdvance1.Checked = False
            Me.RadioButtonStraight.Checked = True
            Me.CheckBoxDeclining.Checked = False
            Me.CheckBoxDeclining.Enabled = False
        End If
    End Sub

    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' Only administrators or users holding AddRight go on; anyone else leaves without any
        ' message.
        If gbAdminStatus = True Or AddRight = True Then
        Else
            Exit Sub
        End If

        ' The printing form is fed through its pass fields before it is shown: the loan, the
        ' client and a document date from GetServerDate.
        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        fPrintingLoanApplication.doc_date_pass = GetServerDate()

        Dim pForms As New ModuleStructures.PRINTING_PARAMETERS
        pForms = GetPrintingParameters("LOAN APPLICATION")

        fPrintingLoanApplication.printing_font_size_pass = pForms.printing_font_size
        fPrintingLoanApplication.printing_font_style_pass = pForms.printing_font

        ' A font size equal to its type's default value is treated as missing setup for "LOAN
        ' APPLICATION", so a prompt is shown instead of the dialog.
        If pForms.printing_font_size <> Nothing Then
            fPrintingLoanApplication.ShowDialog()
        Else
            MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Text)
        End If

    End Sub

End Class
