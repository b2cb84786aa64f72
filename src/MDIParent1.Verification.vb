' Opens the Verification menu's account verification screens inside this MDI window, with one
' instance per caption. Each handler searches MdiChildren for a child with its caption, raises the
' first match and returns. Otherwise it creates its form, sets this window as MdiParent, then
' shows and focuses it. The handlers keep no state of their own.
Partial Public Class MDIParent1

    ' Menu Verification: each item brings an open child with the same caption to the front, else
    ' opens its screen. Account Verification - 4 opens frmClientVerification6, the fuller of the two
    ' forms captioned "Account Verification 4".

    Private Sub AccountVerification3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountVerification3ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' Whole-caption equality, so "Account Verification 3" does not match a child captioned
            ' "Account Verification 4" or any other number.
            If ChildForm.Text = "Account Verification 3" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        ' The caption numbered 3 opens frmClientVerification, the form with no number in its name.
        Dim fm As New frmClientVerification
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountVerification4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountVerification4ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The search goes by caption, not form type. Since two forms share this caption,
            ' whichever of them is open is raised, and frmClientVerification6 is created only when
            ' neither is open.
            If ChildForm.Text = "Account Verification 4" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmClientVerification6
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountVerification5ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountVerification5ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Account Verification 5" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmClientVerification5
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountVerification7ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountVerification7ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Account Verification 7" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmClientVerification7
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountVerification8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountVerification8ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Account Verification 8" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmClientVerification8
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

End Class
