Partial Public Class MDIParent1

    ' Menu Transaction > Loans: each item brings an open child with the same caption to the front,
    ' else opens its screen. The menu options (Check_MenuOptions) show or hide the items in
    ' SetMenu_4380; where an item has other versions of its screen, a menu option named as the
    ' version's caption picks it (as Cash Collection - 2 and - 3 do), else the item's usual screen.

    Private Sub OpenLoanChild(ByVal caption As String, ByVal formType As Type)
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = caption Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As Form = CType(Activator.CreateInstance(formType), Form)
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub LoanApplicationToolStripMenuItem_Click_Menu(sender As Object, e As EventArgs) Handles LoanApplicationToolStripMenuItem.Click
        ' The straight-only screen, or the Loan List that opens "Loan Application New" beside it;
        ' else LoanApplicationToolStripMenuItem_Click (MDIParent1.SetupAndReportHandlers.vb) opens
        ' frmLoanApplicationStraight2.
        If Check_MenuOptions("Loan Application - Straight") Then
            OpenLoanChild("Loan Application - Straight", GetType(frmLoanApplicationStraight))
        ElseIf Check_MenuOptions("Loan Application New") Then
            OpenLoanChild("Loan List", GetType(frmLoanSelectLoanAll))
        Else
            LoanApplicationToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub LoanApplicationCMDMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplicationCMDMToolStripMenuItem.Click
        If Check_MenuOptions("Loan Application - DM/CM Straight") Then
            OpenLoanChild("Loan Application - DM/CM Straight", GetType(frmLoanApplicationStraight_CMDM))
        ElseIf Check_MenuOptions("Loan Application - ZALVATIA 2") Then
            OpenLoanChild("Loan Application - ZALVATIA 2", GetType(frmLoanApplication_ZALVATIA2))
        Else
            OpenLoanChild("Loan Application - ZALVATIA", GetType(frmLoanApplication_ZALVATIA))
        End If
    End Sub

    Private Sub LoanApplicationRestructureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplicationRestructureToolStripMenuItem.Click
        If Check_MenuOptions("Loan Application - Restructure Straight") Then
            OpenLoanChild("Loan Application - Restructure Straight", GetType(frmLoanApplicationStraight_Restructure))
        ElseIf Check_MenuOptions("Loan Application - Restructure 2") Then
            OpenLoanChild("Loan Application - Restructure 2", GetType(frmLoanApplication_Restructure2))
        Else
            OpenLoanChild("Loan Application - Restructure", GetType(frmLoanApplication_Restructure))
        End If
    End Sub

    Private Sub LoanApplicationHousingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplicationHousingToolStripMenuItem.Click
        OpenLoanChild("Loan Application - Housing", GetType(frmLoanApplicationHousing))
    End Sub

    Private Sub LoanApplicationCarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplicationCarToolStripMenuItem.Click
        OpenLoanChild("Loan Application - Car", GetType(frmLoanApplicationCar))
    End Sub

    Private Sub LoanApplication2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplication2ToolStripMenuItem.Click
        OpenLoanChild("Loan Application - 2", GetType(frmLoanApplicationStraight3))
    End Sub

    Private Sub LoanApplicationModifiedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplicationModifiedToolStripMenuItem.Click
        ' Modified diminishing: the interest rate and amortization are entered (defined) by the user.
        OpenLoanChild("Loan Application - Modified Interest", GetType(frmLoanApplication_NORVEVIA))
    End Sub

    Private Sub LoanApplicationWithBenefitsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplicationWithBenefitsToolStripMenuItem.Click
        OpenLoanChild("Loan Application - With Benefits Deduction", GetType(frmLoanApplicationBenefitsDeduction))
    End Sub

    Private Sub LoanApplicationWithShareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanApplicationWithShareToolStripMenuItem.Click
        OpenLoanChild("Loan Application - With Share", GetType(frmLoanApplicationWithShare))
    End Sub

    Private Sub LoanClosingStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanClosingStatusToolStripMenuItem.Click
        OpenLoanChild("Loan Closing Status", GetType(frmLoanClosingStatus))
    End Sub

    Private Sub LoanReleasedStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanReleasedStatusToolStripMenuItem.Click
        OpenLoanChild("For Releasing Monitor", GetType(frmLoanReleaseStatus))
    End Sub

End Class
