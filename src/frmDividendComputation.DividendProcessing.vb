' Computes each client's dividend for the transaction loaded on this form and saves the detail
' rows. Both routines follow the same order inside one database transaction on myConn. They delete
' the stored details for the dividend and clear the local detail table. Then they take each
' client's month-end balances for the chosen number of months and average them. The dividend
' factor is the allocated income divided by the sum of the included averages, and each row's
' dividend is its average times that factor. Finally they write the detail and transaction tables
' and commit. Process_Dividend looks up clients and account registers one call at a time, while
' Process_Dividend_2 gets client, register and reference rows from the proc_dividend stored
' procedure.
Partial Public Class frmDividendComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes all dividend details for the current transaction from client balances held in one
    ''' or two account registers chosen on the form.
    ''' </summary>
    Private Sub Process_Dividend()

        ' These returns come before the Try, so the Finally block does not run and no buttons or
        ' posting state are touched when nothing is processed.
        If CheckBoxPosted.Checked = True Then Return
        If IDTran = 0 Then Return

        Dim sqlcmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Starts as Nothing so the Finally block can tell whether a transaction was ever begun,
        ' for example when the user answers No.
        Dim trans As MySql.Data.MySqlClient.MySqlTransaction = Nothing

        Try

            '-ensure to disable the posting process
            Disable_Parameters()
            Disable_Posting()

            '-compute for the totals
            Dim ID_Account_Register As String = ""
            Dim TotalAverage As Double = 0
            Dim Allocated_Income As Double = 0

            Dim dividendFactor As Decimal = 0

            ' This Return is inside the Try, so the Finally block still runs: it restores buttons
            ' and the cursor, leaves the parameters disabled and enables posting again.
            If MsgBox("Continue processing the dividend?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Return
            ' The start time comes from the server rather than the local clock, so the duration
            ' shown at the end uses one clock at both ends.
            Dim serverdate1 As DateTime = GetServerDate()

            DisableButtons()

            ' The dividend id is read from the first row of the transaction table, so that table
            ' must already hold the loaded transaction.
            Dim id_dividend As String = myDataSetTran.Tables(0).Rows(0)("iddividend")

            '-delete all dividend details and get ready to proccess
            trans = myConn.BeginTransaction()
            Delete_Dividend_Details(id_dividend)

            ' The delete is committed only with the saves at the end; if any later step throws,
            ' the Catch reports it and the delete is rolled back, so the stored details stay.
            If myDataSetDividend.Tables(0).Rows.Count > 0 Then
                ' Rows.Clear removes the rows outright instead of marking them deleted, so the
                ' later adapter Update only inserts new rows; the stored rows are removed by
                ' Delete_Dividend_Details.
                myDataSetDividend.Tables(0).Rows.Clear()
            End If


            ID_Account_Register = cboAccountRegister.SelectedValue

            ' The factor is reset first so the textbox shows 0 when no client qualifies and the
            ' factor step never runs.
            TextBoxDividendFactor.Text = "0"
            Dim sumOf_Account_Register As Double = 0

            Dim DateA As String = Format(dtMonthEndDate.Value, "yyyy-MM-dd")

            ProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Slots 1 to 12 hold the formatted LastDayOfMonth result for twelve consecutive
            ' months, and slot 0 is unused. Slot 1 is the picker's own month and slot i is i-1
            ' months later, so the headers wrap across the year end.
            Dim arrayDate(12) As String
            arrayDate(1) = Format(LastDayOfMonth(dtMonthEndDate.Value), "yyyy-MM-dd")
            ' ArrayMonthName is form-level state, so the month headers it holds stay available to
            ' other code on the form after this routine ends.
            ArrayMonthName(1) = dtMonthEndDate.Value.ToString("MMM").ToUpper
            For i As Integer = 2 To 12
                arrayDate(i) = Format(LastDayOfMonth(dtMonthEndDate.Value.AddMonths(i - 1)), "yyyy-MM-dd")
                ArrayMonthName(i) = dtMonthEndDate.Value.AddMonths(i - 1).ToString("MMM").ToUpper
            Next

            dgvData.Columns("mon1").HeaderText = ArrayMonthName(1)
            dgvData.Columns("mon2").HeaderText = ArrayMonthName(2)
            dgvData.Columns("mon3").HeaderText = ArrayMonthName(3)
            dgvData.Columns("mon4").HeaderText = ArrayMonthName(4)
            dgvData.Columns("mon5").HeaderText = ArrayMonthName(5)
            dgvData.Columns("mon6").HeaderText = ArrayMonthName(6)

            dgvData.Columns("mon7").HeaderText = ArrayMonthName(7)
            dgvData.Columns("mon8").HeaderText = ArrayMonthName(8)
            dgvData.Columns("mon9").HeaderText = ArrayMonthName(9)
            dgvData.Columns("mon10").HeaderText = ArrayMonthName(10)
            dgvData.Columns("mon11").HeaderText = ArrayMonthName(11)
            dgvData.Columns("mon12").HeaderText = ArrayMonthName(12)

            ' Only one of two fixed ORDER BY literals is added to the SQL, so no user text reaches
            ' the query string.
            Dim sortBY As String = ""
            If RadioButtonCode.Checked = True Then
                sortBY = "ORDER BY c.client_code"
            Else
                sortBY = "ORDER BY c.account_name"
            End If



            Dim numMonth As Integer

            '-get the clients and process
            lblProgress1.Text = ""
            sqlcmd.Connection = myConn
            ' Fill appends to existing rows, so the client set is cleared first to keep a repeated
            ' run from listing clients twice.
            myDataSetClient.Clear()
            sqlcmd.CommandText = "SELECT c.idclient ,c.client_code, c.account_name FROM client c WHERE idproject=@idproject " & sortBY
            sqlcmd.Parameters.AddWithValue("@idproject", ProjectID)
            myAdapterClient.SelectCommand = sqlcmd
            myAdapterClient.Fill(myDataSetClient)

            myDataSetDividend.Tables(0).Rows.Clear()
            myData.Clear()

            With myDataSetClient

                Dim myRow As DataRow

                If .Rows.Count > 0 Then

                    lblProgress1.Text = "Processing average share..."
                    Application.DoEvents()

                    Dim countRow As Integer = 0
                    Dim totalRow As Integer = .Rows.Count


                    '-get common stuff
                    Dim balance(12) As Double

                    ' The arrays have indexes up to 12, so the month count must stay between 1 and
                    ' 12. A count of 0 skips every balance loop, no row is added and no division
                    ' by zero occurs.
                    numMonth = NumericUpDownNumberMonths.Value

                    For i As Integer = 0 To .Rows.Count - 1
                        Dim idclient As String

                        Dim compute As Boolean = False

                        idclient = .Rows(i)("idclient")
                        ID_Account_Register = cboAccountRegister.SelectedValue

                        '-get account register
                        Dim myData_AR As New ACCOUNT_REGISTER_ITEMS
                        myData_AR = Get_AccountRegister(idclient, ID_Account_Register)
                        ' Clears all 13 slots so balances from the previous client never carry
                        ' into this one.
                        Array.Clear(balance, 0, 13)
                        If Not myData_AR.idaccount_register Is Nothing Then
                            ' A client qualifies only if at least one month has a positive
                            ' balance. A client whose balances are all zero or negative gets no
                            ' detail row and adds nothing to the total.
                            For ctr As Integer = 1 To numMonth
                                balance(ctr) = Math.Round(Get_Client_Account_Balance_PerDate(myData_AR.idaccount_register, arrayDate(ctr)), 2)
                                If balance(ctr) > 0 Then
                                    compute = True
                                End If
                            Next
                        End If

                        ' With the second register enabled, its balances are added month by month
                        ' into the same slots. A positive combined month also marks the client for
                        ' computation.
                        If CheckBoxShare2.Checked = True Then
                            ID_Account_Register = cboAccountRegister2.SelectedValue

                            '-get account register 2
                            Dim myData_AR2 As New ACCOUNT_REGISTER_ITEMS
                            myData_AR2 = Get_AccountRegister(idclient, ID_Account_Register)
                            If Not myData_AR2.idaccount_register Is Nothing Then
                                For ctr As Integer = 1 To numMonth
                                    balance(ctr) += Math.Round(Get_Client_Account_Balance_PerDate(myData_AR2.idaccount_register, arrayDate(ctr)), 2)
                                    If balance(ctr) > 0 Then
                                        compute = True
                                    End If
                                Next
                            End If
                        End If

                        If compute = True Then
                            Dim average_share As Double = 0

                            average_share = 0
                            For ctr As Integer = 1 To numMonth
                                average_share += balance(ctr)
                            Next
                            ' Example: with 3 months and balances 100.00, 200.00 and 0.00, the sum
                            ' is 300.00 and the average share is 100.00. Math.Round on a Double
                            ' rounds midpoints to the even digit.
                            average_share = Math.Round(average_share / numMonth, 2)

                            '-end get average per month

                            Dim closed As Boolean = False
                            '-check members if closed
                            If Get_Client_Closed(idclient) = True Then
                                'write then dont process
                                closed = True
                            End If

                            ' Every qualifying client gets a row, even a closed one. This keeps
                            ' closed members visible in the grid with the closed flag set.
                            myRow = myDataSetDividend.Tables(0).NewRow

                            myRow("iddividend") = IDTran
                            myRow("idgl4") = ID_Account_Register
                            myRow("idclient") = idclient
                            ' This path has no register id per row, so 0 is stored.
                            ' Process_Dividend_2 stores the id it gets back from the procedure.
                            myRow("idaccount_register") = 0
                            myRow("excluded") = False
                            myRow("average") = average_share
                            ' An excluded closed client keeps its monthly balances but has its
                            ' average forced to 0, so its dividend stays 0.
                            If CheckBoxExcludeclosed.Checked = True Then
                                If closed = True Then
                                    myRow("excluded") = True
                                    myRow("average") = 0
                                End If
                            End If


                            myRow("closed") = closed
                            myRow("dlq") = False
                            myRow("dividend") = 0
                            myRow("patref") = 0
                            myRow("doc_num") = " "

                            myRow("client_code") = .Rows(i)("client_code") & ""
                            myRow("account_name") = .Rows(i)("account_name") & ""
                            myRow("short_name") = " "
                            myRow("mon1") = balance(1)
                            myRow("mon2") = balance(2)
                            myRow("mon3") = balance(3)
                            myRow("mon4") = balance(4)
                            myRow("mon5") = balance(5)
                            myRow("mon6") = balance(6)
                            myRow("mon7") = balance(7)
                            myRow("mon8") = balance(8)
                            myRow("mon9") = balance(9)
                            myRow("mon10") = balance(10)
                            myRow("mon11") = balance(11)
                            myRow("mon12") = balance(12)

                            myDataSetDividend.Tables(0).Rows.Add(myRow)

                            ' The total counts every qualifying client unless closed clients are
                            ' excluded, in which case closed clients are left out. This matches
                            ' the zero average written into their rows.
                            If CheckBoxExcludeclosed.Checked = True Then
                                If closed = False Then
                                    TotalAverage += average_share
                                End If
                            Else
                                TotalAverage += average_share
                            End If


                        End If

                        '--progress count
                        countRow += 1
                        ' Example: after 1 of 3 clients the value is 33.33, which becomes 33 when
                        ' stored in the Integer property. The label then reads 33%.
                        ProgressBar1.Value = (countRow / totalRow) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0)
                        Application.DoEvents()

                    Next

                    ' Empty or non-numeric text makes CDbl throw; the Catch reports it and the
                    ' delete of the stored details is rolled back.
                    Allocated_Income = Math.Round(CDbl(TextBoxAllocatedIncome.Text), 2)

                    ' Example: 10,000.00 allocated over a total average of 250,000.00 gives a
                    ' factor of 0.04, rounded to 8 decimals. If the total is 0 the factor stays 0
                    ' and every dividend is 0.
                    If TotalAverage > 0 Then
                        dividendFactor = Math.Round(Allocated_Income / TotalAverage, 8)
                    End If
                    ' The Decimal factor is shown through implicit conversion to text, so the
                    ' textbox shows the exact factor used below.
                    TextBoxDividendFactor.Text = dividendFactor

                End If
            End With


            '--process dividend
            With myDataSetDividend.Tables(0)

                If .Rows.Count > 0 Then

                    lblProgress1.Text = "Processing dividends..."
                    Application.DoEvents()

                    Dim countRow As Integer = 0
                    Dim totalRow As Integer = .Rows.Count
                    Dim total_amount As Double = 0

                    For i As Integer = 0 To .Rows.Count - 1

                        '--check if closed then skip it
                        Dim closed As Boolean = False

                        ' When closed clients are excluded their rows are skipped, which leaves
                        ' the dividend at the 0 written when the row was built. The progress count
                        ' still advances after the label.
                        closed = .Rows(i)("closed")
                        If CheckBoxExcludeclosed.Checked = True Then
                            If closed = True Then
                                '-skip
                                GoTo skipnext
                            End If
                        End If

                        Dim average As Double = Math.Round(.Rows(i)("average"), 2)
                        ' Example: an average of 1,234.56 times a factor of 0.04 is 49.3824,
                        ' stored as 49.38. The rounded dividends may not add up exactly to the
                        ' allocated income.
                        Dim dividend As Double = Math.Round(average * dividendFactor, 2)
                        .Rows(i)("dividend") = dividend

                        total_amount += dividend

skipnext:
                        '--progress count
                        countRow += 1
                        ProgressBar1.Value = (countRow / totalRow) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0)
                        Application.DoEvents()

                    Next
                End If
            End With

            lblProgress1.Text = "Saving dividends..."
            Application.DoEvents()

            ' Validate and EndEdit push pending edits from bound controls into the tables, so the
            ' adapters see the final values.
            Me.Validate()

            myBindingSourceDividend.EndEdit()
            ' All dividend rows were just added, so this Update issues inserts only. The
            ' transaction table is saved next so the detail and header changes commit together.
            myAdapterDividend.Update(myDataSetDividend.Tables(0))

            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            ' Nothing is made permanent until this point, including the earlier delete. Any
            ' exception before it leaves the stored details as they were.
            trans.Commit()

            ' The elapsed time is the difference between two server readings, shown as a TimeSpan
            ' in hours, minutes and seconds.
            Dim serverdate2 As DateTime = GetServerDate()
            Dim serverdate3 As TimeSpan
            serverdate3 = serverdate2.Subtract(serverdate1)
            lblProgress1.Text = "Duration =" & serverdate3.ToString

            ' Totals are refreshed only after a successful commit.
            RefreshTotals()

        Catch ex As Exception
            ' Every failure, including a bad income value or a failed save, ends here as a message
            ' box and not as an unhandled exception.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Disposing a transaction that was not committed rolls it back.
            If trans IsNot Nothing Then trans.Dispose()
            ' Disposing the command here covers both the normal path and the failure path.
            sqlcmd.Dispose()
            Me.Cursor = Cursors.Default
            EnableButtons()

            ' Parameters stay locked and posting is re-enabled whatever the outcome, including a
            ' user cancel.
            Disable_Parameters()

            Enable_Posting()
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same flow as Process_Dividend, but client and register data come from the
    ''' proc_dividend stored procedure. Each row's balance is then fetched through
    ''' GetAccountBalance_Proc.
    ''' </summary>
    Private Sub Process_Dividend_2()

        If CheckBoxPosted.Checked = True Then Return
        If IDTran = 0 Then Return

        Dim sqlcmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim trans As MySql.Data.MySqlClient.MySqlTransaction = Nothing

        Try

            '-ensure to disable the posting process
            Disable_Parameters()
            Disable_Posting()

            '-compute for the totals
            Dim ID_Account_Register As String = ""
            Dim TotalAverage As Double = 0
            Dim Allocated_Income As Double = 0
            ' Decimal keeps the factor exact at 8 places once it is stored and shown.
            Dim dividendFactor As Decimal = 0

            If MsgBox("Continue processing the dividend?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Return
            Dim serverdate1 As DateTime = GetServerDate()

            DisableButtons()

            Dim id_dividend As String = myDataSetTran.Tables(0).Rows(0)("iddividend")

            '-delete all dividend details and get ready to proccess
            trans = myConn.BeginTransaction()
            Delete_Dividend_Details(id_dividend)

            If myDataSetDividend.Tables(0).Rows.Count > 0 Then
                myDataSetDividend.Tables(0).Rows.Clear()
            End If

            ' Only the first register combo is read here. Its value is passed to the procedure as
            ' @IDGL4, and no second register is combined in this routine.
            ID_Account_Register = cboAccountRegister.SelectedValue

            TextBoxDividendFactor.Text = "0"
            Dim sumOf_Account_Register As Double = 0

            Dim DateA As String = Format(dtMonthEndDate.Value, "yyyy-MM-dd")

            ProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Dim arrayDate(12) As String
            Dim arrayDateMonth(12) As String
            arrayDate(1) = Format(LastDayOfMonth(dtMonthEndDate.Value), "yyyy-MM-dd")
            arrayDateMonth(1) = dtMonthEndDate.Value.ToString("MMM").ToUpper
            For i As Integer = 2 To 12
                arrayDate(i) = Format(LastDayOfMonth(dtMonthEndDate.Value.AddMonths(i - 1)), "yyyy-MM-dd")
                arrayDateMonth(i) = dtMonthEndDate.Value.AddMonths(i - 1).ToString("MMM").ToUpper
            Next

            dgvData.Columns("mon1").HeaderText = arrayDateMonth(1)
            dgvData.Columns("mon2").HeaderText = arrayDateMonth(2)
            dgvData.Columns("mon3").HeaderText = arrayDateMonth(3)
            dgvData.Columns("mon4").HeaderText = arrayDateMonth(4)
            dgvData.Columns("mon5").HeaderText = arrayDateMonth(5)
            dgvData.Columns("mon6").HeaderText = arrayDateMonth(6)

            dgvData.Columns("mon7").HeaderText = arrayDateMonth(7)
            dgvData.Columns("mon8").HeaderText = arrayDateMonth(8)
            dgvData.Columns("mon9").HeaderText = arrayDateMonth(9)
            dgvData.Columns("mon10").HeaderText = arrayDateMonth(10)
            dgvData.Columns("mon11").HeaderText = arrayDateMonth(11)
            dgvData.Columns("mon12").HeaderText = arrayDateMonth(12)


            Dim sortBY As String = ""
            If RadioButtonCode.Checked = True Then
                sortBY = "ORDER BY c.client_code"
            Else
                sortBY = "ORDER BY c.account_name"
            End If


            myDataSetDividend.Tables(0).Rows.Clear()
            myData.Clear()

            lblProgress1.Text = ""
            sqlcmd.Connection = myConn
            ' The procedure receives the project, the register id and the same fixed ORDER BY
            ' text. It returns one row per result with the ids and names read below.
            sqlcmd.CommandText = "proc_dividend"
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.AddWithValue("@PROJECT", ProjectID)
            sqlcmd.Parameters("@PROJECT").Direction = ParameterDirection.Input
            sqlcmd.Parameters.AddWithValue("@IDGL4", ID_Account_Register)
            sqlcmd.Parameters("@IDGL4").Direction = ParameterDirection.Input
            sqlcmd.Parameters.AddWithValue("@SORT_BY", sortBY)
            sqlcmd.Parameters("@SORT_BY").Direction = ParameterDirection.Input

            myAdapter.SelectCommand = sqlcmd
            ' myData was cleared just before, so Fill leaves only this run's rows.
            myAdapter.Fill(myData)
            With myData

                Dim myRow As DataRow

                If .Rows.Count > 0 Then

                    lblProgress1.Text = "Processing average share..."
                    Application.DoEvents()

                    Dim countRow As Integer = 0
                    Dim totalRow As Integer = .Rows.Count
                    Dim idclient As String = ""
                    Dim GL4ID As String = ""
                    Dim AccountRegisterID As String = ""
                    Dim sum_amount As Double = 0
                    '-get common stuff
                    Dim balance(12) As Double
                    Dim numMonth As Integer = NumericUpDownNumberMonths.Value

                    For i As Integer = 0 To .Rows.Count - 1
                        sum_amount = 0
                        ' Appending an empty string turns a DBNull column into empty text instead
                        ' of throwing on the String conversion.
                        idclient = .Rows(i)("idclient") & ""
                        AccountRegisterID = .Rows(i)("idaccount_register") & ""
                        GL4ID = .Rows(i)("idgl4") & ""

                        ' Slots 0 to 11 are cleared each time. Slot 12 is written only when the
                        ' month count is 12, and otherwise keeps its initial zero.
                        Array.Clear(balance, 0, 12)
                        Dim compute As Boolean = False

                        For ctr As Integer = 1 To numMonth
                            ' The balance is looked up by both the register id and the GL id from
                            ' the procedure row, for each month-end date.
                            balance(ctr) = Math.Round(GetAccountBalance_Proc(AccountRegisterID, GL4ID, arrayDate(ctr)), 2)
                            If balance(ctr) > 0 Then
                                compute = True
                            End If
                        Next

                        If compute = True Then
                            Dim average_share As Double = 0

                            average_share = 0

                            For ctr As Integer = 1 To numMonth
                                average_share += balance(ctr)
                            Next

                            average_share = Math.Round(average_share / numMonth, 2)
                            '-end get average per month


                            Dim closed As Boolean = False
                            '-check members if closed
                            If Check_Client_Closed(idclient) = True Then
                                'write then dont process
                                closed = True
                            End If

                            myRow = myDataSetDividend.Tables(0).NewRow

                            myRow("iddividend") = IDTran
                            myRow("idgl4") = .Rows(i)("idgl4") & ""
                            myRow("idclient") = .Rows(i)("idclient") & ""
                            myRow("idaccount_register") = .Rows(i)("idaccount_register") & ""
                            myRow("excluded") = False
                            myRow("closed") = closed
                            myRow("dlq") = False
                            myRow("dividend") = 0
                            myRow("patref") = 0
                            myRow("average") = average_share
                            ' An excluded closed client is written with a zero average, so the
                            ' dividend pass later yields 0 for it with no skip.
                            If CheckBoxExcludeclosed.Checked = True AndAlso closed = True Then
                                myRow("excluded") = True
                                myRow("average") = 0
                            End If
                            ' The document number comes from the procedure's reference column.
                            ' Process_Dividend writes a single space here instead.
                            myRow("doc_num") = .Rows(i)("reference") & ""
                            myRow("client_code") = .Rows(i)("client_code") & ""
                            myRow("account_name") = .Rows(i)("account_name") & ""
                            myRow("short_name") = .Rows(i)("short_name") & ""
                            myRow("mon1") = balance(1)
                            myRow("mon2") = balance(2)
                            myRow("mon3") = balance(3)
                            myRow("mon4") = balance(4)
                            myRow("mon5") = balance(5)
                            myRow("mon6") = balance(6)
                            myRow("mon7") = balance(7)
                            myRow("mon8") = balance(8)
                            myRow("mon9") = balance(9)
                            myRow("mon10") = balance(10)
                            myRow("mon11") = balance(11)
                            myRow("mon12") = balance(12)
                            myDataSetDividend.Tables(0).Rows.Add(myRow)

                            ' Same inclusion rule as the row flag above, so the total matches the
                            ' averages that can earn a dividend.
                            If Not (CheckBoxExcludeclosed.Checked = True AndAlso closed = True) Then
                                TotalAverage += average_share
                            End If

                        End If

                        '--progress count
                        countRow += 1
                        ProgressBar1.Value = (countRow / totalRow) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0)
                        Application.DoEvents()

                    Next

                    Allocated_Income = Math.Round(CDbl(TextBoxAllocatedIncome.Text), 2)
                    If TotalAverage > 0 Then
                        dividendFactor = Math.Round(Allocated_Income / TotalAverage, 8)
                    End If
                    TextBoxDividendFactor.Text = dividendFactor

                End If
            End With


            '--process dividend
            With myDataSetDividend.Tables(0)

                If .Rows.Count > 0 Then

                    lblProgress1.Text = "Processing dividends..."
                    Application.DoEvents()

                    Dim countRow As Integer = 0
                    Dim totalRow As Integer = .Rows.Count
                    Dim total_amount As Double = 0

                    ' No closed check is needed here, because excluded rows already carry a zero
                    ' average. Closed clients that are not excluded get a full dividend.
                    For i As Integer = 0 To .Rows.Count - 1
                        Dim average As Double = Math.Round(.Rows(i)("average"), 2)
                        Dim dividend As Double = Math.Round(average * dividendFactor, 2)
                        .Rows(i)("dividend") = dividend

                        total_amount += dividend

                        '--progress count
                        countRow += 1
                        ProgressBar1.Value = (countRow / totalRow) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0)
                        Application.DoEvents()

                    Next
                End If
            End With

            lblProgress1.Text = "Saving dividends..."
            Application.DoEvents()

            Me.Validate()

            myBindingSourceDividend.EndEdit()
            ' Only rows added in this run exist locally, so the adapter inserts them. The commit
            ' below makes them permanent together with the earlier delete.
            myAdapterDividend.Update(myDataSetDividend.Tables(0))

            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))
            ' If anything above throws, this line is never reached, and disposing the transaction
            ' in the Finally block rolls back the delete.
            trans.Commit()

            Dim serverdate2 As DateTime = GetServerDate()
            Dim serverdate3 As TimeSpan
            serverdate3 = serverdate2.Subtract(serverdate1)
            lblProgress1.Text = "Duration =" & serverdate3.ToString

            RefreshTotals()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Disposing a transaction that was not committed rolls it back.
            If trans IsNot Nothing Then trans.Dispose()
            ' The command is disposed and the cursor and buttons restored on every path after
            ' entering the Try, including a cancel at the prompt.
            sqlcmd.Dispose()
            Me.Cursor = Cursors.Default
            EnableButtons()

            Disable_Parameters()

            Enable_Posting()
        End Try

    End Sub

End Class
