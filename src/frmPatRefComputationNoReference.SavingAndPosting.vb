' Loads one dividend document and lets the user view, total, save, post, unpost or delete it,
' working on a header table and a detail table that share the transaction id IDTran.
' SearchDocument picks a document number, then RefreshData loads the header, labels twelve month
' columns and fills the detail grid, after which RefreshTotals and the button and parameter locks
' run. Save, post and delete all commit the header through the same binding source and adapter,
' and once the document is posted the save, delete and process buttons are locked. Two helpers
' build an interest-account SQL filter and use it to total one client's credits for a single
' calendar month.
Imports MySql.Data.MySqlClient

Partial Public Class frmPatRefComputationNoReference
    Inherits System.Windows.Forms.Form


    Private Sub FillData_Dividend()
        Try
            ' Fill adds to any table already present, so removing the tables first makes Tables(0)
            ' hold only the rows for the current IDTran.
            myDataSetDividend.Tables.Clear()
            myAdapterDividend.SelectCommand.Parameters("@iddividend").Value = CInt(IDTran)
            myAdapterDividend.Fill(myDataSetDividend, "dividend")
            myBindingSourceDividend.DataSource = myDataSetDividend.Tables(0)
            dgvData.DataSource = myBindingSourceDividend
            BindingNavigator1.BindingSource = myBindingSourceDividend

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset here as well as in RefreshData, so it is restored even when this
            ' runs on its own.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPostDividend_Click(sender As System.Object, e As System.EventArgs) Handles btnPostInterest.Click
        PostDividend()
    End Sub


    ''' <summary>
    ''' The posting date is compared by year and month only. For example, with month-end in month 6
    ''' of year Y, a posting date in month 5 of Y is cancelled, while month 1 of Y+1 passes because
    ''' the year check alone decides it.
    ''' </summary>
    Private Sub dtPostingDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtPostingDate.Validating
        With Me
            If Year(.dtPostingDate.Value) < Year(.dtMonthEndDate.Value) Then
                e.Cancel = True
                MsgBox("Year must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
            ElseIf Year(.dtPostingDate.Value) = Year(.dtMonthEndDate.Value) Then
                If Month(.dtPostingDate.Value) < Month(.dtMonthEndDate.Value) Then
                    e.Cancel = True
                    MsgBox("Date must be equal or greater to Month to Compute.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both parameter group boxes change together here; the single-group versions further down
    ''' change one group at a time.
    ''' </summary>
    Private Sub DisableButtons()
        With Me
            .GroupBoxComputationParameters.Enabled = False
            .GroupBoxPostingParameters.Enabled = False
        End With
    End Sub

    Private Sub EnableButtons()
        With Me
            .GroupBoxComputationParameters.Enabled = True
            .GroupBoxPostingParameters.Enabled = True
        End With
    End Sub

    Private Sub FillData_Accounts()
        Dim SQL As New MySqlCommand
        Dim DS As New DataSet
        Dim DA As New MySqlDataAdapter

        Try
            SQL.Connection = myConn

            DS.Tables.Clear()
            ' Each account label uses short_name unless it is empty or null, and otherwise
            ' gl4_name; the code is then appended. For example, short_name "Sav" with code "100"
            ' gives "Sav - 100".
            SQL.CommandText = "SELECT idgl4, gl4_code, concat(IF(short_name='' or isnull(short_name),gl4_name,short_name),' - ', gl4_code) as gl_name FROM gl4 WHERE idproject=@idproject ORDER BY gl4_name"
            SQL.Parameters.AddWithValue("@idproject", ProjectID)

            DS.Tables.Clear()
            DA.SelectCommand = SQL
            DA.Fill(DS, "account")

            If DS.Tables(0).Rows.Count > 0 Then
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The command, adapter and DataSet are all disposed here, so the filled account table
            ' does not outlive this method.
            SQL.Dispose()
            DS.Dispose()
            DA.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sums the detail table into the four total boxes. When no table is loaded, every total shows
    ''' zero.
    ''' </summary>
    Private Sub RefreshTotals()
        Try

            Dim tdividend As Double = 0.0
            Dim taverage As Double = 0.0
            Dim total_item As Double = 0.0
            Dim closed_item As Double = 0.0

            If myDataSetDividend.Tables.Count > 0 Then
                ' Compute returns DBNull when no row qualifies for a sum, so each sum is checked
                ' before assignment and otherwise stays at 0.0. For example, rows with patref 100
                ' and 50.5 display as 150.50.
                If IsDBNull(myDataSetDividend.Tables(0).Compute("sum(patref)", "")) = False Then
                    tdividend = myDataSetDividend.Tables(0).Compute("sum(patref)", "")
                End If

                If IsDBNull(myDataSetDividend.Tables(0).Compute("sum(average)", "excluded=0")) = False Then
                    taverage = myDataSetDividend.Tables(0).Compute("sum(average)", "excluded=0")
                End If

                If IsDBNull(myDataSetDividend.Tables(0).Compute("count(closed)", "closed=1")) = False Then
                    closed_item = myDataSetDividend.Tables(0).Compute("count(closed)", "closed=1")
                End If

                ' A count never yields DBNull, so no check is needed here. It counts only rows
                ' with excluded=0, matching the filter on the average sum.
                total_item = myDataSetDividend.Tables(0).Compute("count(excluded)", "excluded=0")

            End If

            TextBoxTotalDividend.Text = FormatNumber(tdividend, 2, True, True, TriState.UseDefault)
            TextBoxTotalAverage.Text = FormatNumber(taverage, 2, True, True, TriState.UseDefault)
            TextBoxTotalItems.Text = FormatNumber(total_item, 0, True, True, TriState.UseDefault)
            TextBoxClosedItems.Text = FormatNumber(closed_item, 0, True, True, TriState.UseDefault)
            ' Re-formats the user's own entry, so 1234.5 becomes 1,234.50. Because it runs last,
            ' the other four boxes are already filled if the text cannot be converted and the
            ' Catch shows the error.
            TextBoxAllocatedIncome.Text = FormatNumber(CDbl(TextBoxAllocatedIncome.Text), 2, True, True, TriState.UseDefault)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonSearch_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The old values are reset before iddoc_num changes, so nothing from the previous
                ' document carries into the reload.
                ResetValues()
                iddoc_num = fSelectDocumentUsed.iddoc_num_return
                RefreshData()
            End If
        Catch ex As Exception
            ' Known database errors are matched by substrings of their message text and replaced
            ' with short prompts; any other error shows its original message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub RefreshData()
        Try
            lblProgress1.Text = "Loading. Please wait..."
            ' DoEvents lets the label and wait cursor paint before the blocking load starts.
            Me.Cursor = Cursors.WaitCursor : Application.DoEvents()
            FillData_Tran(iddoc_num)
            ' An IDTran of 0 means no transaction is loaded, so the header labels and detail load
            ' are skipped, but the totals, button states and parameter lock below still refresh.
            If IDTran <> 0 Then


                Dim iM As Int32
                Dim ArrayMonthDate(12) As String
                With Me
                    ' Slot 0 of both arrays is unused, and slot k holds the month k-1 months after
                    ' the month-end date. For example, a month-end in October gives OCT for mon1,
                    ' NOV for mon2 and JAN for mon4.
                    ArrayMonthDate(1) = Format(LastDayOfMonth(.dtMonthEndDate.Value), "yyyy-MM-dd")
                    ArrayMonthName(1) = .dtMonthEndDate.Value.ToString("MMM").ToUpper

                    For iM = 2 To 12
                        ArrayMonthDate(iM) = Format(LastDayOfMonth(.dtMonthEndDate.Value.AddMonths(iM - 1)), "yyyy-MM-dd")
                        ArrayMonthName(iM) = .dtMonthEndDate.Value.AddMonths(iM - 1).ToString("MMM").ToUpper
                    Next
                End With

                ' The grid columns mon1 through mon12 must already exist, because Columns.Item
                ' throws for a missing name and this sends control to the Catch.
                dgvData.Columns.Item("mon1").HeaderText = ArrayMonthName(1)
                dgvData.Columns.Item("mon2").HeaderText = ArrayMonthName(2)
                dgvData.Columns.Item("mon3").HeaderText = ArrayMonthName(3)
                dgvData.Columns.Item("mon4").HeaderText = ArrayMonthName(4)
                dgvData.Columns.Item("mon5").HeaderText = ArrayMonthName(5)
                dgvData.Columns.Item("mon6").HeaderText = ArrayMonthName(6)
                dgvData.Columns.Item("mon7").HeaderText = ArrayMonthName(7)
                dgvData.Columns.Item("mon8").HeaderText = ArrayMonthName(8)
                dgvData.Columns.Item("mon9").HeaderText = ArrayMonthName(9)
                dgvData.Columns.Item("mon10").HeaderText = ArrayMonthName(10)
                dgvData.Columns.Item("mon11").HeaderText = ArrayMonthName(11)
                dgvData.Columns.Item("mon12").HeaderText = ArrayMonthName(12)

                FillData_Dividend()
            End If
            RefreshTotals()
            Posted_ButtonStatus()
            ' The computation parameters stay locked after any load, so a loaded document cannot
            ' be recomputed with changed inputs from this point.
            Disable_Parameters()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblProgress1.Text = "Progress" : Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SaveDocument()
        Try
            ' EndEdit pushes pending control edits into the row first; without it, HasChanges
            ' could miss them. When nothing changed, no update runs and no message is shown.
            myBindingSourceTran.EndEdit()
            If myDataSetTran.HasChanges() = True Then
                myAdapterTran.Update(myDataSetTran.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        ' A posted document, or one with no loaded transaction, is never written from this button.
        If CheckBoxPosted.Checked = True Then : Exit Sub : End If
        If IDTran = 0 Then : Exit Sub : End If
        SaveDocument()
    End Sub

    ''' <summary>
    ''' Removes every detail row for the given dividend id. Errors are rethrown so the caller
    ''' decides how to report them and whether to continue.
    ''' </summary>
    Private Sub Delete_Dividend_Details(iddividend As String)
        Dim sqlCom_Dividend_Detail As New MySqlCommand
        Try
            sqlCom_Dividend_Detail.Connection = myConn
            sqlCom_Dividend_Detail.CommandText = "DELETE FROM div_det WHERE iddividend=@iddividend"
            sqlCom_Dividend_Detail.Parameters.AddWithValue("@iddividend", iddividend)
            sqlCom_Dividend_Detail.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Restricts input to digits, control keys and one decimal point that is not the first
    ''' character. For example, typing "." into "12" is allowed, but typing it into "12.5" or into
    ''' an empty box is rejected.
    ''' </summary>
    Private Sub TextBoxAllocatedIncome_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAllocatedIncome.KeyPress
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = Chr(46) Then
            e.Handled = True
            Exit Sub
        End If
        If CType(sender, TextBox).Text.Contains(Chr(46)) And e.KeyChar = Chr(46) Then
            e.Handled = True
            Exit Sub
        End If
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = Chr(46)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The enabled state of the three buttons follows the posted checkbox, so this must run after
    ''' every change to that box.
    ''' </summary>
    Private Sub Posted_ButtonStatus()
        If CheckBoxPosted.Checked = True Then
            ButtonDelete.Enabled = False
            ButtonSave.Enabled = False
            btnProcess.Enabled = False
        Else
            ButtonDelete.Enabled = True
            ButtonSave.Enabled = True
            btnProcess.Enabled = True
        End If
    End Sub

    Private Sub PostDividend()
        Try
            If CheckBoxPosted.Checked = True Then
                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' The checkbox is flipped before EndEdit and Update, so the update writes the
                    ' value the checkbox now holds.
                    CheckBoxPosted.Checked = False '0
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    Posted_ButtonStatus()
                    MsgBox("Dividend UN-Posted", MsgBoxStyle.Information)
                End If
            Else
                If MsgBox("Do you want to POST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = True '1
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    Posted_ButtonStatus()
                    MsgBox("Dividend Posted", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' The same guards as Save apply here: a posted document, or an IDTran of 0, cannot be deleted.
    ''' </summary>
    Private Sub ButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If CheckBoxPosted.Checked = True Then : Exit Sub : End If
            If IDTran = 0 Then : Exit Sub : End If
            If MsgBox("Do you want to DELETE this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                ' The document number is read before RemoveCurrent, because a row marked deleted
                ' no longer allows its current values to be read. The saved number is then passed
                ' to DocumentUnUsed once the delete is committed.
                Dim check_iddoc_num As String = myDataSetTran.Tables(0).Rows(0).Item("iddoc_num")
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                DocumentUnUsed(check_iddoc_num)
                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Locks only the computation group and leaves the posting group as it is.
    ''' </summary>
    Private Sub Disable_Parameters()
        With Me
            .GroupBoxComputationParameters.Enabled = False
        End With
    End Sub

    Private Sub Enable_Parameters()
        With Me
            .GroupBoxComputationParameters.Enabled = True
        End With
    End Sub

    Private Sub Disable_Posting()
        With Me
            .GroupBoxPostingParameters.Enabled = False
        End With
    End Sub
    Private Sub Enable_Posting()
        With Me
            .GroupBoxPostingParameters.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Sums debit and credit over the client's posted, non-cancelled transaction lines in the
    ''' calendar month of dEndDate, narrowed by the interest_str fragment, which must begin with AND
    ''' or be empty. Only the credit total, rounded to 2 places, is returned, and the result is 0
    ''' when nothing matches or an error occurs.
    ''' </summary>
    Private Function GetInterestBalance(idclient, interest_str, dEndDate) As Double
        GetInterestBalance = 0
        Try
            Dim strInterest_Short_Name As String = ""
            Dim strInterest_Dim_Short_Name As String = ""
            Dim tot_credit As Double
            Dim tot_debit As Double
            myCommand.CommandText = "SELECT sum(td.debit) as tot_debit, sum(td.credit) as tot_credit FROM trandet td LEFT JOIN tran t on t.idtran=td.idtran WHERE td.idclient=@idclient " & _
                                    "AND t.posted='1' " & _
                                    "AND t.cancelled='0' " & _
                                    interest_str & " " & _
                                    "AND year(t.doc_date) = '" & Year(dEndDate) & "' " & _
                                    "AND month(t.doc_date) = '" & Month(dEndDate) & "' "
            ' myCommand is shared with GetInterestStr, so leftover parameters are cleared before
            ' @idclient is added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idclient", idclient)
            DataTable_LoanBalance.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(DataTable_LoanBalance)
            With DataTable_LoanBalance
                If .Rows.Count > 0 Then
                    tot_debit = 0.0
                    tot_credit = 0.0

                    ' SUM over zero matching lines still returns one row, but with nulls, so each
                    ' total falls back to 0.0.
                    If IsDBNull(.Rows(0).Item("tot_debit")) = False Then
                        tot_debit = CDbl(.Rows(0).Item("tot_debit"))
                    End If

                    If IsDBNull(.Rows(0).Item("tot_credit")) = False Then
                        tot_credit = CDbl(.Rows(0).Item("tot_credit"))
                    End If

                    GetInterestBalance = Math.Round(tot_credit, 2)

                End If
            End With

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function

    ''' <summary>
    ''' Builds an OR list of gl4 ids from every account row that has both interest and interest_dim,
    ''' listing an id once when the two are equal. For example, rows (A,A) and (B,C) give "AND (
    ''' td.idgl4='A'  OR td.idgl4='B'  OR td.idgl4='C' ) ".
    ''' </summary>
    Private Function GetInterestStr() As String
        GetInterestStr = Nothing
        Try
            Dim strInterest_Short_Name As String = Nothing
            Dim strInterest_Dim_Short_Name As String = Nothing
            Dim int_str2 As String = "AND ("
            Dim str As String = Nothing
            Dim first_time As Boolean = True

            ' The query already excludes rows with a null in either column, so the DBNull test
            ' further down always passes.
            myCommand.CommandText = "SELECT g.interest, g.interest_dim FROM gl4 g WHERE not isnull(g.interest) and not isnull(g.interest_dim)"
            myDataTable_Interest.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataTable_Interest)
            With myDataTable_Interest
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1

                        ' The OR prefix is chosen before the null test, so every term after the
                        ' first one starts with OR.
                        If first_time = True Then
                            str = ""
                            first_time = False
                        Else
                            str = "OR "
                        End If

                        If IsDBNull(.Rows(i).Item("interest")) = False Or IsDBNull(.Rows(i).Item("interest_dim")) = False Then
                            strInterest_Short_Name = CStr(.Rows(i).Item("interest"))
                            strInterest_Dim_Short_Name = CStr(.Rows(i).Item("interest_dim"))

                            If strInterest_Short_Name = strInterest_Dim_Short_Name Then
                                int_str2 = int_str2 & " " & str & "td.idgl4='" & strInterest_Short_Name & "' "
                            Else
                                int_str2 = int_str2 & " " & str & "td.idgl4='" & strInterest_Short_Name & "' "
                                int_str2 = int_str2 & " OR td.idgl4='" & strInterest_Dim_Short_Name & "' "
                            End If
                        End If
                    Next
                    ' The closing parenthesis is added only when at least one row exists.
                    ' Otherwise the result stays Nothing, which concatenates as an empty string.
                    GetInterestStr = int_str2 & ") "
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Function


End Class
