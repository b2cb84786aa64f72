''' <summary>
''' Customer Registration: the customer profile of this installation, kept in sys_variable
''' (GetCustomerInfo). The client code and the subscription plan come from the registration
''' server (Computer Registration) and are shown only; the other fields are saved here.
''' </summary>
Public Class frmCustomerRegistration2

    Private Function Fields() As TextBox()
        Return New TextBox() {TextBox_client_code, TextBox_company_name, TextBox_email, TextBox_firstname, TextBox_contact_position, _
            TextBox_company_address1, TextBox_company_address2, TextBox_company_address3, TextBox_region, TextBox_company_country, _
            TextBox_zipcode, TextBox_mobilephone, TextBox_telephone, TextBox_website, TextBox_businesstype, TextBox_subscription_plan}
    End Function

    ''' <summary>
    ''' The sys_variable name of a field is its TextBox name after "TextBox_".
    ''' </summary>
    Private Shared Function VariableName(ByVal box As TextBox) As String
        Return Mid(box.Name, Len("TextBox_") + 1)
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCustomerRegistration2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox_client_code.ReadOnly = True
        TextBox_subscription_plan.ReadOnly = True
        For Each box As TextBox In Fields()
            box.Text = GetCustomerInfo(VariableName(box))
        Next
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If Trim(TextBox_company_name.Text) = "" Then
            MsgBox("Company Name cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            TextBox_company_name.Focus()
            Exit Sub
        End If
        If Trim(TextBox_email.Text) = "" Then
            MsgBox("Email cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            TextBox_email.Focus()
            Exit Sub
        End If
        For Each box As TextBox In Fields()
            If Not box.ReadOnly Then
                If SetVariableValues(VariableName(box), Trim(box.Text)) = False Then Exit Sub
            End If
        Next
        MsgBox("Customer information saved.", MsgBoxStyle.Information, Me.Text)
    End Sub

End Class
