' Loads interest credit lines for the loans listed in the loans grid from the MySQL transaction
' tables. It matches them to each row of the loan details grid, writing per-row interest and
' payment plus a total. The interest account is found by looking up interest_loan_code in the
' accounts dataset, so that code needs a value before interest is shown. The interface button sets
' it from a stored project variable, and the show button runs the fill.
Imports MySql.Data.MySqlClient

Partial Public Class frmClientVerification5
    Inherits System.Windows.Forms.Form

    Private Sub FillData_Account_Interest()
        Dim myAdapter As New MySqlDataAdapter
        Dim sqlSelect As New MySqlCommand
        Try
            Cursor = Cursors.WaitCursor
            Dim decInterestBalance As Decimal = Nothing
            Dim where_loan_clause As String = ""
            Dim current_loan As String = ""
            'where loan clause
            If Me.DataGridViewLoans.Rows.Count > 0 Then
                ' Only interest rows tagged with the loan in the grid's current row are matched
                ' later, even though the query fetches lines for every listed loan.
                current_loan = Me.DataGridViewLoans.CurrentRow.Cells("idloan").Value

                Dim ii As Integer
                With Me.DataGridViewLoans
                    For ii = 0 To .Rows.Count - 1
                        ' Each grid row adds an OR term with its own numbered parameter. For
                        ' example, two rows give "OR tl.idloan =@idloan0 OR tl.idloan =@idloan1",
                        ' so result rows match the account or any listed loan.
                        where_loan_clause &= "OR tl.idloan =@idloan" & ii & " "
                        sqlSelect.Parameters.AddWithValue("@idloan" & ii, Convert.ToString(Me.DataGridViewLoans.Rows(ii).Cells("idloan").Value))
                    Next
                End With
            End If
            'get idaccount_register
            Dim tmp_idaccount_register As String = ""
            ' When no account has idgl4 equal to interest_loan_code, the register stays an empty
            ' string and the query effectively selects by loan terms alone.
            Dim rows() As DataRow = myDataSetAccounts.Tables(0).Select("idgl4=" & interest_loan_code)
            If rows.Count > 0 Then
                tmp_idaccount_register = rows(0)("idaccount_register")
            End If


            sqlSelect.Connection = myConn
            ' The left joins keep every trandet line, and ordering by idtrandet keeps a loan line
            ' and the line after it adjacent, which the matching loop below relies on.
            sqlSelect.CommandText = "select td.idtrandet, t.idtran, tl.idloan, ta.idaccount_register, " & _
                                    "d.doc_num,t.doc_date, td.credit " & _
                                    "from trandet td " & _
                                        "left join tran t on td.idtran=t.idtran " & _
                                        "left join trandet_account ta on td.idtrandet=ta.idtrandet " & _
                                        "left join trandet_loan tl on td.idtrandet=tl.idtrandet " & _
                                        "left join doc_num d on t.iddoc_num=d.iddoc_num " & _
                                    "where ta.idaccount_register =@idaccount_register " & where_loan_clause & _
                                    "order by td.idtrandet"
            sqlSelect.Parameters.AddWithValue("@idaccount_register", tmp_idaccount_register)

            ' Clearing before Fill stops rows from earlier runs piling up in the "interest" table.
            myDataSetInterest.Clear()
            myAdapter.SelectCommand = sqlSelect
            myAdapter.Fill(Me.myDataSetInterest, "interest")
            Dim i As Integer
            With Me.DataGridViewLoansDetails
                If .RowCount > 0 Then
                    For i = 0 To .RowCount - 1
                        'View all the interest records for the same tran and same loan 
                        'If the loan details include a same tran line then the interest will be repeated for all those 
                        'loans. Also, if the whole array loan is displayed then for the same tran, all the interest records
                        'will be summed and displayed
                        Dim selected_tran As String = Nothing
                        Dim selected_interest As Decimal = Nothing
                        selected_tran = .Rows(i).Cells("idtran").Value
                        If myDataSetInterest.Tables(0).Rows.Count > 0 Then
                            Dim ii As Integer
                            ' Searches for the first result row with this detail row's tran and
                            ' the current loan, then reads only the next row. If that row has the
                            ' same tran and an account register, its credit is the interest;
                            ' either way the search stops there.
                            For ii = 0 To myDataSetInterest.Tables(0).Rows.Count - 1
                                Dim tmp_tran As String = myDataSetInterest.Tables(0).Rows(ii)("idtran")
                                Dim tmp_loan As String = ""
                                If Not IsDBNull(myDataSetInterest.Tables(0).Rows(ii)("idloan")) Then
                                    tmp_loan = myDataSetInterest.Tables(0).Rows(ii)("idloan")
                                End If
                                If selected_tran = tmp_tran And current_loan = tmp_loan Then
                                    ' Advancing ii inside the For steps to the following row, with
                                    ' a bounds check so the last row does not overrun.
                                    ii = ii + 1
                                    If ii > myDataSetInterest.Tables(0).Rows.Count - 1 Then
                                        Exit For
                                    End If
                                    tmp_tran = myDataSetInterest.Tables(0).Rows(ii)("idtran")
                                    If Not IsDBNull(myDataSetInterest.Tables(0).Rows(ii)("idaccount_register")) Then
                                        If selected_tran = tmp_tran Then
                                            selected_interest = myDataSetInterest.Tables(0).Rows(ii)("credit")
                                        End If
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                        ' A detail row with no match keeps zero interest but is still added to the
                        ' total.
                        selected_interest = Math.Round(selected_interest, 2)
                        decInterestBalance = decInterestBalance + selected_interest
                        .Rows(i).Cells("interest_loan").Value = selected_interest
                        'payment
                        Dim tmp_payment As Decimal = Nothing
                        Dim tmp_credit_loan As Decimal = Nothing
                        tmp_credit_loan = .Rows(i).Cells("credit_loan").Value
                        ' Payment is the loan credit plus interest, for example 100.00 + 2.50 =
                        ' 102.50.
                        tmp_payment = Math.Round(tmp_credit_loan + selected_interest, 2)
                        .Rows(i).Cells("payment").Value = tmp_payment
                    Next i
                End If
            End With
            'set total interest
            TextBoxInterestBalance.Text = FormatNumber(decInterestBalance, 2)
            ' Shown even when the details grid has no rows and all values stay zero.
            MsgBox("Interest processing done.", , Me.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after errors too, so the command and adapter are released and the cursor is
            ' restored after the error message.
            myAdapter.Dispose()
            sqlSelect.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonInterestInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterestInterface.Click
        ' The dialog receives the current code before it opens.
        fInterestInterface.interest_loan_code_pass = interest_loan_code
        Dim res_result As DialogResult
        res_result = fInterestInterface.ShowDialog
        If res_result = Windows.Forms.DialogResult.OK Then
            Dim project_constant As String = Nothing
            project_constant = GetVariableValues("interest_interface")
            ' After OK, an empty stored variable is saved as "0" and the code is cleared;
            ' otherwise the stored value becomes the new interest_loan_code.
            If project_constant = Nothing Then
                If Not (SetVariableValues("interest_interface", "0")) Then
                    MsgBox("Project variable save failed.")
                Else
                    interest_loan_code = Nothing
                End If
            Else
                interest_loan_code = project_constant
            End If
        End If
    End Sub

    Private Sub ButtonShowInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowInterest.Click

        ' Recomputes every detail row and the total from the database on each click.
        Call FillData_Account_Interest()

    End Sub
End Class
