Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranWithdrawalHoldOut2

    Dim LimitString As String = " LIMIT 20"

    ' (as in frmTransactionCheckUnPosted)
    Private Sub ButtonActivation_Click(sender As Object, e As System.EventArgs) Handles ButtonActivation.Click
        Dim Valid As Boolean = False

        ' An already valid key skips the dialog. Any dialog result other than OK counts as a
        ' failed activation.
        If Check_License_Key_UnpostedTransaction() = False Then
            Dim frm As New frmLicensekeyUnpostedTransaction
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Valid = True
            Else
                MsgBox("Invalid License Key.", MsgBoxStyle.Exclamation)
            End If
            ' A form shown with ShowDialog is not disposed when it closes.
            frm.Dispose()
        Else
            Valid = True
        End If

        If Valid = True Then
            LimitString = ""
            MsgBox("Successfully Activated. Thank you.", MsgBoxStyle.Information)
        End If
    End Sub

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

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub F1Help()
        Try
            ' An open help window with the same title is brought forward instead of opening a
            ' second one.
            For Each f As Form In MDIParent1.MdiChildren
                If f.Text = "How to Receive Collection" Then
                    f.BringToFront()
                    Exit Sub
                End If
            Next

            Dim fHelp As New frmHelp
            fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fHelp.Text = "How to Receive Collection"
            fHelp.MdiParent = MDIParent1
            fHelp.Show()
            fHelp.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub FillDataClientImage()
        Try
            ' When Client_ID is unset no query runs, and the pictures keep whatever they showed
            ' before.
            If Client_ID = Nothing Then
                Exit Sub
            End If
            '--EMPTY
            myDataSetClientImage.Tables.Clear()

            '--PASS PARAMETERS
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID


            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            '-BIND NOW
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            LoadPicture()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub LoadPicture()

        Try

            ' Both pictures are cleared first, so a client with no image or signature never shows
            ' the previous client's.
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing

            ' Only the first returned row is used. With no rows, both pictures stay empty.
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("client_image")) Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
