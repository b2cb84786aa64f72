Imports MySql.Data.MySqlClient

''' <summary>
''' Election - Winners: the votes of the cast ballots of an event (events_ballot_details with
''' vote set) counted per candidate, by position; in each position the candidates with the most
''' votes are the winners (all of them on a tie).
''' </summary>
Public Class frmEventsElectionWinners
    Private EventID As Object = Nothing
    Private fSelectEvents As New frmSelectEvents

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEvents.Click
        If fSelectEvents.ShowDialog() = Windows.Forms.DialogResult.OK Then
            EventID = fSelectEvents.idevents_return
            TextBoxEventsDescription.Text = fSelectEvents.events_desc_return & ""
            TextBoxEventsDate.Text = fSelectEvents.events_date_return & ""
            FillData()
        End If
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        If EventID Is Nothing Then
            MsgBox("Select the event first.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        FillData()
    End Sub

    Private Sub FillData()
        Try
            Me.Cursor = Cursors.WaitCursor
            DataGridView1.DataSource = CountVotes(EventID)
            With DataGridView1
                .Columns("candidate_position").HeaderText = "Position"
                .Columns("client_code").HeaderText = "Code"
                .Columns("account_name").HeaderText = "Candidate"
                .Columns("votes").HeaderText = "Votes"
                .Columns("winner").HeaderText = "Winner"
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Every candidate of the event with its votes, by position and most votes first; winner is
    ''' "WINNER" for the candidates with the highest count of their position (a position nobody
    ''' voted for has no winner).
    ''' </summary>
    Public Shared Function CountVotes(ByVal idevents As Object) As DataTable
        Dim table As New DataTable
        Using adapter As New MySqlDataAdapter("SELECT cp.candidate_position, c.client_code, c.account_name, " & _
                "CAST(COUNT(CASE WHEN bd.vote=1 AND b.idevents_ballot IS NOT NULL THEN 1 END) AS SIGNED) AS votes " & _
                "FROM events_election_candidates ec " & _
                "LEFT JOIN client c ON ec.idclient=c.idclient " & _
                "LEFT JOIN events_candidate_position cp ON ec.idevents_candidate_position=cp.idevents_candidate_position " & _
                "LEFT JOIN events_ballot_details bd ON bd.idevents_election_candidates=ec.idevents_election_candidates " & _
                "LEFT JOIN events_ballot b ON bd.idevents_ballot=b.idevents_ballot AND b.idevents=ec.idevents " & _
                "WHERE ec.idevents=@idevents " & _
                "GROUP BY ec.idevents_election_candidates, cp.candidate_position, c.client_code, c.account_name " & _
                "ORDER BY cp.candidate_position, votes DESC, c.account_name", myConn)
            adapter.SelectCommand.Parameters.AddWithValue("@idevents", idevents)
            adapter.Fill(table)
        End Using
        table.Columns.Add("winner", GetType(String))
        Dim top As New Dictionary(Of String, Long)
        For Each row As DataRow In table.Rows
            Dim position As String = row("candidate_position") & ""
            Dim votes As Long = CLng(row("votes"))
            If Not top.ContainsKey(position) Then top(position) = votes
            If votes > 0 AndAlso votes = top(position) Then row("winner") = "WINNER" Else row("winner") = ""
        Next
        Return table
    End Function

End Class
