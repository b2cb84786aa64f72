' Lets the user record which clients attended a chosen event in a chosen precinct, editing the
' rows in a grid and writing them back to MySQL. After the form is shown, an adapter is built and
' `FillData` loads the rows matching the current event and precinct IDs into
' `myDataSet.Tables(0)`, which `myBindingSource` feeds to the grid and navigator. Every add, save
' and delete works on that one table through `myAdapter`. Picking a new event or precinct first
' offers to save pending edits through `CheckforChanges` and refills only if that save did not
' fail. Closing the form uses the same check and is cancelled when the save fails.
Imports MySql.Data.MySqlClient

Public Class frmEventsAttendancePrecinct
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet

    Dim myBindingSource As New BindingSource
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Set by `CheckforChanges` and read right after it by the closing handler and the event and
    ''' precinct buttons.
    ''' </summary>
    Dim SaveFailed As Boolean = False

    ''' <summary>
    ''' Each picker dialog is created once and reused, and its return properties are read only after
    ''' it closes with OK.
    ''' </summary>
    Dim fSelectEvents As New frmSelectEvents
    Dim fSelectClient As New frmSelectClient
    Dim fSelectEventsPrecinct As New frmSelectEventsPrecinct

    Dim EventID As String
    Dim PrecinctID As String
    Dim idloan As String

    ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property

    Dim printing_font_size As String
    WriteOnly Property printing_font_size_pass()
        Set(value)
            printing_font_size = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Sub New()

        InitializeComponent()
        Set_DataGridview_Properties2(DataGridView1, 10, True, False)

    End Sub

    Private Sub Prompt()

        Try
            ' `Validate` commits the grid's editing cell and `EndEdit` commits the pending row
            ' edit, so `HasChanges` sees the latest typing.
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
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

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        ' Closing is cancelled only when the save fails. It goes ahead when the user declines or
        ' the save succeeds.
        CheckforChanges()
        ' `CheckforChanges` resets `SaveFailed` first, so a failure left from an earlier attempt
        ' never blocks this close.
        If SaveFailed Then e.Cancel = True


    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Down
            Case Keys.Tab
        End Select


        ' Divide jumps to the search box, Ctrl+Down adds a row as the Add button does, and Ctrl+S
        ' runs the Save button's handler with its rights check.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If


        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()

        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then

        End If


    End Sub


#Region "Load"

    Private Sub BasicForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "EVENTS")
        ' Users who are neither admins nor holders of the EVENTS add right get a read-only grid;
        ' the Save and Add paths check the same two flags again.
        If gbAdminStatus = False And AddRight = False Then
            Me.DataGridView1.ReadOnly = True
        End If

    End Sub


    Private Sub BasicForm_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

        Try
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_EventsAttendance()
            FillData()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    Private Sub FillData()


        Try
            ' Dropping the old table makes Fill build a fresh "table" at Tables(0). The event and
            ' precinct buttons have already offered to save unsaved rows.
            myDataSet.Tables.Clear()
            ' Both IDs stay Nothing until the Event and Precinct buttons set them, so the first
            ' fill, run from `Shown`, uses unset parameters.
            myAdapter.SelectCommand.Parameters("@idevents").Value = EventID
            myAdapter.SelectCommand.Parameters("@idevents_precinct").Value = PrecinctID
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource


        Catch ex As Exception
            ' The tables were already cleared, so the source is detached and the grid is left with
            ' no rows instead of a stale table.
            myBindingSource.DataSource = Nothing
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region

#Region "DELETE"
    Private Sub ToolStripButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonDelete.Click

        Try


            ' Deleting is restricted to admins; for anyone else the button does nothing, with no
            ' message.
            If gbAdminStatus = False Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + vbDefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                ' `RemoveCurrent` marks the current row deleted and throws when there is no
                ' current row, which the Catch reports. The `Update` call then sends every pending
                ' change in the table, not only this delete.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region
    Private Sub ToolStripLabelSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged

    End Sub


    Private Sub CheckforChanges()
        ' Cleared on entry so the flag reflects only this call; a No answer leaves it False and
        ' keeps the unsaved rows in the dataset until the next `FillData` discards them.
        SaveFailed = False
        Try
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If


        Catch ex As Exception
            SaveFailed = True
            ' Messages are sorted with `Like` wildcards, so any error text containing "Column"
            ' shows the empty-column message, whatever its cause.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        End Try


    End Sub

#Region "Save"
    Private Function SaveDataTable() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' With no grid rows nothing is sent, and the function still returns True.
            If Me.DataGridView1.Rows.Count > 0 Then

                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then


                    myAdapter.Update(myDataSet.Tables(0))
                    ' Rows added by `AddNewRecord` leave `idevents_attendance` unset, so after the
                    ' first `Update` such a row is found here. For example, if binding-source row
                    ' 3 is still null, `GetLastID`'s value goes into grid row 3 and a second
                    ' `Update` writes it back. Only the first null row found is filled.
                    Dim iRow As Integer = myBindingSource.Find("idevents_attendance", DBNull.Value)
                    If iRow >= 0 Then
                        Dim sLastID As String = GetLastID()
                        DataGridView1.Rows(iRow).Cells("idevents_attendance").Value = sLastID
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            ' On an exception the function reaches its end without a Return, so it yields False
            ' and the caller skips its success message.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function


    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click


        Try

            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If Me.DataGridView1.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()

        End Try
    End Sub
#End Region

    Private Sub ToolStripButtonAdd_Click(sender As System.Object, e As System.EventArgs)
        AddNewRecord()
    End Sub

    Private Sub AddNewRecord()

        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Clearing the filter keeps the new row visible, so `MoveLast` lands on it.
                myBindingSource.Filter = "" 'removed filter
                'addnew method does not work with readonly datagridview
                Dim NewRow As DataRow = myDataSet.Tables(0).NewRow 'myBindingSource.AddNew so use this line
                ' The new row takes the form's current event and precinct IDs, so rows added
                ' before an event or precinct is picked carry Nothing there.
                NewRow("idevents") = Me.EventID
                NewRow("idevents_precinct") = Me.PrecinctID
                NewRow("idclient") = fSelectClient.Idclient_return
                NewRow("client_code") = fSelectClient.client_code_return
                NewRow("account_name") = fSelectClient.client_name_return

                myDataSet.Tables(0).Rows.Add(NewRow)


                myBindingSource.MoveLast()
                DataGridView1.Focus()
                ' After `MoveLast`, the current row is the one just added, and focus goes to its
                ' `client_code` cell.
                DataGridView1.CurrentCell = DataGridView1.Item("client_code", DataGridView1.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = myBindingSource.Position + 1 Then
                End If
        End Select
    End Sub

    Private Sub ButtonAdd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()

    End Sub

    Private Sub ButtonEvents_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEvents.Click

        ' The dialog is answered first, and pending edits are offered for saving only when a new
        ' event was actually chosen.
        If fSelectEvents.ShowDialog = Windows.Forms.DialogResult.OK Then
            CheckforChanges()
            ' If saving fails, the old event ID and the unsaved rows stay in place, so those rows
            ' are not refilled away under a different event.
            If SaveFailed Then Exit Sub
            EventID = fSelectEvents.idevents_return()
            TextBoxEventsDescription.Text = fSelectEvents.events_desc_return()
            TextBoxEventsDate.Text = fSelectEvents.events_date_return()
            FillData()
        End If
    End Sub

    Private Sub ButtonPrecinct_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrecinct.Click
           If fSelectEventsPrecinct.ShowDialog = Windows.Forms.DialogResult.OK Then
            CheckforChanges()
            ' As with events, a failed save keeps the old precinct and its pending rows, and only
            ' a successful check or a No answer leads to the refill.
            If SaveFailed Then Exit Sub
            PrecinctID = fSelectEventsPrecinct.idevents_precinct_return()
            TextBoxPrecinct.Text = fSelectEventsPrecinct.precinct_return()
            FillData()
        End If
    End Sub
End Class
