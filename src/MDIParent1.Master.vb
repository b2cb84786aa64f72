' Opens the master-file, setup, financial-statement setup and events screens inside MDIParent1,
' reusing an open window whose caption matches. Every handler passes its caption and a lambda that
' builds its form to OpenMasterChild. That helper brings forward a child whose Text equals the
' caption, or else calls the lambda and shows the new form as an MDI child. Several handlers are
' wired to two menu items, so both items of a pair reach the same window.
Partial Public Class MDIParent1

    ' Menus File (Chart of Accounts), Setup, Report > Financial Statements > Interface and Events:
    ' each item brings an open child with the same caption to the front, else opens its screen
    ' (the pattern of MDIParent1.SetupAndReportHandlers.vb).

    Private Sub OpenMasterChild(ByVal caption As String, ByVal create As Func(Of Form))
        ' The first child whose Text equals the caption wins; with no children open the loop does
        ' nothing and a new form is made.
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = caption Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
        ' The form is built only here, after the search has failed; taking a Func rather than a
        ' ready form means no throwaway form is created when a matching window is already open.
        Dim fm As Form = create()
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ChartOfAccountsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChartOfAccountsToolStripMenuItem.Click
        ' The caption passed has to be the Text the form itself shows; otherwise OpenMasterChild
        ' never finds it and each click opens another window.
        OpenMasterChild("Chart of Accounts", Function() New frmChartofAccounts)
    End Sub

    Private Sub UsersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsersToolStripMenuItem.Click
        OpenMasterChild("Users File", Function() New frmUsers)
    End Sub

    Private Sub DocumentIssuanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentIssuanceToolStripMenuItem.Click
        OpenMasterChild("Document Issuance", Function() New frmDocumentIssuance)
    End Sub

    Private Sub DebitAccountSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DebitAccountSetupToolStripMenuItem.Click
        ' The lookup uses only the caption string, so the class name plays no part in whether an
        ' open window is reused.
        OpenMasterChild("Debit Account Setup", Function() New frmDebitAccountSetup)
    End Sub

    Private Sub GRFUnrealizedGainSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GRFUnrealizedGainSetupToolStripMenuItem.Click, GRFUnrealizedGainSetupToolStripMenuItem1.Click
        ' Both GRF setup menu items run this handler and so share the one window captioned "GRF
        ' Setup"; the other paired setup handlers below work the same way.
        OpenMasterChild("GRF Setup", Function() New frmGRFSetup)
    End Sub

    Private Sub OtherAssetsSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OtherAssetsSetupToolStripMenuItem.Click, OtherAssetsSetupToolStripMenuItem1.Click
        OpenMasterChild("Other Assets Setup", Function() New frmOtherAssetSetup)
    End Sub

    Private Sub OtherLiabilitiesSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OtherLiabilitiesSetupToolStripMenuItem.Click, OtherLiabilitiesSetupToolStripMenuItem1.Click
        OpenMasterChild("Other Liabilities Setup", Function() New frmOtherLiabilitiesSetup)
    End Sub

    Private Sub UndividedProfitsSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndividedProfitsSetupToolStripMenuItem.Click, UndividedProfitsSetupToolStripMenuItem1.Click
        OpenMasterChild("Undivided Profits Setup", Function() New frmUndividedProfitsSetup)
    End Sub

    Private Sub ConsolidatedSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsolidatedSetupToolStripMenuItem.Click
        OpenMasterChild("Consolidated Setup", Function() New frmConsolidatedSetup)
    End Sub

    Private Sub DueFromToToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DueFromToToolStripMenuItem.Click
        ' "Due From/To" is the caption searched for, even though the form is frmDueFromSetup.
        OpenMasterChild("Due From/To", Function() New frmDueFromSetup)
    End Sub

    ''' <summary>
    ''' Custom Printing: the custom printing screens (frmPrintingCustom*) read their font, lines,
    ''' margins and design from printerset (GetPrintingParameters: ACCOUNT PASSBOOK, LOAN PASSBOOK,
    ''' PASSBOOK COVER, ACCOUNT LEDGER, LOAN LEDGER, CASH DISBURSEMENT), which frmPrintingSetup
    ''' edits; no other screen sets them.
    ''' </summary>
    Private Sub CustomPrintingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomPrintingToolStripMenuItem.Click
        ' Looked up under "Printing Setup" rather than the item's own wording, so a printing setup
        ' window opened by this item is reused on the next click.
        OpenMasterChild("Printing Setup", Function() New frmPrintingSetup)
    End Sub

    Private Sub MenuOptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MenuOptionsToolStripMenuItem.Click
        OpenMasterChild("Menu Options", Function() New frmMenuOptions)
    End Sub

    Private Sub EventsRecordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EventsRecordToolStripMenuItem.Click
        OpenMasterChild("Events Record", Function() New frmEventsRecord)
    End Sub

    Private Sub PrecinctToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrecinctToolStripMenuItem.Click
        ' The events screens each get a distinct caption, so the precinct, attendance, candidate,
        ' ballot and winners windows can all be open together.
        OpenMasterChild("Precinct", Function() New frmEventsPrecinct)
    End Sub

    Private Sub AttendanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttendanceToolStripMenuItem.Click
        OpenMasterChild("Events Attendance", Function() New frmEventsAttendance)
    End Sub

    Private Sub AttendancePerPrecinctToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttendancePerPrecinctToolStripMenuItem.Click
        OpenMasterChild("Events Attendance Per Precinct", Function() New frmEventsAttendancePrecinct)
    End Sub

    Private Sub CandidatePositionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CandidatePositionToolStripMenuItem.Click
        OpenMasterChild("Candidate Position", Function() New frmEventsCandidatePosition)
    End Sub

    Private Sub ElectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElectionToolStripMenuItem.Click
        OpenMasterChild("Election Candidates", Function() New frmEventsElectionCandidate)
    End Sub

    Private Sub ElectionBallotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElectionBallotToolStripMenuItem.Click
        OpenMasterChild("Election Ballot", Function() New frmEventsBallot)
    End Sub

    Private Sub ElectionWinnersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElectionWinnersToolStripMenuItem.Click
        OpenMasterChild("Election Winners", Function() New frmEventsElectionWinners)
    End Sub

End Class
