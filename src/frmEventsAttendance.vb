' Shows and edits the attendance list for one event, chosen through the event picker, backed by a
' MySQL data adapter. The selected event id goes into EventID, and FillData reloads the dataset
' for it and binds the table to the grid and navigator through one BindingSource. Adding, saving
' and deleting all work on that shared Tables(0) and push changes back through the same adapter.
' Shown must build the adapter before FillData runs, and a table must be loaded before a record
' can be added. Before closing or switching events, the user is offered a save, and saveFailed
' reports whether that save threw.
Imports MySql.Data.MySqlClient
Imports MySql.Data

Public Class frmEventsAttendance

    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' Loaded once in Load for the "EVENTS" right; together with gbAdminStatus it controls adding
    ''' and saving, and without either the grid becomes read-only.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim fSelectEvents As New frmSelectEvents
    Dim fSelectClient As New frmSelectClient

    Dim EventID As String
    ''' <summary>
    ''' Written by CheckforChanges and read by FormClosing and ButtonEvents_Click to cancel the
    ''' close or the event switch after a failed save.
    ''' </summary>
    Dim saveFailed As Boolean = False
#Region "Subs and Functions"

    Private idloan As String

    Public ReadOnly Property Idloan_return()
        Get
            Idloan_return = idloan
        End Get
    End Property


    Private printing_font_size As String
    Public WriteOnly Property printing_font_size_pass()
        Set(ByVal Value)
            printing_font_size = Value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties2(DataGridView1, 10, True, False)
    End Sub
    ''' <summary>
    ''' Follows the same flow as CheckforChanges but never touches saveFailed, so a caller cannot
    ''' tell that the save threw.
    ''' </summary>
    Private Sub Prompt()
        Try
            ' Validate and EndEdit commit any cell still being edited into the DataTable, so
            ' HasChanges counts it.
            Me.Validate()
            Me.myBindingSource.EndEdit()
            If Me.myDataSet.HasChanges() Then
                Dim result As MsgBoxResult = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Me.Text)
                If result = MsgBoxResult.Yes Then
                    myAdapter.Update(Me.myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Like with "*Column*" matches any message containing that word; it is tested first,
            ' so a message that also mentions "Duplicate" shows the empty-column text.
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
    ''' e.Cancel is set when the save fails, so the form stays open and the edits are kept.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
        e.Cancel = saveFailed
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
            Case Keys.Tab
        End Select

        ' Keys.Divide is the numeric-keypad slash, which jumps to the search box.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            Me.AddNewRecord()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then

        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load runs before Shown, so the read-only state is set before any data is bound.
        AddRight = GetAddRight(gsUserID, "EVENTS")
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridView1.ReadOnly = True
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form paint before the database work blocks the UI thread.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_EventsAttendance()
            FillData()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing the tables makes Fill build a fresh table rather than merging into the old
            ' one, so Tables(0) holds only the current event's rows; ButtonEvents_Click has already
            ' offered to save unsaved edits.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idevents").Value = EventID
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            ' Unbinding on failure leaves the grid empty instead of showing rows from the previous
            ' event.
            myBindingSource.DataSource = Nothing
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only administrators may delete; AddRight alone is not enough.
            If gbAdminStatus = False Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' The removal is written to the database at once by the following Update, not held
                ' until Save.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged

    End Sub

    ''' <summary>
    ''' The flag is reset first so an earlier failure cannot block this call; answering No leaves
    ''' saveFailed False, so the caller goes ahead and the unsaved rows are dropped on close or on
    ''' the next FillData.
    ''' </summary>
    Private Sub CheckforChanges()
        saveFailed = False
        Try
            Me.Validate()
            Me.myBindingSource.EndEdit()
            If Me.myDataSet.HasChanges() Then
                Dim result As MsgBoxResult = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Me.Text)
                If result = MsgBoxResult.Yes Then
                    myAdapter.Update(Me.myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            saveFailed = True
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
    ''' Saves in two passes: the first Update inserts new rows, then the row whose
    ''' idevents_attendance is still DBNull gets the key from GetLastID and is updated again. Find
    ''' returns only the first match, so if two clients were added, one save writes a key back into
    ''' only one of them.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' With an empty grid nothing is sent, yet the function still returns True.
            If DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges() Then
                    myAdapter.Update(myDataSet.Tables(0))
                    Dim row As Integer = myBindingSource.Find("idevents_attendance", DBNull.Value)
                    If row >= 0 Then
                        Dim key As String = GetLastID()
                        DataGridView1.Rows.Item(row).Cells("idevents_attendance").Value = key
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))

                    End If
                End If
            End If
            ' Reached only when nothing threw; on an error the result stays False, so ButtonSave
            ' shows no success message.
            SaveDataTable = True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Exit Function
        Finally
            ' Runs even after Exit Function, so the wait cursor is always restored.
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If DataGridView1.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally

            DataGridView1.Focus()
        End Try
    End Sub
    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.AddNewRecord()
    End Sub

    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Clearing the filter keeps the new row visible, so MoveLast lands on it.
                myBindingSource.Filter = ""
                ' idevents_attendance is left DBNull here; SaveDataTable relies on that to find
                ' the unsaved row.
                Dim row As DataRow = myDataSet.Tables(0).NewRow()
                row("idevents") = EventID
                row("idclient") = fSelectClient.Idclient_return
                row("client_code") = fSelectClient.client_code_return
                row("account_name") = fSelectClient.client_name_return
                myDataSet.Tables(0).Rows.Add(row)
                myBindingSource.MoveLast()

                DataGridView1.Focus()
                ' After MoveLast the current row is the new one, so the cursor starts in its
                ' client_code cell.
                DataGridView1.CurrentCell = DataGridView1("client_code", DataGridView1.CurrentRow.Index)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = myBindingSource.Position + 1 Then

                End If
        End Select
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    Private Sub ButtonEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEvents.Click
        If fSelectEvents.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The old event's rows are checked after the new event is picked but before EventID
            ' changes; if that save throws, the old event stays loaded and the selection is
            ' ignored.
            CheckforChanges()
            If saveFailed Then Exit Sub
            EventID = fSelectEvents.idevents_return
            TextBoxEventsDescription.Text = fSelectEvents.events_desc_return
            TextBoxEventsDate.Text = fSelectEvents.events_date_return
            FillData()
        End If
    End Sub
#End Region
End Class
