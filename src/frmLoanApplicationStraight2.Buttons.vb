Imports MySql.Data.MySqlClient

' Handlers of this screen's buttons, and the members they call, as in frmLoanApplicationStraight2New
' (Help) and frmTranCashCollection (Set Date)
' (the same controls, adapters and tables).
Partial Public Class frmLoanApplicationStraight2

    ' ButtonHelp_Click: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.Members.vb)
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        F1Help()
    End Sub

    ' F1Help: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.Members.vb)
    ' F1Help: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.HalfMonthPaymentDays.vb)
    Private Sub F1Help()
        Try
            Dim child As frmHelp
            For Each ChildForm As Form In MDIParent1.MdiChildren
                ' The help window is found again by its title, so this text must match the title
                ' set below, or a second copy opens each time.
                If ChildForm.Text = "Help - Loan Application" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            child = New frmHelp
            child.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Loan Application.html"
            child.Text = "Help - Loan Application"
            child.MdiParent = MDIParent1
            child.Show()
            child.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonSetDate_Click (Set Date - F7): as in frmTranCashCollection; the date set is the loan's document date.
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click

        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", vbInformation + MsgBoxStyle.OkOnly, "Lock in Period")
            Exit Sub
        End If

        Dim frmLoginSetDateDialog As New frmLoginSetDate
        Dim frmSetDateDialog As New DialogSetDate

        Try
            If bAllowUsersToChangeDate = True Then

                frmSetDateDialog.DocNum_pass = TextBoxLoanNumber.Text
                frmSetDateDialog.UserName_pass = gsUser

                If frmSetDateDialog.ShowDialog() = DialogResult.OK Then
                    DateTimePickerDocDate.Value = frmSetDateDialog.setdate_return
                End If
                Exit Sub
            End If

            If frmLoginSetDateDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                frmSetDateDialog.UserName_pass = frmLoginSetDateDialog.UserName_return
                If frmSetDateDialog.ShowDialog() = DialogResult.OK Then
                    DateTimePickerDocDate.Value = frmSetDateDialog.setdate_return
                End If
            End If

        Catch myException As Exception
            MsgBox(ErrorMessage(myException), vbExclamation + MsgBoxStyle.OkOnly, Me.Text)
        Finally
            frmLoginSetDateDialog.Dispose()
            frmSetDateDialog.Dispose()
        End Try
    End Sub

End Class
