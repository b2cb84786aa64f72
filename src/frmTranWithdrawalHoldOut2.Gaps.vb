Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmTranWithdrawalHoldOut2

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

    ' (as in frmTranWithdrawalHoldOut)
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image
        ' A null array returns Nothing. An empty array throws on the next check, before the Try,
        ' and the caller's handler shows the message.
        If picData Is Nothing Then
            Return Nothing
        End If
        Dim nOff As Integer = 0
        ' When the first two bytes match these values, the image is read starting after the first
        ' 78 bytes. Otherwise the whole array is read.
        If (picData(0) = &H15 AndAlso picData(1) = &H1C) Then
            nOff = 1
        End If

        Dim nBytesBeforeBitmapInOleObjData As Integer = IIf(nOff = 1, 78, 0)
        Dim img As Image = Nothing

        Try
            ' For example, a 1000-byte array with that header gives a stream of 922 bytes starting
            ' at offset 78.
            Dim ms As MemoryStream = New MemoryStream(picData, nBytesBeforeBitmapInOleObjData, (picData.Length - nBytesBeforeBitmapInOleObjData))
            ' If the bytes cannot be read as an image, the empty Catch leaves img as Nothing and
            ' the picture box stays blank.
            img = Image.FromStream(ms)
        Catch
        End Try

        'RETURN
        Return img
    End Function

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
