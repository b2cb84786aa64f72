' Computes savings interest settings and prepares a journal voucher to post it to. On load, the
' form connects the shared command, restores the computation settings, fills both account combos
' from the project's gl4 rows, and then applies the selections saved as project variables; closing
' the form writes those selections back. Choosing a document number adds and saves a new unposted
' tran header and keeps its idtran in id, which IsJVDocAvailable later checks for existing detail
' lines. Most queries reuse the form-level myCommand and myReader, so each one clears parameters
' and closes the reader before the next query runs.
Imports MySql.Data.MySqlClient
Partial Public Class frmAdjustmentGenerator2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An account counts as dormant when no posted trandet lines exist for the account register and
    ''' gl4 in the calendar month and year of dAge_Enddate. For example, an end date of 31 March
    ''' 2023 checks only doc_date values in month 3 of 2023. If the query throws, a message is shown
    ''' and False is returned, so a failed check reads as not dormant.
    ''' </summary>
    Private Function CheckDormant(ByVal idaccount_register, ByVal idgl4, ByVal dAge_Enddate) As Boolean
        Dim bdormant As Boolean = False
        Dim irowscount As Integer
        Dim icount As Integer

        Try
            irowscount = 0
            icount = Nothing
            myCommand.CommandText = "SELECT td.credit, td.debit " & _
                "FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran " & _
                "LEFT JOIN trandet_account tl on tl.idtrandet=td.idtrandet WHERE tl.idaccount_register=@idaccount_register " & _
                "AND td.idgl4=@idgl4 " & _
                "AND t.posted='1' " & _
                "AND month(t.doc_date) =@month " & _
                "AND year(t.doc_date) =@year " & _
                "ORDER BY t.doc_date, t.last_update "
            myCommand.Parameters.Clear()
            ' Appending "" turns a Nothing argument into an empty string, so the parameter value
            ' is always a string.
            myCommand.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")
            ' Month and Year split the end date so the query matches the whole calendar month
            ' rather than a date range.
            myCommand.Parameters.AddWithValue("@month", Month(dAge_Enddate))
            myCommand.Parameters.AddWithValue("@year", Year(dAge_Enddate))

            ' myDataFunction is reused between calls, so it is emptied first; otherwise rows left
            ' from an earlier account would be counted here.
            myDataFunction.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataFunction)
            myCommand.Parameters.Clear()
            With myDataFunction
                ' Only the row count decides the result; the credit and debit values are never
                ' read.
                If .Rows.Count <= 0 Then
                    bdormant = True
                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
        Return bdormant
    End Function
    ''' <summary>
    ''' Zeroes the summary labels, blanks the document number and hides lblMode. Clearing id means
    ''' no transaction header counts as chosen until SelectDocument sets a new one.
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
        id = ""
    End Sub
    ''' <summary>
    ''' Saves both combo selections as project variables so the next load can restore them. A combo
    ''' with no items is skipped entirely, and a combo with items but no selected value saves
    ''' Nothing.
    ''' </summary>
    Private Sub frmAdjustmentGenerator2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        With Me
            If .cboAccountRegister.Items.Count > 0 Then
                If Not .cboAccountRegister.SelectedValue = Nothing Then
                    If SetVariableValues("excess_amount_from", .cboAccountRegister.SelectedValue.ToString) = False Then
                        MsgBox("Project variable save failed.")
                    End If
                Else
                    If SetVariableValues("excess_amount_from", Nothing) = False Then
                        MsgBox("Project variable save failed.")
                    End If
                End If
            End If

            If .cboInterestExpense.Items.Count > 0 Then
                If Not .cboInterestExpense.SelectedValue = Nothing Then
                    If SetVariableValues("excess_amount_to", .cboInterestExpense.SelectedValue.ToString) = False Then
                        MsgBox("Project variable save failed.")
                    End If
                Else
                    If SetVariableValues("excess_amount_to", Nothing) = False Then
                        MsgBox("Project variable save failed.")
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The order of steps matters here. The shared command gets its connection before any query
    ''' runs, and both combos are filled before the saved selections are applied, because
    ''' SelectedValue can only match items that are already bound.
    ''' </summary>
    Private Sub frmAging_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me
            myCommand.Connection = myConn
            ' This default is immediately overridden by the TypeComputation setting below.
            .rbAverageDailyBalance.Checked = True
            .dtMonthEndDate.CustomFormat = "MMMM yyyy"
            .dtPostingDate.CustomFormat = "MMM dd, yyyy"
            ResetValues()

            .txtInterestPerAnnum.Text = My.Settings.InterestPerAnnum
            .txtMinimumBalanceToCompute.Text = My.Settings.MinimumBalance
            .chkComputeDormant.Checked = My.Settings.ComputeDormant

            ' Any TypeComputation value other than "ADB" selects the lowest-balance method.
            If My.Settings.TypeComputation = "ADB" Then
                .rbAverageDailyBalance.Checked = True
            Else
                .rbLowestBalance.Checked = True
            End If
            FillData_Accounts()
            FillData_Expense()

            Dim sProjectValue As String
            sProjectValue = Nothing
            sProjectValue = GetVariableValues("excess_amount_from")
            ' In VB an empty string equals Nothing, so a stored "" takes this branch just like a
            ' missing variable. It is written back as "" and, if the combo has items, its value is
            ' set to 0.
            If sProjectValue = Nothing Then
                If SetVariableValues("excess_amount_from", "") = False Then
                    MsgBox("Project variable save failed.")
                Else
                    If .cboAccountRegister.Items.Count > 0 Then
                        .cboAccountRegister.SelectedValue = 0
                    End If
                End If
            Else
                ' The stored value is converted to UInteger, the type of the idgl4 ValueMember.
                .cboAccountRegister.SelectedValue = CUInt(sProjectValue)
            End If


            sProjectValue = Nothing
            sProjectValue = GetVariableValues("excess_amount_to")
            If sProjectValue = Nothing Then
                If SetVariableValues("excess_amount_to", "") = False Then
                    MsgBox("Project variable save failed.")
                Else
                    If .cboInterestExpense.Items.Count > 0 Then
                        .cboInterestExpense.SelectedValue = 0
                    End If
                End If
            Else
                ' As with the account register, the stored text goes through CUInt to match the
                ' idgl4 values bound to the combo.
                .cboInterestExpense.SelectedValue = CUInt(sProjectValue)
            End If

            ' The tran adapter is built once per load and reused by FillData_Tran and
            ' SelectDocument. The 600-second timeout applies only to its select command.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTran.SelectCommand.CommandTimeout = 600
        End With
    End Sub
    ''' <summary>
    ''' A report window is matched by its title among the MDI children. If one is already open it is
    ''' brought to the front and no second one is created. Otherwise the new report receives the
    ''' computed dataset, the month text and either "ADB" or "LOWEST".
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim mOpenForm As Form
        Dim searchText As String = ""
        Dim searchText2 As String = ""

        For Each mOpenForm In MDIParent1.MdiChildren
            If mOpenForm.Text = "Savings Interest - Monthly Printing" Then
                mOpenForm.BringToFront()
                Return
            End If
        Next

        Dim frc As New frmReportSavingsInterest
        frc.dsSavingsComputed_pass = myDataSetSavings
        ' Any day in March 2023 is formatted as "March-2023".
        frc.computed_month_pass = Format(dtMonthEndDate.Value, "MMMM-yyyy")
        Dim isADB As String = ""
        If rbAverageDailyBalance.Checked Then
            isADB = "ADB"
        Else
            isADB = "LOWEST"
        End If
        frc.computation_type_pass = isADB
        frc.MdiParent = MDIParent1
        frc.Show()
        frc.Focus()

    End Sub
    ''' <summary>
    ''' Runs SELECT now() through the shared reader and returns the server time as month-day-year
    ''' with a 24-hour clock, such as "03-31-2023 14:05:09". If the query fails, the result is an
    ''' empty string.
    ''' </summary>
    Private Function GetServerDateTime() As String
        Dim mydatetime As String = ""
        Try
            myCommand.CommandText = "SELECT now()"
            myReader = myCommand.ExecuteReader
            myReader.Read()

            If myReader.HasRows Then
                ' The column is looked up by the literal name "now()", so changing the SELECT text
                ' breaks this lookup. HH is a 24-hour clock, so no AM/PM designator is needed.
                mydatetime = UCase(Format(myReader.GetValue(myReader.GetOrdinal("now()")), "MM-dd-yyyy HH:mm:ss"))
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The shared reader is closed here because a MySQL connection allows only one open
            ' reader, and later ExecuteReader calls on myCommand need it free.
            If Not myReader.IsClosed Then
                myReader.Close()
            End If
        End Try
        Return mydatetime
    End Function
    ''' <summary>
    ''' Only buttons placed directly on the form are in Me.Controls. Buttons inside group boxes or
    ''' other containers keep their own look.
    ''' </summary>
    Private Sub SetButton()
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            If TypeOf (ctrl) Is Button Then
                Dim b As Button = DirectCast(ctrl, Button)
                With b
                    .BackColor = System.Drawing.Color.WhiteSmoke
                    .FlatStyle = FlatStyle.Flat
                    .Height = 28
                    .FlatAppearance.MouseOverBackColor = Color.LightSteelBlue
                    .FlatAppearance.BorderSize = 1
                    .FlatAppearance.BorderColor = Color.Gray
                End With
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills cboInterestExpense with the project's debit, non-subsidiary gl4 accounts in two
    ''' passes: a count sizes idInterestExpenseArray, then the rows are read. Both the array and the
    ''' combo are filled in the same loop, so array index i holds the idgl4 of combo item i.
    ''' </summary>
    Private Sub GetInterestExpense()
        Dim i As Integer = 0
        Try
            cboInterestExpense.Items.Clear()

            myCommand.CommandText = "SELECT count(*) as totalgroup " & _
                                    "FROM gl4 g where g.debit=1 AND g.subsidiary='0' " & _
                                    "AND g.idproject=@idproject"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                Dim irowscount As Integer = 0
                myReader.Read()
                irowscount = myReader.GetValue(myReader.GetOrdinal("totalgroup"))
                ' ReDim takes an upper bound, so a count of 5 gives slots 0 to 5, one more than
                ' the number of rows read.
                ReDim idInterestExpenseArray(irowscount)
            End If
            myReader.Close()

            myCommand.CommandText = "SELECT idgl4, gl4_name, gl4_code " & _
                                    "FROM gl4 g where g.debit=1 AND g.subsidiary='0' " & _
                                    "AND g.idproject=@idproject " & _
                                    "ORDER BY g.gl4_name"
            myReader = myCommand.ExecuteReader
            If myReader.HasRows Then
                ' Rows come back ordered by gl4_name, so the combo shows the accounts
                ' alphabetically and the array follows the same order.
                Do While myReader.Read
                    idInterestExpenseArray(i) = myReader.GetValue(myReader.GetOrdinal("idgl4")) & ""
                    cboInterestExpense.Items.Add(myReader.GetValue(myReader.GetOrdinal("gl4_name")) & "-" & myReader.GetValue(myReader.GetOrdinal("gl4_code")) & "")
                    i = i + 1
                Loop
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            If Not myReader.IsClosed Then
                myReader.Close()
            End If
            ' Clearing here keeps @idproject from being carried into the next query that uses
            ' myCommand.
            myCommand.Parameters.Clear()
        End Try
    End Sub
    Private Sub btnSelectDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDocument.Click
        SelectDocument()
    End Sub
    ''' <summary>
    ''' Asks for a starting journal-voucher number, loads any tran rows for it, then adds and saves
    ''' a new header row that is unposted and uncancelled, dated on the validated posting date.
    ''' GetLastID then supplies the new idtran, which is stored in id and written to row 0. If the
    ''' dialog is cancelled, nothing changes.
    ''' </summary>
    Private Sub SelectDocument()
        Try
            Dim myRow As DataRow
            Dim iddoc_num, doc_num As String
            iddoc_num = Nothing
            doc_num = Nothing

            ' DocType_ID must be set before FillData_Tran runs, because that method reads it into
            ' the adapter's parameters.
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")

            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            Dim fR1 As DialogResult = fSelectStartingNumber.ShowDialog
            If fR1 = Windows.Forms.DialogResult.OK Then
                iddoc_num = fSelectStartingNumber.iddoc_num_return
                doc_num = fSelectStartingNumber.doc_num_return

                lblDocNumber.Text = doc_num
                FillData_Tran(iddoc_num)
                myRow = myDataSetTran.Tables(0).NewRow
                myRow("idproject") = ProjectID
                myRow("iddoc_num") = iddoc_num
                myRow("idusers") = gsUserID
                myRow("iddoc_type") = DocType_ID
                ' The posting date passes through DateValidation and is written back to the
                ' picker, so the control and the saved doc_date hold the same value.
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                myRow("doc_date") = dtPostingDate.Value
                myRow("cancelled") = False
                myRow("posted") = False
                myRow("date_created") = GetServerDate()
                myRow("update_tag") = False
                myRow("summary") = False
                myRow("reprint") = False
                myDataSetTran.Tables(0).Rows.Add(myRow)
                ' EndEdit commits pending edits in the binding source before Update sends the
                ' added row to the database.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0)("idtran") = id

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same header insert as SelectDocument, but picks the number from
    ''' fSelectDocumentUnused with a search value of "0", leaves reprint unset, and afterwards
    ''' passes the chosen number to DocumentUsed.
    ''' </summary>
    Private Sub SelectDocument_org()
        Try
            Dim myRow As DataRow
            Dim iddoc_num, doc_num As String
            iddoc_num = Nothing
            doc_num = Nothing

            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            Dim fR1 As DialogResult = fSelectDocumentUnused.ShowDialog
            If fR1 = Windows.Forms.DialogResult.OK Then
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return

                lblDocNumber.Text = doc_num
                FillData_Tran(iddoc_num)
                myRow = myDataSetTran.Tables(0).NewRow
                myRow("idproject") = ProjectID
                myRow("iddoc_num") = iddoc_num
                myRow("idusers") = gsUserID
                myRow("iddoc_type") = DocType_ID
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                myRow("doc_date") = dtPostingDate.Value
                myRow("cancelled") = False
                myRow("posted") = False
                myRow("date_created") = GetServerDate()
                myRow("update_tag") = False
                myRow("summary") = False
                myDataSetTran.Tables(0).Rows.Add(myRow)
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0)("idtran") = id

                DocumentUsed(iddoc_num)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the contents of myDataSetTran with the tran rows for this project, document type
    ''' and document number. Clearing Tables first makes Tables(0) the newly filled "tran" table,
    ''' which the binding source is then pointed at. The cursor is reset to the default whether or
    ''' not the fill succeeds.
    ''' </summary>
    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            myDataSetTran.Tables.Clear()
            ' The adapter's parameters are reused, so only their values are set; the adapter must
            ' come from CreateAdapterCommands_Tran, which the Load handler runs.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnPostInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostInterest.Click
        PostInterest()
    End Sub
    ''' <summary>
    ''' Lets through digits, control keys such as Backspace, and a single decimal point. A point
    ''' typed into an empty box, or a second point, is discarded by setting Handled. Pasted text is
    ''' not filtered here, but the Validating handler still rejects non-numeric text.
    ''' </summary>
    Private Sub txtInterestPerAnnum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterestPerAnnum.KeyPress
        If DirectCast(sender, TextBox).Text = String.Empty And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        If DirectCast(sender, TextBox).Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = CChar(".") Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtInterestPerAnnum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInterestPerAnnum.Validating
        With Me
            ' An empty or non-numeric box keeps focus in the field until a number is entered.
            If .txtInterestPerAnnum.Text = Nothing Then
                e.Cancel = True
                Exit Sub
            ElseIf Not IsNumeric(.txtInterestPerAnnum.Text) Then
                e.Cancel = True
                Exit Sub
            Else
                ' FormatNumber gives 2 decimals and a leading zero, shows negatives in
                ' parentheses, and groups digits by the regional default, so ".5" becomes "0.50".
                .txtInterestPerAnnum.Text = FormatNumber(CDbl(.txtInterestPerAnnum.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Uses the same key filter as the interest rate box: digits, control keys and at most one
    ''' point, never a leading point.
    ''' </summary>
    Private Sub txtMinimumBalanceToCompute_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimumBalanceToCompute.KeyPress
        If DirectCast(sender, TextBox).Text = String.Empty And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        If DirectCast(sender, TextBox).Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = CChar(".") Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtMinimumBalanceToCompute_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinimumBalanceToCompute.Validating
        With Me
            ' An empty or non-numeric box keeps focus in the field, and a number is reformatted to
            ' 2 decimals.
            If .txtMinimumBalanceToCompute.Text = Nothing Then
                e.Cancel = True
                Exit Sub
            ElseIf Not IsNumeric(.txtMinimumBalanceToCompute.Text) Then
                e.Cancel = True
                Exit Sub
            Else
                ' A value such as "250" is rewritten as "250.00", with digit grouping following
                ' the regional default.
                .txtMinimumBalanceToCompute.Text = FormatNumber(CDbl(.txtMinimumBalanceToCompute.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns True while the transaction in id has no trandet lines and False once any line
    ''' exists. If the query throws, a message is shown and the result stays True.
    ''' </summary>
    Private Function IsJVDocAvailable() As Boolean
        IsJVDocAvailable = True
        Try
            myCommand.CommandText = "SELECT count(*) " & _
                    "FROM trandet td " & _
                    "WHERE td.idtran=@idtran"
            myCommand.Parameters.Clear()
            ' Appending "" turns an id of Nothing into an empty string, so the parameter value is
            ' always a string.
            myCommand.Parameters.AddWithValue("@idtran", id & "")
            myReader = myCommand.ExecuteReader

            If myReader.HasRows Then
                Dim icount As Integer = 0
                myReader.Read()
                ' The column is found by the literal name "count(*)", so the SELECT text and this
                ' lookup must change together.
                icount = myReader.GetValue(myReader.GetOrdinal("count(*)"))
                If icount > 0 Then
                    IsJVDocAvailable = False
                End If
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            If Not myReader.IsClosed Then
                myReader.Close()
            End If
            myCommand.Parameters.Clear()
        End Try
        Return IsJVDocAvailable
    End Function
    ''' <summary>
    ''' Disabling the two group boxes also disables every control inside them; EnableButtons turns
    ''' them back on.
    ''' </summary>
    Private Sub DisableButtons()
        With Me
            .GroupBox1.Enabled = False
            .GroupBox2.Enabled = False
        End With
    End Sub
    Private Sub EnableButtons()
        With Me
            .GroupBox1.Enabled = True
            .GroupBox2.Enabled = True
        End With
    End Sub
    ''' <summary>
    ''' Binds cboAccountRegister to every gl4 account of the project, showing gl4_name with idgl4 as
    ''' the value, and selects the first one. The local command, dataset and adapter shadow the
    ''' form-level ones, so the shared myCommand and its parameters are left as they were.
    ''' </summary>
    Private Sub FillData_Accounts()
        Dim myCommand As New MySqlCommand
        Dim myDataSet As New DataSet
        Dim myAdapter As New MySqlDataAdapter
        Try
            myCommand.Connection = myConn
            myDataSet.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, gl4_name " & _
            "FROM gl4 " & _
            "WHERE idproject=@idproject " & _
            "ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSet, "account")
            ' With no rows the combo is not bound, and FormClosed then sees zero items and skips
            ' saving this selection.
            If myDataSet.Tables(0).Rows.Count > 0 Then
                With Me
                    .cboAccountRegister.DataSource = myDataSet.Tables(0)
                    .cboAccountRegister.DisplayMember = "gl4_name"
                    .cboAccountRegister.ValueMember = "idgl4"
                    .cboAccountRegister.SelectedIndex = 0
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myDataSet.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same query and binding as FillData_Accounts, but for cboInterestExpense, so both
    ''' combos list the same accounts. This list is not limited to debit accounts the way
    ''' GetInterestExpense limits its list.
    ''' </summary>
    Private Sub FillData_Expense()
        Dim myCommand As New MySqlCommand
        Dim myDataSet As New DataSet
        Dim myAdapter As New MySqlDataAdapter
        Try
            myCommand.Connection = myConn
            myDataSet.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, gl4_name " & _
            "FROM gl4 " & _
            "WHERE idproject=@idproject " & _
            "ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSet, "account")
            ' With no rows the combo is not bound, and the Load handler's SelectedValue = 0 step
            ' is skipped because the combo has no items.
            If myDataSet.Tables(0).Rows.Count > 0 Then
                With Me
                    .cboInterestExpense.DataSource = myDataSet.Tables(0)
                    .cboInterestExpense.DisplayMember = "gl4_name"
                    .cboInterestExpense.ValueMember = "idgl4"
                    .cboInterestExpense.SelectedIndex = 0
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myDataSet.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
End Class
