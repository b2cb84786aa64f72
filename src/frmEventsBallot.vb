''' <summary>
''' Builds election ballots for a chosen event and voter, using separate adapter, dataset and
''' binding-source sets for ballots, ballot detail lines and election candidates. When the form is
''' shown, each adapter is created and filled. The grid and navigator end up bound to the
''' candidates, because that fill runs last. The user picks an event, which reloads its candidates,
''' and a voter, which sets ClientID. New Ballot then takes an unused ballot document number,
''' inserts the ballot row, marks that number used and writes one unmarked detail line per loaded
''' candidate. Save, delete and the close-time prompt all work on the candidates table.
''' </summary>
Public Class frmEventsBallot
    Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSet As DataSet = New DataSet
    Dim myBindingSource As BindingSource = New BindingSource

    Dim myAdapterBallot As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetBallot As DataSet = New DataSet
    Dim myBindingSourceBallot As BindingSource = New BindingSource

    Dim myAdapterBallotDetails As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetBallotDetails As DataSet = New DataSet
    Dim myBindingSourceBallotDetails As BindingSource = New BindingSource

    Dim myAdapterCandidates As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetCandidates As DataSet = New DataSet
    Dim myBindingSourceCandidates As BindingSource = New BindingSource

    ''' <summary>
    ''' Set in Load from the user's EVENTS permission. Together with gbAdminStatus it decides
    ''' whether the grid is read-only and whether ButtonSave does anything.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Written by CheckforChanges and read by FormClosing, which cancels the close while it is
    ''' True.
    ''' </summary>
    Dim SaveFailed As Boolean = False

    ''' <summary>
    ''' Each selection dialog is created once and reused on every click. EventID and ClientID keep
    ''' their last chosen values and are copied into each new ballot row.
    ''' </summary>
    Dim fSelectEvents As New frmSelectEvents
    Dim EventID As String
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim DocType_ID As String = ""
    Dim fSelectVoters As New frmSelectVoters
    Dim ClientID As String
    Dim idloan As String

    Dim printing_font_size As String


    Public ReadOnly Property Idloan_return() As Object
        Get
            Return idloan
        End Get
    End Property
    Public WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal Value As Object)
            printing_font_size = Value
        End Set
    End Property
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The grid settings are applied once here, before any data is bound to DataGridView1.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties2(DataGridView1, 10, True, False)
    End Sub
    ''' <summary>
    ''' Uses the same prompt and save steps as CheckforChanges, but on the general myDataSet and
    ''' myAdapter. Errors are sorted by message text: any message containing "Column" is reported as
    ''' an empty column, and any containing "Duplicate" as a duplicate entry.
    ''' </summary>
    Private Sub Prompt()
        Try
            ' Validate commits the active control's pending edit and EndEdit pushes it into the
            ' DataRow. Without both, HasChanges would not see the last edited cell.
            Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", 64 + 0, Me.Text)
                End If
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", 48 + 0, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", 48 + 0, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled only when the save fails; the message is shown and the edits are
        ' kept.
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
            Case Keys.Tab
        End Select

        ' The numeric-keypad divide key jumps to the search box. Ctrl+S goes through ButtonSave,
        ' so the save button's permission check still applies.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then

        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then

        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "EVENTS")
        ' Users who are neither admins nor holders of the EVENTS add right can view the grid but
        ' not edit it.
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridView1.ReadOnly = True
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form finish painting before the queries run.
            Application.DoEvents()

            ' The ballot and detail tables must exist as Tables(0) before SelectDocument adds rows
            ' to them. Candidates are filled last, so the grid shows them.
            myAdapterBallot = CreateAdapterCommands_Events_Ballot()
            FillData_Ballot()

            myAdapterBallotDetails = CreateAdapterCommands_Events_Ballot_Details()
            FillData_BallotDetails()

            myAdapterCandidates = CreateAdapterCommands_Events_Election_Candidates()
            FillData_Candidates()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), 48 + 0, Me.Text)
        End Try
    End Sub
    Private Sub FillData_Ballot()
        Try
            ' Dropping the old table makes Fill build a fresh "table" as Tables(0) instead of
            ' merging rows into the previous one.
            myDataSetBallot.Tables.Clear()
            myAdapterBallot.SelectCommand.Parameters("@idevents_ballot").Value = DBNull.Value
            myAdapterBallot.Fill(myDataSetBallot, "table")
            myBindingSourceBallot.DataSource = myDataSetBallot.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData_BallotDetails()
        Try
            myDataSetBallotDetails.Tables.Clear()
            myAdapterBallotDetails.SelectCommand.Parameters("@idevents_ballot").Value = DBNull.Value
            myAdapterBallotDetails.Fill(myDataSetBallotDetails, "table")
            myBindingSourceBallotDetails.DataSource = myDataSetBallotDetails.Tables(0)

            DataGridView1.DataSource = myBindingSourceBallotDetails
            BindingNavigator1.BindingSource = myBindingSourceBallotDetails

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData_Candidates()
        Try
            myDataSetCandidates.Tables.Clear()
            ' Runs again whenever an event is picked, so the candidate list always follows
            ' EventID.
            myAdapterCandidates.SelectCommand.Parameters("@idevents").Value = EventID
            myAdapterCandidates.Fill(myDataSetCandidates, "table")
            myBindingSourceCandidates.DataSource = myDataSetCandidates.Tables(0)

            ' Rebinding here means the grid and navigator show candidates after every reload.
            DataGridView1.DataSource = myBindingSourceCandidates
            BindingNavigator1.BindingSource = myBindingSourceCandidates

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only admins may delete; the EVENTS add right alone is not enough.
            If gbAdminStatus = False Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", 48 + 256 + 4, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the selected candidate row as deleted, and Update then sends
                ' the delete to the database.
                myBindingSourceCandidates.RemoveCurrent()
                myBindingSourceCandidates.EndEdit()
                myAdapterCandidates.Update(myDataSetCandidates.Tables(0))
                MsgBox("Delete successful.", 64 + 0, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged
    End Sub

    Private Sub CheckforChanges()
        ' Reset on every call so that an earlier failed save does not keep blocking the close.
        SaveFailed = False
        Try
            Validate()
            myBindingSourceCandidates.EndEdit()
            If myDataSetCandidates.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapterCandidates.Update(myDataSetCandidates.Tables(0))
                    MsgBox("Save successful.", 64 + 0, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Only an exception sets this. Answering No leaves the edits unsaved and the form
            ' still closes.
            SaveFailed = True
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", 48 + 0, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", 48 + 0, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the save completes, and also when the grid is empty or nothing changed. On
    ''' an exception it shows the error and returns False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridView1.Rows.Count > 0 Then
                Validate()
                myBindingSourceCandidates.EndEdit()
                If myDataSetCandidates.HasChanges = True Then
                    myAdapterCandidates.Update(myDataSetCandidates.Tables(0))

                    ' After the first Update, Find locates the first row whose id column is still
                    ' DBNull. The value from GetLastID is written into that grid row and saved a
                    ' second time. Only that first matching row is filled in.
                    Dim myRow As Integer = myBindingSourceCandidates.Find("idevents_election_candidates", DBNull.Value)
                    If myRow >= 0 Then
                        Dim id As String = GetLastID()
                        DataGridView1.Rows(myRow).Cells("idevents_election_candidates").Value = id
                        myBindingSourceCandidates.EndEdit()
                        myAdapterCandidates.Update(myDataSetCandidates.Tables(0))
                    End If
                End If
            End If
            SaveDataTable = True

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), 48 + 0, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Users who are neither admins nor holders of the add right get no message; the click
            ' is simply ignored.
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub

            ' Nothing is saved or reported when the grid has no rows.
            If DataGridView1.Rows.Count > 0 Then
                If SaveDataTable() = True Then
                    MsgBox("Save successful.", 64 + 0, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = myBindingSource.Position + 1 Then

                End If
            Case Keys.Tab
        End Select
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNewBallot.Click
        SelectDocument()
    End Sub

    Private Sub ButtonEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEvents.Click
        ' Choosing an event reloads the candidates, and these decide which detail lines the next
        ' ballots receive.
        If fSelectEvents.ShowDialog = Windows.Forms.DialogResult.OK Then
            EventID = fSelectEvents.idevents_return
            TextBoxEventsDescription.Text = fSelectEvents.events_desc_return
            TextBoxEventsDate.Text = fSelectEvents.events_date_return

            FillData_Candidates()
        End If
    End Sub

    Private Sub SelectDocument()
        Try
            Dim iddoc_num As String = Nothing
            Dim doc_num As String = Nothing

            ' The dialog receives the id of the "BALLOT" document type and the search text "0". On
            ' OK it returns the chosen number's id and its display number.
            DocType_ID = GetDocTypeID("BALLOT")
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Clearing the ballot table leaves the new row as its only pending change, so
                ' Update inserts just that row.
                myDataSetBallot.Tables(0).Clear()

                iddoc_num = fSelectDocumentUnused.iddoc_num_return()
                doc_num = fSelectDocumentUnused.doc_num_return
                TextBoxBallotNumber.Text = doc_num

                ' Add row to table
                Dim dr As DataRow = myDataSetBallot.Tables(0).NewRow()
                dr.Item("idevents") = EventID
                dr.Item("idevents_attendance") = ClientID
                dr.Item("iddoc_num") = iddoc_num
                myDataSetBallot.Tables(0).Rows.Add(dr)

                Validate()
                myBindingSourceBallot.EndEdit()
                myAdapterBallot.Update(myDataSetBallot.Tables(0))
                ' Taken straight after the insert and used as the idevents_ballot key of every
                ' detail line below.
                Dim idevents_ballot As Integer = GetLastID()
                ' The number is marked used only after the ballot row is saved. If the insert
                ' throws, the number is never marked.
                DocumentUsed(iddoc_num)

                Dim myTable As DataTable = myDataSetCandidates.Tables(0)
                ' One unmarked detail line per candidate of the current event. With no candidates
                ' loaded, no detail lines are written, yet the ballot row is saved and its number
                ' is already marked used above.
                myDataSetBallotDetails.Tables(0).Clear()
                If myTable.Rows.Count > 0 Then
                    For i As Integer = 0 To myTable.Rows.Count - 1
                        ' Add row to table
                        Dim dr2 As DataRow = myDataSetBallotDetails.Tables(0).NewRow()
                        ' With three candidates loaded, this writes three lines that share this
                        ' ballot id, one per candidate id, each with vote False.
                        dr2.Item("idevents_ballot") = idevents_ballot
                        dr2.Item("idevents_election_candidates") = myTable.Rows(i).Item("idevents_election_candidates")
                        dr2.Item("vote") = False
                        myDataSetBallotDetails.Tables(0).Rows.Add(dr2)
                    Next
                    Validate()
                    myBindingSourceBallotDetails.EndEdit()
                    myAdapterBallotDetails.Update(myDataSetBallotDetails.Tables(0))
                End If
                myTable = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonVoter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVoter.Click
        If fSelectVoters.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' This id is written into the idevents_attendance column of each ballot created
            ' afterwards. The text boxes only display the voter's code, name and precinct.
            ClientID = fSelectVoters.Idclient_return
            TextBoxClientName.Text = fSelectVoters.client_code_return & " " & fSelectVoters.client_name_return
            TextBoxPrecinct.Text = fSelectVoters.precinct_return
        End If
    End Sub
End Class
