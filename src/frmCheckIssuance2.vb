''' <summary>
''' Manages the bank accounts that can issue checks in the current project, and the check numbers
''' stored under each bank. Two sets of adapter, dataset and binding source back the two grids. The
''' bank grid is filled once the form is shown. The check grid is filled for the bank in the bank
''' grid's current row whenever a show, search, add or failed padding asks for it. Edits change the
''' in-memory DataTable rows, are committed with Validate and EndEdit, and are written back through
''' the matching adapter's Update, with failures shown in message boxes. Adding, deleting and
''' removing banks, and padding check numbers, return at once unless gbAdminStatus is set.
''' </summary>
Public Class frmCheckIssuance2

    Dim myAdapterBankOur As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetBankOur As New DataSet
    Dim myBindingSourceBankOur As New BindingSource

    Dim myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    ''' <summary>
    ''' One GL picker lives as long as the form, so AddBank can read the chosen account's id, code
    ''' and name from its return properties after the user presses OK.
    ''' </summary>
    Dim fSelectGL As New frmSelectGL_All

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Both grids get the shared settings first, then the check grid switches to whole-row
        ' selection, which the multi-row delete relies on through SelectedRows.
        Call Set_DataGridview_Properties5(DataGridViewBankOur)
        Call Set_DataGridview_Properties5(DataGridViewCheck)
        With DataGridViewCheck
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        Dim i As Integer
        ' Only the columns that exist now, before any data is bound, are made unsortable; columns
        ' the grid creates later when a binding source is attached are not touched by this loop.
        For i = 0 To DataGridViewCheck.Columns.Count - 1
            DataGridViewCheck.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i

    End Sub

    Private Sub frmCheckIssuance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2, F3 and F4 move focus to the bank search box, the check search box and the
        ' starting-number box.
        Select Case e.KeyCode
            Case Keys.F2
                Me.ToolStripTextBoxSearchBank.Focus()
            Case Keys.F3
                Me.ToolStripTextBoxSearchCheck.Focus()
            Case Keys.F4
                Me.TextBoxStartingNumber.Focus()

        End Select
    End Sub
    Private Sub frmBankCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Columns are found by grid column name, so each name must already exist when Load runs or
        ' that lookup fails. The grid uses "closed1" and "idbank_our1" here, while new table rows
        ' are written through "closed" and "idbank_our".
        With DataGridViewBankOur
            .Columns.Item("bankname").DisplayIndex = 0
            .Columns.Item("gl4_code").DisplayIndex = 1
            .Columns.Item("date_entered").DisplayIndex = 2
            .Columns.Item("closed1").DisplayIndex = 3
            .Columns.Item("date_closed").DisplayIndex = 4
            .Columns.Item("idbank_our").DisplayIndex = 5
            .Columns.Item("idusers").DisplayIndex = 6
        End With
        With DataGridViewCheck
            .Columns.Item("check_num").DisplayIndex = 0
            .Columns.Item("used").DisplayIndex = 1
            .Columns.Item("batch").DisplayIndex = 2
            .Columns.Item("idcheck_num").DisplayIndex = 3
            .Columns.Item("idproject").DisplayIndex = 4
            .Columns.Item("idbank_our1").DisplayIndex = 5
        End With

    End Sub

    Private Sub frmBankCompany_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try
            ' DoEvents lets the form finish painting before the adapters are built and the bank
            ' query runs.
            Application.DoEvents()

            ' The adapters are built here, not where the fields are declared. The check grid stays
            ' empty until a show, search or add calls FillDataCheck for the current bank.
            Me.myAdapterBankOur = CreateAdapterCommands_BankCompanyEdit()
            Me.myAdapterCheck = CreateAdapterCommands_CheckNumber()

            Call FillDataBankOur()

            ToolStripTextBoxSearchBank.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub FillDataBankOur()
        Try
            ' The tables are cleared before each fill, so the dataset holds only the new result
            ' and Tables(0) is that result; otherwise Fill would merge the rows into the old
            ' table.
            Me.myDataSetBankOur.Tables.Clear()
            Me.myAdapterBankOur.SelectCommand.Parameters.Item("@idproject").Value = ProjectID

            Me.myAdapterBankOur.Fill(Me.myDataSetBankOur, "table")
            Me.myBindingSourceBankOur.DataSource = Me.myDataSetBankOur.Tables(0)
            ' The grid and navigator are bound again on every reload, so callers that need a
            ' particular row, such as AddBank, move the position after calling this.
            Me.DataGridViewBankOur.DataSource = Me.myBindingSourceBankOur

            Me.BindingNavigatorBankOur.BindingSource = Me.myBindingSourceBankOur

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub FillDataCheck()
        Try
            ' The trimmed check search text is written to gCheckSearch on every fill, replacing
            ' whatever a caller stored there before.
            gCheckSearch = Trim(ToolStripTextBoxSearchCheck.Text)

            ' The panel is disabled while the query runs, and Finally enables it again, so a
            ' failed fill does not leave it locked.
            TableLayoutPanel1.Enabled = False

            Me.ToolStripStatusLabelStatus.Text = "Preparing..."
            Application.DoEvents()

            ' The bank key is read before the check tables are cleared, so a failure here, such as
            ' no current bank row, leaves the previous check list in place.
            Dim myIdbank As String = DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value
            Me.myDataSetCheck.Tables.Clear()
            Me.myAdapterCheck.SelectCommand.Parameters.Item("@idproject").Value = ProjectID
            Me.myAdapterCheck.SelectCommand.Parameters.Item("@idbank_our").Value = myIdbank
            Me.myAdapterCheck.Fill(Me.myDataSetCheck, "check")
            Me.myBindingSourceCheck.DataSource = Me.myDataSetCheck.Tables(0)
            Me.DataGridViewCheck.DataSource = Me.myBindingSourceCheck
            Me.BindingNavigatorCheck.BindingSource = Me.myBindingSourceCheck
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            TableLayoutPanel1.Enabled = True
            Me.ToolStripStatusLabelStatus.Text = "Ready"
        End Try
    End Sub

    Private Sub ToolStripButtonAddBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddBank.Click
        AddBank()
    End Sub
    Private Sub AddBank()
        'BUG 3 March 2010 Security
        Dim dr As DataRow = Nothing
        Try
            ' Non-admin users get no message; the method just returns.
            If Not gbAdminStatus Then Exit Sub
            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The new row takes the GL account id, code and name from the picker, the server
                ' date and the current user, and starts open with no close date.
                dr = myDataSetBankOur.Tables(0).NewRow
                dr("idgl4") = fSelectGL.Idgl4_return
                dr("gl4_code") = fSelectGL.gl4_code_return
                dr("bankname") = fSelectGL.gl4_name_return
                dr("date_entered") = GetServerDate()
                dr("closed") = False
                dr("date_closed") = DBNull.Value
                dr("idusers") = gsUserID
                myDataSetBankOur.Tables(0).Rows.Add(dr)

                myBindingSourceBankOur.EndEdit()

                ' Only the added row is written. The bank list is then reloaded so the grid shows
                ' the rows as stored, and MoveLast puts the cursor on the last row of the reloaded
                ' list.
                myAdapterBankOur.Update(myDataSetBankOur.Tables(0))

                Call FillDataBankOur()

                Call myBindingSourceBankOur.MoveLast()

                ' Set_BankCompany receives the picked GL account id, and FillDataCheck then loads
                ' checks for whichever bank row is now current.
                Call Set_BankCompany(fSelectGL.Idgl4_return)

                Call FillDataCheck()

                Call DataGridViewBankOur.Focus()
            End If
        Catch ex As Exception

            ' A row added by Rows.Add that was not stored is taken back out of the table, so the
            ' failed insert leaves the grid.
            If dr IsNot Nothing AndAlso dr.RowState = DataRowState.Added Then
                dr.Table.Rows.Remove(dr)
            End If

            ' The match is on message text: any exception whose message starts with "Duplicate"
            ' gets the short warning, and every other exception shows its own text.
            If ex.Message Like "Duplicate*" Then
                MsgBox("Duplicate entry.", MsgBoxStyle.Exclamation, "Add Bank")
            Else
                MsgBox(ex.Message)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current bank row through the binding source and writes the delete. The picked
    ''' idgl4 is then passed to ReSet_BankCompany.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'BUG 3 March 2010 Security
        Try
            If Not gbAdminStatus Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then

                Application.DoEvents()

                ' idgl4 is taken from the table row at the binding source's position before
                ' RemoveCurrent takes the row out of the view.
                Dim myGL4 As String = Me.myDataSetBankOur.Tables(0).Rows.Item(myBindingSourceBankOur.Position).Item("idgl4")

                Me.myBindingSourceBankOur.RemoveCurrent()
                Me.Validate()
                Me.myBindingSourceBankOur.EndEdit()

                Me.myAdapterBankOur.Update(Me.myDataSetBankOur.Tables(0))

                Call ReSet_BankCompany(myGL4)

            End If
        Catch ex As Exception
            ' Every exception shows the same fixed text. Reloading then brings back the row that
            ' RemoveCurrent marked deleted but the failed Update did not store.
            MsgBox("Deletion failed." & vbCrLf & "This record has transactions.", MsgBoxStyle.Critical, "Delete Function")
            Call FillDataBankOur()
        End Try
    End Sub

    Private Sub DataGridViewBankOur_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewBankOur.CellContentClick

    End Sub
    ''' <summary>
    ''' Marks the bank in the current grid row as closed and stamps it with the server date. The
    ''' cells are set through the grid, so Validate and EndEdit push the edit into the data row
    ''' before Update writes it.
    ''' </summary>
    Private Sub CloseItem()
        Try

            If MsgBox("Do you want to CLOSE this item?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then

                Application.DoEvents()
                With Me.DataGridViewBankOur
                    .CurrentRow.Cells("closed1").Value = True
                    .CurrentRow.Cells("date_closed").Value = GetServerDate()
                End With

                Me.Validate()
                Me.myBindingSourceBankOur.EndEdit()

                Me.myAdapterBankOur.Update(Me.myDataSetBankOur.Tables(0))


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reverses CloseItem: it clears the closed flag and sets the close date to DBNull before
    ''' saving.
    ''' </summary>
    Private Sub UnCloseItem()
        Try

            If MsgBox("Do you want to UNCLOSE this item?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then

                Application.DoEvents()
                With Me.DataGridViewBankOur
                    .CurrentRow.Cells("closed1").Value = False
                    .CurrentRow.Cells("date_closed").Value = DBNull.Value
                End With

                Me.Validate()
                Me.myBindingSourceBankOur.EndEdit()

                Me.myAdapterBankOur.Update(Me.myDataSetBankOur.Tables(0))


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the batch flag on the current check row through the grid and saves it;
    ''' ButtonTagAsBatch_Click decides whether this or UnBatchCheck runs.
    ''' </summary>
    Private Sub BatchCheck()
        Try

            If MsgBox("Batch check?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then

                Application.DoEvents()
                With Me.DataGridViewCheck
                    .CurrentRow.Cells("batch").Value = True
                End With

                Me.Validate()
                Me.myBindingSourceCheck.EndEdit()

                Me.myAdapterCheck.Update(Me.myDataSetCheck.Tables(0))


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the batch flag on the current check row, with the same commit and save steps as
    ''' BatchCheck.
    ''' </summary>
    Private Sub UnBatchCheck()
        Try

            If MsgBox("UN-Batch check?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then

                Application.DoEvents()
                With Me.DataGridViewCheck
                    .CurrentRow.Cells("batch").Value = False
                End With

                Me.Validate()
                Me.myBindingSourceCheck.EndEdit()

                Me.myAdapterCheck.Update(Me.myDataSetCheck.Tables(0))


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewBankOur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewBankOur.KeyDown


    End Sub
    ''' <summary>
    ''' Changing bank clears the check search and range boxes but does not refill the check grid,
    ''' which keeps its rows until a show, search or add.
    ''' </summary>
    Private Sub DataGridViewBankOur_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewBankOur.SelectionChanged
        If DataGridViewBankOur.RowCount <= 0 Then Exit Sub

        ToolStripTextBoxSearchCheck.Text = ""
        TextBoxStartingNumber.Text = "" : TextBoxNumberItems.Text = ""


    End Sub

    Private Sub ButtonAddCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddCheck.Click
        ' The global search value is blanked here, but the FillDataCheck call at the end of
        ' AddCheck sets it again from the search box.
        gCheckSearch = ""
        AddCheck()
    End Sub

    ''' <summary>
    ''' Adds a run of consecutive check numbers for the current bank. Each number is built as text
    ''' and added as a row in memory, and one Update stores them all.
    ''' </summary>
    Private Sub AddCheck()

        Try
            ' The closed state is read from the bank grid's "closed1" cell of the current row.
            If DataGridViewBankOur.CurrentRow.Cells("closed1").Value = True Then
                MsgBox("Closed bank. Not allowed.", MsgBoxStyle.Information, "Add function")
                Exit Sub
            End If
            ' Or evaluates both sides; if either box is empty, the add stops.
            If TextBoxNumberItems.Text = vbNullString Or TextBoxStartingNumber.Text = vbNullString Then
                MsgBox("Please enter Starting Number and Items.", MsgBoxStyle.Information, "Add function")
                Exit Sub
            End If

            If MsgBox("Add check number(s), continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then Exit Sub

            Dim Duplicate_check As Integer
            Dim Total As Double

            Dim check_num_old As String

            Dim sMAX As Integer

            Dim myStartingNumber As String
            Dim myMAXTAG As String

            TableLayoutPanel1.Enabled = False

            Duplicate_check = 0
            Total = 0
            Me.ToolStripProgressBar1.Value = 0

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Val reads the leading digits of the count, so a count of 0 skips the loop and no
            ' rows are added.
            sMAX = Val(TextBoxNumberItems.Text)

            myStartingNumber = TextBoxStartingNumber.Text
            check_num_old = ""
            myMAXTAG = "0000000000000000"

            ' With leading zeroes on, Val and Str normalise the start, so "0042" becomes "42", and
            ' 16 zeros are put in front. Inside the loop the last NumericUpDownDigits characters
            ' are kept: start 42 with 6 digits gives "000042".
            If Me.CheckBoxPreceedingZeroes.Checked Then
                myStartingNumber = myMAXTAG & Trim(Str(Val(Trim(myStartingNumber))))
            End If

            For x = 1 To sMAX
                'set number of digits
                If Me.CheckBoxPreceedingZeroes.Checked Then
                    check_num_old = Microsoft.VisualBasic.Right(myStartingNumber, NumericUpDownDigits.Value)
                Else
                    ' Without leading zeroes, the first number is used exactly as typed, zeros
                    ' included. Later numbers come from Val plus one, so "0042" is followed by
                    ' "43".
                    check_num_old = myStartingNumber
                End If

                'Add data
                Dim dr As DataRow = myDataSetCheck.Tables(0).NewRow
                dr("idproject") = ProjectID
                dr("idbank_our") = DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value
                dr("check_num") = check_num_old
                dr("used") = False
                dr("batch") = False
                myDataSetCheck.Tables(0).Rows.Add(dr)

                'increment
                If Me.CheckBoxPreceedingZeroes.Checked Then
                    ' Val skips the padding zeros, so the padded 42 becomes "43", and the zeros
                    ' are put back in front before the next cut.
                    myStartingNumber = Trim(Str(Val(Trim(myStartingNumber)) + 1))
                    myStartingNumber = myMAXTAG & myStartingNumber
                Else
                    myStartingNumber = Trim(Str(Val(Trim(myStartingNumber)) + 1))
                End If
                ' The bar shows the share of numbers done: with 4 items it reads 25, 50, 75 and
                ' 100.
                Me.ToolStripProgressBar1.Value = (x / sMAX) * 100
                Application.DoEvents()
            Next
            Me.Validate()
            Me.myBindingSourceCheck.EndEdit()
            ' One Update sends every new row. If it fails partway, the rows not yet stored are
            ' still in Added state, and the Catch block removes them.
            Me.myAdapterCheck.Update(Me.myDataSetCheck.Tables(0))
            Call myBindingSourceCheck.MoveLast()
            Call FillDataCheck()
            MsgBox("Add Check Successful.", MsgBoxStyle.Information)

        Catch ex As Exception

            ' Walking backwards keeps the indexes valid while rows are removed. Rows the database
            ' already accepted stay in the table.
            If myDataSetCheck.Tables.Count > 0 Then
                For i As Integer = myDataSetCheck.Tables(0).Rows.Count - 1 To 0 Step -1
                    If myDataSetCheck.Tables(0).Rows(i).RowState = DataRowState.Added Then myDataSetCheck.Tables(0).Rows.RemoveAt(i)
                Next
            End If

            If ex.Message Like "Duplicate*" Then
                MsgBox("Duplicate entry.", MsgBoxStyle.Exclamation, "Add Check")
            Else
                MsgBox(ex.Message)
            End If

        Finally

            Cursor = Cursors.Default
            Me.TableLayoutPanel1.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to the item count. Enter also fails the digit test below, so it is blanked
    ''' along with every other non-digit except Backspace (code 8).
    ''' </summary>
    Private Sub TextBoxStartingNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxStartingNumber.KeyPress
        If e.KeyChar = ChrW(13) Then
            TextBoxNumberItems.Focus()
            e.Handled = True
        End If

        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 Then e.KeyChar = ""
    End Sub
    ''' <summary>
    ''' Uses the same digit filter as the starting number; Enter moves focus on to the add button.
    ''' </summary>
    Private Sub TextBoxNumberItems_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberItems.KeyPress
        If e.KeyChar = ChrW(13) Then
            ButtonAddCheck.Focus()
            e.Handled = True
        End If


        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 Then e.KeyChar = ""

    End Sub

    ''' <summary>
    ''' Deletes the selected check rows, or the current row when none is selected, then writes the
    ''' deletes through the check adapter.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If DataGridViewCheck.RowCount <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then

                TableLayoutPanel1.Enabled = False
                Dim count, total As Double
                count = 0 : total = 0
                Me.ToolStripProgressBar1.Value = 0

                Cursor = Cursors.WaitCursor
                Application.DoEvents()

                If DataGridViewCheck.SelectedRows.Count > 0 Then
                    total = DataGridViewCheck.SelectedRows.Count
                    For Each row As DataGridViewRow In DataGridViewCheck.SelectedRows
                        ' Removing a row from the bound grid marks its data row deleted, and the
                        ' later Update sends those deletes.
                        DataGridViewCheck.Rows.Remove(row)
                        count = count + 1
                        ' With 3 rows selected, the bar reads 33, 67 and 100.
                        Me.ToolStripProgressBar1.Value = (count / total) * 100
                        Application.DoEvents()
                    Next
                Else
                    Me.myBindingSourceCheck.RemoveCurrent()
                End If


                Me.Validate()
                Me.myBindingSourceCheck.EndEdit()

                ' Update runs when either dataset has pending changes; the success message shows
                ' whether or not Update ran.
                If (Me.myDataSetBankOur.HasChanges() Or Me.myDataSetCheck.HasChanges()) Then
                    Me.myAdapterCheck.Update(Me.myDataSetCheck.Tables(0))
                End If

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete function")

            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
        End Try
    End Sub

    Private Sub ToolStripButtonSearchBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSearchBank.Click
        SearchBank()
    End Sub
    ''' <summary>
    ''' Filters the bank view in memory on any part of bankname. Single quotes are doubled so text
    ''' containing an apostrophe stays a valid filter. An empty box gives "%%", which matches every
    ''' non-null name.
    ''' </summary>
    Private Sub SearchBank()
        Try
            Dim sFilter As String = "bankname LIKE '%" & Replace(Trim(ToolStripTextBoxSearchBank.Text).ToString, "'", "''") & "%'"
            Me.myBindingSourceBankOur.Filter = sFilter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This runs on every keystroke, so the bank list narrows as the user types.
    ''' </summary>
    Private Sub ToolStripTextBoxSearchBank_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearchBank.TextChanged
        SearchBank()
    End Sub

    Private Sub ToolStripButtonSearchCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSearchCheck.Click
        ' Needs a current bank row with a key. The search text is stored, the check adapter is
        ' disposed and rebuilt, and then the checks are refilled.
        If DataGridViewBankOur.CurrentRow IsNot Nothing AndAlso Not IsDBNull(DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value) Then
            gCheckSearch = Trim(ToolStripTextBoxSearchCheck.Text)
            Me.myAdapterCheck.Dispose()
            Me.myAdapterCheck = CreateAdapterCommands_CheckNumber()
            Call FillDataCheck()
        End If

    End Sub
    ''' <summary>
    ''' Prefix filter on check_num, applied only to the binding source, with quotes doubled as in
    ''' SearchBank.
    ''' </summary>
    Private Sub SearchCheck()
        Try
            Dim sFilter As String = "check_num LIKE '" & Replace(Trim(ToolStripTextBoxSearchCheck.Text).ToString, "'", "''") & "%'"
            Me.myBindingSourceCheck.Filter = sFilter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ToolStripTextBoxSearchCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBoxSearchCheck.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter runs the same store, rebuild and refill steps as the search button, and
                ' keeps focus in the search box.
                If Not IsDBNull(DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value) Then
                    Cursor = Cursors.WaitCursor

                    gCheckSearch = Trim(ToolStripTextBoxSearchCheck.Text)
                    Me.myAdapterCheck.Dispose()
                    Me.myAdapterCheck = CreateAdapterCommands_CheckNumber()
                    Call FillDataCheck()

                    ToolStripTextBoxSearchCheck.Focus()
                    Cursor = Cursors.Default
                End If


        End Select
    End Sub

    Private Sub ToolStripTextBoxSearchCheck_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearchCheck.TextChanged

    End Sub

    Private Sub ButtonTagUsed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTagUsed.Click
        Tag_Used()
    End Sub
    ''' <summary>
    ''' Toggles the used flag of the current check after a confirmation prompt that names the new
    ''' state, then saves it.
    ''' </summary>
    Private Sub Tag_Used()
        Try
            If DataGridViewCheck.RowCount > 0 Then
                Dim CurrentPosition As Integer
                Dim used As Boolean

                ' The current view row is mapped back to its index in the table, so the toggle
                ' reaches the right row even when a filter or sort changes the view order.
                CurrentPosition = myDataSetCheck.Tables(0).Rows.IndexOf(CType(myBindingSourceCheck.Current, DataRowView).Row)

                With myDataSetCheck.Tables(0)
                    used = .Rows(CurrentPosition).Item("used")
                    Dim key As Integer = .Rows(CurrentPosition).Item("idcheck_num")
                    If used = True Then
                        If MsgBox("Tag this item as UN-USED?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                            .Rows(CurrentPosition).Item("used") = False
                            Me.Validate()
                            Me.myBindingSourceCheck.EndEdit()

                            Me.myAdapterCheck.Update(Me.myDataSetCheck.Tables(0))
                        End If
                    Else
                        If MsgBox("Tag this item as USED?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                            .Rows(CurrentPosition).Item("used") = True
                            Me.Validate()
                            Me.myBindingSourceCheck.EndEdit()

                            Me.myAdapterCheck.Update(Me.myDataSetCheck.Tables(0))
                        End If
                    End If
                End With

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, Nothing)
        End Try
    End Sub


    Private Sub ToolStripButtonRemoveBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRemoveBank.Click
        RemoveBank()
    End Sub
    ''' <summary>
    ''' Removes the current bank row and stores the delete, then passes its idgl4 to
    ''' ReSet_BankCompany. On failure the list is reloaded so the removed row comes back.
    ''' </summary>
    Private Sub RemoveBank()
        Try
            If Not gbAdminStatus Then Exit Sub

            If MsgBox("Remove bank from check issuance?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                ' The key is read from the grid cell before RemoveCurrent takes the row out of the
                ' view.
                Dim myGL4 As String = DataGridViewBankOur.CurrentRow.Cells("idgl4").Value
                Me.myBindingSourceBankOur.RemoveCurrent()
                Me.myBindingSourceBankOur.EndEdit()
                Me.myAdapterBankOur.Update(Me.myDataSetBankOur.Tables(0))
                Call ReSet_BankCompany(myGL4)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Call FillDataBankOur()
        End Try
    End Sub

    Private Sub ButtonAddZeroes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddZeroes.Click
        AddZeroes()
    End Sub
    ''' <summary>
    ''' Pads every loaded check number to NumericUpDownDigits characters and saves the result.
    ''' Longer numbers lose their leftmost characters: with 6 digits, "123" becomes "000123" and
    ''' "12345678" becomes "345678".
    ''' </summary>
    Private Sub AddZeroes()
        Try
            If Not gbAdminStatus Then Exit Sub

            ' An empty check table ends here without a prompt.
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If


            If MsgBox("Add zeroes to all issued checks?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                'disable tablelayout
                TableLayoutPanel1.Enabled = False

                Dim count, total As Double
                count = 0 : total = 0
                Me.ToolStripProgressBar1.Value = 0

                Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim zero As String = "0000000000000000"

                Dim check_num As String
                ' Every row in the loaded table is changed, including rows a view filter would
                ' hide, and one Update stores them all.
                With Me.myDataSetCheck.Tables(0)
                    total = .Rows.Count
                    For x As Integer = 0 To .Rows.Count - 1
                        check_num = .Rows(x).Item("check_num").ToString
                        check_num = Microsoft.VisualBasic.Right(zero & check_num, Me.NumericUpDownDigits.Value)
                        .Rows(x).Item("check_num") = check_num


                        count += 1
                        ' The bar tracks rows done against the table's row count, reaching 100 on
                        ' the last row.
                        Me.ToolStripProgressBar1.Value = (count / total) * 100
                        Application.DoEvents()
                    Next
                    Me.myBindingSourceCheck.EndEdit()
                    Me.myAdapterCheck.Update(Me.myDataSetCheck.Tables(0))
                End With


            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' This error path reloads the check list, so unsaved padded values are dropped.
            Call FillDataCheck()

        Finally
            Me.Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The toggle runs only when the batch cell of the current row is selected. Its value picks the
    ''' direction: True leads to UnBatchCheck, anything else to BatchCheck.
    ''' </summary>
    Private Sub ButtonTagAsBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTagAsBatch.Click

        If DataGridViewCheck.RowCount <= 0 Then Exit Sub

        With DataGridViewCheck
            If .CurrentRow.Cells("batch").Selected Then
                If .CurrentRow.Cells("batch").Value Then
                    Call UnBatchCheck()
                Else
                    Call BatchCheck()
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Uses the same steps as the search button: store the search text, rebuild the check adapter,
    ''' and refill for the current bank.
    ''' </summary>
    Private Sub ButtonShowChecks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowChecks.Click

        If DataGridViewBankOur.CurrentRow IsNot Nothing AndAlso Not IsDBNull(DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value) Then
            gCheckSearch = Trim(ToolStripTextBoxSearchCheck.Text)
            Me.myAdapterCheck.Dispose()
            Me.myAdapterCheck = CreateAdapterCommands_CheckNumber()
            Call FillDataCheck()
        End If


    End Sub

    Private Sub DataGridViewCheck_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCheck.SelectionChanged

    End Sub

    Private Sub ToolStripTextBoxSearchCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearchCheck.Click

    End Sub
End Class
