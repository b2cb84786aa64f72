' Sums savings figures into summary labels and picks a recipient client for a withdrawal.
' RefreshTotals reads myDataSetSavings.Tables(0) through DataTable.Compute aggregates and writes
' formatted results to labels. SelectClient opens the fSelectClient dialog and keeps the choice
' only when CheckIfDamayanMember confirms membership through a MySQL lookup on the shared myConn
' connection. The amount text box filters keystrokes so it can only hold digits with at most one
' decimal point.
Imports MySql.Data.MySqlClient

Partial Public Class frmAdjustmentGeneratorHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception is shown in a message box, and labels not yet written keep their earlier text.
    ''' </summary>
    Private Sub RefreshTotals()
        Try
            Dim totalLowestInterest As Double = 0.0
            Dim totalInterestAverage As Double = 0.0
            Dim totalLowest As Double = 0.0
            Dim totalAverage As Double = 0.0
            Dim totalCurrent As Double = 0.0
            Dim NumberItems As Integer = 0
            Dim NumberDormantItems As Integer = 0
            Dim NumberADBItems As Integer = 0
            Dim NumberLowest As Integer = 0


            ' With no rows every total stays zero, so the labels show 0.00 for sums and 0 for
            ' counts.
            If myDataSetSavings.Tables(0).Rows.Count > 0 Then
                ' Compute returns DBNull when the column has no non-null values, so each aggregate
                ' is checked first and then computed a second time for its value.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")) Then
                    totalLowestInterest = CType(myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", ""), Double)
                End If

                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")) Then
                    totalInterestAverage = CType(myDataSetSavings.Tables(0).Compute("sum(interest_avg)", ""), Double)
                End If

                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(lowest)", "")) Then
                    totalLowest = CType(myDataSetSavings.Tables(0).Compute("sum(lowest)", ""), Double)
                End If

                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(average)", "")) Then
                    totalAverage = CType(myDataSetSavings.Tables(0).Compute("sum(average)", ""), Double)
                End If

                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")) Then
                    totalCurrent = CType(myDataSetSavings.Tables(0).Compute("sum(current_balance)", ""), Double)
                End If
                ' Count only takes non-null values passing the filter, so rows with interest_avg
                ' of 5, 0 and 12 give 2.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")) Then
                    NumberADBItems = CType(myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0"), Integer)
                End If

                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")) Then
                    NumberLowest = CType(myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0"), Integer)
                End If

                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")) Then
                    NumberDormantItems = CType(myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true"), Integer)
                End If

                ' Counts rows whose client_code is not null.
                If Not IsDBNull(myDataSetSavings.Tables(0).Compute("count(client_code)", "")) Then
                    NumberItems = CType(myDataSetSavings.Tables(0).Compute("count(client_code)", ""), Integer)
                End If
            End If

            ' FormatNumber keeps two decimals, a leading zero and digit grouping, so 1234.5 shows
            ' as 1,234.50 under a comma-grouping culture.
            lblTotalLowestInterest.Text = FormatNumber(totalLowestInterest, 2, TriState.True, TriState.True)
            lblTotalInterestAverage.Text = FormatNumber(totalInterestAverage, 2, TriState.True, TriState.True)
            lblTotalLowest.Text = FormatNumber(totalLowest, 2, TriState.True, TriState.True)
            lblTotalAverage.Text = FormatNumber(totalAverage, 2, TriState.True, TriState.True)
            lblTotalSavingsCurrentBalance.Text = FormatNumber(totalCurrent, 2, TriState.True, TriState.True)
            lblADBItems.Text = FormatNumber(NumberADBItems, 0, TriState.True, TriState.True)
            lblLowestItems.Text = FormatNumber(NumberLowest, 0, TriState.True, TriState.True)
            lblDormantItems.Text = FormatNumber(NumberDormantItems, 0, TriState.True, TriState.True)
            lblNumberItems.Text = FormatNumber(NumberItems, 0, TriState.True, TriState.True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SelectClient()
        Try
            ' Cancelling clears both the shown name and Client_ID, while choosing a non-member
            ' leaves the earlier recipient in place.
            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If CheckIfDamayanMember(fSelectClient.Idclient_return) Then
                    TextBoxRecipientMember.Text = fSelectClient.client_name_return
                    Client_ID = fSelectClient.Idclient_return
                Else
                    MsgBox("Not a Damayan member.", MsgBoxStyle.Information, Me.Text)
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
        Call SelectClient()
    End Sub

    Private Sub TextBoxAmountWithdraw_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxAmountWithdraw.KeyPress
        ' A decimal point is refused as the first character.
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "." Then
            e.Handled = True : Exit Sub
        End If

        ' A second decimal point is refused, so typing "." into "12.5" does nothing.
        If CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True : Exit Sub
        End If

        ' Control characters pass so backspace and similar keys still edit the text.
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And Not e.KeyChar = "." Then
            e.Handled = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns False when no client row matches or when any step fails.
    ''' </summary>
    Private Function CheckIfDamayanMember(idclient) As Boolean
        CheckIfDamayanMember = False
        Dim memberTable As New DataTable
        Dim n As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            With cmd
                .Connection = myConn
                .CommandText = "SELECT damayan_member FROM client WHERE idclient=@idclient"
                ' The id is bound as a parameter rather than joined into the SQL text.
                .Parameters.AddWithValue("@idclient", idclient)
                memberTable.Clear()
                n.SelectCommand = cmd
                n.Fill(memberTable)
                If memberTable.Rows.Count > 0 Then
                    ' The column value is converted to Boolean, and a DBNull would throw, be
                    ' reported, and leave the result False.
                    CheckIfDamayanMember = memberTable.Rows(0)("damayan_member")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The table, adapter and command are disposed on every path, and the shared connection
            ' is left open or closed as it was.
            memberTable.Dispose()
            n.Dispose()
            cmd.Dispose()
        End Try
    End Function

End Class
