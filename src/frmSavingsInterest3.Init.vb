' Computes savings interest for the open, posted account registers of one savings GL over a one-,
' three- or six-month period that starts with the picked month, and lists one result row per
' account in the grid. The constructor builds the shared command, adapter and tables. Load gives
' the command its connection, restores the last settings and fills the lists. ProcessInterest then
' loops over the accounts and calls the balance helpers for each one. All helpers share myCommand,
' myAdapter and myDataFunction, clearing parameters and the table before each query, so they must
' run one at a time. SelectDocument picks a journal voucher number and saves a transaction for it,
' using the transaction adapter that Load creates.
Imports MySql.Data.MySqlClient

''' <summary>
''' What the Savings Interest screen needs besides its computation and posting: the objects its
''' code works with, the lists it offers, the choice of the journal voucher to post in, and the
''' handlers of its buttons and fields (as on the adjustment generator screens).
''' </summary>
Partial Public Class frmSavingsInterest3

    ''' <summary>
    ''' Creates the shared query objects before Load runs; myCommand has no connection until Load
    ''' assigns one, so no helper can query from here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        myCommand = New MySqlCommand
        myAdapter = New MySqlDataAdapter
        myData = New DataTable
        myDataFunction = New DataTable
        myDataSetSavings = New dsSavingsInterest
        ' The grid starts bound through this BindingSource to the typed dataset's SavingsInterest
        ' table; ProcessInterest later binds dgvData straight to the dataset's first table.
        myBindingSourceSavings = New BindingSource(myDataSetSavings, "SavingsInterest")
        dgvData.DataSource = myBindingSourceSavings
        myDataSetTran = New DataSet
        myBindingSourceTran = New BindingSource
        ' One selection dialog is kept for the life of the form and shown again on each
        ' SelectDocument call.
        fSelectDocumentUnused = New frmSelectDocumentUnused2
    End Sub

    Private Sub frmSavingsInterest3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            ' Every helper below reuses this one command, so it is given the connection once here.
            myCommand.Connection = myConn
            ' The month picker shows only month and year; each period end is later recomputed as
            ' the last day of a month, so the picked day does not matter.
            .dtMonthEndDate.CustomFormat = "MMMM yyyy"
            .dtPostingDate.CustomFormat = "MMM dd, yyyy"

            ' Totals are cleared before the saved settings are put back on the screen.
            ResetValues()
            .txtInterestPerAnnum.Text = My.Settings.InterestPerAnnum
            .txtMinimumBalanceToCompute.Text = My.Settings.MinimumBalance
            .chkComputeDormant.Checked = My.Settings.ComputeDormant
            ' Any stored value other than "ADB" selects the lowest-balance option; ProcessInterest
            ' stores "LOW" for it.
            If My.Settings.TypeComputation = "ADB" Then
                .rbAverageDailyBalance.Checked = True
            Else
                .rbLowestBalance.Checked = True
            End If

            FillData_Accounts()
            FillData_SavingsDeposit()
            FillData_Expense()
            ' The saved combo positions are indexes, not ids. Val turns a non-numeric setting into
            ' 0, and an index at or past the item count is ignored, so a shorter list never raises
            ' an error. Example: a saved "5" with 3 items leaves the selection unchanged.
            If cboAccountRegister.Items.Count > Val(My.Settings.SavingsDeposit) Then
                cboAccountRegister.SelectedIndex = Val(My.Settings.SavingsDeposit)
            End If
            If cboInterestExpense.Items.Count > Val(My.Settings.InterestExpense) Then
                cboInterestExpense.SelectedIndex = Val(My.Settings.InterestExpense)
            End If

            ' The transaction adapter is created only here, so SelectDocument works only after the
            ' form has loaded; the timeout is 600 seconds.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTran.SelectCommand.CommandTimeout = 600
        End With
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ProcessInterest()
    End Sub

    ''' <summary>
    ''' The journal voucher the interest is posted in: an unused document number is chosen, and a
    ''' transaction (not posted yet) is saved for it on the posting date.
    ''' </summary>
    Private Sub SelectDocument()
        ' Any failure in choosing, saving or marking the document is shown as a message.
        Try
            Dim DocNumber As String = Nothing
            Dim DocNumberDisplay As String = Nothing
            ' The document type is looked up by its name on each call and passed to the dialog
            ' with a search value of "0".
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            ' Cancelling the dialog leaves lblDocNumber and the transaction tables unchanged.
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                DocNumber = fSelectDocumentUnused.iddoc_num_return
                DocNumberDisplay = fSelectDocumentUnused.doc_num_return
                lblDocNumber.Text = DocNumberDisplay

                ' FillData_Tran is called with the chosen number before the new row is added to
                ' myDataSetTran.Tables(0).
                FillData_Tran(DocNumber)

                Dim addrow As DataRow
                addrow = myDataSetTran.Tables(0).NewRow
                addrow("idproject") = ProjectID
                addrow("iddoc_num") = DocNumber
                addrow("idusers") = gsUserID
                addrow("iddoc_type") = DocType_ID
                ' The validated date is written back to the picker, so the date shown equals the
                ' date saved in doc_date.
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                addrow("doc_date") = dtPostingDate.Value
                addrow("cancelled") = False
                ' The transaction is saved neither posted nor cancelled.
                addrow("posted") = False
                addrow("date_created") = GetServerDate()
                addrow("update_tag") = False
                addrow("summary") = False
                addrow("reprint") = False
                myDataSetTran.Tables(0).Rows.Add(addrow)
                myBindingSourceTran.EndEdit()
                ' Update inserts the new row; GetLastID is read right after it, and its value goes
                ' into id and into the idtran of the table's first row. ResetValues clears id
                ' again on the next computation.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id
                ' The number is marked used only after the insert succeeds; if Update throws, the
                ' Catch runs and DocumentUsed is skipped.
                DocumentUsed(DocNumber)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ' Handlers as on the adjustment generator screens.
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Only one print window with this title is opened: if it is already among the MDI children
        ' it is brought forward and no new report is made.
        For Each dc As Form In MDIParent1.MdiChildren
            If dc.Text = "Savings Interest - Monthly Printing" Then
                dc.BringToFront()
                Exit Sub
            End If
        Next

        ' The report gets the computed dataset and the month as text, e.g. "March-2024".
        Dim frm As New frmReportSavingsInterest
        frm.dsSavingsComputed_pass = myDataSetSavings
        frm.computed_month_pass = Format(dtMonthEndDate.Value, "MMMM-yyyy")

        ' The report is told "ADB" or "LOWEST" according to the radio button.
        Dim computetype As String = ""
        If rbAverageDailyBalance.Checked = True Then
            computetype = "ADB"
        Else
            computetype = "LOWEST"
        End If
        frm.computation_type_pass = computetype
        frm.MdiParent = MDIParent1

        frm.Show()
        frm.Focus()
    End Sub

    Private Sub btnSelectDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub

    ' The computation as on the Savings Interest screen (frmSavingsInterestNew).
    ''' <summary>
    ''' Builds one result row per posted, open account in the chosen GL. Each row holds the current
    ''' balance, the average daily and lowest balances for the period, dormancy, and the interest on
    ''' both bases. Any exception ends the whole run, and RefreshTotals and grid binding are then
    ''' skipped.
    ''' </summary>
    Private Sub ProcessInterest()
        Try

            ' DefaultButton2 makes No the default, so pressing Enter cancels the run.
            If MsgBox("Continue processing the Savings Interest?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' After this point the Finally block calls EnableButtons whether the run ends normally
            ' or by an error.
            DisableButtons()

            'save settings
            With Me
                ' The settings are saved before any input is converted, so a value that later
                ' fails CDbl is still stored and shown again on the next load.
                My.MySettings.Default.InterestPerAnnum = .txtInterestPerAnnum.Text
                My.MySettings.Default.MinimumBalance = .txtMinimumBalanceToCompute.Text
                My.MySettings.Default.ComputeDormant = CStr(.chkComputeDormant.Checked)
                If .rbAverageDailyBalance.Checked = True Then
                    My.MySettings.Default.TypeComputation = "ADB"
                Else
                    My.MySettings.Default.TypeComputation = "LOW"
                End If
                ' Combo positions are stored only when the list has items; the stored value is
                ' SelectedIndex, which Load restores by position.
                If .cboAccountRegister.Items.Count > 0 Then
                    My.MySettings.Default.SavingsDeposit = CStr(.cboAccountRegister.SelectedIndex)
                End If
                If .cboInterestExpense.Items.Count > 0 Then
                    My.MySettings.Default.InterestExpense = CStr(.cboInterestExpense.SelectedIndex)
                End If
                My.MySettings.Default.Save()
            End With

            ' This clears the totals and the chosen document number, and resets id, so a voucher
            ' picked before this run has to be picked again.
            ResetValues()

            Dim PercentageRate As Double = 0

            ' The period rate is the annual rate times the period's share of a year. Example: 6
            ' per annum gives 0.005 monthly, 0.015 quarterly and 0.03 for six months. If no period
            ' button is checked, the rate stays 0, no branch below runs, the current balance stays
            ' 0 and no rows are added.
            If Me.RadioButtonMonthly.Checked = True Then PercentageRate = (CDbl(Me.txtInterestPerAnnum.Text) / 100) * (1 / 12)
            If Me.RadioButtonQuarterly.Checked = True Then PercentageRate = (CDbl(Me.txtInterestPerAnnum.Text) / 100) * (3 / 12)
            If Me.RadioButton6Month.Checked = True Then PercentageRate = (CDbl(Me.txtInterestPerAnnum.Text) / 100) * (6 / 12)

            '(1 month 0.08333333333333333)
            '(2 months   0.16666666666666666)
            '(3 months   0.25)
            '(4 months   0.3333333333333333)
            '(5 months  0.4166666666666667)
            '(6 months     0.5)
            '(7 months  0.5833333333333334)
            '(8 months   0.6666666666666666)
            '(9 months    0.75)
            '(10 months   0.8333333333333334)
            '(11 months   0.9166666666666666)
            '(12 months   1)


            Dim MinimumBalance As Double = 0
            ' CDbl throws on empty or non-numeric text; the outer Catch then shows the error and
            ' nothing is computed.
            MinimumBalance = CDbl(Me.txtMinimumBalanceToCompute.Text)

            Dim firstmonthEndDate As Date, secondmonthEndDate As Date, thirdmonthEndDate As Date, fourthmonthEndDate As Date, last_firstmonthEndDate As Date
            Dim fifthmonthEndDate As Date, sixthmonthEndDate As Date

            '3 month/Quarterly
            Dim temp_3rdmonth As Date
            ' Each end date comes from adding n months and then subtracting that date's day
            ' number, which lands on the last day of the month before. Example: with 15 Mar 2024
            ' picked, AddMonths(1) gives 15 Apr, and minus 15 days gives 31 Mar. AddMonths(2)
            ' gives 15 May, and minus 15 gives 30 Apr. With 31 Jan picked, AddMonths(1) gives 29
            ' Feb, and minus 29 gives 31 Jan. So firstmonthEndDate is always the end of the picked
            ' month.
            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(1)
            firstmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strFirstMonthEndDate As String = Format(firstmonthEndDate, "yyyy-MM-dd")

            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(2)
            secondmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strsecondmonthEndDate As String = Format(secondmonthEndDate, "yyyy-MM-dd")

            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(3)
            thirdmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strthirdmonthEndDate As String = Format(thirdmonthEndDate, "yyyy-MM-dd")

            '4th
            Dim temp_4thmonth As Date
            ' The fourth to sixth month ends follow the same rule and are read only by the
            ' six-month branch.
            temp_4thmonth = Me.dtMonthEndDate.Value.AddMonths(4)
            fourthmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_4thmonth), temp_4thmonth)
            Dim str4thmonthEndDate As String = Format(fourthmonthEndDate, "yyyy-MM-dd")
            '5th
            Dim temp_5thmonth As Date
            temp_5thmonth = Me.dtMonthEndDate.Value.AddMonths(5)
            fifthmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_5thmonth), temp_5thmonth)
            Dim str5thmonthEndDate As String = Format(fifthmonthEndDate, "yyyy-MM-dd")
            '6th
            Dim temp_6thmonth As Date
            temp_6thmonth = Me.dtMonthEndDate.Value.AddMonths(6)
            sixthmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_6thmonth), temp_6thmonth)
            Dim str6thmonthEndDate As String = Format(sixthmonthEndDate, "yyyy-MM-dd")

            '3 month/Quarterly
            temp_3rdmonth = Me.dtMonthEndDate.Value.AddMonths(3)
            ' This is the same date as thirdmonthEndDate and is passed as the quarter's end to the
            ' lowest-balance search.
            last_firstmonthEndDate = DateAdd("d", -1 * DatePart("d", temp_3rdmonth), temp_3rdmonth)
            Dim strLastFirstMonthEndDate As String = Format(last_firstmonthEndDate, "yyyy-MM-dd")


            '6 months
            Dim temp_6monthSTART As Date
            ' Likewise the same date as sixthmonthEndDate, the last day of the six-month period.
            temp_6monthSTART = Me.dtMonthEndDate.Value.AddMonths(6)
            Dim sixmonthstartDate As Date
            sixmonthstartDate = DateAdd("d", -1 * DatePart("d", temp_6monthSTART), temp_6monthSTART)
            Dim strsixmonthStartDate As String = Format(sixmonthstartDate, "yyyy-MM-dd")


            Dim idgl4Register As String = ""
            ' This GL id is written into each result row's idgl4 column, while the account query
            ' below filters on ComboBoxSavingsDeposit's value.
            idgl4Register = CStr(Me.cboAccountRegister.SelectedValue)

            Me.ProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor and the reset progress bar appear before the first
            ' query.
            System.Windows.Forms.Application.DoEvents()

            Dim whereClause As String = ""
            ' The clause only sets the row order: by client code or by account name.
            If Me.RadioButtonCode.Checked = True Then
                whereClause = "ORDER BY c.client_code"
            Else
                whereClause = "ORDER BY c.account_name"
            End If

            Dim strFirstMonthDepositDate As String = Nothing
            If Me.RadioButtonMonthly.Checked = True Then
                strFirstMonthDepositDate = strFirstMonthEndDate
            Else
                If Me.RadioButton6Month.Checked = True Then
                    strFirstMonthDepositDate = strsixmonthStartDate
                Else
                    If Me.RadioButtonQuarterly.Checked = True Then
                        strFirstMonthDepositDate = strLastFirstMonthEndDate
                    End If
                End If
            End If

            ' Lists the posted, not closed registers of the current project and the given savings
            ' GL; the GL's short name is shown when it is neither empty nor null, otherwise the
            ' full name.
            myCommand.CommandText = "" _
                & "SELECT a.idaccount_register, d.doc_num , c.idclient, c.client_code, c.account_name," _
                & "IF(g.short_name='' or isnull(g.short_name),g.gl4_name,g.short_name) as gl4_name, a.idgl4, a.closed " _
                & "FROM account_register a " _
                & "LEFT JOIN gl4 g on g.idgl4=a.idgl4 " _
                & "LEFT JOIN client c on c.idclient=a.idclient " _
                & "LEFT JOIN doc_num d on d.iddoc_num=a.iddoc_num " _
                & "WHERE a.posted='1' AND a.closed ='0' " _
                & "AND a.idproject =@idproject " _
                & "AND a.idgl4 =@idgl4 " _
                & whereClause
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idproject", ProjectID & "")
            ' Concatenating "" turns a Nothing value into an empty string.
            myCommand.Parameters.AddWithValue("@idgl4", Me.ComboBoxSavingsDeposit.SelectedValue & "")


            ' Earlier results are cleared first, so a run that stops part way leaves only the rows
            ' built so far.
            myDataSetSavings.Tables(0).Clear()
            myData.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myData)
            End With
            ' Parameters are cleared after each fill so the next query on the shared command
            ' starts from an empty list.
            myCommand.Parameters.Clear()

            With myData
                If .Rows.Count > 0 Then
                    Dim TotalCount As Integer = myData.Rows.Count
                    Dim ctr As Integer = 0
                    Dim account_register As String = ""
                    Dim idgl4 As String = ""

                    Dim CurrentBalance As Double = 0
                    Dim Average As Double = 0
                    Dim Lowest As Double = 0
                    Dim Dormant As Boolean = False
                    Dim InterestAverage As Double = 0
                    Dim InterestLowest As Double = 0
                    Dim rowNew As DataRow

                    For i As Integer = 0 To .Rows.Count - 1

                        CurrentBalance = 0
                        Average = 0
                        InterestAverage = 0
                        InterestLowest = 0
                        Lowest = 0

                        account_register = .Rows(i).Item("idaccount_register") & ""
                        idgl4 = .Rows(i).Item("idgl4") & ""

                        ' A row without an account register id gets no balances and no result row,
                        ' but it still counts for progress.
                        If account_register <> "" Then
                            If RadioButtonMonthly.Checked = True Then
                                ' For one month, the current balance, the average daily and lowest
                                ' balances, and dormancy are all taken as of the end of the picked
                                ' month.
                                CurrentBalance = Math.Round(GetAccountBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                Average = Math.Round(GetAverageDailyBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                Lowest = Math.Round(GetLowestBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                Dormant = CheckDormant(account_register, idgl4, strFirstMonthEndDate)
                            End If
                            If Me.RadioButtonQuarterly.Checked = True Then
                                ' The quarter's current balance is taken as of the third month
                                ' end.
                                CurrentBalance = Math.Round(GetAccountBalance(account_register, idgl4, strthirdmonthEndDate), 2)

                                Dim firstmonth As Double = 0, secondmonth As Double = 0, thirdmonth As Double = 0
                                ' Each month's sum of daily balances is rounded to cents. The
                                ' three sums are added, and the total is rounded to a whole number
                                ' before dividing; Math.Round sends a .5 to the even number.
                                firstmonth = Math.Round(GetTotalMonthlyBalance(account_register, idgl4, strFirstMonthEndDate), 2)
                                secondmonth = Math.Round(GetTotalMonthlyBalance(account_register, idgl4, strsecondmonthEndDate), 2)
                                thirdmonth = Math.Round(GetTotalMonthlyBalance(account_register, idgl4, strthirdmonthEndDate), 2)
                                firstmonth = firstmonth + secondmonth
                                firstmonth = firstmonth + thirdmonth
                                firstmonth = Math.Round(firstmonth)
                                Dim daysMonth1 As Integer = 0, daysMonth2 As Integer = 0, daysMonth3 As Integer = 0
                                ' The divisor is the number of days in the three months. Example:
                                ' Jan to Mar 2024 gives 31+29+31 = 91 days, and daily sums
                                ' totalling 910,000 give an average of 10,000.00. Year and Month
                                ' convert the yyyy-MM-dd text back to dates.
                                daysMonth1 = Date.DaysInMonth(Year(strFirstMonthEndDate), Month(strFirstMonthEndDate))
                                daysMonth2 = Date.DaysInMonth(Year(strsecondmonthEndDate), Month(strsecondmonthEndDate))
                                daysMonth3 = Date.DaysInMonth(Year(strthirdmonthEndDate), Month(strthirdmonthEndDate))
                                daysMonth1 = daysMonth1 + daysMonth2
                                daysMonth1 = daysMonth1 + daysMonth3

                                Average = Math.Round(firstmonth / daysMonth1, 2)

                                'Lowest
                                Lowest = Math.Round(GetLowestBalance_Quarterly(account_register, idgl4, strFirstMonthEndDate, strLastFirstMonthEndDate), 2)

                                Dormant = CheckDormant(account_register, idgl4, strthirdmonthEndDate)

                            End If
                            If RadioButton6Month.Checked = True Then
                                ' Same method as the quarter, over six months. Here the six
                                ' monthly sums are added without another rounding to cents and
                                ' then rounded to a whole number.
                                CurrentBalance = Math.Round(GetAccountBalance(account_register, idgl4, str6thmonthEndDate), 2)
                                Dim firstmonth As Double = 0
                                Dim secondmonth As Double = 0
                                Dim thirdmonth As Double = 0
                                Dim fourthmonth As Double = 0
                                Dim fifthmonth As Double = 0
                                Dim sixthmonth As Double = 0
                                firstmonth = GetTotalMonthlyBalance(account_register, idgl4, strFirstMonthEndDate)
                                secondmonth = GetTotalMonthlyBalance(account_register, idgl4, strsecondmonthEndDate)
                                thirdmonth = GetTotalMonthlyBalance(account_register, idgl4, strthirdmonthEndDate)
                                fourthmonth = GetTotalMonthlyBalance(account_register, idgl4, str4thmonthEndDate)
                                fifthmonth = GetTotalMonthlyBalance(account_register, idgl4, str5thmonthEndDate)
                                sixthmonth = GetTotalMonthlyBalance(account_register, idgl4, str6thmonthEndDate)
                                firstmonth = firstmonth + secondmonth
                                firstmonth = firstmonth + thirdmonth
                                firstmonth = firstmonth + fourthmonth
                                firstmonth = firstmonth + fifthmonth
                                firstmonth = firstmonth + sixthmonth

                                firstmonth = Math.Round(firstmonth)
                                Dim daysMonth1 As Integer = 0, daysMonth2 As Integer = 0, daysMonth3 As Integer = 0
                                Dim daysMonth4 As Integer = 0, daysMonth5 As Integer = 0, daysMonth6 As Integer = 0
                                ' Six month lengths are summed; e.g. Jan to Jun 2024 gives 182
                                ' days.
                                daysMonth1 = Date.DaysInMonth(Year(strFirstMonthEndDate), Month(strFirstMonthEndDate))
                                daysMonth2 = Date.DaysInMonth(Year(strsecondmonthEndDate), Month(strsecondmonthEndDate))
                                daysMonth3 = Date.DaysInMonth(Year(strthirdmonthEndDate), Month(strthirdmonthEndDate))
                                daysMonth4 = Date.DaysInMonth(Year(str4thmonthEndDate), Month(str4thmonthEndDate))
                                daysMonth5 = Date.DaysInMonth(Year(str5thmonthEndDate), Month(str5thmonthEndDate))
                                daysMonth6 = Date.DaysInMonth(Year(str6thmonthEndDate), Month(str6thmonthEndDate))

                                daysMonth1 = daysMonth1 + daysMonth2
                                daysMonth1 = daysMonth1 + daysMonth3
                                daysMonth1 = daysMonth1 + daysMonth4
                                daysMonth1 = daysMonth1 + daysMonth5
                                daysMonth1 = daysMonth1 + daysMonth6

                                Average = Math.Round(firstmonth / daysMonth1, 2)

                                'Lowest
                                Lowest = Math.Round(GetLowestBalance_Quarterly(account_register, idgl4, strFirstMonthEndDate, strsixmonthStartDate), 2)

                                Dormant = CheckDormant(account_register, idgl4, str6thmonthEndDate)

                            End If


                            'compute interest
                            If CurrentBalance > 0 Then
                                ' Only accounts with a positive current balance get a result row,
                                ' and each base is tested against MinimumBalance on its own.
                                ' Example: with a minimum of 1,000, an average of 1,200 and a
                                ' lowest of 800 at 0.015, the average earns 18.00 and the lowest
                                ' earns 0.
                                InterestAverage = 0
                                InterestLowest = 0

                                ' With the box checked, dormant accounts earn interest like the
                                ' rest. Unchecked, a dormant account keeps both interest amounts
                                ' at 0 but still gets a row.
                                If chkComputeDormant.Checked = True Then
                                    If Average >= MinimumBalance Then
                                        InterestAverage = Math.Round(PercentageRate * Average, 2)
                                    End If
                                    If Lowest >= MinimumBalance Then
                                        InterestLowest = Math.Round(PercentageRate * Lowest, 2)
                                    End If
                                Else
                                    If Dormant = False Then
                                        If Average >= MinimumBalance Then
                                            InterestAverage = Math.Round(PercentageRate * Average, 2)
                                        End If
                                        If Lowest >= MinimumBalance Then
                                            InterestLowest = Math.Round(PercentageRate * Lowest, 2)
                                        End If
                                    End If
                                End If

                                ' This is applied after the interest test, so it changes only the
                                ' stored average, not whether interest was earned.
                                If Average < 0 Then Average = 0

                                rowNew = myDataSetSavings.Tables(0).NewRow
                                rowNew.Item("closed_account") = .Rows(i).Item("closed")
                                rowNew.Item("doc_num") = .Rows(i).Item("doc_num") & ""
                                rowNew.Item("client_code") = .Rows(i).Item("client_code") & ""
                                rowNew.Item("account_name") = .Rows(i).Item("account_name") & ""
                                rowNew.Item("gl4_name") = .Rows(i).Item("gl4_name") & ""
                                rowNew.Item("current_balance") = CurrentBalance
                                rowNew.Item("average") = Average
                                rowNew.Item("lowest") = Lowest
                                rowNew.Item("dormant") = Dormant
                                rowNew.Item("interest_avg") = InterestAverage
                                rowNew.Item("interest_lowest") = InterestLowest
                                rowNew.Item("idgl4") = idgl4Register
                                rowNew.Item("idclient") = .Rows(i).Item("idclient") & ""
                                rowNew.Item("idaccount_register") = .Rows(i).Item("idaccount_register") & ""
                                myDataSetSavings.Tables(0).Rows.Add(rowNew)
                            End If

                        End If

                        ctr = ctr + 1
                        ' Progress is the share of rows done, as a whole percent; e.g. 3 of 8 is
                        ' 37.5, which CInt rounds to 38, shown as "38%".
                        Me.ProgressBar1.Value = CInt((ctr / TotalCount) * 100)
                        Me.lblProgress.Text = FormatPercent((Me.ProgressBar1.Value / 100), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        System.Windows.Forms.Application.DoEvents()

                    Next
                    ' With no accounts found this is skipped; the table was already cleared above.
                    dgvData.DataSource = myDataSetSavings.Tables(0)
                End If
            End With
            ' RefreshTotals runs only when no exception reached the Catch below.
            RefreshTotals()

        Catch ex As Exception
            ' Only errors not caught inside the helpers reach here, such as CDbl on the rate or
            ' minimum text. A helper error shows its own message, the helper returns what it had
            ' so far, and the loop goes on.
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        Finally
            Me.Cursor = Cursors.Default
            EnableButtons()
        End Try

    End Sub

    ''' <summary>
    ''' Called from Load and at the start of each computation.
    ''' </summary>
    Private Sub ResetValues()
        With Me
            .lblTotalSavingsCurrentBalance.Text = "0"
            .lblTotalAverage.Text = "0"
            .lblTotalInterestAverage.Text = "0"
            .lblTotalLowest.Text = "0"
            .lblTotalLowestInterest.Text = "0"
            .lblNumberItems.Text = "0"
            .lblDocNumber.Text = ""
            .lblMode.Visible = False
            .lblDormantItems.Text = "0"
            .lblADBItems.Text = "0"
            .lblLowestItems.Text = "0"
        End With
        ' id is cleared with the labels, so it holds a value only between SelectDocument and the
        ' next reset.
        id = ""
    End Sub

    ''' <summary>
    ''' Adds two sums of credits less debits for the account and GL, both from posted, uncancelled
    ''' transactions. The first is linked through forward_account and has no date limit; the second
    ''' is linked through trandet_account and runs up to the given date. When no rows match, SUM
    ''' returns NULL, which ToString turns into "", so that part adds 0. On error a message is shown
    ''' and the sum reached so far is returned.
    ''' </summary>
    Private Function GetAccountBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object) As Double
        Dim Balance As Double = 0
        Try
            Dim strBalance As String, strBalance_Last As String

            'Current balance
            'until present date

            myCommand.CommandText = "" _
                & "SELECT sum(td.credit)-sum(td.debit) as balance FROM trandet td " _
                & "LEFT JOIN tran t on t.idtran=td.idtran " _
                & "LEFT JOIN forward_account tl on tl.idtrandet=td.idtrandet " _
                & "WHERE tl.idaccount_register=@idaccount_register " _
                & "AND td.idgl4=@idgl4 " _
                & "AND t.posted='1' " _
                & "AND t.cancelled='0'"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")

            myDataFunction.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myDataFunction)
            End With
            myCommand.Parameters.Clear()

            With myDataFunction
                If .Rows.Count > 0 Then
                    ' ToString on a DBNull gives "", which the next test skips.
                    strBalance = .Rows(0).Item("balance").ToString & ""
                    If strBalance <> "" Then
                        Balance = CDbl(strBalance)
                    End If
                End If
            End With
            'add the previous months in year
            'first month

            myCommand.CommandText = "" _
                   & "SELECT (sum(td.credit)- sum(td.debit)) as balance FROM trandet td " _
                   & "LEFT JOIN tran t on t.idtran=td.idtran " _
                   & "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " _
                   & "WHERE tl.idaccount_register=@idaccount_register " _
                   & "AND td.idgl4=@idgl4 " _
                   & "AND t.posted='1' " _
                   & "AND t.cancelled='0' " _
                   & "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            ' Entries dated on the end date itself are included by the <= test.
            myCommand.Parameters.AddWithValue("@doc_date", FirstMonth_EndDate & "")

            myDataFunction.Clear()

            With myAdapter
                .SelectCommand = myCommand
                .Fill(myDataFunction)
            End With
            myCommand.Parameters.Clear()

            With myDataFunction
                If .Rows.Count > 0 Then
                    strBalance_Last = .Rows(0).Item("balance").ToString & ""
                    If strBalance_Last <> "" Then
                        Balance = Balance + CDbl(strBalance_Last)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        GetAccountBalance = Balance

    End Function

    ''' <summary>
    ''' An account is dormant when it has no posted transaction lines for the account and GL in the
    ''' month and year of the given date; a single line that month makes it active. The day of the
    ''' date plays no part. On error a message is shown and False is returned.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Boolean
        Dim isDormant As Boolean = False
        Try
            Dim debit As Integer = 0
            Dim NumberDays As Integer = 0
            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND month(t.doc_date) =@month " & _
            "AND year(t.doc_date) =@year " & _
            "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count <= 0 Then
                    isDormant = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Return isDormant
    End Function

    ''' <summary>
    ''' Sum of the account's end-of-day balances over the month of FirstMonth_EndDate: the balance
    ''' at the end of the previous month, moved by each day's credits less debits. Divided by the
    ''' days of the period it gives the average daily balance (as GetAverageDailyBalance does for one
    ''' month).
    ''' </summary>
    Private Function GetTotalMonthlyBalance(ByVal idaccount_register As Object, ByVal idgl4 As Object, ByVal FirstMonth_EndDate As Object) As Double
        Dim TotalDaysBalance As Double = 0
        Try
            Dim TotalDays As Integer = Date.DaysInMonth(Year(FirstMonth_EndDate), Month(FirstMonth_EndDate))
            ' previousDate is the last day of the previous month; e.g. 2024-03-31 minus 31 days
            ' gives 2024-02-29. The opening balance counts every posted, uncancelled entry up to
            ' that day.
            Dim previousDate As Date = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Dim daily_balance As Double = 0

            myCommand.CommandText = "" _
                   & "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " _
                   & "LEFT JOIN tran t on t.idtran=td.idtran " _
                   & "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " _
                   & "WHERE tl.idaccount_register=@idaccount_register " _
                   & "AND td.idgl4=@idgl4 " _
                   & "AND t.posted='1' " _
                   & "AND t.cancelled='0' " _
                   & "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            myCommand.Parameters.AddWithValue("@doc_date", Format(previousDate, "yyyy-MM-dd"))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myCommand.Parameters.Clear()
            ' If nothing matches, or the sum is null, the opening balance stays 0.
            If myDataFunction.Rows.Count > 0 AndAlso Not IsDBNull(myDataFunction.Rows(0).Item("balance")) Then
                daily_balance = CDbl(myDataFunction.Rows(0).Item("balance"))
            End If

            ' Each day's credits less debits of the month.
            Dim movement(TotalDays) As Double
            ' The array has TotalDays+1 slots, so day numbers index it directly from 1. A day with
            ' no entries keeps 0, so the balance carries over unchanged.
            myCommand.CommandText = "" _
                  & "SELECT day(t.doc_date) as doc_day, sum(td.credit) - sum(td.debit) as movement FROM trandet td " _
                  & "LEFT JOIN tran t on t.idtran=td.idtran " _
                  & "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " _
                  & "WHERE tl.idaccount_register=@idaccount_register " _
                  & "AND td.idgl4=@idgl4 " _
                  & "AND t.posted='1' " _
                  & "AND t.cancelled='0' " _
                  & "AND month(t.doc_date) =@doc_month " _
                  & "AND year(t.doc_date) =@doc_year " _
                  & "GROUP BY day(t.doc_date)"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            myCommand.Parameters.AddWithValue("@doc_month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@doc_year", Year(FirstMonth_EndDate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myCommand.Parameters.Clear()
            For Each r As DataRow In myDataFunction.Rows
                ' Rows with a null day or a null movement are skipped.
                If Not IsDBNull(r.Item("doc_day")) AndAlso Not IsDBNull(r.Item("movement")) Then
                    movement(CInt(r.Item("doc_day"))) += CDbl(r.Item("movement"))
                End If
            Next

            ' Example: an opening balance of 1,000 and a 500 deposit on day 10 of a 31-day month
            ' give 9 days at 1,000 and 22 days at 1,500, a total of 42,000; divided by 31 that is
            ' about 1,354.84.
            For d As Integer = 1 To TotalDays
                ' The running balance is rounded to cents each day before it is added to the
                ' total.
                daily_balance = Math.Round(daily_balance + movement(d), 2)
                TotalDaysBalance = TotalDaysBalance + daily_balance
            Next
            TotalDaysBalance = Math.Round(TotalDaysBalance, 2)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
        Return TotalDaysBalance
    End Function

    ''' <summary>
    ''' Finds the lowest running balance from the start of the first month through the end of the
    ''' month of Quarterly_EndDate, starting from the balance at the end of the month before. Months
    ''' are compared as year*12+month, so a range across a year end works; e.g. Nov 2024 to Jan 2025
    ''' is 24299 to 24301.
    ''' </summary>
    Private Function GetLowestBalance_Quarterly(ByVal idaccount_register, ByVal idgl4, ByVal FirstMonth_EndDate, ByVal Quarterly_EndDate) As Double
        GetLowestBalance_Quarterly = 0.0
        Try
            Dim Daily_Balance As Double = 0
            Dim dFirst_Month_Start_Date As Date
            Dim Lowest_Balance As Double = 0
            Dim Out_FirstMonthEndDate As String = ""
            Dim PreviousMonth_EndDate As String
            ' E.g. "2024-01-31" gives 2023-12-31, the date of the opening balance.
            dFirst_Month_Start_Date = DateAdd("d", -1 * DatePart("d", FirstMonth_EndDate), FirstMonth_EndDate)
            Out_FirstMonthEndDate = Format(dFirst_Month_Start_Date, "yyyy-MM-dd")
            'Get Previous Month End Date and Balance
            myCommand.CommandText = "SELECT sum(td.credit)- sum(td.debit) as balance FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND t.doc_date <= @doc_date "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@doc_date", Out_FirstMonthEndDate)
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            With myDataFunction
                If .Rows.Count > 0 Then
                    PreviousMonth_EndDate = .Rows(0).Item("balance").ToString & ""
                    If PreviousMonth_EndDate <> "" Then
                        ' The balance text is added to the function's result, which VB converts to
                        ' a number.
                        GetLowestBalance_Quarterly = GetLowestBalance_Quarterly + PreviousMonth_EndDate
                    End If
                End If
            End With
            'if no beginning balance, exit calculation
            If GetLowestBalance_Quarterly <= 0 Then
                ' A zero or negative opening balance returns 0 at once, without reading the
                ' period's entries.
                GetLowestBalance_Quarterly = 0
                Exit Function
            End If
            ' The lowest can only fall from the opening balance; with no entries in the period,
            ' the opening balance is returned.
            Lowest_Balance = GetLowestBalance_Quarterly
            Daily_Balance = GetLowestBalance_Quarterly
            'Get Regular Transactions per day
            myCommand.CommandText = "SELECT td.credit, td.debit FROM trandet td " & _
            "LEFT JOIN tran t on t.idtran=td.idtran " & _
            "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet " & _
            "WHERE tl.idaccount_register=@idaccount_register " & _
            "AND td.idgl4=@idgl4 " & _
            "AND t.posted='1' " & _
            "AND (year(t.doc_date)*12+month(t.doc_date)) >=(@start_year*12+@start_month) " & _
            "AND (year(t.doc_date)*12+month(t.doc_date)) <=(@end_year*12+@end_month) " & _
            "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand.Parameters.AddWithValue("@start_month", Month(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@start_year", Year(FirstMonth_EndDate))
            myCommand.Parameters.AddWithValue("@end_month", Month(Quarterly_EndDate))
            myCommand.Parameters.AddWithValue("@end_year", Year(Quarterly_EndDate))
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)

            With myDataFunction
                If .Rows.Count > 0 Then
                    Dim debit, credit As Double
                    debit = 0
                    credit = 0
                    Dim isFirstRound As Boolean = True
                    ' Entries are taken in date and last_update order, and each one moves the
                    ' running balance; a running balance below zero never becomes the lowest.
                    ' Example: from an opening 5,000, a 2,000 withdrawal and a 1,000 deposit give
                    ' running balances of 3,000 and 4,000, so 3,000 is returned. A withdrawal that
                    ' brought the balance to -200 would be passed over.
                    For i As Integer = 0 To .Rows.Count - 1
                        ' CDbl on the text throws for a null amount; the Catch then shows a
                        ' message, and the function returns the opening balance it already holds.
                        debit = CDbl(.Rows(i).Item("debit").ToString)
                        credit = CDbl(.Rows(i).Item("credit").ToString)
                        Daily_Balance = Daily_Balance + (credit - debit)

                        ' isFirstRound becomes False at the first non-negative balance; the same
                        ' rule applies before and after.
                        If isFirstRound Then
                            If Daily_Balance < 0 Then
                                'Continue To Next Transaction we just want to total positive amount
                            Else
                                If Lowest_Balance > Daily_Balance Then
                                    Lowest_Balance = Daily_Balance
                                End If
                                isFirstRound = False
                            End If

                        Else
                            If Daily_Balance < 0 Then
                                'Continue To Next Transaction we just want to total positive amount
                            Else
                                If Lowest_Balance > Daily_Balance Then
                                    Lowest_Balance = Daily_Balance
                                End If
                            End If

                        End If
                    Next
                    GetLowestBalance_Quarterly = Lowest_Balance
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function


End Class
