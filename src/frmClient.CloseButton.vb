' While its caption reads Cancel, a click leaves edit mode, refills the client data and image, and
' re-enables the other controls; otherwise it closes the form.
Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "Cancel" Then
            Disable_Edit()
            FillDataClient()
            FillDataClientImage()
            TableLayoutPanelPicture.Enabled = True
            ButtonDelete.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            ' The caption acts as the mode switch, so resetting it makes the next click close the
            ' form.
            btnClose.Text = "Close"
            TableLayoutPanelBeneficiary.Enabled = True
            Add_Mode = False
            loaded_data = True
        Else
            Me.Close()
        End If
    End Sub

End Class
