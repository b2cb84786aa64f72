Partial Public Class frmComputerRegistration3

    ''' <summary>
    ''' The registration server's reply for the selected installation is its activation code;
    ''' it is kept only when it passes the licence check (ModuleRegistration.Save_Activation).
    ''' </summary>
    Private Function Validate_Activation(ByVal activation_code As String) As Boolean
        If DataGridViewInstallation.CurrentRow Is Nothing Then Return False
        With DataGridViewInstallation.CurrentRow
            Return Save_Activation(.Cells("idinstallation").Value & "", .Cells("computerid").Value & "", _
                                   .Cells("computer_name").Value & "", .Cells("product_code").Value & "", activation_code)
        End With
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the customer of this installation and the computers registered in its database
    ''' (installation); Register and Activate stay off until the customer is known.
    ''' </summary>
    Private Sub frmComputerRegistration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxClientCode.Text = GetCustomerInfo("client_code")
        TextBoxAccountName.Text = GetCustomerInfo("company_name")
        TextBoxEmail.Text = GetCustomerInfo("email")
        FillInstallation()
        Enable_Buttons_Status()
    End Sub

    Private Sub FillInstallation()
        Try
            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT idinstallation, computerid, computer_name, product_code, product_name, valid_date, user_number, " & _
                "activation, date_created FROM installation ORDER BY idinstallation", myConn)
            myDataSet = New DataSet
            myAdapter.Fill(myDataSet, "installation")
            myBindingSource = New BindingSource With {.DataSource = myDataSet.Tables(0)}
            DataGridViewInstallation.DataSource = myBindingSource
            BindingNavigatorIntallation.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxEmail.TextChanged
        Enable_Buttons_Status()
    End Sub

    ''' <summary>
    ''' Selects the row of this computer (gsComputerID) in the installation list.
    ''' </summary>
    Private Sub ButtonThisComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThisComputer.Click
        TextBoxComputerID.Text = gsComputerID
        TextBoxComputerName.Text = gsComputerName
        For Each row As DataGridViewRow In DataGridViewInstallation.Rows
            If row.Cells("computerid").Value & "" = gsComputerID & "" Then
                DataGridViewInstallation.CurrentCell = row.Cells("computer_name")
                Exit Sub
            End If
        Next
        MsgBox("This computer is not in the installation list.", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub DataGridViewInstallation_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewInstallation.SelectionChanged
        If DataGridViewInstallation.CurrentRow Is Nothing Then Exit Sub
        TextBoxComputerID.Text = DataGridViewInstallation.CurrentRow.Cells("computerid").Value & ""
        TextBoxComputerName.Text = DataGridViewInstallation.CurrentRow.Cells("computer_name").Value & ""
    End Sub

    Private Sub DataGridViewInstallation_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewInstallation.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        If DataGridViewInstallation.Columns(e.ColumnIndex).Name = "valid_date" AndAlso IsDate(e.Value) Then
            e.Value = Format(CDate(e.Value), "yyyy-MM-dd")
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' The list is read only: an edit of a cell is refused.
    ''' </summary>
    Private Sub DataGridViewInstallation_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridViewInstallation.CellValidating
        If DataGridViewInstallation.IsCurrentCellInEditMode AndAlso DataGridViewInstallation.Columns(e.ColumnIndex).ReadOnly Then
            DataGridViewInstallation.CancelEdit()
        End If
    End Sub

    Private Sub ButtonFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFileLocation.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBoxFileLocation.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Registers the server (customer) and then the selected computer with the registration
    ''' server.
    ''' </summary>
    Private Sub ButtonSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSubmit.Click
        If DataGridViewInstallation.CurrentRow Is Nothing Then
            MsgBox("Select the computer to register.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        lblStatus.Text = "Registering..."
        If Register_Server() AndAlso Register_Computer() Then
            lblStatus.Text = "Computer registered."
            MsgBox("Computer registered.", MsgBoxStyle.Information, Me.Text)
        Else
            lblStatus.Text = "Registration failed."
        End If
    End Sub

    ''' <summary>
    ''' Activates the selected computer: the registration server's reply is checked by
    ''' Validate_Activation before anything is kept.
    ''' </summary>
    Private Sub ButtonActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonActivate.Click
        If DataGridViewInstallation.CurrentRow Is Nothing Then
            MsgBox("Select the computer to activate.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Activate_Computer() Then
            lblStatus.Text = "Activation successful."
            FillInstallation()
        Else
            lblStatus.Text = "Activation failed."
        End If
    End Sub

    ''' <summary>
    ''' Fetches the activation code of the selected computer from the registration server.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If DataGridViewInstallation.CurrentRow Is Nothing Then Exit Sub
        If Get_Computer_Activation() Then FillInstallation()
    End Sub

End Class
