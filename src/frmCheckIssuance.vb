' Keeps a project's list of company bank accounts and, for each bank, the check numbers issued
' against it, in two MySQL-backed DataSets that each have their own adapter and BindingSource. The
' Shown handler builds both adapters and loads the banks. Each change of the selected bank reloads
' the check table for that bank, so the check side always depends on the bank grid having a
' current row. Edits follow one pattern: change the row or grid cell, commit with Validate and
' EndEdit, then write with the adapter's Update. The search boxes set BindingSource filters, and
' admin-only actions return early when the global admin flag is false.
Imports MySql.Data.MySqlClient


Public Class frmCheckIssuance

    ''' <summary>
    ''' Replaced in the Shown handler by an adapter that has its commands set up. Until then
    ''' SelectCommand is Nothing, so FillDataBankOur cannot run before Shown.
    ''' </summary>
    Private myAdapterBankOur As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetBankOur As New DataSet
    Private myBindingSourceBankOur As New BindingSource

    ''' <summary>
    ''' Same trio for check numbers; its table only ever holds the checks of one project and one
    ''' bank at a time.
    ''' </summary>
    Private myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetCheck As New DataSet
    Private myBindingSourceCheck As New BindingSource

    ''' <summary>
    ''' One GL selection dialog is reused for every AddBank. Its return properties are read only
    ''' after it closes with OK.
    ''' </summary>
    Private fSelectGL As New frmSelectGL_All

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SelectionMode is set after the shared grid setup so full-row selection wins on the check
    ''' grid; ButtonDelete_Click relies on SelectedRows being whole rows.
    ''' </summary>
    Sub New()
        InitializeComponent()
        '
        Set_DataGridview_Properties5(Me.DataGridViewBankOur)
        Set_DataGridview_Properties5(Me.DataGridViewCheck)
        '
        With Me.DataGridViewCheck
            '
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            '
        End With
    End Sub

    ''' <summary>
    ''' Tab switches focus between the two grids. SuppressKeyPress stops the grid from also moving
    ''' its own current cell, and Tab is swallowed even when neither grid has focus.
    ''' </summary>
    Private Sub frmCheckIssuance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                '
            Case Keys.Tab
                If Me.DataGridViewBankOur.Focused Then
                    Me.DataGridViewCheck.Focus()
                ElseIf Me.DataGridViewCheck.Focused Then
                    Me.DataGridViewBankOur.Focus()
                End If
                e.SuppressKeyPress = True
                '
        End Select
    End Sub

    ''' <summary>
    ''' Runs before any data is bound in Shown, so every named column must already exist in the
    ''' grid; a missing name gives Nothing and the DisplayIndex assignment throws.
    ''' </summary>
    Private Sub frmBankCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.DataGridViewBankOur
            .Columns("bankname").DisplayIndex = 0 'name
            .Columns("gl4_code").DisplayIndex = 1 'code
            .Columns("date_entered").DisplayIndex = 2
            .Columns("closed1").DisplayIndex = 3
            .Columns("date_closed").DisplayIndex = 4

            .Columns("idbank_our").DisplayIndex = 5
            .Columns("idusers").DisplayIndex = 6
        End With
        '
        With Me.DataGridViewCheck
            .Columns("check_num").DisplayIndex = 0
            .Columns("used").DisplayIndex = 1
            .Columns("batch").DisplayIndex = 2
            .Columns("idcheck_num").DisplayIndex = 3
            .Columns("idproject").DisplayIndex = 4
            .Columns("idbank_our1").DisplayIndex = 5
        End With
        '
        Me.DataGridViewBankOur.Focus()
    End Sub
    ''' <summary>
    ''' DoEvents lets the form paint before the queries run. Checks are not loaded here directly;
    ''' they load through SelectionChanged once the bank grid is bound and has a row.
    ''' </summary>
    Private Sub frmBankCompany_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            '
            Me.myAdapterBankOur = CreateAdapterCommands_BankCompanyEdit()
            '
            Me.myAdapterCheck = CreateAdapterCommands_CheckNumber()
            '
            'Fill Bank
            FillDataBankOur()
            '
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the tables first makes Tables(0) always the freshly filled table, so the
    ''' BindingSource never points at stale rows. Banks are limited to the global ProjectID.
    ''' </summary>
    Private Sub FillDataBankOur()
        Try
            '
            Me.myDataSetBankOur.Tables.Clear()
            Me.myAdapterBankOur.SelectCommand.Parameters("@idproject").Value = ProjectID
            '
            Me.myAdapterBankOur.Fill(myDataSetBankOur, "table")
            Me.myBindingSourceBankOur.DataSource = Me.myDataSetBankOur.Tables(0)
            '
            Me.DataGridViewBankOur.DataSource = Me.myBindingSourceBankOur
            Me.BindingNavigatorBankOur.BindingSource = Me.myBindingSourceBankOur
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Throws when the bank grid has no current row; the catch shows the message and leaves the
    ''' check table as it was.
    ''' </summary>
    Private Sub FillDataCheck()
        Dim idbank_our As String
        '
        Try
            idbank_our = Me.DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value
            '
            Me.myDataSetCheck.Tables.Clear()
            Me.myAdapterCheck.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The check query is filtered by both project and bank, so the check table holds only
            ' the selected bank's checks.
            Me.myAdapterCheck.SelectCommand.Parameters("@idbank_our").Value = idbank_our
            '
            Me.myAdapterCheck.Fill(Me.myDataSetCheck, "check")
            Me.myBindingSourceCheck.DataSource = Me.myDataSetCheck.Tables(0)
            '
            Me.DataGridViewCheck.DataSource = Me.myBindingSourceCheck
            Me.BindingNavigatorCheck.BindingSource = Me.myBindingSourceCheck
            '
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonAddBank_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonAddBank.Click
        AddBank()
    End Sub
    ''' <summary>
    ''' Inserts a bank picked from the GL dialog, reloads so the new row carries its database key,
    ''' selects it, then loads its (empty) check list.
    ''' </summary>
    Private Sub AddBank()
        Dim thisRow As DataRow = Nothing
        '
        Try
            '
            If Module1.gbAdminStatus = False Then Exit Sub
            '
            If fSelectGL.ShowDialog() = DialogResult.OK Then
                '
                thisRow = Me.myDataSetBankOur.Tables(0).NewRow()
                ' The bank's GL id, code and name all come from the dialog; the bank name is the
                ' GL account name.
                thisRow("idgl4") = Me.fSelectGL.Idgl4_return
                thisRow("gl4_code") = Me.fSelectGL.gl4_code_return
                thisRow("bankname") = Me.fSelectGL.gl4_name_return
                ' Uses the server's date rather than the local clock for the entry date.
                thisRow("date_entered") = GetServerDate()
                thisRow("closed") = False
                thisRow("date_closed") = DBNull.Value
                thisRow("idusers") = gsUserID
                '
                Me.myDataSetBankOur.Tables(0).Rows.Add(thisRow)
                ' Commits any edit still pending in the grid before Update, so the adapter sees
                ' every change.
                Me.myBindingSourceBankOur.EndEdit()
                '
                Me.myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
                ' Reload is needed because idbank_our comes from the database; FillDataCheck reads
                ' it from the current grid row.
                Me.FillDataBankOur()
                Me.myBindingSourceBankOur.MoveLast()
                '
                Call Set_BankCompany(Me.fSelectGL.Idgl4_return)
                '
                FillDataCheck()
                DataGridViewBankOur.Focus()
            End If
        Catch ex As Exception
            ' The row added above is dropped while it is still unsaved, so the grid does not show
            ' a bank that was never saved.
            If thisRow IsNot Nothing AndAlso thisRow.RowState = DataRowState.Added Then
                thisRow.Table.Rows.Remove(thisRow)
            End If
            ' Matches on the message prefix, so a MySQL unique-key error such as "Duplicate entry
            ' ... for key ..." gets a short message.
            If ex.Message Like "Duplicate*" Then
                MsgBox("Duplicate entry.", MsgBoxStyle.Exclamation, "Add Bank")
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' idgl4 is captured before RemoveCurrent, because the row is gone once the deletion is
    ''' written.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim idgl4 As String
        Try
            If Module1.gbAdminStatus = False Then Exit Sub
            '
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                ' Position is the BindingSource position, used here as an index into the table
                ' rows.
                idgl4 = Me.myDataSetBankOur.Tables(0).Rows(Me.myBindingSourceBankOur.Position)("idgl4")
                Me.myBindingSourceBankOur.RemoveCurrent()
                Me.Validate()
                Me.myBindingSourceBankOur.EndEdit()
                Me.myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
                '
                Call ReSet_BankCompany(idgl4)
                '
            End If
            '
        Catch ex As Exception
            ' Every failure is reported as the record having transactions; the reload then
            ' discards the deletion still pending in the DataSet.
            MsgBox("Deletion failed." + vbNewLine + "This record has transactions.", MsgBoxStyle.Critical, "Delete Function")
            '
            Me.FillDataBankOur()
            '
        End Try
    End Sub
    ''' <summary>
    ''' Reacts only when the clicked content is in the closed1 cell of the current row; True means
    ''' the bank is closed, so the click offers to reopen it.
    ''' </summary>
    Private Sub DataGridViewBankOur_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridViewBankOur.CellContentClick
        With Me.DataGridViewBankOur
            If .CurrentRow.Cells("closed1").Selected Then
                If .CurrentRow.Cells("closed1").Value = True Then
                    Call Me.UnCloseItem()
                Else
                    Call Me.CloseItem()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sets closed1 and stamps date_closed with the server date, then pushes the grid edit into the
    ''' row and writes it.
    ''' </summary>
    Private Sub CloseItem()
        Try
            If MsgBox("Do you want to CLOSE this item?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                '
                With Me.DataGridViewBankOur
                    .CurrentRow.Cells("closed1").Value = True
                    .CurrentRow.Cells("date_closed").Value = GetServerDate()
                End With
                '
                Me.Validate()
                Me.myBindingSourceBankOur.EndEdit()
                Me.myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The reverse of CloseItem: clears the flag and sets date_closed back to DBNull.
    ''' </summary>
    Private Sub UnCloseItem()
        Try
            If MsgBox("Do you want to UNCLOSE this item?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                '
                With Me.DataGridViewBankOur
                    .CurrentRow.Cells("closed1").Value = False
                    .CurrentRow.Cells("date_closed").Value = DBNull.Value
                End With
                '
                Me.Validate()
                Me.myBindingSourceBankOur.EndEdit()
                Me.myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Marks the current check row as batched and writes it at once; UnBatchCheck is its mirror.
    ''' </summary>
    Private Sub BatchCheck()
        Try
            If MsgBox("Batch check?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                '
                With Me.DataGridViewCheck
                    .CurrentRow.Cells("batch").Value = True
                End With
                '
                Me.Validate()
                Me.myBindingSourceCheck.EndEdit()
                Me.myAdapterCheck.Update(myDataSetCheck.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub UnBatchCheck()
        Try
            If MsgBox("UN-Batch check?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                '
                With Me.DataGridViewCheck
                    .CurrentRow.Cells("batch").Value = False
                End With
                '
                Me.Validate()
                Me.myBindingSourceCheck.EndEdit()
                Me.myAdapterCheck.Update(myDataSetCheck.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub DataGridViewBankOur_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles DataGridViewBankOur.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete

            Case Keys.F8

        End Select
    End Sub
    ''' <summary>
    ''' The RowCount guard avoids reading CurrentRow on an empty grid.
    ''' </summary>
    Private Sub DataGridViewBankOur_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewBankOur.SelectionChanged
        'clear search
        '
        If DataGridViewBankOur.RowCount <= 0 Then Exit Sub
        '
        Me.ToolStripTextBoxSearchCheck.Text = ""
        ' A row with a null idbank_our (for example a bank not yet saved) has no checks to load.
        If Not IsDBNull(Me.DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value) Then
            Call FillDataCheck()
        End If
    End Sub
    Private Sub ButtonAddCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAddCheck.Click
        AddCheck()
    End Sub
    ''' <summary>
    ''' Generates a run of consecutive check numbers for the selected bank and inserts them in one
    ''' Update. For example, start 45, 3 items, zero padding on with 6 digits gives "000045",
    ''' "000046", "000047"; with padding off it gives "45", "46", "47".
    ''' </summary>
    Private Sub AddCheck()
        Dim thisZeroChar, thisCheck, thiszeroCheck As String
        Dim i, ii As Integer
        Dim totalCount As Double
        Dim thisRow As DataRow
        '
        Try
            ' Closed banks cannot receive new checks.
            If Me.DataGridViewBankOur.CurrentRow.Cells("closed1").Value = True Then
                MsgBox("Closed bank. Not allowed.", MsgBoxStyle.Information, "Add function")
                Exit Sub
            End If
            '
            If Me.TextBoxNumberItems.Text = Nothing Or Me.TextBoxStartingNumber.Text = Nothing Then
                MsgBox("Please enter Starting Number and Items.", MsgBoxStyle.Information, "Add function")
                Exit Sub
            End If
            '
            If MsgBox("Add check number(s), continue?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub
            '
            Me.TableLayoutPanel1.Enabled = False
            i = 0
            totalCount = 0.0
            Me.ToolStripProgressBar1.Value = 0
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            '
            ii = Val(Me.TextBoxNumberItems.Text)
            thisCheck = Me.TextBoxStartingNumber.Text
            thiszeroCheck = ""
            '
            thisZeroChar = "0000000000000000"
            '
            If Me.CheckBoxPreceedingZeroes.Checked Then
                ' Str puts a leading space before positive numbers, which Trim removes. The
                ' 16-zero prefix is only there so Right can cut it to the chosen width.
                thisCheck = thisZeroChar & Trim(Str(Val(Trim(thisCheck))))
            End If
            '
            For i = 1 To ii
                '
                If Me.CheckBoxPreceedingZeroes.Checked Then
                    ' Right keeps the last NumericUpDownDigits characters, e.g.
                    ' Right("0000000000000045", 6) = "000045".
                    thiszeroCheck = Microsoft.VisualBasic.Strings.Right(thisCheck, Convert.ToInt32(Me.NumericUpDownDigits.Value))
                Else
                    thiszeroCheck = thisCheck
                End If
                '
                thisRow = myDataSetCheck.Tables(0).NewRow
                thisRow("idproject") = ProjectID
                thisRow("idbank_our") = Me.DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value
                thisRow("check_num") = thiszeroCheck
                thisRow("used") = False
                thisRow("batch") = False
                myDataSetCheck.Tables(0).Rows.Add(thisRow)

                If Me.CheckBoxPreceedingZeroes.Checked Then
                    ' Val ignores the zero prefix, so "0000000000000045" becomes 46 and is padded
                    ' again before the next round.
                    thisCheck = Trim(Str(Val(Trim(thisCheck)) + 1.0))
                    thisCheck = thisZeroChar & thisCheck
                Else
                    thisCheck = Trim(Str(Val(Trim(thisCheck)) + 1.0))
                End If
                '
                Me.ToolStripProgressBar1.Value = ((i / ii) * 100.0)
                Application.DoEvents()
                '
            Next
            Me.Validate()
            Me.myBindingSourceCheck.EndEdit()
            ' One Update sends all the new rows; if any insert fails, the catch runs RejectChanges
            ' on the whole DataSet so no unsaved rows stay in the grid.
            Me.myAdapterCheck.Update(myDataSetCheck.Tables(0))
            '
            Me.myBindingSourceCheck.MoveLast()
            ' The reload brings in the database-assigned idcheck_num values for the new rows.
            Me.FillDataCheck()
            '
        Catch ex As Exception
            If ex.Message Like "Duplicate*" Then
                MsgBox("Duplicate entry.", MsgBoxStyle.Exclamation, "Add Check")
            Else
                MsgBox(ex.Message)
            End If
            Me.myDataSetCheck.RejectChanges()
        Finally
            Me.Cursor = Cursors.Default
            Me.TableLayoutPanel1.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves on to the item count box. Any key that is not a digit or backspace (code 8) is
    ''' replaced by a null character, which the box ignores; Enter is caught by this too.
    ''' </summary>
    Private Sub TextBoxStartingNumber_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBoxStartingNumber.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Me.TextBoxNumberItems.Focus()
            e.Handled = True
        End If
        '
        If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 Then
            e.KeyChar = ChrW(Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Same filter as the starting number box; here Enter moves focus to the Add button.
    ''' </summary>
    Private Sub TextBoxNumberItems_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBoxNumberItems.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            Me.ButtonAddCheck.Focus()
            e.Handled = True
        End If
        '
        If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 Then
            e.KeyChar = ChrW(Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected check rows, or the current one when none are selected. Removing a bound
    ''' grid row deletes its DataRow, and a single Update then writes all the deletions.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDelete.Click
        Dim i As Integer
        Dim totalCount As Double
        Try
            If Me.DataGridViewCheck.RowCount <= 0 Then Exit Sub
            '
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Me.TableLayoutPanel1.Enabled = False
                i = 0
                totalCount = 0.0
                ToolStripProgressBar1.Value = 0
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                '
                If Me.DataGridViewCheck.SelectedRows.Count > 0 Then
                    ' totalCount is stored as a Double so the progress ratio is not integer
                    ' division.
                    totalCount = Me.DataGridViewCheck.SelectedRows.Count
                    For Each row As DataGridViewRow In Me.DataGridViewCheck.SelectedRows

                        Me.DataGridViewCheck.Rows.Remove(row)
                        i += 1

                        ToolStripProgressBar1.Value = ((i / totalCount) * 100.0)
                        Application.DoEvents()

                    Next
                Else
                    Me.myBindingSourceCheck.RemoveCurrent()
                End If
                '
                Me.Validate()
                Me.myBindingSourceCheck.EndEdit()

                ' Update runs only when there are pending changes in at least one of the two
                ' DataSets.
                If Me.myDataSetBankOur.HasChanges Or Me.myDataSetCheck.HasChanges Then
                    Me.myAdapterCheck.Update(myDataSetCheck.Tables(0))
                End If
                '
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete function")
                '
            End If
            '
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            '
        Finally
            Me.Cursor = Cursors.Default
            Me.TableLayoutPanel1.Enabled = True
        End Try
    End Sub
    Private Sub ToolStripButtonSearchBank_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonSearchBank.Click
        SearchBank()
    End Sub
    ''' <summary>
    ''' Filters the bank grid by name. An empty box gives LIKE '%%', which keeps every bank with a
    ''' non-null name.
    ''' </summary>
    Private Sub SearchBank()
        Dim sSearch As String
        '
        Try
            sSearch = "bankname LIKE '%" + Trim(Me.ToolStripTextBoxSearchBank.Text).ToString + "%'"
            Me.myBindingSourceBankOur.Filter = sSearch
            '
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripTextBoxSearchBank_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripTextBoxSearchBank.TextChanged
        SearchBank()
    End Sub
    Private Sub ToolStripButtonSearchCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonSearchCheck.Click
        SearchCheck()
        '
    End Sub
    ''' <summary>
    ''' Same substring filter on check_num; it runs on every keystroke through TextChanged.
    ''' </summary>
    Private Sub SearchCheck()
        Dim sSearch As String
        Try
            sSearch = "check_num LIKE '%" + Trim(Me.ToolStripTextBoxSearchCheck.Text).ToString + "%'"
            Me.myBindingSourceCheck.Filter = sSearch
            '
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripTextBoxSearchCheck_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripTextBoxSearchCheck.TextChanged
        SearchCheck()
    End Sub
    Private Sub ButtonTagUsed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTagUsed.Click
        Tag_Used()
    End Sub
    ''' <summary>
    ''' Flips the used flag of the current check after asking which way, then writes that change
    ''' straight away.
    ''' </summary>
    Private Sub Tag_Used()
        Dim row As Integer
        Dim idcheck_num As Integer
        Dim used As Boolean
        Try
            'ok
            If Me.DataGridViewCheck.RowCount > 0 Then
                'Get current position
                row = myDataSetCheck.Tables(0).Rows.IndexOf(CType(Me.myBindingSourceCheck.Current, DataRowView).Row)
                '
                With myDataSetCheck.Tables(0)
                    ' The current item of the binding source is mapped to its index in the table
                    ' rows.
                    used = .Rows(row)("used")
                    idcheck_num = .Rows(row)("idcheck_num")
                    If used Then
                        If MsgBox("Tag this item as UN-USED?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                            .Rows(row)("used") = False
                            '
                            Me.Validate()
                            Me.myBindingSourceCheck.EndEdit()
                            Me.myAdapterCheck.Update(myDataSetCheck.Tables(0))
                            '
                        End If
                    Else
                        If MsgBox("Tag this item as USED?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                            .Rows(row)("used") = True
                            '
                            Me.Validate()
                            Me.myBindingSourceCheck.EndEdit()
                            Me.myAdapterCheck.Update(myDataSetCheck.Tables(0))
                            '
                        End If
                    End If

                End With
                '
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub ToolStripButtonRemoveBank_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonRemoveBank.Click
        RemoveBank()
    End Sub
    ''' <summary>
    ''' Deletes the current bank row and then runs ReSet_BankCompany with its GL id, read before
    ''' removal. On failure the bank list is reloaded to drop the pending deletion.
    ''' </summary>
    Private Sub RemoveBank()
        Dim idgl4 As String
        Try
            If Module1.gbAdminStatus = False Then Exit Sub
            '
            If MsgBox("Remove bank from check issuance?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                idgl4 = Me.DataGridViewBankOur.CurrentRow.Cells("idgl4").Value
                '
                Me.myBindingSourceBankOur.RemoveCurrent()
                Me.myBindingSourceBankOur.EndEdit()
                Me.myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
                '
                Call ReSet_BankCompany(idgl4)
                '
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Me.FillDataBankOur()
        End Try
    End Sub
    Private Sub ButtonAddZeroes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAddZeroes.Click
        AddZeroes()
    End Sub
    ''' <summary>
    ''' Left-pads every check number of the loaded bank to NumericUpDownDigits characters and writes
    ''' them back. For example, "45" with 6 digits becomes "000045", and "000045" stays the same.
    ''' </summary>
    Private Sub AddZeroes()
        Dim i As Integer
        Dim totalCount As Double
        Dim zeroChar As String
        Dim newText As String
        Dim rowIndex As Integer
        '
        Try
            If Module1.gbAdminStatus = False Then Exit Sub
            '
            If Me.myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            If MsgBox("Add zeroes to all issued checks?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                '
                Me.TableLayoutPanel1.Enabled = False
                i = 0
                totalCount = 0.0
                ToolStripProgressBar1.Value = 0
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                '
                zeroChar = "0000000000000000"
                '
                With Me.myDataSetCheck.Tables(0)
                    ' totalCount is a Double so the progress ratio below uses floating-point
                    ' division.
                    totalCount = .Rows.Count
                    '
                    For rowIndex = 0 To (.Rows.Count - 1)
                        newText = Microsoft.VisualBasic.Strings.Right(zeroChar & .Rows(rowIndex)("check_num").ToString, Convert.ToInt32(Me.NumericUpDownDigits.Value))
                        .Rows(rowIndex)("check_num") = newText
                        i += 1
                        '
                        ToolStripProgressBar1.Value = ((i / totalCount) * 100.0)
                        Application.DoEvents()
                        '
                    Next
                    ' All padded values are written in one Update after the loop.
                    Me.myBindingSourceCheck.EndEdit()
                    Me.myAdapterCheck.Update(myDataSetCheck.Tables(0))
                End With
            End If
            '
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Me.FillDataBankOur()

            '
        Finally
            Me.Cursor = Cursors.Default
            Me.TableLayoutPanel1.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Acts only when the batch cell of the current row is selected; CBool decides whether to set
    ''' or clear the batch flag.
    ''' </summary>
    Private Sub ButtonTagAsBatch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTagAsBatch.Click
        With Me.DataGridViewCheck
            If .CurrentRow.Cells("batch").Selected Then
                If CBool(.CurrentRow.Cells("batch").Value) Then
                    Call Me.UnBatchCheck()
                Else
                    Call Me.BatchCheck()
                End If
            End If
        End With
    End Sub

End Class
