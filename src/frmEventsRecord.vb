''' <summary>
''' Editable grid of event records (description, date, notes) that loads from and saves back to the
''' database through a single data adapter, dataset and binding source. The adapter's commands are
''' built when the form is first shown, and FillData then binds the grid and navigator to the
''' dataset's first table. Adding, saving, deleting and the save prompt on closing all work on that
''' same table and send changes with the adapter's Update. Admins may do everything, users with the
''' EVENTS add right may add and save, and other users get a read-only grid.
''' </summary>
Public Class frmEventsRecord

    ''' <summary>
    ''' The instance created here is replaced in BasicForm_Shown by one with the events commands, so
    ''' every Fill and Update must come after Shown.
    ''' </summary>
    Private myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSet As New System.Data.DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Set once in BasicForm_Load; the add and save checks accept it or admin status, but delete
    ''' accepts admin status only.
    ''' </summary>
    Private AddRight As Boolean = False
    Private idloan As String
    Private printing_font_size As String
    ''' <summary>
    ''' Written by CheckforChanges when its save throws and read right after by
    ''' BasicForm_FormClosing to cancel the close.
    ''' </summary>
    Private SaveOnCloseFailed As Boolean = False

    ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property

    WriteOnly Property printing_font_size_pass()
        Set(value)
            printing_font_size = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties2(DataGridView1, 10, False, False)
    End Sub

    ''' <summary>
    ''' Same save prompt as CheckforChanges, but a failure here leaves SaveOnCloseFailed unchanged,
    ''' so it has no effect on closing.
    ''' </summary>
    Private Sub Prompt()
        Try
            ' Validate and EndEdit commit a cell still being edited into the DataTable; without
            ' them HasChanges would miss that edit.
            Me.Validate()
            myBindingSource.EndEdit()
            'If there are changes, ask user if he/she wants to save the changes
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception

            ' Like with wildcards matches the word anywhere in the message; the Column test runs
            ' first, so a message containing both words gets the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The close goes ahead whatever the user answers, unless the save fails.
        SaveOnCloseFailed = False
        CheckforChanges()
        e.Cancel = SaveOnCloseFailed

    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.Down
            Case Keys.Tab
        End Select
        ' The numeric keypad divide key moves focus to the search box.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        ' e.Modifiers must equal Control exactly, so Ctrl+Shift+Down does not add a row.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If


        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' PerformClick sends Ctrl+S through ButtonSave_Click, so the same rights check
            ' applies.
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "EVENTS")
        ' Admins skip the rights check; a non-admin without the add right gets a read-only grid.
        If Not gbAdminStatus Then
            If Not AddRight Then
                DataGridView1.ReadOnly = True
            End If

        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            ' DoEvents lets the form finish painting before the adapter is built and the query
            ' runs.
            Application.DoEvents()

            myAdapter = ModuleCommands.CreateAdapterCommands_EventsRecord()

            FillData()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try


    End Sub

    Private Sub FillData()
        Try

            ' Clearing first means Fill creates a fresh table, so Tables(0), used everywhere else,
            ' never holds rows from an earlier load.
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)


            ' Grid and navigator share one binding source, so moving in either changes the current
            ' row for both and for RemoveCurrent.
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only admins can delete; others leave silently with no message.
            If Not gbAdminStatus Then
                Exit Sub
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()

                ' Update sends every pending change in the table, not only this delete, so unsaved
                ' edits and new rows are written too.
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged

    End Sub

    Private Sub CheckforChanges()
        Try
            Me.Validate()
            myBindingSource.EndEdit()
            'If there are changes, ask user if he/she wants to save the changes
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Setting the flag makes BasicForm_FormClosing cancel the close, keeping the unsaved
            ' rows on screen.
            SaveOnCloseFailed = True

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
    ''' Returns True when no exception occurs, including when the grid is empty or nothing changed;
    ''' returns False only after the error has been shown.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridView1.Rows.Count > 0 Then

                Me.Validate()
                myBindingSource.EndEdit()

                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                    ' The insert command returns each new row's idevents, so new rows come back
                    ' with their key. Find returns -1 unless a row still has none, and only the
                    ' first such row takes GetLastID. The index is used on the grid, so grid
                    ' order must match the binding source.
                    Dim RowIndex As Integer = Me.myBindingSource.Find("idevents", System.DBNull.Value)
                    If (RowIndex >= 0) Then
                        Dim Current_idpayment As String
                        Current_idpayment = GetLastID()
                        ' Example: if Find returns 2, grid row 2 gets the id from GetLastID and
                        ' the second Update writes that row as a modification.
                        DataGridView1.Rows(RowIndex).Cells("idevents").Value = Current_idpayment
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            SaveDataTable = True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Or evaluates both flags; access is granted when either one is true.
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If


            If DataGridView1.Rows.Count > 0 Then

                ' On False, SaveDataTable has already shown the error, so nothing more is shown
                ' here.
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                Else
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Focus goes back to the grid whether the save succeeded, failed or was refused.
            DataGridView1.Focus()
        End Try

    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        AddNewRecord()

    End Sub
    'add new record 
    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            ' Clearing the filter keeps the new row visible, so MoveLast lands on it.
            myBindingSource.Filter = ""

            Dim NewRow As DataRow = myDataSet.Tables(0).NewRow
            NewRow("events_desc") = DBNull.Value
            ' The date comes from GetServerDate, not the local clock; idevents is left empty until
            ' the save fills it.
            NewRow("events_date") = GetServerDate()
            NewRow("events_notes") = DBNull.Value
            ' Added rows go to the end of the table, so MoveLast selects the one just added.
            myDataSet.Tables(0).Rows.Add(NewRow)
            myBindingSource.MoveLast()
            DataGridView1.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                ' True only on the last row, e.g. Count 5 and Position 4.
                If myBindingSource.Count = myBindingSource.Position + 1 Then
                End If
        End Select


    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' The button uses the same path as Ctrl+Down, including its rights check.
        AddNewRecord()

    End Sub
End Class
