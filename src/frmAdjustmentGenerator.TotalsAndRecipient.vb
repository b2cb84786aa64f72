' Fills the form's summary labels from the first table of the savings dataset, and handles
' choosing a recipient client whose damayan_member flag is checked in the database first.
' RefreshTotals works out column sums and filtered counts with DataTable.Compute, falls back to
' zero when the table is empty or an aggregate is null, and formats the results. The recipient
' button opens the fSelectClient dialog. On OK, CheckIfDamayanMember queries the client table
' through myConn, and only a true flag stores the name and id in TextBoxRecipientMember and
' Client_ID. A KeyPress filter limits the withdrawal amount to digits, control keys and a single
' decimal point that cannot come first.
Option Explicit On
Imports MySql.Data.MySqlClient

Partial Public Class frmAdjustmentGenerator
    Inherits System.Windows.Forms.Form

    Private Sub RefreshTotals()
        Try
            ' Every total starts at zero, so an empty table or an all-null column shows 0.00
            ' instead of failing on a DBNull conversion.
            Dim lowestInterestTotal As Double = 0.0
            Dim averageInterestTotal As Double = 0.0
            Dim lowestBalanceTotal As Double = 0.0
            Dim averageBalanceTotal As Double = 0.0
            Dim currentBalanceTotal As Double = 0.0
            Dim adbCount As Integer = 0
            Dim dormantCount As Integer = 0
            Dim lowesthintCount As Integer = 0

            Dim num As Integer = 0

            If Me.myDataSetSavings.Tables(0).Rows.Count > 0 Then
                ' Each aggregate is computed twice, once for the null check and once for the
                ' value, because Compute returns DBNull when the column has no non-null values.
                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", "")) Then
                    lowestInterestTotal = CDbl(Me.myDataSetSavings.Tables(0).Compute("sum(interest_lowest)", ""))
                End If

                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("sum(interest_avg)", "")) Then
                    averageInterestTotal = CDbl(Me.myDataSetSavings.Tables(0).Compute("sum(interest_avg)", ""))
                End If

                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("sum(lowest)", "")) Then
                    lowestBalanceTotal = CDbl(Me.myDataSetSavings.Tables(0).Compute("sum(lowest)", ""))
                End If

                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("sum(average)", "")) Then
                    averageBalanceTotal = CDbl(Me.myDataSetSavings.Tables(0).Compute("sum(average)", ""))
                End If

                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("sum(current_balance)", "")) Then
                    currentBalanceTotal = CDbl(Me.myDataSetSavings.Tables(0).Compute("sum(current_balance)", ""))
                End If

                ' Only rows with a positive interest_avg are counted; for values 5, 0 and 2 the
                ' count is 2.
                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0")) Then
                    adbCount = CInt(Me.myDataSetSavings.Tables(0).Compute("count(interest_avg)", "interest_avg > 0"))
                End If

                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0")) Then
                    lowesthintCount = CInt(Me.myDataSetSavings.Tables(0).Compute("count(interest_lowest)", "interest_lowest > 0"))
                End If

                ' The filter compares dormant with true, so the column must hold booleans for this
                ' expression to evaluate.
                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true")) Then
                    dormantCount = CInt(Me.myDataSetSavings.Tables(0).Compute("count(dormant)", "dormant = true"))
                End If

                ' count(client_code) skips null client codes, so num can be lower than Rows.Count.
                If Not IsDBNull(Me.myDataSetSavings.Tables(0).Compute("count(client_code)", "")) Then
                    num = CInt(Me.myDataSetSavings.Tables(0).Compute("count(client_code)", ""))
                End If


            End If

            ' Labels are set only after every aggregate succeeds, so an exception above leaves all
            ' labels with their previous text; 1234.5 displays as 1,234.50.
            Me.lblTotalLowestInterest.Text = FormatNumber(lowestInterestTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.lblTotalInterestAverage.Text = FormatNumber(averageInterestTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.lblTotalLowest.Text = FormatNumber(lowestBalanceTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.lblTotalAverage.Text = FormatNumber(averageBalanceTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.lblTotalSavingsCurrentBalance.Text = FormatNumber(currentBalanceTotal, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' Counts use zero decimals, so 1200 displays as 1,200.
            Me.lblADBItems.Text = FormatNumber(adbCount, 0, TriState.True, TriState.True, TriState.UseDefault)
            Me.lblLowestItems.Text = FormatNumber(lowesthintCount, 0, TriState.True, TriState.True, TriState.UseDefault)
            Me.lblDormantItems.Text = FormatNumber(dormantCount, 0, TriState.True, TriState.True, TriState.UseDefault)
            Me.lblNumberItems.Text = FormatNumber(num, 0, TriState.True, TriState.True, TriState.UseDefault)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SelectClient()
        Try
            'open frmSelectClient form
            If Me.fSelectClient.ShowDialog() = DialogResult.OK Then
                ' If the lookup returns False, whether because there is no matching row or because
                ' the query failed, the previous recipient and Client_ID are kept.
                If CheckIfDamayanMember(Me.fSelectClient.Idclient_return) = True Then
                    Me.TextBoxRecipientMember.Text = Me.fSelectClient.client_name_return
                    Me.Client_ID = Me.fSelectClient.Idclient_return
                Else
                    MsgBox("Not a Damayan member.", MsgBoxStyle.Information, Me.Text)
                End If

            Else
                ' Cancelling the dialog clears the recipient, unlike the non-member branch above,
                ' which keeps the earlier choice.
                Me.TextBoxRecipientMember.Text = ""
                Me.Client_ID = ""
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonRecipientMember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecipientMember.Click
        Me.SelectClient()
    End Sub

    Private Sub TextBoxAmountWithdraw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAmountWithdraw.KeyPress
        ' Chr(46) is the period; a leading period is rejected while the box is empty.
        If DirectCast(sender, TextBox).Text = String.Empty And e.KeyChar = Chr(46) Then
            e.Handled = True

        ElseIf DirectCast(sender, TextBox).Text.Contains(".") And e.KeyChar = Chr(46) Then
            e.Handled = True

        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = Chr(46)) Then
            e.Handled = True

        End If
    End Sub

    Private Function CheckIfDamayanMember(ByVal idclient As Object) As Boolean
        ' Defaults to False, so a missing client or a failed query counts as not a member.
        Dim dm As Boolean = False
        Using dt As New DataTable
            Using da As New MySqlDataAdapter
                Using cmd As New MySqlCommand
                    Try
                        cmd.Connection = myConn


                        cmd.CommandText = "SELECT damayan_member FROM client WHERE idclient=@idclient"
                        ' The id is sent as a parameter instead of being concatenated into the SQL
                        ' text.
                        cmd.Parameters.AddWithValue("@idclient", idclient)

                        dt.Clear()
                        da.SelectCommand = cmd
                        da.Fill(dt)
                        With dt
                            If .Rows.Count > 0 Then
                                ' The value is converted implicitly to Boolean; a DBNull value
                                ' throws, the exception is caught below, and dm stays False.
                                dm = .Rows(0).Item("damayan_member")
                            End If

                        End With

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End Using
            End Using
        End Using

        ' Returns True only when the first matching row's damayan_member is true.
        Return dm
    End Function
End Class
