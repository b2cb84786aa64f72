' Sums savings figures for display, picks the recipient client, and filters what can be typed as a
' withdrawal amount. RefreshTotals reads the first table of the form-level myDataSetSavings and
' writes formatted totals and counts into labels. SelectClient opens fSelectClient and stores the
' chosen client in TextBoxRecipientMember and Client_ID only when CheckIfDamayanMember confirms
' the flag through a parameterized query on myConn.
Imports MySql.Data.MySqlClient

Partial Public Class frmAdjustmentGenerator3
    Inherits System.Windows.Forms.Form

#Region "Refresh"

    ''' <summary>
    ''' Every total starts at zero, so an empty table shows 0.00 and 0 on every label. Each
    ''' aggregate is computed twice, once to test for DBNull and once to keep, because Compute
    ''' returns DBNull when a sum has no non-null values.
    ''' </summary>
    Private Sub RefreshTotals()
        Try
            Dim total_interest_lowest As Double = 0
            Dim total_interest_average As Double = 0
            Dim total_lowest As Double = 0
            Dim total_average As Double = 0
            Dim total_balance As Double = 0
            Dim total_no_adb_items As Integer = 0
            Dim total_no_low_items As Integer = 0
            Dim total_no_dor_items As Integer = 0
            Dim total_no_tot_items As Integer = 0

            ' If Compute throws, the message box appears and none of the labels below are updated.
            If myDataSetSavings.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")) Then
                    total_interest_lowest = myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")
                End If
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")) Then
                    total_interest_average = myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")
                End If
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(lowest)", "")) Then
                    total_lowest = myDataSetSavings.Tables(0).Compute("sum(lowest)", "")
                End If
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(average)", "")) Then
                    total_average = myDataSetSavings.Tables(0).Compute("sum(average)", "")
                End If
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")) Then
                    total_balance = myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")
                End If
                ' The filter counts only rows with positive interest. For example, interest_avg
                ' values of 5, 0 and 2 give a count of 2.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")) Then
                    total_no_adb_items = myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")
                End If
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")) Then
                    total_no_low_items = myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")
                End If
                ' Only rows whose dormant value is true are counted, so false and null both stay
                ' out of the count.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")) Then
                    total_no_dor_items = myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")
                End If
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(client_code)", "")) Then
                    total_no_tot_items = myDataSetSavings.Tables(0).Compute("count(client_code)", "")
                End If
            End If

            ' Money totals use two decimals, a leading zero and digit grouping. For example,
            ' 1234.5 becomes "1,234.50" under a culture that uses commas for grouping.
            lblTotalLowestInterest.Text = FormatNumber(total_interest_lowest, 2, TriState.True, TriState.True)
            lblTotalInterestAverage.Text = FormatNumber(total_interest_average, 2, TriState.True, TriState.True)
            lblTotalLowest.Text = FormatNumber(total_lowest, 2, TriState.True, TriState.True)
            lblTotalAverage.Text = FormatNumber(total_average, 2, TriState.True, TriState.True)
            lblTotalSavingsCurrentBalance.Text = FormatNumber(total_balance, 2, TriState.True, TriState.True)
            ' Counts are shown with no decimals.
            lblADBItems.Text = FormatNumber(total_no_adb_items, 0, TriState.True, TriState.True)
            lblLowestItems.Text = FormatNumber(total_no_low_items, 0, TriState.True, TriState.True)
            lblDormantItems.Text = FormatNumber(total_no_dor_items, 0, TriState.True, TriState.True)
            lblNumberItems.Text = FormatNumber(total_no_tot_items, 0, TriState.True, TriState.True)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A non-member choice leaves any earlier recipient in place. Cancelling the dialog clears both
    ''' the name and Client_ID.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The check also returns False when the client row is missing or the query fails,
                ' so those cases lead to the same "not a member" message.
                If CheckIfDamayanMember(fSelectClient.Idclient_return) Then
                    TextBoxRecipientMember.Text = fSelectClient.client_name_return
                    Client_ID = fSelectClient.Idclient_return
                Else
                    MsgBox("Not a Damayan member.", vbInformation + vbOKOnly, Me.Text)
                End If
            Else
                TextBoxRecipientMember.Text = ""
                Client_ID = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonRecipientMember_Click(sender As Object, e As EventArgs) Handles ButtonRecipientMember.Click
        SelectClient()
    End Sub

#End Region

    ''' <summary>
    ''' Backspace and other control keys pass through. The rules reject a dot in an empty box and a
    ''' second dot. For example, "12" accepts ".", but "12.5" rejects another ".".
    ''' </summary>
    Private Sub TextBoxAmountWithdraw_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxAmountWithdraw.KeyPress
        'handle dot input
        If DirectCast(sender, TextBox).Text = String.Empty And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If DirectCast(sender, TextBox).Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = ".") Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The result stays False unless a row exists, and only the first row's damayan_member value is
    ''' returned.
    ''' </summary>
    Private Function CheckIfDamayanMember(ByVal idclient) As Boolean
        CheckIfDamayanMember = False
        Dim myMemberTable As New DataTable

        Dim data_adapter As New MySqlDataAdapter
        Dim myCOmmand As New MySqlCommand
        Try
            myCOmmand.Connection = myConn
            myCOmmand.CommandText = "SELECT damayan_member FROM client WHERE idclient=@idclient"
            myCOmmand.Parameters.AddWithValue("@idclient", idclient)
            myMemberTable.Clear()
            data_adapter.SelectCommand = myCOmmand
            data_adapter.Fill(myMemberTable)
            With myMemberTable
                If .Rows.Count > 0 Then
                    ' The column value is converted implicitly to Boolean. A DBNull value would
                    ' throw here, be reported by the Catch, and leave the result False.
                    CheckIfDamayanMember = .Rows(0).Item("damayan_member")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The table, adapter and command are disposed whether the query succeeds or fails, but
            ' the shared connection is left alone.
            myMemberTable.Dispose()
            data_adapter.Dispose()
            myCOmmand.Dispose()
        End Try

    End Function
End Class
