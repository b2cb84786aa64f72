Public Class frmEventsElectionCandidate

#Region " Commands "
    Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim AddRight As Boolean = False
    Dim fSelectEvents As New frmSelectEvents
    Dim fSelectClient As New frmSelectClient
    Dim SaveFailed As Boolean = False
    ''' <summary>
    ''' Holds the selected event id as text. It is Nothing until an event is chosen.
    ''' </summary>
    Dim EventID As String

    Dim idloan As String
    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property
    Dim printing_font_size As String
    Public WriteOnly Property printing_font_size_pass()
        Set(ByVal value)
            printing_font_size = value
        End Set
    End Property

#End Region

#Region " Form EVents "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview.Set_DataGridview_Properties2(DataGridView1, 10, True, False)
    End Sub

    Private Sub Prompt()
        Try
            'always put validate before checking datasets for changes since it ends
            'any edits in a bindingsource and write those changes to the dataset.any
            'changes will be written to the underlying datasource when it is updated
            Me.Validate()
            myBindingSource.EndEdit()

            'check for changes in the dataset first
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    'put any update code here
                    myAdapter.Update(myDataSet.Tables(0))
                    'just to give feedback to the user
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Matching is on the message text with * wildcards. "Column" is tested first, so a
            ' message containing both words shows the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else : MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Answering No lets the form close and the unsaved rows are lost.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFailed = False
        CheckforChanges()
        If SaveFailed Then e.Cancel = True
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
            Case Keys.Tab
        End Select
        ' Keys.Divide is the slash key on the numeric keypad; it moves the focus to the search
        ' box.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        ' Ctrl+Down adds a candidate, like the Add button does.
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
        ' The right is read once when the form loads, so rights changed later take effect only on
        ' reopening.
        AddRight = GetAddRight(gsUserID, "EVENTS")

        'lock the grid if logged on user is not administrator and has no add right
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridView1.ReadOnly = True
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            'important step:  this is used to repaint/refresh the windows form anything 
            'time the form is loaded.  this causes a smooth loading of controls when form
            'is shown.this event is also raised when the form is launched from a menu in 
            'the MDI form container
            Application.DoEvents()

            'we call the module to create our sql commands
            myAdapter = CreateAdapterCommands_Events_Election_Candidates()

            'then finally fill the data.this is the subroutine that will be called when
            'performing a search ,add new record or refresh.
            FillData()

            ' Positions are loaded after the grid, so an error in FillData, which it catches
            ' itself, does not stop the list from loading.
            FillData_Candidate_Position()
        Catch ex As Exception
            'always inform the user what happened and try to give enough information
            'on how to prevent the error from occuring again especially if it's due
            'a user input error
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub FillData()
        Try
            'first clear the dataset before adding rows so u don't add the same rows 
            'to avoid duplicates

            myDataSet.Tables.Clear()
            ' When the form is first shown EventID has not been set yet; ButtonEvents sets it and
            ' calls FillData again.
            myAdapter.SelectCommand.Parameters("@idevents").Value = EventID
            myAdapter.Fill(myDataSet, "table")

            'set the bindingsource datasource to the dataset;and the datagridview
            'datasource to the bindingsource
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource

            BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception
            'always inform the user what happened and try to give enough information
            'on how to prevent the error from occuring again especially if it's due
            'a user input error
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deleting needs administrator status; AddRight alone is not enough.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            'check if user has rights to delete

            If gbAdminStatus = False Then Return

            'warn user about deleting a record and make sure he knows what he's doing
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                'remove from bindingsource and update the dataset
                myBindingSource.RemoveCurrent()
                'the dataadapter update functions will also remove it from the database
                myBindingSource.EndEdit()
                ' RemoveCurrent only marks the row deleted; this Update sends the delete, and if
                ' it fails the row stays marked and the close prompt will offer to save it again.
                myAdapter.Update(myDataSet.Tables(0))

                'feedback to the user
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            'always inform the user what happened and try to give enough information
            'on how to prevent the error from occuring again especially if it's due
            'a user input error
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged

    End Sub

    Private Sub CheckforChanges()
        'always put validate before checking datasets for changes since it ends
        'any edits in a bindingsource and write those changes to the dataset. any
        'changes will be written to the underlying datasource when it is updated
        Try
            Me.Validate()
            myBindingSource.EndEdit()

            'check for changes in the dataset first
            If myDataSet.HasChanges Then

                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then

                    'put any update code here
                    myAdapter.Update(myDataSet.Tables(0))

                    'just to give feedback to the user
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            SaveFailed = True
            ' Same message matching as in Prompt; "Column" wins over "Duplicate".
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else : MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Function SaveDataTable() As Boolean

        Dim Success As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the database work blocks the form.
            Application.DoEvents()

            'check if there is any row in the datagridview
            If DataGridView1.Rows.Count > 0 Then

                Me.Validate()

                'ends current edit in bindingsource
                myBindingSource.EndEdit()

                'if there's a change in dataset
                If myDataSet.HasChanges Then

                    'write changes in dataset to dataadapter
                    myAdapter.Update(myDataSet.Tables(0))


                    Dim idevents_election_candidates_row As Integer

                    ' Find returns the grid index of the first row whose id is still DBNull, or -1
                    ' when every row already has an id. New rows stay DBNull here after the first
                    ' Update.
                    idevents_election_candidates_row = myBindingSource.Find("idevents_election_candidates", DBNull.Value)
                    If idevents_election_candidates_row >= 0 Then
                        Dim NewID As String = GetLastID()

                        'write the id generated by database into the datagridview for usability
                        DataGridView1.Rows(idevents_election_candidates_row).Cells("idevents_election_candidates").Value = NewID
                        'ends current edit in bindingsource
                        myBindingSource.EndEdit()
                        'again write changes in dataset to dataadapter
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If

            ' This is reached both after a save and when there were no changes to save.
            Success = True

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return Success
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        Try
            ' Saving needs administrator status or the add right for EVENTS.
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub

            ' SaveDataTable returns True even when nothing changed, so the message also shows
            ' then. With no rows in the grid nothing is saved and no message shows.
            If DataGridView1.Rows.Count > 0 AndAlso SaveDataTable() Then
                'feedback to the user
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try

    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub

    Private Sub AddNewRecord()
        Try
            ' Same rule as saving: administrator status or the add right for EVENTS.
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub


            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then

                'you can only add new rows if your dataadapter update is set to allowaddnew
                'in the properties menu
                myBindingSource.Filter = ""

                Dim row As DataRow = myDataSet.Tables(0).NewRow
                row("idevents") = EventID
                row("idclient") = fSelectClient.Idclient_return
                ' SelectedValue is Nothing when no position rows were loaded, because the combo
                ' box is only bound when the position query returns rows.
                row("idevents_candidate_position") = ComboBoxCandidatePosition.SelectedValue
                row("client_code") = fSelectClient.client_code_return
                row("account_name") = fSelectClient.client_name_return
                row("candidate_position") = ComboBoxCandidatePosition.Text


                ''at this point there is still no changes to the database.database changes
                ''only occur when the data in the DataTable in your dataset is updated
                ''this is a very important modular approach to learn....
                myDataSet.Tables(0).Rows.Add(row)
                'this commands the bindingsource to select the last row added in the dataset
                myBindingSource.MoveLast()

                DataGridView1.Focus()
                ' After MoveLast the current row is the new one, so its code cell gets the focus.
                DataGridView1.CurrentCell = DataGridView1.Item("client_code", DataGridView1.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = myBindingSource.Position + 1 Then
                End If

        End Select
    End Sub

#End Region

#Region " Only Events Form "

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    Private Sub ButtonEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEvents.Click
        ' FillData clears the data set, so unsaved rows of the previous event are dropped without
        ' the save prompt.
        If fSelectEvents.ShowDialog = Windows.Forms.DialogResult.OK Then
            EventID = fSelectEvents.idevents_return
            TextBoxEventsDescription.Text = fSelectEvents.events_desc_return
            TextBoxEventsDate.Text = fSelectEvents.events_date_return

            FillData()
        End If
    End Sub

#End Region

    Private Sub FillData_Candidate_Position()
        Dim positionDataSet As New DataSet
        ' This local adapter hides the form's myAdapter, so disposing it below leaves the grid's
        ' adapter untouched.
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyCommand As New MySql.Data.MySqlClient.MySqlCommand

        Try
            With MyCommand

                .Connection = myConn
                .CommandText = "SELECT idevents_candidate_position, candidate_position FROM events_candidate_position"

                positionDataSet.Clear()

                'with mydataadapter
                'specify that the select command it will use is found in mycommand object
                'useful when there is more than 1 associated query for that dataadapter
                'such as select ,update,delete
                myAdapter.SelectCommand = MyCommand

                'queries database and inserts found data into dataset
                myAdapter.Fill(positionDataSet)

                'if dataset returns a record then....
                If positionDataSet.Tables(0).Rows.Count > 0 Then
                    'then set the datasource of the dropdown to the first table in dataset
                    ComboBoxCandidatePosition.DataSource = positionDataSet.Tables(0)
                    'set the datamember to the field you wish to show coz your table can 
                    'have multiple rows
                    ComboBoxCandidatePosition.DisplayMember = "candidate_position"

                    ComboBoxCandidatePosition.ValueMember = "idevents_candidate_position"

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            positionDataSet.Dispose()
            myAdapter.Dispose()
            MyCommand.Dispose()

        End Try
    End Sub
End Class
