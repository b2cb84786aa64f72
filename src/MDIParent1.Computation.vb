' Opens the Computation menu's screens (savings interest, patronage refund, dividend distribution,
' and the adjustment and billing generators) inside MDIParent1, reusing an open window whose
' caption matches. Each handler walks MdiChildren, and when a child's Text equals the caption it
' looks for, it brings that child forward and leaves. Otherwise it creates the form, sets this
' window as its MdiParent, shows it and gives it focus. No state is kept between clicks beyond the
' open children themselves, so the caption strings here are what tie a click to an existing
' window.
Partial Public Class MDIParent1

    ' Menu Computation: each item brings an open child with the same caption to the front, else
    ' opens its screen. The Adjustment Generator (frmAdjustmentGenerator) posts the "DAMAYAN
    ' COMPUTATION" (the amount taken from each damayan member's savings), so Damayan Computation
    ' opens that same screen; Adjustment Generator 2 is frmAdjustmentGenerator2 (excess amounts to
    ' a journal voucher).

    Private Sub SavingsInterest2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavingsInterest2ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The match is on the caption the child shows, not on its class, so this finds a
            ' savings interest screen only while its Text is exactly "Savings Interest - 2"; a
            ' form showing any other caption is not found, and the click opens one more window.
            If ChildForm.Text = "Savings Interest - 2" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmSavingsInterest
        ' MdiParent is set before Show so the form opens inside this window rather than as a
        ' separate top-level window; Focus then makes it the active child.
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub SavingsInterest3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavingsInterest3ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Savings Interest - 3" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmSavingsInterest3
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub SavingsInterestTransferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavingsInterestTransferToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Savings Interest - Transfer" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmSavingsInterestTransfer
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub PatronageRefundComputationNoReferenceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PatronageRefundComputationNoReferenceToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Patronage Refund Computation-No Reference" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmPatRefComputationNoReference
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    ' Distribute Dividend/Patref has no screen of its own: frmDividendPatRef_Distribute2 is the
    ' only distribution screen (it fills both dsDistribute_Dividend for the OR and
    ' dsDistribute_Dividend2 for the report), so both items open it.
    Private Sub DistributeDividendPatref2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DistributeDividendPatref2ToolStripMenuItem.Click, DitributeDividendPatrefToolStripMenuItem.Click
        ' Both distribution menu items run this handler, so whichever is clicked second brings
        ' forward the window the first one opened.
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Distribute Dividend - PatRef 2" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmDividendPatRef_Distribute2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub



    Private Sub ToolStripMenuAdjustmentGenerator_Click(sender As Object, e As EventArgs) Handles ToolStripMenuAdjustmentGenerator.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Adjustment Generator" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        ' Adjustment Generator 2 looks for a different caption, so it and this first generator can
        ' be open side by side.
        Dim fm As New frmAdjustmentGenerator
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AdjustmentGeneratorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdjustmentGeneratorToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Adjustment Generator 2" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmAdjustmentGenerator2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub DamayanDistributionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DamayanDistributionToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' Same caption and form as the Adjustment Generator item, so this item and that one
            ' share one window: clicking either while it is open only brings it forward.
            If ChildForm.Text = "Adjustment Generator" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmAdjustmentGenerator
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AdjustmentGeneratorHomeownerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdjustmentGeneratorHomeownerToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Billing Generator - Homeowner" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmAdjustmentGeneratorHome
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

End Class
