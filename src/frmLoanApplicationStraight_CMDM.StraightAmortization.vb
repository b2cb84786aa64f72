' Builds a straight-line repayment schedule for one loan and saves it to MySQL, all within one
' method of the loan application form. It reads amounts, rates, the payment count and dates from
' the form's controls, deletes the loan's existing schedule rows, then writes an opening row with
' the full balance followed by one row per payment, each with an evenly split principal, interest
' and service fee. Due dates advance according to ComboBoxModePayment, with month-end handling in
' the monthly and semi-monthly modes. The last payment absorbs rounding differences so the balance
' ends at zero, and the loan record then gets the totals and maturity date.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with the form's controls already filled. On success the schedule is committed, the
    ''' summary boxes and maturity picker are refreshed, and DialogResult is set to OK. On any
    ''' exception the transaction is rolled back and the message is shown.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim mySQLCmd As New MySqlCommand
        Dim PrincipalPayment As Double = 0.0
        Dim DueDate As Date
        Dim DateStart As Date
        Dim DayStart As Integer = 0
        Dim AddOn, Deducted As String
        Dim NoMonths As String
        Dim TotalLoanAmount, LoanAmount, TotalInterest, TotalInterestMonthly, InterestRate, ServiceFee, ServiceFeeMonthly, ServiceFeeRate As Double
        Dim Terms As Double
        Dim index As Integer
        Dim InterestPerMonth As Double
        Dim Amortization As Double
        Dim SemiMonthly As Boolean
        Dim DueFirstTime As Boolean
        Dim strAutoNo As String
        Dim DateMaturity As Date
        Dim DayToMonths, DayToMonthEnd As String
        Dim Months As Boolean

        Dim PrincipalMonthly As Double
        Dim Payments, PrincipalInitial, PrincipalAllowance As Double
        Dim ServiceFeeAmortize As Boolean

        Try
            Me.Cursor = Cursors.WaitCursor

            DateStart = DateTimePickerDateGranted.Value
            DueDate = DateTimePickerFirstPayment.Value
            ' The first payment's day of the month is kept so the monthly mode can return to it
            ' after a short month has clamped the date.
            DayStart = DueDate.Day

            ' START TRANSACTION and COMMIT are plain statements, so they only cover work that runs
            ' on this same connection. That is why every statement below reuses this one command
            ' object.
            mySQLCmd.Connection = myConn
            ' The removal and the new rows are one transaction; a failure below rolls it back.
            mySQLCmd.CommandText = "START TRANSACTION"
            mySQLCmd.ExecuteNonQuery()
            mySQLCmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            mySQLCmd.Parameters.Clear()
            mySQLCmd.Parameters.AddWithValue("@idloan", Loan_ID)
            mySQLCmd.Parameters.AddWithValue("@idproject", ProjectID)
            mySQLCmd.ExecuteNonQuery()

            ' Text box values are converted implicitly to Double. Empty or non-numeric text
            ' throws, and the Catch rolls back and reports it.
            LoanAmount = TextBoxLoanAmount.Text
            TotalLoanAmount = 0.0
            TotalInterest = 0.0
            PrincipalAllowance = 0.0
            ' Percent inputs become fractions here. For example, 2 in TextBoxServiceFeeRate gives
            ' a ServiceFeeRate of 0.02.
            InterestRate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            PrincipalInitial = 0.0
            AddOn = ""
            Deducted = ""
            ServiceFeeRate = TextBoxServiceFeeRate.Text / 100
            ServiceFee = 0.0
            ServiceFeeMonthly = 0.0

            TotalLoanAmount = TextBoxLoanAmount.Text
            Terms = TextBoxTerms.Text
            Payments = TextBoxNumberPayment.Text
            ServiceFeeAmortize = CheckBoxServiceFeeAmortize.Checked

            SemiMonthly = False
            InterestPerMonth = 0.0
            TotalInterestMonthly = 0.0
            Amortization = 0.0
            If RadioButtonAddOn1.Checked = True Then
                AddOn = "1"
                Deducted = "0"
            Else
                AddOn = "0"
                Deducted = "1"
            End If
            ' Each payment's principal is rounded to cents. The few cents lost or gained across
            ' all payments are corrected on the last row.
            PrincipalMonthly = Math.Round((LoanAmount / Payments), 2)
            ' The total interest from Compute_TotalInterest is spread evenly over the payments.
            TotalInterest = Compute_TotalInterest()
            TotalInterestMonthly = Math.Round((TotalInterest / Payments), 2)
            TotalLoanAmount = LoanAmount
            ' With add-on, the interest is added to the amount owed and collected in every
            ' payment. Otherwise no interest is scheduled, and the total owed is the loan amount
            ' plus any amortized service fee.
            If RadioButtonAddOn1.Checked = True Then
                TotalLoanAmount = LoanAmount + TotalInterest
            Else
                TotalInterestMonthly = 0.0
            End If

            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' The service fee is charged on the loan amount as entered, before interest is
                ' added, and is spread evenly over the payments.
                ServiceFeeMonthly = Math.Round(((LoanAmount * ServiceFeeRate) / Payments), 2)
                ServiceFee = Math.Round((LoanAmount * ServiceFeeRate), 2)
                TotalLoanAmount += ServiceFee
            Else
                ServiceFeeMonthly = 0
            End If

            ' From here LoanAmount is the running balance. It starts at the full amount owed and
            ' drops by each payment.
            LoanAmount = TotalLoanAmount

            'INSERT INITIAL
            mySQLCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            mySQLCmd.Parameters.Clear()
            mySQLCmd.Parameters.AddWithValue("@idproject", ProjectID)
            mySQLCmd.Parameters.AddWithValue("@idloan", Loan_ID)
            mySQLCmd.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            mySQLCmd.Parameters.AddWithValue("@balance", TotalLoanAmount)
            mySQLCmd.ExecuteNonQuery()

            DueFirstTime = False
            ' For semi-monthly mode, a first payment on day 1 to 15 means the next due date is the
            ' month end; a later first payment means the next is the 15th. The flag flips after
            ' every payment to alternate between the two.
            If DayStart <= 15 Then
                DueFirstTime = True
            End If
            DayToMonths = "15"
            DayToMonthEnd = "31"
            ' Months is True only until the first payment row is written.
            Months = True

            ' With zero payments the loop body never runs, so only the opening row is committed
            ' and the loan record is not updated.
            For index = 1 To Payments 'NO Of months
                ' The last payment takes a separate path that settles the remaining balance and
                ' updates the loan record.
                If index = Payments Then
                    ' A single payment keeps the first-payment date from the picker; otherwise the
                    ' date advances one period as in the regular path.
                    If Payments > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                DueDate = DueDate.AddDays(1)
                            Case "MONTHLY"

                                DueDate = DueDate.AddMonths(1)

                                ' Same month-end rule as the regular monthly path: use the
                                ' original day when this month has it, otherwise use the month's
                                ' last day.
                                NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayStart & "-" & Year(DueDate).ToString
                                If Not IsDateMdy(NoMonths) Then

                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & "01" & "-" & Year(DueDate).ToString
                                    DueDate = ToDateMdy(NoMonths)
                                    DueDate = DueDate.AddMonths(1)
                                    DueDate = DueDate.AddDays(-1)

                                Else
                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayStart & "-" & Year(DueDate).ToString
                                    DueDate = ToDateMdy(NoMonths)

                                End If

                            Case "WEEKLY"
                                DueDate = DueDate.AddDays(7)
                            ' Same alternation as the regular path. The 15th branch moves to the
                            ' 15th of the next month, and the month-end branch uses the 31st or,
                            ' where the month is shorter, the first of the next month minus one
                            ' day.
                            Case "SEMI-MONTHLY"
                                'Check if 15 || 30/31
                                If DueFirstTime = True Then
                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayToMonths & "-" & Year(DueDate).ToString
                                    DueDate = ToDateMdy(NoMonths)
                                    If Months = False Then
                                        DueDate = DueDate.AddMonths(1)
                                    End If
                                Else
                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayToMonthEnd & "-" & Year(DueDate).ToString
                                    If Not IsDateMdy(NoMonths) Then

                                        DayToMonthEnd = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & "01-" & Year(DueDate).ToString
                                        DueDate = ToDateMdy(DayToMonthEnd)
                                        If Months = False Then
                                            DueDate = DueDate.AddMonths(1)
                                        End If
                                        DueDate = DueDate.AddDays(-1)
                                    Else
                                        NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayToMonthEnd & "-" & Year(DueDate).ToString
                                        DueDate = ToDateMdy(NoMonths)

                                    End If
                                End If

                            Case "QUARTERLY"
                                DueDate = DueDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DueDate = DueDate.AddMonths(6)
                            Case "ANNUAL"
                                DueDate = DueDate.AddMonths(12)
                            Case "LUMPSUM"
                                DueDate = DueDate.AddDays(Terms)
                            Case Else
                        End Select
                    End If

                    If ServiceFeeAmortize = True Then
                        ' Principal becomes whatever is left after interest and fee, so the
                        ' balance lands on zero. Example: 10000 over 3 payments with 600 interest
                        ' gives 3333.33 principal and 200 interest. The balance goes 10600,
                        ' 7066.67, 3533.34, then the last principal is 3333.34 and the balance is
                        ' 0.
                        PrincipalMonthly = Math.Round(PrincipalMonthly - (PrincipalMonthly + TotalInterestMonthly + ServiceFeeMonthly - LoanAmount), 2)
                        LoanAmount = Math.Round(LoanAmount - PrincipalMonthly - TotalInterestMonthly - ServiceFeeMonthly, 2)
                        Amortization = Math.Round(PrincipalMonthly + TotalInterestMonthly + ServiceFeeMonthly, 2)
                    Else
                        ' Without an amortized fee, ServiceFeeMonthly is 0, so this is the same
                        ' settlement with the fee term left out.
                        PrincipalMonthly = Math.Round(PrincipalMonthly - (PrincipalMonthly + TotalInterestMonthly - LoanAmount), 2)
                        LoanAmount = Math.Round(LoanAmount - PrincipalMonthly - TotalInterestMonthly, 2)
                        Amortization = Math.Round(PrincipalMonthly + TotalInterestMonthly, 2)
                    End If


                    mySQLCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    mySQLCmd.Parameters.Clear()
                    mySQLCmd.Parameters.AddWithValue("@idproject", ProjectID)
                    mySQLCmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    mySQLCmd.Parameters.AddWithValue("@pay_order", index)
                    mySQLCmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                    mySQLCmd.Parameters.AddWithValue("@amount", Amortization)
                    mySQLCmd.Parameters.AddWithValue("@service", ServiceFeeMonthly)
                    mySQLCmd.Parameters.AddWithValue("@interest", TotalInterestMonthly)
                    mySQLCmd.Parameters.AddWithValue("@principal", PrincipalMonthly)
                    mySQLCmd.Parameters.AddWithValue("@balance", LoanAmount)
                    mySQLCmd.ExecuteNonQuery()

                    DateMaturity = DueDate
                    ' The loan stores the last row's principal and amortization, which include the
                    ' rounding correction, and the last due date as its maturity.
                    mySQLCmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                    mySQLCmd.Parameters.Clear()
                    mySQLCmd.Parameters.AddWithValue("@total_loan_amount", TotalLoanAmount)
                    mySQLCmd.Parameters.AddWithValue("@amortization", Amortization)
                    mySQLCmd.Parameters.AddWithValue("@principal", PrincipalMonthly)
                    mySQLCmd.Parameters.AddWithValue("@interest", TotalInterestMonthly)
                    mySQLCmd.Parameters.AddWithValue("@service_fee", ServiceFeeMonthly)
                    mySQLCmd.Parameters.AddWithValue("@maturity", Format(DateMaturity, "yyyy-MM-dd"))
                    mySQLCmd.Parameters.AddWithValue("@addon", AddOn)
                    mySQLCmd.Parameters.AddWithValue("@deducted", Deducted)
                    mySQLCmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    mySQLCmd.ExecuteNonQuery()

                    ' Exit For stops the loop here, so this branch runs only once.
                    Me.DialogResult = DialogResult.OK
                    Exit For
                Else
                    ' The first payment uses the date from DateTimePickerFirstPayment as entered;
                    ' only later payments advance it.
                    If index > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                DueDate = DueDate.AddDays(1)
                            Case "MONTHLY"

                                ' AddMonths clamps to the month's length, and rebuilding the date
                                ' from DayStart undoes that clamp. Example: a first payment on Jan
                                ' 31 gives Feb 29 (in 2024), since 02-31 is not a date. The next
                                ' step gives Mar 29, and the rebuilt 03-31 is valid, so the date
                                ' returns to Mar 31.
                                DueDate = DueDate.AddMonths(1)

                                ' The month is padded to two digits, 3 becoming 03. These
                                ' month-day-year strings are read month first whatever the
                                ' regional format.
                                NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayStart & "-" & Year(DueDate).ToString
                                ' When the original day does not exist in this month, the first of
                                ' the month plus one month minus one day gives the month's last
                                ' day.
                                If Not IsDateMdy(NoMonths) Then

                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & "01" & "-" & Year(DueDate).ToString
                                    DueDate = ToDateMdy(NoMonths)
                                    DueDate = DueDate.AddMonths(1)
                                    DueDate = DueDate.AddDays(-1)

                                Else
                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayStart & "-" & Year(DueDate).ToString
                                    DueDate = ToDateMdy(NoMonths)
                                End If
                            Case "WEEKLY"
                                DueDate = DueDate.AddDays(7)
                            ' Example: a first payment on the 10th of a month is followed by the
                            ' month end, the 15th of the next month, its month end, and so on.
                            Case "SEMI-MONTHLY"
                                'Check if 15 || 30/31

                                If DueFirstTime = True Then
                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayToMonths & "-" & Year(DueDate).ToString
                                    DueDate = ToDateMdy(NoMonths)
                                    ' By the second payment Months is already False, so the 15th
                                    ' is always taken in the following month.
                                    If Months = False Then
                                        DueDate = DueDate.AddMonths(1)
                                    End If
                                Else
                                    NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayToMonthEnd & "-" & Year(DueDate).ToString
                                    ' In months without a 31st, the last day is found by taking
                                    ' the first of the month, moving forward one month and
                                    ' stepping back one day.
                                    If Not IsDateMdy(NoMonths) Then

                                        strAutoNo = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & "01-" & Year(DueDate).ToString
                                        DueDate = ToDateMdy(strAutoNo)
                                        If Months = False Then
                                            DueDate = DueDate.AddMonths(1)
                                        End If
                                        DueDate = DueDate.AddDays(-1)
                                    Else
                                        NoMonths = Microsoft.VisualBasic.Right("00" + Month(DueDate).ToString, 2) & "-" & DayToMonthEnd & "-" & Year(DueDate).ToString
                                        DueDate = ToDateMdy(NoMonths)
                                    End If
                                End If
                            Case "QUARTERLY"
                                DueDate = DueDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                DueDate = DueDate.AddMonths(6)
                            Case "ANNUAL"
                                DueDate = DueDate.AddMonths(12)
                            Case "LUMPSUM"
                                DueDate = DueDate.AddDays(Terms)
                            Case Else
                        End Select
                    End If

                    ' Regular rows all carry the same rounded amounts; only the balance changes.
                    Amortization = Math.Round(PrincipalMonthly + TotalInterestMonthly + ServiceFeeMonthly, 2)
                    LoanAmount = Math.Round(LoanAmount - PrincipalMonthly - TotalInterestMonthly - ServiceFeeMonthly, 2)
                    mySQLCmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    mySQLCmd.Parameters.Clear()
                    mySQLCmd.Parameters.AddWithValue("@idproject", ProjectID)
                    mySQLCmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    mySQLCmd.Parameters.AddWithValue("@pay_order", index)
                    mySQLCmd.Parameters.AddWithValue("@date_payment", Format(DueDate, "yyyy-MM-dd"))
                    mySQLCmd.Parameters.AddWithValue("@amount", Amortization)
                    mySQLCmd.Parameters.AddWithValue("@service", ServiceFeeMonthly)
                    mySQLCmd.Parameters.AddWithValue("@interest", TotalInterestMonthly)
                    mySQLCmd.Parameters.AddWithValue("@principal", PrincipalMonthly)
                    mySQLCmd.Parameters.AddWithValue("@balance", LoanAmount)
                    mySQLCmd.ExecuteNonQuery()

                    ' This toggle drives the 15th/month-end alternation in semi-monthly mode.
                    If DueFirstTime = True Then
                        DueFirstTime = False
                    Else
                        DueFirstTime = True
                    End If
                    If Months = True Then
                        Months = False
                    End If
                End If


            Next

            ' Everything since START TRANSACTION becomes permanent here, including the earlier
            ' DELETE.
            mySQLCmd.CommandText = "COMMIT"
            mySQLCmd.Parameters.Clear()
            mySQLCmd.ExecuteNonQuery()
            ' FillData_Amortization is called only after COMMIT, so it runs once the schedule has
            ' been saved.
            FillData_Amortization()
            ' These boxes show the last row's figures, so any rounding correction appears in them.
            TextBoxAmortization.Text = FormatNumber(Amortization, 2, True, True)
            TextBoxPrincipal.Text = FormatNumber(PrincipalMonthly, 2, True, True)
            TextBoxInterest.Text = FormatNumber(TotalInterestMonthly, 2, True, True)
            TextBoxServiceFee.Text = FormatNumber(ServiceFeeMonthly, 2, True, True)
            TextBoxTotalLoanAmount.Text = FormatNumber(TotalLoanAmount, 2, True, True)
            ' After the loop, DueDate holds the last payment's date, which is the same date saved
            ' as the loan's maturity.
            DateTimePickerMaturityDate.Value = DueDate

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Me.Text)


        Catch ex As Exception
            ' Errors from ROLLBACK itself are swallowed so that the original exception message is
            ' the one shown.
            Try
                mySQLCmd.CommandText = "ROLLBACK"
                mySQLCmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)

        Finally
            ' This runs on both paths, freeing the command and restoring the cursor set at the
            ' start.
            mySQLCmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try


    End Sub


End Class
