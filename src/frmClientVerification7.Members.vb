' Loads the collector, civil status and gender lookup lists into their combo boxes, and opens the
' interest computation for the selected loan. Each loader runs one select on the shared connection
' myConn and fills a form-level data set. It binds the combo to that set's first table only when
' rows came back. Errors are shown in a message box and not rethrown.
Imports MySql.Data.MySqlClient

' Members this form's code calls, as the other verification forms (and frmClient) have them.
Partial Public Class frmClientVerification7

    ''' <summary>
    ''' Lists the collectors of the current ProjectID as "surname, firstname". The joined name is
    ''' the display text and idcollector is the value.
    ''' </summary>
    Private Sub FillDataCollector()
        Dim dt_collector As New DataTable
        Dim da_collector As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idcollector, concat(surname,', ',firstname) as collector_name " & _
                "FROM collector " & _
                "WHERE idproject =@idproject"
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' The data source is detached before Items.Clear, because a bound combo box rejects
            ' Items.Clear. Clearing the set's tables next makes Tables(0) the freshly filled
            ' collector table.
            ComboBoxCollector.DataSource = Nothing
            ComboBoxCollector.Items.Clear()
            dt_collector.Clear()
            da_collector.SelectCommand = cmd
            myDataSetCollector.Tables.Clear()
            da_collector.Fill(myDataSetCollector, "collector")
            ' When no collector matches, the combo stays unbound and empty.
            If myDataSetCollector.Tables(0).Rows.Count > 0 Then
                ComboBoxCollector.DataSource = myDataSetCollector.Tables(0)
                ComboBoxCollector.DisplayMember = "collector_name"
                ComboBoxCollector.ValueMember = "idcollector"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        Finally
            dt_collector.Dispose()
            da_collector.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    Private Sub FillData_CivilStatus()
        Dim mydatatable As New DataTable
        Dim mysqlcommand As New MySqlCommand
        Dim myadapter As New MySqlDataAdapter
        Try
            mysqlcommand.Connection = myConn
            mysqlcommand.CommandText = "SELECT idcivil_status, civil_status FROM civil_status"
            mydatatable.Clear()
            myadapter.SelectCommand = mysqlcommand
            ' The data set is not cleared here, so Fill adds rows to any civil_status table
            ' already in it.
            myadapter.Fill(myDataSetCivilStatus, "civil_status")
            If myDataSetCivilStatus.Tables(0).Rows.Count > 0 Then
                ComboBoxCivilStatus.DataSource = myDataSetCivilStatus.Tables(0)
                ComboBoxCivilStatus.DisplayMember = "civil_status"
                ComboBoxCivilStatus.ValueMember = "idcivil_status"
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mysqlcommand.Dispose()
        End Try
    End Sub

    Private Sub FillData_Gender()
        Dim mydatatable As New DataTable
        Dim mysqlcommand As New MySqlCommand
        Dim myadapter As New MySqlDataAdapter
        Try
            mysqlcommand.Connection = myConn
            mysqlcommand.CommandText = "SELECT idgender, gender FROM gender"
            mydatatable.Clear()
            myadapter.SelectCommand = mysqlcommand
            ' Same pattern as the civil status fill: rows go into myDataSetGender without clearing
            ' it, and the combo shows gender names with idgender as the value.
            myadapter.Fill(myDataSetGender, "gender")
            If myDataSetGender.Tables(0).Rows.Count > 0 Then
                ComboBoxGender.DataSource = myDataSetGender.Tables(0)
                ComboBoxGender.DisplayMember = "gender"
                ComboBoxGender.ValueMember = "idgender"
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mysqlcommand.Dispose()
        End Try
    End Sub

    Private head_account_info As ModuleStructures.CLIENT_INFO

    ' Handlers as in the sibling verification forms.
    ''' <summary>
    ''' Opens the interest computation for the selected loan: its last running principal balance
    ''' and the date of its last detail line, with the loan's rate and rate type.
    ''' </summary>
    Private Sub ButtonInterestComputation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInterestComputation.Click
        If DataGridViewLoans.Rows.Count > 0 AndAlso DataGridViewLoansDetails.Rows.Count > 0 Then
            ' The balance and date come from the details grid's last row, so that row is the
            ' latest line only if the grid is in date order.
            With DataGridViewLoansDetails.Rows(DataGridViewLoansDetails.Rows.Count - 1)
                fInterestComputation.Loan_ID_pass = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                fInterestComputation.principal_last_balance_pass = .Cells("balance_loan").Value
                fInterestComputation.interest_rate_pass = DataGridViewLoans.CurrentRow.Cells("interest_rate").Value
                fInterestComputation.interest_type_pass = DataGridViewLoans.CurrentRow.Cells("interest_type").Value
                fInterestComputation.last_payment_date_pass = .Cells("doc_date").Value
            End With
            fInterestComputation.ShowDialog()
        End If
    End Sub

End Class
