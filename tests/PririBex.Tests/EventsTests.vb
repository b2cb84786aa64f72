''' <summary>
''' Events and registration: the screens of the Events menu as MDIParent1 opens them. An event is
''' recorded, given precincts and attendance, candidates per position and ballots (the count of the
''' winners is in MasterTests); Computer Registration's Get Activation. Each test makes its own rows
''' (names with a unique suffix).
''' </summary>
Public Class EventsTests

    ''' <summary>Opens a screen through its menu item and waits for its Shown to fill it.</summary>
    Private Shared Function Open(Of T As Form)(ByVal main As MDIParent1, ByVal handler As String) As T
        ' The handler is the menu item's click handler as named in MDIParent1; the child form type
        ' T must be the one that handler opens.
        Raise(main, handler)
        Pump(600)
        ' Single fails when no child of type T is open, or more than one, so each test closes its
        ' children in Finally to keep this lookup unambiguous for the next test.
        Return main.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Returns the row the screen's binding source is positioned on; call it after ButtonAdd so
    ''' that the new row is the current one whose fields the test then sets.
    ''' </summary>
    Private Shared Function Current(ByVal f As Form) As DataRowView
        Return CType(CType(Field(f, "myBindingSource"), BindingSource).Current, DataRowView)
    End Function

    ''' <summary>The next selection dialog of type T finds the text and selects its first row.</summary>
    Private Shared Sub Choose(Of T As Form)(ByVal text As String)
        ' The handler is registered before the button or menu action that shows the dialog, so
        ' each Choose call precedes the Raise or PerformClick that opens that picker.
        OnDialog(Of T)(Sub(d)
                           PickerList(d)
                           CType(Field(d, "TextBoxSearch"), TextBox).Text = text
                           ' The short pump lets the search text filter the list before Select
                           ' takes the first row.
                           Pump(200)
                           CType(Field(d, "ButtonSelect"), Button).PerformClick()
                       End Sub)
    End Sub

    Private Shared Function NewClient() As String
        Dim code As String = Unique("E")
        ' Clients belong to the current ProjectID and are open (closed = 0); the account name is
        ' "VOTER " plus the code, which is the text the client pickers are later searched with.
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,0)", ProjectID, code, "VOTER " & code)
        Return code
    End Function

    Private Shared Function NewEvent() As String
        Dim title As String = Unique("MEETING ")
        ' The date is the database server's CURDATE(), the same date EventsRecordSavesAnEvent
        ' checks against.
        Exec("INSERT INTO events (events_desc, events_date) VALUES (@p0, CURDATE())", title)
        Return title
    End Function

    <Fact>
    Public Sub EventAndCandidateStayOpenWhenTheSaveOnCloseFails()
        Dim main As MDIParent1 = MainWindow()
        Try
            ' A member stands in an event.
            Dim title As String = NewEvent()
            Dim code As String = NewClient()
            ' The position reuses the unique event title as its name, so the INSERT…SELECT below
            ' matches exactly one event, client and position row.
            Exec("INSERT INTO events_candidate_position (candidate_position) VALUES (@p0)", title)
            Exec("INSERT INTO events_election_candidates (idevents, idclient, idevents_candidate_position) SELECT e.idevents, c.idclient, p.idevents_candidate_position " &
                 "FROM events e, client c, events_candidate_position p WHERE e.events_desc=@p0 AND c.client_code=@p1 AND p.candidate_position=@p0", title, code)

            ' The event's delete is refused (it has candidates); closing (Yes, save) keeps the screen.
            Dim r As frmEventsRecord = Open(Of frmEventsRecord)(main, "EventsRecordToolStripMenuItem_Click")
            Dim events As BindingSource = CType(Field(r, "myBindingSource"), BindingSource)
            ' The event the test just inserted is made current so that Delete acts on it and meets
            ' its candidate.
            events.Position = events.Find("events_desc", title)
            Raise(r, "ToolStripButtonDelete_Click")
            r.Close()
            ' MessagesText() is the failure text, showing what the screen reported if it closed.
            Assert.True(main.MdiChildren.Contains(r), MessagesText())
            ' Pending changes are dropped so that nothing is left to save when CloseChildren
            ' closes this screen in Finally.
            CType(Field(r, "myDataSet"), DataSet).RejectChanges()

            ' The member added to it a second time is refused too.
            Dim f As frmEventsElectionCandidate = Open(Of frmEventsElectionCandidate)(main, "ElectionToolStripMenuItem_Click")
            ' Each Choose is queued before the button that shows its dialog: event first, then the
            ' client picker opened by ButtonAdd.
            Choose(Of frmSelectEvents)(title)
            Raise(f, "ButtonEvents_Click")
            Choose(Of frmSelectClient)("VOTER " & code)
            ' The client already stands as a candidate in this event, so this second add is the
            ' one refused.
            f.ButtonAdd.PerformClick()
            f.Close()
            Assert.Contains(f, main.MdiChildren)
            CType(Field(f, "myDataSet"), DataSet).RejectChanges()
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub EventsRecordSavesAnEvent()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim f As frmEventsRecord = Open(Of frmEventsRecord)(main, "EventsRecordToolStripMenuItem_Click")
            Dim title As String = Unique("ASSEMBLY ")
            f.ButtonAdd.PerformClick()
            ' Only the description is set; events_date is left to the screen, and the assertion
            ' below shows it defaults to today.
            Current(f)("events_desc") = title
            f.ButtonSave.PerformClick()
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM events WHERE events_desc=@p0 AND events_date=CURDATE()", title)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub PrecinctAndAttendancePerPrecinctAreSaved()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim p As frmEventsPrecinct = Open(Of frmEventsPrecinct)(main, "PrecinctToolStripMenuItem_Click")
            ' The name is "Q" followed by Ticks mod 10000 with leading zeros dropped; for example,
            ' ticks ending in 0042 give "Q42".
            Dim precinct As String = "Q" & (DateTime.Now.Ticks Mod 10000).ToString()
            p.ButtonAdd.PerformClick()
            Current(p)("precinct") = precinct
            p.ButtonSave.PerformClick()
            Dim idprecinct As Object = Scalar("SELECT idevents_precinct FROM events_precinct WHERE precinct=@p0", precinct)
            Assert.NotNull(idprecinct)
            ' A precinct entered twice is refused.
            Dim shown As Integer = Messages.Count
            p.ButtonAdd.PerformClick()
            Current(p)("precinct") = precinct
            p.ButtonSave.PerformClick()
            ' Still one row: the duplicate precinct was not stored.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM events_precinct WHERE precinct=@p0", precinct)))
            Assert.Contains("Duplicate", String.Join(vbLf, Messages.Skip(shown)))
            ' Closing saves it again; that save fails too, so the screen stays open with the row.
            p.Close()
            Assert.Contains(p, main.MdiChildren)
            ' Dropping the unsaved duplicate row lets the screen close later without the same
            ' failure.
            CType(Field(p, "myDataSet"), DataSet).RejectChanges()

            Dim title As String = NewEvent()
            Dim code As String = NewClient()
            ' Attendance needs an event, a precinct and a client, chosen in that order through
            ' their three pickers.
            Dim f As frmEventsAttendancePrecinct = Open(Of frmEventsAttendancePrecinct)(main, "AttendancePerPrecinctToolStripMenuItem_Click")
            Choose(Of frmSelectEvents)(title)
            Raise(f, "ButtonEvents_Click")
            Choose(Of frmSelectEventsPrecinct)(precinct)
            Raise(f, "ButtonPrecinct_Click")
            Choose(Of frmSelectClient)("VOTER " & code)
            f.ButtonAdd.PerformClick()
            f.ButtonSave.PerformClick()
            ' The join checks all three keys, so a row saved under another precinct or event would
            ' not count.
            Assert.True(1L = CLng(Scalar("SELECT COUNT(*) FROM events_attendance ea JOIN events e ON e.idevents=ea.idevents JOIN client c ON c.idclient=ea.idclient " &
                                        "WHERE e.events_desc=@p0 AND c.client_code=@p1 AND ea.idevents_precinct=@p2", title, code, idprecinct)), MessagesText())
            ' An attendee added but not saved is saved (answer Yes) before another event is picked.
            Dim code2 As String = NewClient()
            Choose(Of frmSelectClient)("VOTER " & code2)
            f.ButtonAdd.PerformClick()
            ' Picking a new event while the added attendee is unsaved makes the screen save it
            ' first; the count below checks by client only, because the row belongs to the
            ' previous event.
            Choose(Of frmSelectEvents)(NewEvent())
            Raise(f, "ButtonEvents_Click")
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM events_attendance ea JOIN client c ON c.idclient=ea.idclient WHERE c.client_code=@p0", code2)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub CandidatesAreSavedPerPosition()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim position As String = Unique("TREASURER ")
            Dim p As frmEventsCandidatePosition = Open(Of frmEventsCandidatePosition)(main, "CandidatePositionToolStripMenuItem_Click")
            p.ButtonAdd.PerformClick()
            Current(p)("candidate_position") = position
            p.ButtonSave.PerformClick()
            Dim idposition As Object = Scalar("SELECT idevents_candidate_position FROM events_candidate_position WHERE candidate_position=@p0", position)
            Assert.NotNull(idposition)

            Dim title As String = NewEvent()
            Dim code As String = NewClient()
            Dim f As frmEventsElectionCandidate = Open(Of frmEventsElectionCandidate)(main, "ElectionToolStripMenuItem_Click")
            Choose(Of frmSelectEvents)(title)
            Raise(f, "ButtonEvents_Click")
            ' SelectedValue is set to the position's id before the add, so the candidate row takes
            ' this position.
            f.ComboBoxCandidatePosition.SelectedValue = idposition
            Choose(Of frmSelectClient)("VOTER " & code)
            f.ButtonAdd.PerformClick()
            f.ButtonSave.PerformClick()
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM events_election_candidates ec JOIN events e ON e.idevents=ec.idevents JOIN client c ON c.idclient=ec.idclient " &
                                        "WHERE e.events_desc=@p0 AND c.client_code=@p1 AND ec.idevents_candidate_position=@p2", title, code, idposition)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub BallotIsIssuedToAVoterWithALinePerCandidate()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim title As String = NewEvent()
            Dim idevents As Object = Scalar("SELECT idevents FROM events WHERE events_desc=@p0", title)
            Exec("INSERT INTO events_candidate_position (candidate_position) VALUES (@p0)", title)
            ' Two candidates for one position; the ballot must then carry exactly two detail
            ' lines.
            For Each code As String In {NewClient(), NewClient()}
                Exec("INSERT INTO events_election_candidates (idevents, idclient, idevents_candidate_position) SELECT @p0, idclient, " &
                     "(SELECT idevents_candidate_position FROM events_candidate_position WHERE candidate_position=@p1) FROM client WHERE client_code=@p2", idevents, title, code)
            Next
            Dim precinct As String = "B" & (DateTime.Now.Ticks Mod 10000).ToString()
            Exec("INSERT INTO events_precinct (precinct) VALUES (@p0)", precinct)
            Dim voter As String = NewClient()
            ' The attendance row links the voter to this event and precinct, which the ballot
            ' screen later reads.
            Exec("INSERT INTO events_attendance (idevents, idevents_precinct, idclient) SELECT @p0, (SELECT idevents_precinct FROM events_precinct WHERE precinct=@p1), idclient FROM client WHERE client_code=@p2", idevents, precinct, voter)
            ' MySQL's LAST_INSERT_ID is per connection, so this relies on Scalar using the same
            ' connection as the preceding Exec.
            Dim idattendance As Object = Scalar("SELECT LAST_INSERT_ID()")
            Dim ballot_no As String = Unique("")
            ' An unused BALLOT document number for the project; issuing the ballot must consume
            ' it.
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,(SELECT iddoc_type FROM doc_type WHERE description='BALLOT'),@p1,0)", ProjectID, ballot_no)
            Dim iddoc_num As Object = Scalar("SELECT iddoc_num FROM doc_num WHERE doc_num=@p0", ballot_no)

            Dim f As frmEventsBallot = Open(Of frmEventsBallot)(main, "ElectionBallotToolStripMenuItem_Click")
            Choose(Of frmSelectEvents)(title)
            Raise(f, "ButtonEvents_Click")
            ' Voters are picked by their client code.
            Choose(Of frmSelectVoters)(voter)
            Raise(f, "ButtonVoter_Click")
            Assert.Contains(precinct, f.TextBoxPrecinct.Text)
            OnDialog(Of frmSelectDocumentUnused)(Sub(d)
                                                      PickerList(d)
                                                      For Each row As DataGridViewRow In d.DataGridView.Rows
                                                          ' Ids are compared as strings because the grid cell
                                                          ' and Scalar may hold different numeric types; the
                                                          ' current cell is set in doc_num1 to select that
                                                          ' row.
                                                          If CStr(row.Cells("iddoc_num").Value) = CStr(iddoc_num) Then d.DataGridView.CurrentCell = row.Cells("doc_num1")
                                                      Next
                                                      d.ButtonSelect.PerformClick()
                                                  End Sub)
            ' The document picker handler is queued above because NewBallot opens it.
            f.ButtonNewBallot.PerformClick()
            Dim idballot As Object = Scalar("SELECT idevents_ballot FROM events_ballot WHERE idevents=@p0 AND idevents_attendance=@p1 AND iddoc_num=@p2", idevents, idattendance, iddoc_num)
            Assert.NotNull(idballot)
            ' One detail line per candidate, each starting with vote = 0: 2 candidates give 2
            ' lines.
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM events_ballot_details WHERE idevents_ballot=@p0 AND vote=0", idballot)))
            ' The number is marked used once the ballot holds it.
            Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", iddoc_num)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Computer Registration's Get Activation waits for the registration server's page; with the
    ''' server out of reach the wait ends, the program says so, and nothing is activated.
    ''' </summary>
    <Fact>
    Public Sub GetActivationFromAnUnreachableServerActivatesNothing()
        Dim main As MDIParent1 = MainWindow()
        Try
            ' The installation row is tied to the program's own product code; the computer id and
            ' name are fixed, so reruns add more EVPC rows.
            Exec("INSERT INTO installation (computerid, computer_name, product_code, date_created) VALUES ('EVPC','EVPC',@p0,CURDATE())", gsProductCode)
            ' MAX picks the row just inserted among any EVPC rows left by earlier runs.
            Dim id As Object = Scalar("SELECT MAX(idinstallation) FROM installation WHERE computerid='EVPC'")
            Dim f As frmComputerRegistration3 = Open(Of frmComputerRegistration3)(main, "ComputerRegistrationToolStripMenuItem1_Click")
            For Each row As DataGridViewRow In f.DataGridViewInstallation.Rows
                ' Selecting a cell in the row makes that installation the current one for Get
                ' Activation.
                If CStr(row.Cells("idinstallation").Value) = CStr(id) Then f.DataGridViewInstallation.CurrentCell = row.Cells("computer_name")
            Next
            Dim shown As Integer = Messages.Count
            ' Button1 is the Get Activation button; with the server unreachable it reports the
            ' connection failure instead of writing an activation.
            Raise(f, "Button1_Click")
            Assert.Contains("No internet connection.", String.Join(vbLf, Messages.Skip(shown)))
            ' The activation column stays NULL for this installation.
            Assert.True(IsDBNull(Scalar("SELECT activation FROM installation WHERE idinstallation=@p0", id)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>An attendee with no precinct is picked for a ballot: the name is shown, the precinct blank.</summary>
    <Fact>
    Public Sub BallotTakesAVoterWithNoPrecinct()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim title As String = NewEvent()
            Dim voter As String = NewClient()
            ' idevents_precinct is left out of the insert, so the attendee has no precinct.
            Exec("INSERT INTO events_attendance (idevents, idclient) SELECT (SELECT idevents FROM events WHERE events_desc=@p0), idclient FROM client WHERE client_code=@p1", title, voter)
            Dim f As frmEventsBallot = Open(Of frmEventsBallot)(main, "ElectionBallotToolStripMenuItem_Click")
            ' No event is picked first; the voter picker alone fills the client fields.
            Choose(Of frmSelectVoters)(voter)
            Raise(f, "ButtonVoter_Click")
            ' The name shown is the client code, a space and the account name; for a code X this
            ' reads "X VOTER X".
            Assert.Equal(voter & " VOTER " & voter, f.TextBoxClientName.Text)
            Assert.Equal("", f.TextBoxPrecinct.Text)
        Finally
            CloseChildren(main)
        End Try
    End Sub

End Class
