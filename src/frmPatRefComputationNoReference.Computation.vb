' Computes a patronage refund for every client of the current project and saves it under the open
' dividend transaction. Process_Patref deletes the saved details and rebuilds one dividend row per
' client from up to twelve month-end interest balances. It then spreads the allocated income over
' those rows by a common factor and saves both the dividend rows and the transaction record in one
' database transaction. The click handlers only close the form or start the run, and every step of
' the run shares the form-level adapters, data sets and binding sources.
Imports MySql.Data.MySqlClient
Partial Public Class frmPatRefComputationNoReference
    Inherits System.Windows.Forms.Form

    Dim fSelectDocumentUsed As New frmSelectDocumentUsed

    Dim myCommandAccountBalance As New MySqlCommand
    Dim myCommandClientClosed As New MySqlCommand
    Dim myAdapterDividend As New MySqlDataAdapter
    Dim myDataSetDividend As New DataSet
    Dim myBindingSourceDividend As New BindingSource
    Dim myAdapterTran As New MySqlDataAdapter
    ''' <summary>
    ''' The first row of table 0 supplies the iddividend whose details are rebuilt, and
    ''' myAdapterTran writes this table back at the end of each run.
    ''' </summary>
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource
    Dim DataTable_LoanBalance As New DataTable
    Dim myDocTypeId As String = ""
    Dim myDocNumId As String = ""
    ''' <summary>
    ''' A value of zero makes Process_Patref return at once, before any confirmation or change.
    ''' </summary>
    Dim IDTran As Integer = 0
    Dim myData As New DataTable
    Dim myDataTable_Interest As New DataTable
    Dim myDataFunction As New DataTable
    Dim myAdapterFunction As New MySqlDataAdapter
    Dim myAdapter As New MySqlDataAdapter
    Dim myCommand As New MySqlCommand
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim DocType_ID As String = "" 'use this for adjustments
    Dim iddoc_num As Integer = 0   'use this for adjustments

    ''' <summary>
    ''' Index 0 is never filled, and indexes 1 to 12 hold the upper-case short month names used as
    ''' grid headers.
    ''' </summary>
    Dim ArrayMonthName(12) As String

    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The grid is set up right after the designer controls exist, so the mon1 to mon12 columns
    ''' that Process_Patref renames are already in place.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Call Set_DataGridview_Properties(Me.dgvData, 6, True, False)
    End Sub

    Private Sub btnProcess_Click(sender As Object, e As EventArgs) Handles btnProcess.Click

        Call Process_Patref()

    End Sub
    ''' <summary>
    ''' Runs only for an unposted transaction with a nonzero IDTran. Any exception inside the Try is
    ''' shown in a message box, and the Finally block always restores the cursor and buttons and
    ''' re-enables posting.
    ''' </summary>
    Private Sub Process_Patref()
        If CheckBoxPosted.Checked Then
            Exit Sub
        End If
        If IDTran = 0 Then
            Exit Sub
        End If

        Dim cmd As New MySqlCommand
        Dim trans As MySqlTransaction = Nothing
        Try
            Call Disable_Parameters()
            Call Disable_Posting()


            Dim TotalBalance As Double = 0
            Dim allocatedincome As Double = 0
            Dim dividendfactor As Decimal = 0
            Dim average As Double
            Dim Total_average As Double
            Dim LastlyProcessedDate As Double
            Dim LastlyProcessedDateStr As String
            Dim NoOfMonths As Integer
            Dim account_no As String
            Dim Interest_Fromstr As String
            Dim UseBalance As Boolean
            Dim RowCount As Integer
            Dim Counter As Integer
            Dim customercode As String
            Dim average_() As Double

            ' DefaultButton2 makes No the default, so pressing Enter cancels. Exiting here still
            ' runs the Finally block, so the buttons and posting controls are restored.
            If MsgBox("Continue processing the patronage refund?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim servertime As Date = GetServerDate()

            Call DisableButtons()


            '- delete dividend details first
            Dim iddividend_Delete As String
            ' If the transaction table has no rows this throws before any delete, and the Catch
            ' reports it.
            iddividend_Delete = myDataSetTran.Tables(0).Rows(0)("iddividend")
            ' The delete is committed with the saves at the end, so a run that fails keeps the
            ' saved details.
            trans = myConn.BeginTransaction()
            Call Delete_Dividend_Details(iddividend_Delete)
            If myDataSetDividend.Tables(0).Rows.Count > 0 Then
                myDataSetDividend.Tables(0).Rows.Clear()
            End If

            TextBoxDividendFactor.Text = "0"
            LastlyProcessedDate = 0
            LastlyProcessedDateStr = Format(dtMonthEndDate.Value, "yyyy-MM-dd")

            ProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim MonthEndDateArray(12) As String

            ' Month 1 ends on the last day of the picker's month, and month k ends k-1 months
            ' later. If the picker is in month M, month 3 is the end of M+2.
            MonthEndDateArray(1) = Format(LastDayOfMonth(dtMonthEndDate.Value), "yyyy-MM-dd")
            ArrayMonthName(1) = CType(dtMonthEndDate.Value, Date).ToString("MMM").ToUpper
            For counter = 2 To 12
                MonthEndDateArray(counter) = Format(LastDayOfMonth(dtMonthEndDate.Value.AddMonths(counter - 1)), "yyyy-MM-dd")
                ArrayMonthName(counter) = CType(dtMonthEndDate.Value.AddMonths(counter - 1), Date).ToString("MMM").ToUpper
            Next

            ' Show month on gridview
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

            Dim sort As String = ""
            ' The sort only decides the order in which clients are read, and so the order of the
            ' new dividend rows.
            If RadioButtonCode.Checked Then
                sort = "ORDER BY c.client_code"
            Else
                sort = "ORDER BY c.account_name"
            End If

            myDataSetDividend.Tables(0).Rows.Clear()
            myData.Clear()
            lblProgress1.Text = ""

            cmd.Connection = myConn
            cmd.CommandText = "SELECT c.idclient, c.client_code as code, c.account_name as name, " & _
            " c.closed FROM client c WHERE c.idproject =@idproject " & sort
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            myAdapter.SelectCommand = cmd
            ' myData is cleared first, so each run sees only this query's client list.
            myAdapter.Fill(myData)

            With myData
                If .Rows.Count > 0 Then
                    lblProgress1.Text = "Processing patronage..."
                    Application.DoEvents()
                    RowCount = .Rows.Count
                    Counter = 0

                    Dim reference1 As String = ""
                    account_no = ""
                    customercode = ""
                    Total_average = 0
                    ReDim average_(12)

                    NoOfMonths = NumericUpDownNumberMonths.Value

                    Interest_Fromstr = GetInterestStr()
                    For I = 0 To .Rows.Count - 1
                        Total_average = 0
                        account_no = .Rows(I)("idclient") & ""
                        reference1 = ""
                        customercode = "" 'customer code
                        ' All 13 slots (0 to 12) are cleared, so months beyond NoOfMonths stay 0
                        ' in the mon columns of the row.
                        Array.Clear(average_, 0, 13)
                        UseBalance = False
                        For J = 1 To NoOfMonths
                            average_(J) = Math.Round(GetInterestBalance(account_no, Interest_Fromstr, MonthEndDateArray(J)), 2)
                            ' A client gets a row when at least one month is positive. Negative
                            ' months still count in the sum, so balances of 100, -20 and 0 give
                            ' 80.
                            If average_(J) > 0 Then
                                UseBalance = True
                            End If
                        Next
                        If UseBalance Then
                            ' Despite its name, average holds the sum of the monthly balances, not
                            ' their mean.
                            average = 0
                            average = 0
                            For J = 1 To NoOfMonths
                                average += average_(J)
                            Next
                            'get client closed
                            Dim ClientClosed As Boolean = False
                            If Get_Client_Closed(account_no) Then
                                ClientClosed = True
                            End If

                            'add rows of new client
                            Dim NewRow As DataRow = myDataSetDividend.Tables(0).NewRow
                            NewRow("iddividend") = IDTran
                            NewRow("idgl4") = 1
                            NewRow("idclient") = .Rows(I)("idclient") & ""
                            NewRow("idaccount_register") = 0
                            NewRow("excluded") = False
                            NewRow("average") = average
                            If CheckBoxExcludeclosed.Checked Then
                                If ClientClosed Then
                                    NewRow("excluded") = True
                                    NewRow("average") = 0
                                    average = 0
                                End If
                            End If

                            NewRow("closed") = ClientClosed
                            NewRow("dlq") = False
                            NewRow("dividend") = 0
                            NewRow("patref") = 0
                            ' This is written again after the exclusion check, so an excluded
                            ' closed client is stored with 0.
                            NewRow("average") = average
                            NewRow("doc_num") = ""
                            NewRow("client_code") = .Rows(I)("code") & ""
                            NewRow("account_name") = .Rows(I)("name") & ""
                            NewRow("short_name") = ""
                            NewRow("mon1") = average_(1)
                            NewRow("mon2") = average_(2)
                            NewRow("mon3") = average_(3)
                            NewRow("mon4") = average_(4)
                            NewRow("mon5") = average_(5)
                            NewRow("mon6") = average_(6)
                            NewRow("mon7") = average_(7)
                            NewRow("mon8") = average_(8)
                            NewRow("mon9") = average_(9)
                            NewRow("mon10") = average_(10)
                            NewRow("mon11") = average_(11)
                            NewRow("mon12") = average_(12)
                            myDataSetDividend.Tables(0).Rows.Add(NewRow)

                            ' Excluded closed clients already have average 0, so both branches add
                            ' the same amount. This only guards the total explicitly.
                            If CheckBoxExcludeclosed.Checked Then
                                If ClientClosed = False Then
                                    TotalBalance = TotalBalance + average
                                End If
                            Else
                                TotalBalance = TotalBalance + average
                            End If

                        End If
                        Counter = Counter + 1
                        ' The ratio is scaled to 0 to 100 and converted to the bar's integer
                        ' value. With 3 clients, the first gives 33.
                        ProgressBar1.Value = (Counter / RowCount) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        Application.DoEvents()


                    Next

                    ' Non-numeric text makes CDbl throw. The Catch shows the error, neither
                    ' adapter is updated and the delete of the saved details is rolled back.
                    allocatedincome = Math.Round(CDbl(TextBoxAllocatedIncome.Text), 2)
                    If TotalBalance > 0 Then
                        ' With a total of zero or less the factor stays 0 and every refund becomes
                        ' 0. For example, income 1,000.00 over a total of 40,000 gives 0.025.
                        dividendfactor = Math.Round(allocatedincome / TotalBalance, 8)
                    End If
                    TextBoxDividendFactor.Text = dividendfactor
                End If
            End With

            'process dividend
            With myDataSetDividend.Tables(0)
                Dim RowCountDividend As Integer
                Dim CounterDividend As Integer
                Dim PatRef As Double
                Dim PatRef1 As Double
                Dim Closed As Boolean
                Dim varCount As Double

                If .Rows.Count > 0 Then
                    lblProgress1.Text = "Processing patronage refund..."
                    Application.DoEvents()
                    CounterDividend = 0
                    RowCountDividend = .Rows.Count
                    PatRef = 0
                    ' Each refund is the two-decimal sum times the factor, rounded to cents. For
                    ' example, 2,345.67 × 0.025 = 58.64175, stored as 58.64, and the displayed
                    ' total is the sum of these rounded values.
                    For counterI = 0 To .Rows.Count - 1
                        Closed = False
                        Closed = .Rows(counterI)("closed")
                        If CheckBoxExcludeclosed.Checked Then
                            If Closed = True Then
                                ' Skipped rows keep the patref of 0 set when they were added, and
                                ' the jump still advances the progress count.
                                GoTo Next_Record
                            End If
                        End If

                        varCount = Math.Round(.Rows(counterI)("average"), 2)
                        PatRef1 = Math.Round(varCount * dividendfactor, 2)
                        .Rows(counterI)("patref") = PatRef1
                        PatRef = PatRef + PatRef1
Next_Record:
                        CounterDividend = CounterDividend + 1
                        ProgressBar1.Value = (CounterDividend / RowCountDividend) * 100
                        lblProgress.Text = FormatPercent(ProgressBar1.Value / 100, 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
                        Application.DoEvents()
                    Next
                    TextBoxTotalDividend.Text = FormatNumber(Math.Round(PatRef, 2), 2, TriState.True, TriState.True, TriState.UseDefault)
                End If
            End With

            lblProgress1.Text = "Saving patronage refund..."
            Application.DoEvents()

            'Save dividend
            Me.Validate()
            myBindingSourceDividend.EndEdit()
            ' The rows added in this run are written by myAdapterDividend. They replace the
            ' details deleted at the start.
            myAdapterDividend.Update(DirectCast(myDataSetDividend.Tables(0), DataTable))

            'save dividend_tran 
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(DirectCast(myDataSetTran.Tables(0), DataTable))
            ' The commit comes only after both adapters succeed, so the delete and the new rows
            ' become permanent together.
            trans.Commit()

            Dim servertime1 As Date = GetServerDate()
            Dim timediff As System.TimeSpan
            ' Both times come from the server clock and bracket everything after the confirmation,
            ' including the save.
            timediff = servertime1 - servertime
            lblProgress1.Text = "Duration =" & timediff.ToString

            ' RefreshTotals runs only after a successful commit.
            Call RefreshTotals()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Disposing a transaction that was not committed rolls it back.
            If trans IsNot Nothing Then trans.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
            Call EnableButtons()
            ' The parameter controls stay disabled after a run, while the buttons and posting
            ' controls are enabled again.
            Call Disable_Parameters()
            Call Enable_Posting()
        End Try
    End Sub

End Class
