Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmTranWithdrawalHoldOut

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Focus goes back to the Add button after posting.
    ''' </summary>
    Private Sub ButtonPost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        btnAdd.Focus()
    End Sub

    ' (as in frmBalanceEdit)
    Private Sub ButtonPrintingSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        If Not gbAdminStatus Then Exit Sub
        Dim f As New frmPrintingSetup
        Try
            f.ShowDialog()
        Catch ex As Exception
        Finally
            f.Dispose()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click
        ' Setting a date needs at least one of future or past-period dates allowed.
        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", MsgBoxStyle.Information, "Lock in Period")
            Exit Sub
        End If
        Dim myDialog As DialogSetDate
        Dim dsetdate As frmLoginSetDate
        dsetdate = New frmLoginSetDate
        myDialog = New DialogSetDate
        Try
            If bAllowUsersToChangeDate = True Then
                myDialog.DocNum_pass = TextBoxDocNum.Text
                myDialog.UserName_pass = gsUser
                ' Only OK applies the date; cancelling leaves the picker unchanged.
                If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    DateTimePickerDocDate.Value = myDialog.setdate_return
                End If
            Else
                If dsetdate.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The date dialog receives the authorising login's user name, not the
                    ' signed-in user.
                    myDialog.UserName_pass = dsetdate.UserName_return
                    If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        DateTimePickerDocDate.Value = myDialog.setdate_return
                    End If
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Finally also runs on the Exit Sub above, so both dialogs are disposed on every path,
            ' including a cancelled login.
            dsetdate.Dispose()
            myDialog.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A new document starts with no client: the header client, balance and pictures are cleared.
    ''' </summary>
    Private Sub Clear_Header()
        TextBoxClientCodeHead.Text = ""
        TextBoxClientNameHead.Text = ""
        LabelBalance.Text = "0.00"
        LabelAvailableBalance.Text = "0.00"
        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing
    End Sub

End Class
