' Shows one MySQL-backed table in an editable grid, with search, add, save and delete against the
' database. The adapter built in the Shown handler fills myDataSet. The first table of myDataSet
' feeds myBindingSource, which drives both the grid and the navigator. Every save, delete and
' search works through that same binding source and adapter, so the adapter must be built and
' filled before any of them run. Edits stay in the DataSet until a save, a delete or the prompt on
' close sends them with Update. Add and save need admin status or the add right read at load, and
' delete needs admin status.
Imports MySql.Data.MySqlClient

Public Class BasicForm

    ''' <summary>
    ''' Replaced at Shown by the adapter CreateAdapterCommands_Project returns; its commands are
    ''' what Fill and every Update use.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    ''' <summary>
    ''' Sits between the table and both the grid and the navigator, so its Position, Filter and
    ''' EndEdit act on the rows the user sees.
    ''' </summary>
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' True when the user has the add right checked in BasicForm_Load; together with admin status
    ''' it gates add, save and grid editing.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim idloan As String
    ''' <summary>
    ''' Set by CheckforChanges when saving on close throws, and read by FormClosing right after the
    ''' call to cancel the close.
    ''' </summary>
    Dim closeSaveFailed As Boolean = False

    Private printing_font_size As String

    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property

    Public WriteOnly Property printing_font_size_pass()

        Set(ByVal value)
            printing_font_size = value

        End Set

    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(DataGridView1, 5, True, False)

    End Sub

    Private Sub Prompt()

        Try

            Me.Validate()
            Me.myBindingSource.EndEdit()
            If Me.myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If

            End If

        Catch ex As Exception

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
    ''' Ensures the two billing name variables exist. A VB string compared with = Nothing is also
    ''' true for an empty string, so a stored empty value is reset to "0" just like a missing one.
    ''' </summary>
    Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim value_holder As String = Nothing


        'Check if variable exists
        value_holder = GetVariableValues("billing_middle_name")

        'If variable value is nothing, create variable with value "0"
        If value_holder = Nothing Then

            If SetVariableValues("billing_middle_name", "0") = False Then
                MsgBox("Saving variable save failed.")
            End If
        End If

        'Check if variable exists
        value_holder = Nothing
        value_holder = GetVariableValues("billing_last_name")

        'If variable value is nothing, create variable with value "0"
        If value_holder = Nothing Then

            If SetVariableValues("billing_last_name", "0") = False Then
                MsgBox("Saving variable save failed.")
            End If
        End If
    End Sub

    Private Sub frmImportAmortization_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed


    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' If the user answers No, the unsaved changes are dropped with the form. If the save
        ' throws, the close is cancelled so the edits are kept.
        CheckforChanges()
        If closeSaveFailed Then e.Cancel = True


    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.Tab

        End Select

        ' The numeric keypad slash key jumps to the search box.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        ' Ctrl+Down adds a row, and Ctrl+S goes through the Save button so that the button's
        ' permission check still applies.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then

            AddNewRecord()

        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then

            ButtonSave.PerformClick()

        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then

        End If

    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A non-admin without the add right gets a read-only grid.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-PURCHASE JOURNAL")
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridView1.ReadOnly = True
        End If

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try

            ' DoEvents processes pending window messages, letting the just-shown form paint before
            ' the fill runs on the UI thread.
            Application.DoEvents()
            ' FillData fills through myAdapter, so its project commands are made first.
            myAdapter = CreateAdapterCommands_Project()
            FillData()

        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        End Try
    End Sub

    Private Sub FillData()

        Try

            ' Clearing the tables first keeps a refill from adding a second table, so Tables(0) is
            ' the freshly filled "table".
            Me.myDataSet.Tables.Clear()
            Me.myAdapter.Fill(myDataSet, "table")
            Me.myBindingSource.DataSource = myDataSet.Tables(0)
            Me.DataGridView1.DataSource = myBindingSource
            Me.BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click

        Try
            ' Non-admins return here with no prompt. DefaultButton2 makes No the default answer.
            If gbAdminStatus = False Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the current row deleted, and Update sends that deletion at
                ' once, together with any other pending changes in the table.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged

        ' Each of the four columns gets a contains pattern. Typing ab gives client_code LIKE
        ' '%ab%' OR the same test on the other three columns, and an empty box gives '%%' in each.
        Dim searchstring As String = EscapeFilterValue(Trim(ToolStripTextBoxSearch.Text))
        Me.myBindingSource.Filter = "client_code LIKE '%" & Trim(searchstring) _
            & "%' OR account_name LIKE '%" & Trim(searchstring) _
            & "%' OR doc_num_loan LIKE '%" & Trim(searchstring) _
            & "%' OR doc_num_ar LIKE '%" & Trim(searchstring) & "%'"

    End Sub

    ''' <summary>
    ''' Makes user text literal inside a single-quoted LIKE pattern. Wildcard and bracket characters
    ''' are wrapped in brackets and quotes are doubled, so 50% becomes 50[%] and O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function EscapeFilterValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In value
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub CheckforChanges()

        ' Reset on each call so that a failure from an earlier close attempt does not cancel this
        ' one.
        closeSaveFailed = False

        Try

            ' Validate commits the focused control, and EndEdit pushes the grid's pending row into
            ' the table; without them, a row still being edited would not count in HasChanges.
            Me.Validate()
            Me.myBindingSource.EndEdit()

            If Me.myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If

            End If

        Catch ex As Exception

            closeSaveFailed = True
            ' Errors are mapped by message text. Any message containing Column becomes the
            ' empty-column warning, any containing Duplicate becomes the duplicate warning, and
            ' the rest are shown as they are.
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
    ''' Returns True when nothing needed saving or the save succeeded, and False after showing an
    ''' error, which callers use to stop. The cursor is restored in Finally either way.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False

        Try

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                Me.myBindingSource.EndEdit()
                If Me.myDataSet.HasChanges Then
                    Me.myAdapter.Update(myDataSet.Tables(0))

                    ' After the insert, the first row whose idproject is still null gets the value
                    ' GetLastID returns, and a second Update writes that change. Any later rows
                    ' with a null idproject are left as they are.
                    Dim rowIndex As Integer = myBindingSource.Find("idproject", DBNull.Value)
                    If rowIndex >= 0 Then

                        Dim lastID As String = GetLastID()
                        Me.DataGridView1.Rows(rowIndex).Cells("idproject").Value = lastID
                        Me.myBindingSource.EndEdit()
                        Me.myAdapter.Update(myDataSet.Tables(0))

                    End If

                End If
            End If

            SaveDataTable = True

        Catch ex As Exception

            MsgBox(ModuleDatagridview.ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        Finally

            Me.Cursor = Cursors.Default

        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        Try
            ' Users who are neither admin nor hold the add right cannot save from here.
            If (gbAdminStatus = False And AddRight = False) = True Then Exit Sub

            If DataGridView1.Rows.Count > 0 Then
                ' SaveDataTable shows its own error message, so only success is reported here.
                If SaveDataTable() = True Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If


        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            ' Focus returns to the grid whether or not the save ran.
            DataGridView1.Focus()

        End Try
    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAdd.Click
        AddNewRecord()
    End Sub

    Private Sub AddNewRecord()

        Try

            If (gbAdminStatus = False And AddRight = False) = True Then Exit Sub

            ' Pending edits are saved first. If that save fails, no row is added and the rows that
            ' failed stay as they are.
            If SaveDataTable() = False Then Exit Sub

            ' The filter is cleared so the new row, whose searched columns are empty, is not
            ' hidden and can be found by the loop below.
            myBindingSource.Filter = ""

            Dim newRow As DataRow
            ' Defaults for the new row are no project name yet, both dates from the server,
            ' unlocked and open, and owned by the current user.
            newRow = myDataSet.Tables(0).NewRow
            newRow("project_name") = DBNull.Value
            newRow("forward_balance_date") = GetServerDate()
            newRow("forward_lock") = False
            newRow("date_entered") = GetServerDate()
            newRow("closed") = False
            newRow("date_closed") = DBNull.Value
            newRow("idusers") = gsUserID
            myDataSet.Tables(0).Rows.Add(newRow)
            ' Moving to the new row's position, which depends on any sort, puts it in CurrentRow,
            ' which the next lines rely on to put the cursor in project_name.
            For i As Integer = 0 To myBindingSource.Count - 1
                If CType(myBindingSource(i), DataRowView).Row Is newRow Then
                    myBindingSource.Position = i
                    Exit For
                End If
            Next
            DataGridView1.Focus()
            DataGridView1.CurrentCell = DataGridView1("project_name", DataGridView1.CurrentRow.Index)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub TextBoxNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumber.KeyPress

        ' Only digits, backspace and the decimal point get through; any other key is swallowed by
        ' replacing it with character 0.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            'The Asc() value of a decimal point is 46, likewise the backspace = 8 - add to suit.
            e.KeyChar = ChrW(0)
        End If
        ' A second decimal point is swallowed when the text already contains one.
        If Asc(e.KeyChar) = 46 Then
            'allow only 1 decimal point
            If InStr(TextBoxNumber.Text, ".", vbTextCompare) <> 0 Then
                e.KeyChar = ChrW(0)
            End If
        End If

    End Sub

    Private Sub TextBoxNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNumber.Leave

        If IsNumeric(TextBoxNumber.Text) Then
            ' Reformats to two decimals, with a leading zero and with parentheses for negatives,
            ' so .5 becomes 0.50 and -5 becomes (5.00). Group separators follow the regional
            ' default.
            TextBoxNumber.Text = FormatNumber(CDbl(TextBoxNumber.Text), 2, TriState.True, TriState.True)
        End If

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        Select Case e.KeyCode

            Case Keys.Down
                If myBindingSource.Count = myBindingSource.Position + 1 Then

                End If

        End Select
    End Sub
End Class
