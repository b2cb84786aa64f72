''' <summary>
''' Customer information, read only: the View Customer Info dialog of Computer Registration.
''' </summary>
Public Class frmCustomerRegistration3
    Inherits frmCustomerRegistration2

    Private Sub frmCustomerRegistration3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Customer Information"
        LabelTitle.Text = Me.Text
        Me.StartPosition = FormStartPosition.CenterParent
        ButtonSave.Visible = False
        For Each box As Control In TableLayoutPanel1.Controls
            If TypeOf box Is TextBox Then CType(box, TextBox).ReadOnly = True
        Next
    End Sub

End Class
