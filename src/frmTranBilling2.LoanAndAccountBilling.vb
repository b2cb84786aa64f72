' Builds the billing detail rows for one transaction. Loans and account registers that match the
' current project, client, payment mode and document date are read into a shared DataTable, and
' each billable amount is inserted into trandet_billingdetail under IDTran. Both billing functions
' reuse the form-level myCommand_Process, myAdapter_Process and myData_Process, so they must run
' one after another, and each query replaces the previous result. The rest of the class fills the
' payment-mode and area combo boxes, filters the detail grid as the user types, and saves the
' chosen export folder.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts one detail row per loan component, in the order set by the three priority strings,
    ''' and returns the sum. Values other than "PRINCIPAL", "INTEREST" and "SERVICE FEE" match no
    ''' case and add nothing. A component named in two priorities is inserted and counted twice.
    ''' Example: priorities INTEREST, PRINCIPAL, "" with principal 500 and interest 50 give two rows
    ''' and return 550.
    ''' </summary>
    Private Function Create_Loan_Billing(ByVal idclient As String, ByVal idtrandet_billing As String, ByVal priority1 As String, ByVal priority2 As String, ByVal priority3 As String) As Double
        ' The result stays 0 when no loan matches or when an exception is caught before the total
        ' is assigned.
        Create_Loan_Billing = 0

        Try
            Dim totalbilling As Double = 0
            Dim IndexLoop As Integer
            Dim rowCount As Integer = 0
            Dim WhereClause_PayrollOnly As String
            WhereClause_PayrollOnly = ""
            ' Each optional fragment ends with a space, so joining it in front of ORDER BY still
            ' gives valid SQL.
            If CheckBoxPayrollOnly.Checked = True Then
                WhereClause_PayrollOnly = "AND l.payroll='1' "
            End If
            Dim whereclause_Acct As String
            whereclause_Acct = ""
            ' The @idmodepayment parameter is added under the same condition further down; both
            ' checks must change together, or the query runs with an unbound parameter.
            If CheckBoxAllMode.Checked = False Then
                whereclause_Acct = "AND l.idmodepayment=@idmodepayment "
            End If

            ' Only loans that are released, posted, open and not cancelled, and were granted on or
            ' before the document date, qualify. Ordering by date_granted makes the oldest loan's
            ' rows go in first.
            myCommand_Process.CommandText = "SELECT l.idclient,  l.idloan, l.idproject, l.iddoc_num, l.doc_date, l.idgl4, l.loan_amount, l.amortization, l.principal, l.interest, l.service_fee, l.date_granted, l.maturity, l.released, l.closed, l.posted, l.cancelled FROM loan l LEFT JOIN gl4 g on l.idgl4=g.idgl4 WHERE l.idproject=@idproject AND l.released='1' AND l.posted='1' AND l.closed='0' AND l.cancelled='0' AND l.idclient=@idclient AND l.date_granted <=@date_granted " & WhereClause_PayrollOnly & whereclause_Acct & "ORDER BY l.date_granted ASC"
            myCommand_Process.Parameters.Clear()
            myCommand_Process.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
            ' The date is passed as a yyyy-MM-dd string to compare with date_granted.
            myCommand_Process.Parameters.AddWithValue("@date_granted", Format(DateTimePickerDocDate.Value, "yyyy-MM-dd"))
            If CheckBoxAllMode.Checked = False Then
                myCommand_Process.Parameters.AddWithValue("@idmodepayment", ComboBoxModePayment.SelectedValue)
            End If
            ' Clearing the shared table first keeps rows from the previous client out of this
            ' loop.
            myData_Process.Clear()
            myAdapter_Process.SelectCommand = myCommand_Process
            myAdapter_Process.Fill(myData_Process)

            With myData_Process
                If .Rows.Count > 0 Then

                    For IndexLoop = 0 To .Rows.Count - 1
                        ' The fields are converted directly, so a NULL in any of them throws. The
                        ' catch then ends the loop, and the remaining loans for this client are
                        ' skipped.
                        Dim idloan As String = .Rows(IndexLoop)("idloan")
                        Dim idgl4 As String = .Rows(IndexLoop)("idgl4")
                        Dim amortization As Double = .Rows(IndexLoop)("amortization")

                        Dim principal As Double = .Rows(IndexLoop)("principal")
                        Dim interest As Double = .Rows(IndexLoop)("interest")
                        Dim service_fee As Double = .Rows(IndexLoop)("service_fee")

                        ' Arrears are fixed at zero, so each billing amount equals its current
                        ' amount. For example, principal 1,000 is written as arrears 0, current
                        ' 1,000 and billing 1,000.
                        Dim arrears_principal As Double = 0
                        Dim arrears_interest As Double = 0
                        Dim arrears_servicefee As Double = 0

                        Dim billing_principal As Double = principal + arrears_principal
                        Dim billing_interest As Double = interest + arrears_interest
                        Dim billing_servicefee As Double = service_fee + arrears_servicefee
                        Dim loan_inf As LOAN_PAYMENTS_ITEMS

                        ' The interest and service-fee account ids come from
                        ' GetLoanInterest_ServiceFee for this loan's idgl4. An empty id skips that
                        ' component in every priority block.
                        loan_inf = GetLoanInterest_ServiceFee(idgl4)


                        ' Principal posts under the loan's own idgl4, while interest and service
                        ' fee post under the ids in loan_inf. Only amounts above zero are written.
                        Select Case priority1
                            Case "PRINCIPAL"
                                If principal > 0 Then
                                    Insert_Loan_BillingDetail(idtrandet_billing, idloan, idgl4, idclient, arrears_principal, principal, billing_principal)
                                    totalbilling = totalbilling + principal
                                End If
                            Case "INTEREST"
                                If loan_inf.Interest_id <> "" Then
                                    If interest > 0 Then

                                        Insert_Loan_BillingDetail(idtrandet_billing, idloan, loan_inf.Interest_id, idclient, arrears_interest, interest, billing_interest)
                                        totalbilling = totalbilling + interest
                                    End If
                                End If
                            Case "SERVICE FEE"
                                If loan_inf.Service_Fee_id <> "" Then
                                    If service_fee > 0 Then
                                        Insert_Loan_BillingDetail(idtrandet_billing, idloan, loan_inf.Service_Fee_id, idclient, arrears_servicefee, service_fee, billing_servicefee)
                                        totalbilling = totalbilling + service_fee
                                    End If
                                End If
                        End Select


                        ' The three Select blocks are identical except for the priority they read,
                        ' so a change to one case must be repeated in all three.
                        Select Case priority2
                            Case "PRINCIPAL"
                                If principal > 0 Then
                                    Insert_Loan_BillingDetail(idtrandet_billing, idloan, idgl4, idclient, arrears_principal, principal, billing_principal)
                                    totalbilling = totalbilling + principal
                                End If
                            Case "INTEREST"
                                If loan_inf.Interest_id <> "" Then
                                    If interest > 0 Then

                                        Insert_Loan_BillingDetail(idtrandet_billing, idloan, loan_inf.Interest_id, idclient, arrears_interest, interest, billing_interest)
                                        totalbilling = totalbilling + interest
                                    End If
                                End If
                            Case "SERVICE FEE"
                                If loan_inf.Service_Fee_id <> "" Then
                                    If service_fee > 0 Then
                                        Insert_Loan_BillingDetail(idtrandet_billing, idloan, loan_inf.Service_Fee_id, idclient, arrears_servicefee, service_fee, billing_servicefee)
                                        totalbilling = totalbilling + service_fee
                                    End If
                                End If
                        End Select

                        Select Case priority3
                            Case "PRINCIPAL"
                                If principal > 0 Then
                                    Insert_Loan_BillingDetail(idtrandet_billing, idloan, idgl4, idclient, arrears_principal, principal, billing_principal)
                                    totalbilling = totalbilling + principal
                                End If
                            Case "INTEREST"

                                If loan_inf.Interest_id <> "" Then
                                    If interest > 0 Then

                                        Insert_Loan_BillingDetail(idtrandet_billing, idloan, loan_inf.Interest_id, idclient, arrears_interest, interest, billing_interest)
                                        totalbilling = totalbilling + interest
                                    End If
                                End If
                            Case "SERVICE FEE"
                                If loan_inf.Service_Fee_id <> "" Then
                                    If service_fee > 0 Then
                                        Insert_Loan_BillingDetail(idtrandet_billing, idloan, loan_inf.Service_Fee_id, idclient, arrears_servicefee, service_fee, billing_servicefee)
                                        totalbilling = totalbilling + service_fee
                                    End If
                                End If
                        End Select
                    Next
                    ' The total is assigned only after every loan is processed. If an exception
                    ' occurs partway through, the caller gets 0 even though earlier rows were
                    ' already inserted.
                    Create_Loan_Billing = totalbilling
                End If
            End With

        Catch ex As Exception
            ' The billing detail id in the message identifies which client entry failed; the
            ' function then returns 0.
            MsgBox(ex.Message & " Loan " & idtrandet_billing)

        End Try

    End Function

    ''' <summary>
    ''' Writes one loan-component row tagged with the form's IDTran, replacing whatever text and
    ''' parameters myCommand_Process held. There is no handler here, so a failed insert surfaces in
    ''' Create_Loan_Billing's catch.
    ''' </summary>
    Private Sub Insert_Loan_BillingDetail(ByVal idtrandet_billing As String, ByVal idloan As String, ByVal idgl4 As String, ByVal idclient As String, ByVal amount_arrears As Double, ByVal amount_current As Double, ByVal amount_billing As Double)
        myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing,idtran=@idtran,idloan=@idloan,idgl4=@idgl4,idclient=@idclient,arrears=@arrears,current_billing=@current_billing,billing=@billing"
        myCommand_Process.Parameters.Clear()
        myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
        myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
        myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
        myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
        myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
        myCommand_Process.Parameters.AddWithValue("@arrears", amount_arrears)
        myCommand_Process.Parameters.AddWithValue("@current_billing", amount_current)
        myCommand_Process.Parameters.AddWithValue("@billing", amount_billing)
        myCommand_Process.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' For each open, posted account register of the client under the given idgl4, inserts
    ''' sched_payment as both the current and the billing amount, and returns their sum. No arrears
    ''' value is written for these rows.
    ''' </summary>
    Private Function Create_Account_Billing(ByVal idclient As String, ByVal idgl4 As String, ByVal idtrandet_billing As String) As Double
        Create_Account_Billing = 0

        Try
            Dim totalbilling As Double = 0
            Dim IndexLoop As Integer
            Dim rowCount As Integer = 0
            ' Create_Loan_Billing does not assign this connection, so it relies on
            ' myCommand_Process already using myConn.
            myCommand_Process.Connection = myConn
            Dim whereclause_Acct As String
            whereclause_Acct = ""
            If CheckBoxAllMode.Checked = False Then
                ' Nothing is appended after this fragment, so it needs no trailing space.
                whereclause_Acct = "AND a.idmodepayment=@idmodepayment"
            End If

            myCommand_Process.CommandText = "SELECT a.idclient,  a.idaccount_register, a.idgl4, a.sched_payment FROM account_register a WHERE a.idproject=@idproject AND a.idgl4=@idgl4 AND a.posted='1' AND a.closed='0' AND a.idclient=@idclient " & whereclause_Acct
            myCommand_Process.Parameters.Clear()
            myCommand_Process.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
            If CheckBoxAllMode.Checked = False Then
                myCommand_Process.Parameters.AddWithValue("@idmodepayment", ComboBoxModePayment.SelectedValue)
            End If
            myData_Process.Clear()
            myAdapter_Process.SelectCommand = myCommand_Process
            myAdapter_Process.Fill(myData_Process)

            With myData_Process
                If .Rows.Count > 0 Then

                    For IndexLoop = 0 To .Rows.Count - 1
                        Dim idacct As String = .Rows(IndexLoop)("idaccount_register")
                        Dim sched_payment As Double = .Rows(IndexLoop)("sched_payment")
                        ' The check uses the value rounded to cents, so an amount such as 0.004 is
                        ' skipped. The unrounded value is what gets inserted and summed, so
                        ' 125.456 is written as 125.456.
                        If Math.Round(sched_payment, 2) > 0 Then
                            ' Reusing myCommand_Process for the insert inside the loop works
                            ' because the loop reads rows already loaded into myData_Process, not
                            ' from the command.
                            myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing,idtran=@idtran,idaccount_register=@idaccount_register,idgl4=@idgl4,idclient=@idclient,current_billing=@current_billing,billing=@billing"
                            myCommand_Process.Parameters.Clear()
                            myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                            myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                            myCommand_Process.Parameters.AddWithValue("@idaccount_register", idacct)
                            myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
                            myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                            myCommand_Process.Parameters.AddWithValue("@current_billing", sched_payment)
                            myCommand_Process.Parameters.AddWithValue("@billing", sched_payment)
                            myCommand_Process.ExecuteNonQuery()
                            totalbilling = totalbilling + sched_payment
                        End If
                    Next
                    Create_Account_Billing = totalbilling
                End If
            End With

        Catch ex As Exception
            ' On error the caller receives 0, though rows inserted before the failure remain.
            MsgBox(ex.Message)

        End Try

    End Function
    ''' <summary>
    ''' A document must be loaded (IDTran not 0) before ImportBilling_Text2 builds the billing list.
    ''' </summary>
    Private Sub ButtonCreateBillingList_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCreateBillingList.Click
        If IDTran = 0 Then
            MsgBox("No document selected.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ImportBilling_Text2()
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        ' Doubling the quotes keeps a typed apostrophe from ending the filter's string literal, and
        ' *, %, [ and ] are put in brackets so they match as plain text.
        Dim StrFind = Trim(TextBoxSearch.Text).Replace("'", "''")
        StrFind = EscapeLikeValue(StrFind)
        ' client_code matches the text anywhere, while account_name matches only as a prefix.
        myBindingSourceTranDet.Filter = "client_code LIKE '%" & StrFind & "%' OR account_name LIKE '" & StrFind & "%'"
    End Sub
    ''' <summary>
    ''' Binds the payment modes to the combo box. Fill adds to the "mode" table of
    ''' myDataSetModePayment without clearing it first, so a second call appends the same modes
    ''' again.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim myData As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "

            myData.Clear()
            myAdapter.SelectCommand = myCommand
            ' Fill opens and closes myConn itself when the connection is closed.
            myAdapter.Fill(myDataSetModePayment, "mode")

            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Index 3 needs at least four modes; with fewer rows the setter throws, and the
                ' catch shows the message.
                ComboBoxModePayment.SelectedIndex = 3
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    Private Sub FillDataGroup_Area()
        Dim myData As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idgroup_area, group_area FROM group_area"

            myData.Clear()
            myAdapter.SelectCommand = myCommand
            ' Clearing the tables first means repeated calls replace the list, and Tables(0) is
            ' the freshly filled group_area table.
            myDataSetGroup_Area.Tables.Clear()
            myAdapter.Fill(myDataSetGroup_Area, "group_area")

            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The chosen folder is shown in the text box and saved to the CSVPath setting, so it persists
    ''' across runs. Cancelling leaves both unchanged.
    ''' </summary>
    Private Sub ButtonBrowsePath_Click(sender As Object, e As EventArgs) Handles ButtonBrowsePath.Click
        With FolderBrowserDialog1
            .Description = "Excel Path"
            .ShowNewFolderButton = False
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                TextBoxDirectoryPath.Text = .SelectedPath
                My.Settings.CSVPath = .SelectedPath
                My.Settings.Save()
            End If
        End With
    End Sub

End Class
