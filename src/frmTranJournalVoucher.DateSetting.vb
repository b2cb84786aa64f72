' Lets the user change the voucher's document date, subject to permission flags. When users may
' change dates, the date dialog opens directly with the document number and current user.
' Otherwise a login form must first return OK, and its user name is passed on. The picker changes
' only when the date dialog returns OK.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranJournalVoucher
    Inherits System.Windows.Forms.Form

#Region "Temporary Sale No"
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click
        ' Both flags must be False to block; either one being True lets the flow continue.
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
                If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    DateTimePickerDocDate.Value = myDialog.setdate_return
                End If
            Else
                ' Any result other than OK leaves the date unchanged.
                If dsetdate.ShowDialog() = Windows.Forms.DialogResult.OK Then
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
            ' Both dialogs are created before Try, so they are disposed on every path, including
            ' Exit Sub.
            dsetdate.Dispose()
            myDialog.Dispose()
        End Try
    End Sub


#End Region

End Class
