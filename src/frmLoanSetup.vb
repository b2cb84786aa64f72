' Edits loan settings kept on general-ledger accounts. A grid lists the loan accounts, and a
' detail panel shows the accounts linked to the selected loan for interest, diminishing interest,
' interest receivable, service fee, diminishing service fee and fines, plus two fines rates.
' FillData loads one DataSet table through the shared adapter into a BindingSource, which feeds
' the grid, the navigator and the bound text boxes. Links picked in the shared picker form go into
' hidden grid cells and are saved with the rest, while each reset button nulls one link in the
' database and reloads. The loaded flag stops selection events from redrawing the panel during a
' load, and SaveFailed carries the result of CheckforChanges back to its callers.
Imports MySql.Data.MySqlClient
Public Class frmLoanSetup
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    ''' <summary>
    ''' A single BindingSource for the form's lifetime. FillData only swaps its DataSource, so the
    ''' detail bindings added in BasicForm_Shown stay attached across reloads.
    ''' </summary>
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Stays False until the first load finds rows, and is set False again around reloads, so
    ''' SelectionChanged does not read CurrentRow while the grid is being rebound.
    ''' </summary>
    Private loaded As Boolean = False
    Private AddRight As Boolean = False
    ''' <summary>
    ''' Set by CheckforChanges and read by FormClosing, UpdateGL and the reset handlers, which stop
    ''' rather than reload over edits that failed to save.
    ''' </summary>
    Private SaveFailed As Boolean = False
    ''' <summary>
    ''' One picker instance is shared by every link button and by UpdateGL. Each caller reads
    ''' Idgl4_return right after ShowDialog returns OK.
    ''' </summary>
    Private fSelectGL_All As New frmSelectGL_All
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridViewLoan)

        ' Each column's DataPropertyName must match a column returned by the adapter's select. Its
        ' Name is the key that other methods use to read cells.
        Dim ColumnGLID As New DataGridViewTextBoxColumn()
        Dim ColumnCode As New DataGridViewTextBoxColumn()
        Dim ColumnTitle As New DataGridViewTextBoxColumn()
        Dim ColumnShortName As New DataGridViewTextBoxColumn()
        Dim ColumnTransCode As New DataGridViewTextBoxColumn()
        Dim ColumnInterest As New DataGridViewTextBoxColumn()
        Dim ColumnInterestDim As New DataGridViewTextBoxColumn()
        Dim ColumnInterestReceivable As New DataGridViewTextBoxColumn()
        Dim ColumnServiceFee As New DataGridViewTextBoxColumn()
        Dim ColumnServiceFeeDim As New DataGridViewTextBoxColumn()
        Dim ColumnFines As New DataGridViewTextBoxColumn()
        Dim ColumnFinesRate As New DataGridViewTextBoxColumn()
        Dim ColumnFinesRateAfter As New DataGridViewTextBoxColumn()
        Dim colSubsidiary As New DataGridViewCheckBoxColumn()

        With DataGridViewLoan

            With ColumnGLID
                ' The key is hidden but kept in the grid, because the reset handlers read it from
                ' CurrentRow to target their UPDATE.
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            With ColumnCode
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With ColumnTitle
                .DataPropertyName = "gl4_name"
                .HeaderText = "Title"
                .Name = "gl4_name"
                .Width = 250
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With ColumnShortName
                .DataPropertyName = "short_name"
                .HeaderText = "Short Name"
                .Name = "short_name"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = False
                ' This length limit applies only to typing in the grid. Values set in code are not
                ' cut to 15 characters.
                .MaxInputLength = 15
            End With

            With ColumnTransCode
                .DataPropertyName = "trans_code"
                .HeaderText = "Trans Code"
                .Name = "trans_code"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = False
                .MaxInputLength = 10
            End With

            With ColumnInterest
                ' The link columns are hidden. They carry account ids, so the detail panel and the
                ' picker buttons can read and write them through CurrentRow.
                .DataPropertyName = "interest"
                .HeaderText = "interest"
                .Name = "interest"
                .Visible = False
            End With

            With ColumnInterestDim
                .DataPropertyName = "interest_dim"
                .HeaderText = "interest_dim"
                .Name = "interest_dim"
                .Visible = False
            End With

            With ColumnInterestReceivable
                .DataPropertyName = "interest_receivable"
                .HeaderText = "interest_receivable"
                .Name = "interest_receivable"
                .Visible = False
            End With

            With ColumnServiceFee
                .DataPropertyName = "service"
                .HeaderText = "service"
                ' The Name differs from the data column: code uses Cells("service_fee"), while the
                ' binding reads and writes the "service" data column.
                .Name = "service_fee"
                .Visible = False
            End With

            With ColumnServiceFeeDim
                .DataPropertyName = "service_dim"
                .HeaderText = "service_dim"
                .Name = "service_fee_dim"
                .Visible = False
            End With

            With ColumnFines
                .DataPropertyName = "fines"
                .HeaderText = "fines"
                .Name = "fines"
                .Visible = False
            End With

            With ColumnFinesRate
                .DataPropertyName = "fines_rate"
                .HeaderText = "fines_rate"
                .Name = "fines_rate"
                .Visible = False
            End With

            With ColumnFinesRateAfter
                .DataPropertyName = "fines_rate_after"
                .HeaderText = "fines_rate_after"
                .Name = "fines_rate_after"
                .Visible = False
            End With

            With colSubsidiary
                ' Removing a loan clears this flag on the current row and then saves through the
                ' adapter.
                .DataPropertyName = "subsidiary"
                .HeaderText = "subsidiary"
                .Name = "subsidiary"
                .Visible = False
            End With

            ' Columns are added in this order, so Code, Title, Short Name and Trans Code are the
            ' visible ones, with Title filling the remaining width.
            .Columns.Add(ColumnGLID)
            .Columns.Add(ColumnCode)
            .Columns.Add(ColumnTitle)
            .Columns.Add(ColumnShortName)
            .Columns.Add(ColumnTransCode)
            .Columns.Add(ColumnInterest)
            .Columns.Add(ColumnInterestDim)
            .Columns.Add(ColumnInterestReceivable)
            .Columns.Add(ColumnServiceFee)
            .Columns.Add(ColumnServiceFeeDim)
            .Columns.Add(ColumnFines)
            .Columns.Add(ColumnFinesRate)
            .Columns.Add(ColumnFinesRateAfter)
            .Columns.Add(colSubsidiary)


        End With
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form closes whatever the answer, unless the save fails.
        CheckforChanges()
        ' If a save fails, cancelling the close keeps the form open with its edits, so the user
        ' can correct them.
        e.Cancel = SaveFailed
    End Sub

    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
            Case Keys.Divide
                TextBoxSearch.Focus()
        End Select
        ' Ctrl+S goes through the Save button, so it gets the same rights check and messages as a
        ' click.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Administrators skip this right. Other users without it get a read-only grid, and the
        ' save, add, remove and reset paths exit early for them.
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")

        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridViewLoan.ReadOnly = True
            End If
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            ' Lets the form finish painting before the blocking database load.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_LoanSetup()
            FillData()

            ' Tables(0) exists only if FillData succeeded, and an exception here is shown by the
            ' catch below. The detail bindings are added even with no rows, so a loan added
            ' later shows and saves its rates.
            loaded = myDataSet.Tables(0).Rows.Count > 0
            'binding details
            TextBoxLoanCode.DataBindings.Add("Text", myBindingSource, "gl4_code")
            ' These bindings follow the BindingSource's current row, so the code, title and both
            ' fines rates change with the grid selection.
            TextBoxLoanTitle.DataBindings.Add("Text", myBindingSource, "gl4_name")
            TextBoxFinesRate.DataBindings.Add("Text", myBindingSource, "fines_rate")
            TextBoxFinesRateAfter.DataBindings.Add("Text", myBindingSource, "fines_rate_after")
            ' The panel is filled once here. After that, SelectionChanged keeps it current now
            ' that loaded is True.
            If loaded Then ShowInterestServiceCodeName()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FillData()
        ' Fill the datagrid.
        Try
            ' Clearing first means that Fill always creates a fresh table at index 0. Any unsaved
            ' edits in the old table are lost, which is why the callers that reload save first.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.Fill(myDataSet, "table")
            ' The grid and navigator are re-pointed at the same BindingSource on every load. The
            ' search filter set on the BindingSource is not cleared here.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridViewLoan.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckforChanges()
        ' Check for changes - then send to datatable.
        SaveFailed = False
        ' As Save: without rights nothing is written.
        If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
        Try
            ' Validate and EndEdit push a cell or text box still in edit into the DataRow, so
            ' HasChanges sees it.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                Dim dsResponse = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                ' Test the response.
                If dsResponse = MsgBoxResult.Yes Then
                    ' If the user answers No, the edits stay in the dataset only until FillData or
                    ' the form close discards them.
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            SaveFailed = True
            ' The checks run in order on substrings of the message. For example, a message
            ' containing both "Column" and "Duplicate" shows the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns False only when an exception is caught. With no rows or no changes it still returns
    ''' True, so the caller reports success.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        ' Save data - saves everything in the dataset, including the current row.
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            ' Lets the wait cursor show before the update blocks the UI.
            Application.DoEvents()
            Dim rowscount As Integer = DataGridViewLoan.Rows.Count
            If rowscount > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If
            End If
            SaveDataTable = True
        Catch ex As Exception
            ' Same message mapping as CheckforChanges, plus a friendly text for out-of-range
            ' values. Messages matching none of them are shown as they are.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' Runs on success and failure alike, so the wait cursor never stays on.
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' Save the changes made to the Database.
        Try
            If gbAdminStatus = False Then
                ' Exit Sub inside Try still runs Finally, so focus returns to the grid even for
                ' users without rights.
                If AddRight = False Then Exit Sub
            End If

            If DataGridViewLoan.Rows.Count > 0 Then
                Dim bsave As Boolean = SaveDataTable()
                If bsave = True Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridViewLoan.Focus()
        End Try

    End Sub
    Private Sub ShowInterestServiceCodeName()
        Try
            ' All twelve boxes are cleared first. A link cell holding DBNull then leaves its pair
            ' blank instead of showing the previous row's account.
            TextBoxInterestTitle.Text = ""
            TextBoxInterestCode.Text = ""
            TextBoxInterestTitleDim.Text = ""
            TextBoxInterestCodeDim.Text = ""
            TextBoxInterestRecTitle.Text = ""
            TextBoxInterestRecCode.Text = ""
            TextBoxServiceFeeTitle.Text = ""
            TextBoxServiceFeeCode.Text = ""
            TextBoxServiceFeeTitleDim.Text = ""
            TextBoxServiceFeeCodeDim.Text = ""
            TextBoxFinesTitle.Text = ""
            TextBoxFinesCode.Text = ""


            Dim gls As New GL_INFO
            Dim sic As String

            ' If there is no current row, the exception is caught below and shown in a message
            ' box.
            With DataGridViewLoan.CurrentRow

                ' Only non-null ids are looked up. For example, a row with an interest id and
                ' DBNull in fines fills the interest pair and leaves the fines pair empty.
                If IsDBNull(.Cells("interest").Value) Then
                Else
                    ' The cell value is converted to String by assignment and passed to
                    ' GetGLCodeName, and the name and code of the returned GL_INFO fill the pair
                    ' of text boxes.
                    sic = .Cells("interest").Value
                    gls = GetGLCodeName(sic)
                    TextBoxInterestTitle.Text = gls.gl4_name
                    TextBoxInterestCode.Text = gls.gl4_code
                End If

                If IsDBNull(.Cells("interest_dim").Value) Then
                Else
                    sic = .Cells("interest_dim").Value
                    gls = GetGLCodeName(sic)
                    TextBoxInterestTitleDim.Text = gls.gl4_name
                    TextBoxInterestCodeDim.Text = gls.gl4_code
                End If

                If IsDBNull(.Cells("interest_receivable").Value) Then
                Else
                    sic = .Cells("interest_receivable").Value
                    gls = GetGLCodeName(sic)
                    TextBoxInterestRecTitle.Text = gls.gl4_name
                    TextBoxInterestRecCode.Text = gls.gl4_code
                End If

                If IsDBNull(.Cells("service_fee").Value) Then
                Else
                    sic = .Cells("service_fee").Value
                    gls = GetGLCodeName(sic)
                    TextBoxServiceFeeTitle.Text = gls.gl4_name
                    TextBoxServiceFeeCode.Text = gls.gl4_code
                End If

                If IsDBNull(.Cells("service_fee_dim").Value) Then
                Else
                    sic = .Cells("service_fee_dim").Value
                    gls = GetGLCodeName(sic)
                    TextBoxServiceFeeTitleDim.Text = gls.gl4_name
                    TextBoxServiceFeeCodeDim.Text = gls.gl4_code
                End If

                If IsDBNull(.Cells("fines").Value) Then
                Else
                    sic = .Cells("fines").Value
                    gls = GetGLCodeName(sic)
                    TextBoxFinesTitle.Text = gls.gl4_name
                    TextBoxFinesCode.Text = gls.gl4_code
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub DataGridViewLoan_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoan.SelectionChanged

        ' Skips the calls raised while the grid is bound or rebound, before loaded is set.
        If loaded = False Then Exit Sub
        Dim count As Integer = DataGridViewLoan.Rows.Count
        If count > 0 Then
            ShowInterestServiceCodeName()
        End If
    End Sub
    Private Sub ButtonInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterest.Click

        Try
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Writing into the bound cell changes the DataRow, so the new link is saved by
                ' Save or by the closing prompt, not at once.
                DataGridViewLoan.CurrentRow.Cells("interest").Value = fSelectGL_All.Idgl4_return
                ' Redraws the panel, because assigning a cell does not raise SelectionChanged.
                ShowInterestServiceCodeName()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonServiceFee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonServiceFee.Click
        Try
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DataGridViewLoan.CurrentRow.Cells("service_fee").Value = fSelectGL_All.Idgl4_return
                ShowInterestServiceCodeName()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonFines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFines.Click
        Try
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DataGridViewLoan.CurrentRow.Cells("fines").Value = fSelectGL_All.Idgl4_return
                ShowInterestServiceCodeName()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxFinesRate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxFinesRate.KeyPress
        ' Allows only digits, backspace (8) and period (46). Any other key is replaced by Chr(0)
        ' so it does not enter the text.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then 'check if period is already present
            ' InStr returns the position of an existing period, and a nonzero position counts as
            ' True. For example, typing "." into "1.5" finds position 2 and is blocked, so the
            ' rate keeps one decimal point.
            If InStr(TextBoxFinesRate.Text, ".", CompareMethod.Text) Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub TextBoxFinesRateAfter_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxFinesRateAfter.KeyPress
        ' Same filter as the first fines rate box, applied to the rate bound to fines_rate_after.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 Then 'check if period is already present
            If InStr(TextBoxFinesRateAfter.Text, ".", CompareMethod.Text) Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        ' Single quotes are doubled so the text stays inside the filter literal. For example,
        ' "it's" becomes "it''s"; *, %, [ and ] are put in brackets so they match as plain text. An
        ' empty search gives '%%', which matches every row.
        Dim SearchString As String = Trim(TextBoxSearch.Text).Replace("'", "''")
        SearchString = EscapeLikeValue(SearchString)
        ' One text matches any of the three columns. The filter acts on the BindingSource, so it
        ' narrows the grid and the navigator together.
        myBindingSource.Filter = "short_name LIKE '%" & SearchString & "%' OR gl4_name LIKE '%" & SearchString & "%' OR gl4_code LIKE '%" & SearchString & "%'"
    End Sub

    ''' <summary>
    ''' Adds a loan by flagging the picked GL account as subsidiary in gl4, then reloads from the
    ''' database rather than adding a row in memory.
    ''' </summary>
    Private Sub UpdateGL()

        Dim com As New MySqlCommand
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If

            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Pending edits are offered for saving first, because FillData below clears the
                ' dataset. If that save fails, nothing is written or reloaded.
                CheckforChanges()
                If SaveFailed Then Exit Sub
                ' The shared myConn must already be open, as ExecuteNonQuery requires an open
                ' connection.
                com.Connection = myConn
                com.CommandText = "UPDATE gl4 SET subsidiary='1' WHERE idgl4=@idgl4"
                com.Parameters.AddWithValue("@idgl4", fSelectGL_All.Idgl4_return)
                com.ExecuteNonQuery()
                ' Raising loaded around FillData stops SelectionChanged from running during the
                ' rebind, and then the panel is redrawn once if rows exist.
                loaded = False
                FillData()
                loaded = True
                If DataGridViewLoan.Rows.Count > 0 Then ShowInterestServiceCodeName()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The command is disposed in every path, including the early exits inside Try.
            com.Dispose()
        End Try
    End Sub

    Private Sub ToolStripButtonAddLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddLoan.Click
        UpdateGL()
    End Sub

    Private Sub ToolStripButtonRemoveLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRemoveLoan.Click

        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            If MsgBox("Are you sure to remove this loan?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewLoan
                    If .Rows.Count > 0 Then
                        ' Removing only clears the flag. This update writes every pending change
                        ' in the table, not just this row, without the save prompt.
                        .CurrentRow.Cells("subsidiary").Value = False
                        Me.Validate()
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                        ' The row is reloaded from the database, as in UpdateGL, with loaded held
                        ' False during the rebind.
                        loaded = False
                        FillData()
                        loaded = True
                        If .Rows.Count > 0 Then ShowInterestServiceCodeName()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonResetService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetService.Click

        Dim com As New MySqlCommand
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            ' Answering No leaves both the dataset and the database as they are.
            If MsgBox("Reset service fee code. Continue?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            CheckforChanges()
            If SaveFailed Then Exit Sub

            com.Connection = myConn
            Dim qstring As String = ""
            With DataGridViewLoan
                ' The id is read before FillData replaces the rows, and it is passed as a
                ' parameter to the UPDATE.
                Dim idgl4 As String = .CurrentRow.Cells("idgl4").Value
                qstring = "UPDATE gl4 SET service=NULL WHERE idgl4=@idgl4"
                com.CommandText = qstring
                com.Parameters.AddWithValue("@idgl4", idgl4)
                com.ExecuteNonQuery()
                ' Only the service pair is blanked here. The reload and the selection events that
                ' follow redraw the panel from fresh data.
                TextBoxServiceFeeCode.Text = ""
                TextBoxServiceFeeTitle.Text = ""
                ' The reset writes straight to the database and then reloads. FillData clears the
                ' dataset, so unsaved edits on other rows were offered for saving first, with the
                ' closing prompt.
                FillData()
                MsgBox("Reset Service fee successful.", MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            com.Dispose()
        End Try

    End Sub

    Private Sub ButtonResetInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetInterest.Click

        Dim com As New MySqlCommand
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            ' Same flow as the service reset: confirm, save pending edits, stop if that save
            ' failed, then null one column and reload.
            If MsgBox("Reset interest code. Continue?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            CheckforChanges()
            If SaveFailed Then Exit Sub

            com.Connection = myConn
            Dim qstring As String = ""
            With DataGridViewLoan
                ' Read from the current row, so the reset applies to the loan selected in the
                ' grid.
                Dim idgl4 As String = .CurrentRow.Cells("idgl4").Value
                qstring = "UPDATE gl4 SET interest=NULL WHERE idgl4=@idgl4"
                com.CommandText = qstring
                com.Parameters.AddWithValue("@idgl4", idgl4)
                com.ExecuteNonQuery()
                TextBoxInterestCode.Text = ""
                TextBoxInterestTitle.Text = ""
                FillData()
                MsgBox("Reset interest successful.", MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            com.Dispose()
        End Try
    End Sub

    Private Sub ButtonResetFines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetFines.Click

        Dim com As New MySqlCommand
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            ' The fines rates are bound columns and are left unchanged. This reset clears only the
            ' fines account link.
            If MsgBox("Reset Fines code. Continue?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            CheckforChanges()
            If SaveFailed Then Exit Sub
            com.Connection = myConn
            Dim qstring As String = ""
            With DataGridViewLoan
                Dim idgl4 As String = .CurrentRow.Cells("idgl4").Value
                qstring = "UPDATE gl4 SET fines=NULL WHERE idgl4=@idgl4"
                com.CommandText = qstring
                com.Parameters.AddWithValue("@idgl4", idgl4)
                com.ExecuteNonQuery()
                TextBoxFinesCode.Text = ""
                TextBoxFinesTitle.Text = ""
                FillData()
                MsgBox("Reset fines successful.", MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            com.Dispose()
        End Try
    End Sub

    Private Sub ButtonInterestDim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterestDim.Click
        Try
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Sets the diminishing interest link on the current row. It is saved later with
                ' the rest of the table.
                DataGridViewLoan.CurrentRow.Cells("interest_dim").Value = fSelectGL_All.Idgl4_return
                ShowInterestServiceCodeName()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonServiceFeeDim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonServiceFeeDim.Click
        Try
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DataGridViewLoan.CurrentRow.Cells("service_fee_dim").Value = fSelectGL_All.Idgl4_return
                ShowInterestServiceCodeName()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonResetInterestDim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetInterestDim.Click
        Dim com As New MySqlCommand
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            ' Clears interest_dim, the column behind the diminishing interest pair, directly in
            ' gl4.
            If MsgBox("Reset interest code-diminishing. Continue?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            CheckforChanges()
            If SaveFailed Then Exit Sub
            com.Connection = myConn
            Dim qstring As String = ""
            With DataGridViewLoan
                Dim idgl4 As String = .CurrentRow.Cells("idgl4").Value
                qstring = "UPDATE gl4 SET interest_dim=NULL WHERE idgl4=@idgl4"
                com.CommandText = qstring
                com.Parameters.AddWithValue("@idgl4", idgl4)
                com.ExecuteNonQuery()
                TextBoxInterestCodeDim.Text = ""
                TextBoxInterestTitleDim.Text = ""
                FillData()
                MsgBox("Reset interest-diminishing successful.", MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            com.Dispose()
        End Try
    End Sub

    Private Sub ButtonResetServiceDim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetServiceDim.Click
        Dim com As New MySqlCommand
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            ' Clears service_dim, the data column behind the grid column named service_fee_dim.
            If MsgBox("Reset service fee-diminishing code. Continue?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            CheckforChanges()
            If SaveFailed Then Exit Sub
            com.Connection = myConn
            Dim qstring As String = ""
            With DataGridViewLoan
                Dim idgl4 As String = .CurrentRow.Cells("idgl4").Value
                qstring = "UPDATE gl4 SET service_dim=NULL WHERE idgl4=@idgl4"
                com.CommandText = qstring
                com.Parameters.AddWithValue("@idgl4", idgl4)
                com.ExecuteNonQuery()
                TextBoxServiceFeeCodeDim.Text = ""
                TextBoxServiceFeeTitleDim.Text = ""
                FillData()
                MsgBox("Reset Service fee-diminishing successful.", MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            com.Dispose()
        End Try
    End Sub

    Private Sub ButtonResetInterestReceivable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetInterestReceivable.Click

    End Sub

    Private Sub ButtonInterestReceivable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterestReceivable.Click
        Try
            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The receivable link is set the same way as the other links and is saved with the
                ' table.
                DataGridViewLoan.CurrentRow.Cells("interest_receivable").Value = fSelectGL_All.Idgl4_return
                ShowInterestServiceCodeName()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
