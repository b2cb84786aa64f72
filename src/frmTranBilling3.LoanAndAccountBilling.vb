' Builds the billing detail rows for one client and handles several controls on the billing
' transaction form. Create_Loan_Billing and Create_Account_Billing share a pattern. Each loads the
' client's open records into the form-level myData_Process table through myCommand_Process and
' myAdapter_Process. It then reuses the same command to insert trandet_billingdetail rows and
' returns the total amount billed. Both read CheckBoxAllMode and ComboBoxModePayment, so the
' combo's SelectedValue is an id only after FillData_ModePayment has bound it. The remaining
' handlers guard the billing list button, filter the detail grid by search text, load the two
' lookup combos, and store a chosen folder in user settings.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the sum of the principal, interest and service fee amounts it inserts for all
    ''' matching loans of one client. The three priority arguments pick which components are written
    ''' and in what order. For example, one loan with principal 1000, interest 50 and fee 10,
    ''' priorities PRINCIPAL, INTEREST, SERVICE FEE, and both GL ids found gives three detail rows
    ''' in that order and a result of 1060.
    ''' </summary>
    Private Function Create_Loan_Billing(ByVal idclient As String, _
                                        ByVal idtrandet_billing As String, _
                                        ByVal priority1 As String, _
                                        ByVal priority2 As String, _
                                        ByVal priority3 As String _
                                        ) As Double
        ' The result stays zero when no loan matches or when anything in the Try throws, because
        ' the function value is set again only after the loop ends. Rows already inserted before
        ' an error stay in the table.
        Create_Loan_Billing = 0
        Try

            Dim return_billing As Double = 0
            Dim c, i As Integer
            Dim payroll_criteria, mode_criteria As String
            Dim r As Integer

            'loan
            Dim amortization As Double
            Dim idloan As String
            Dim idgl4 As String

            'loan payments
            Dim principal As Double
            Dim interest As Double
            Dim service_fee As Double

            'billing
            Dim billing_principal As Double
            Dim billing_interest As Double
            Dim billing_service_fee As Double

            'arrears
            Dim arrears_principal As Double
            Dim arrears_interest As Double
            Dim arrears_service_fee As Double

            ' Holds the interest and service fee GL ids that belong to the current loan's GL
            ' account; it is refreshed for each loan.
            Dim GLITEM As LOAN_PAYMENTS_ITEMS

            return_billing = 0
            c = 0
            i = 0

            ' Both criteria strings end in a space because the text after them, ORDER BY, has no
            ' leading space. When both are empty, the trailing space after @doc_date provides the
            ' separator.
            payroll_criteria = ""
            If CheckBoxPayrollOnly.Checked Then
                payroll_criteria = "AND l.payroll='1' "
            End If

            ' The mode of payment filter applies only when "all modes" is unchecked.
            mode_criteria = ""
            If Not CheckBoxAllMode.Checked Then
                mode_criteria = "AND l.idmodepayment=@idmodepayment "
            End If

            ' The command is shared with the insert statements below, so its old parameters must
            ' be cleared before each new statement.
            myCommand_Process.Parameters.Clear()
            ' Selects loans for the current project and this client that are released and posted,
            ' not closed or cancelled, and granted on or before the document date. Ordering oldest
            ' first makes the detail rows appear in the order the loans were granted.
            myCommand_Process.CommandText = "SELECT l.idclient, " & _
                                            " l.idloan," & _
                                            " l.idproject," & _
                                            " l.iddoc_num," & _
                                            " l.doc_date," & _
                                            " l.idgl4," & _
                                            " l.loan_amount," & _
                                            " l.amortization," & _
                                            " l.principal," & _
                                            " l.interest," & _
                                            " l.service_fee," & _
                                            " l.date_granted," & _
                                            " l.maturity," & _
                                            " l.released," & _
                                            " l.closed," & _
                                            " l.posted," & _
                                            " l.cancelled" & _
                                            " FROM loan l" & _
                                            " LEFT JOIN gl4 g on l.idgl4=g.idgl4 WHERE l.idproject=@idproject" & _
                                            " AND l.released='1' AND l.posted='1'" & _
                                            " AND l.closed='0' AND l.cancelled='0'" & _
                                            " AND l.idclient=@idclient" & _
                                            " AND l.date_granted <=@doc_date " & _
                                            payroll_criteria & _
                                            mode_criteria & _
                                            "ORDER BY l.date_granted ASC"
            myCommand_Process.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
            ' The document date is sent as yyyy-MM-dd text, and each loan's date_granted is
            ' compared against it.
            myCommand_Process.Parameters.AddWithValue("@doc_date", Format(DateTimePickerDocDate.Value, "yyyy-MM-dd"))
            ' The parameter is added only when its placeholder is in the SQL text.
            If mode_criteria <> "" Then
                myCommand_Process.Parameters.AddWithValue("@idmodepayment", ComboBoxModePayment.SelectedValue)
            End If
            ' Clearing the shared table before Fill keeps rows from an earlier client or query out
            ' of this loop.
            myData_Process.Clear()
            myAdapter_Process.SelectCommand = myCommand_Process
            myAdapter_Process.Fill(myData_Process)

            With myData_Process
                If .Rows.Count > 0 Then
                    ' The inserts inside this loop reuse myCommand_Process, but they do not affect
                    ' myData_Process, which was filled once before the loop.
                    For r = 0 To .Rows.Count - 1
                        ' The columns are converted implicitly to String and Double, so a null in
                        ' any of them throws and sends the whole call to the Catch.
                        idloan = .Rows(r).Item("idloan")
                        idgl4 = .Rows(r).Item("idgl4")
                        amortization = .Rows(r).Item("amortization")

                        principal = .Rows(r).Item("principal")
                        interest = .Rows(r).Item("interest")
                        service_fee = .Rows(r).Item("service_fee")

                        ' Arrears are reset to zero for each loan, so each billing amount equals
                        ' its current amount. For a principal of 1000, the row gets arrears 0,
                        ' current_billing 1000 and billing 1000.
                        arrears_principal = 0
                        arrears_interest = 0
                        arrears_service_fee = 0

                        billing_principal = principal + arrears_principal
                        billing_interest = interest + arrears_interest
                        billing_service_fee = service_fee + arrears_service_fee

                        GLITEM = New LOAN_PAYMENTS_ITEMS

                        ' The loan's own GL id is passed in. The returned Interest_id and
                        ' Service_Fee_id decide whether interest and fee rows can be written and
                        ' which GL id those rows carry.
                        GLITEM = GetLoanInterest_ServiceFee(idgl4)

                        ' The three Select blocks run one after another, so priority1 through
                        ' priority3 set the insertion order. A value that matches no Case writes
                        ' nothing. Repeating a value writes that component again and adds it to
                        ' the total twice.
                        Select Case priority1
                            Case "PRINCIPAL"
                                'put PRINCIPAL arrears_principal as part of PRINCIPAL
                                If principal > 0 Then
                                    myCommand_Process.Parameters.Clear()
                                    ' Every detail row carries the same idtrandet_billing and
                                    ' IDTran, which tie it to the billing line and the transaction
                                    ' being built.
                                    myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                    "idtran=@idtran," & _
                                                                    "idloan=@idloan," & _
                                                                    "idgl4=@idgl4," & _
                                                                    "idclient=@idclient," & _
                                                                    "arrears=@arrears," & _
                                                                    "current_billing=@current_billing," & _
                                                                    "billing=@billing"
                                    myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                    myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                    myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                    myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
                                    myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                    myCommand_Process.Parameters.AddWithValue("@arrears", arrears_principal)
                                    myCommand_Process.Parameters.AddWithValue("@current_billing", principal)
                                    myCommand_Process.Parameters.AddWithValue("@billing", billing_principal)
                                    myCommand_Process.ExecuteNonQuery()
                                    'billing
                                    return_billing += principal
                                End If
                            Case "INTEREST"
                                ' Interest is skipped entirely when the loan's GL account has no
                                ' interest GL id, even if the loan has a positive interest.
                                If GLITEM.Interest_id <> "" Then
                                    If interest > 0 Then
                                        myCommand_Process.Parameters.Clear()
                                        myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                        "idtran=@idtran," & _
                                                                        "idloan=@idloan," & _
                                                                        "idgl4=@idgl4," & _
                                                                        "idclient=@idclient," & _
                                                                        "arrears=@arrears," & _
                                                                        "current_billing=@current_billing," & _
                                                                        "billing=@billing"
                                        myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                        myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                        myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                        ' Interest is posted under the interest GL id found for
                                        ' the loan's GL account, not under the loan's own idgl4.
                                        myCommand_Process.Parameters.AddWithValue("@idgl4", GLITEM.Interest_id)
                                        myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                        myCommand_Process.Parameters.AddWithValue("@arrears", arrears_interest)
                                        myCommand_Process.Parameters.AddWithValue("@current_billing", interest)
                                        myCommand_Process.Parameters.AddWithValue("@billing", billing_interest)
                                        myCommand_Process.ExecuteNonQuery()
                                        'billing
                                        return_billing += interest
                                    End If
                                End If

                            Case "SERVICE FEE"
                                ' The service fee is skipped when no service fee GL id was found
                                ' for the loan's GL account, whatever the fee amount is.
                                If GLITEM.Service_Fee_id <> "" Then
                                    If service_fee > 0 Then
                                        myCommand_Process.Parameters.Clear()
                                        myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                        "idtran=@idtran," & _
                                                                        "idloan=@idloan," & _
                                                                        "idgl4=@idgl4," & _
                                                                        "idclient=@idclient," & _
                                                                        "arrears=@arrears," & _
                                                                        "current_billing=@current_billing," & _
                                                                        "billing=@billing"
                                        myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                        myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                        myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                        ' The fee row carries the service fee GL id, so it can be
                                        ' told apart from the principal and interest rows of the
                                        ' same loan.
                                        myCommand_Process.Parameters.AddWithValue("@idgl4", GLITEM.Service_Fee_id)
                                        myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                        myCommand_Process.Parameters.AddWithValue("@arrears", arrears_service_fee)
                                        myCommand_Process.Parameters.AddWithValue("@current_billing", service_fee)
                                        myCommand_Process.Parameters.AddWithValue("@billing", billing_service_fee)
                                        myCommand_Process.ExecuteNonQuery()
                                        'billing
                                        return_billing += service_fee
                                    End If
                                End If

                        End Select


                        ' The second priority repeats the same three cases, so the component
                        ' chosen here is inserted after the one from priority1.
                        Select Case priority2
                            Case "PRINCIPAL"
                                'put PRINCIPAL arrears_principal as part of PRINCIPAL
                                If principal > 0 Then
                                    myCommand_Process.Parameters.Clear()
                                    myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                    "idtran=@idtran," & _
                                                                    "idloan=@idloan," & _
                                                                    "idgl4=@idgl4," & _
                                                                    "idclient=@idclient," & _
                                                                    "arrears=@arrears," & _
                                                                    "current_billing=@current_billing," & _
                                                                    "billing=@billing"
                                    myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                    myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                    myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                    myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
                                    myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                    myCommand_Process.Parameters.AddWithValue("@arrears", arrears_principal)
                                    myCommand_Process.Parameters.AddWithValue("@current_billing", principal)
                                    myCommand_Process.Parameters.AddWithValue("@billing", billing_principal)
                                    myCommand_Process.ExecuteNonQuery()
                                    'billing
                                    return_billing += principal
                                End If
                            Case "INTEREST"
                                If GLITEM.Interest_id <> "" Then
                                    If interest > 0 Then
                                        myCommand_Process.Parameters.Clear()
                                        myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                        "idtran=@idtran," & _
                                                                        "idloan=@idloan," & _
                                                                        "idgl4=@idgl4," & _
                                                                        "idclient=@idclient," & _
                                                                        "arrears=@arrears," & _
                                                                        "current_billing=@current_billing," & _
                                                                        "billing=@billing"
                                        myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                        myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                        myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                        myCommand_Process.Parameters.AddWithValue("@idgl4", GLITEM.Interest_id)
                                        myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                        myCommand_Process.Parameters.AddWithValue("@arrears", arrears_interest)
                                        myCommand_Process.Parameters.AddWithValue("@current_billing", interest)
                                        myCommand_Process.Parameters.AddWithValue("@billing", billing_interest)
                                        myCommand_Process.ExecuteNonQuery()
                                        'billing
                                        return_billing += interest
                                    End If
                                End If

                            Case "SERVICE FEE"
                                If GLITEM.Service_Fee_id <> "" Then
                                    If service_fee > 0 Then
                                        myCommand_Process.Parameters.Clear()
                                        myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                        "idtran=@idtran," & _
                                                                        "idloan=@idloan," & _
                                                                        "idgl4=@idgl4," & _
                                                                        "idclient=@idclient," & _
                                                                        "arrears=@arrears," & _
                                                                        "current_billing=@current_billing," & _
                                                                        "billing=@billing"
                                        myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                        myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                        myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                        myCommand_Process.Parameters.AddWithValue("@idgl4", GLITEM.Service_Fee_id)
                                        myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                        myCommand_Process.Parameters.AddWithValue("@arrears", arrears_service_fee)
                                        myCommand_Process.Parameters.AddWithValue("@current_billing", service_fee)
                                        myCommand_Process.Parameters.AddWithValue("@billing", billing_service_fee)
                                        myCommand_Process.ExecuteNonQuery()
                                        'billing
                                        return_billing += service_fee
                                    End If
                                End If

                        End Select


                        ' The third priority is handled last; with three distinct priorities,
                        ' every positive component that has a GL id gets exactly one row.
                        Select Case priority3
                            Case "PRINCIPAL"
                                'put PRINCIPAL arrears_principal as part of PRINCIPAL
                                If principal > 0 Then
                                    myCommand_Process.Parameters.Clear()
                                    myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                    "idtran=@idtran," & _
                                                                    "idloan=@idloan," & _
                                                                    "idgl4=@idgl4," & _
                                                                    "idclient=@idclient," & _
                                                                    "arrears=@arrears," & _
                                                                    "current_billing=@current_billing," & _
                                                                    "billing=@billing"
                                    myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                    myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                    myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                    myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
                                    myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                    myCommand_Process.Parameters.AddWithValue("@arrears", arrears_principal)
                                    myCommand_Process.Parameters.AddWithValue("@current_billing", principal)
                                    myCommand_Process.Parameters.AddWithValue("@billing", billing_principal)
                                    myCommand_Process.ExecuteNonQuery()
                                    'billing
                                    return_billing += principal
                                End If
                            Case "INTEREST"
                                If GLITEM.Interest_id <> "" Then
                                    If interest > 0 Then
                                        myCommand_Process.Parameters.Clear()
                                        myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                        "idtran=@idtran," & _
                                                                        "idloan=@idloan," & _
                                                                        "idgl4=@idgl4," & _
                                                                        "idclient=@idclient," & _
                                                                        "arrears=@arrears," & _
                                                                        "current_billing=@current_billing," & _
                                                                        "billing=@billing"
                                        myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                        myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                        myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                        myCommand_Process.Parameters.AddWithValue("@idgl4", GLITEM.Interest_id)
                                        myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                        myCommand_Process.Parameters.AddWithValue("@arrears", arrears_interest)
                                        myCommand_Process.Parameters.AddWithValue("@current_billing", interest)
                                        myCommand_Process.Parameters.AddWithValue("@billing", billing_interest)
                                        myCommand_Process.ExecuteNonQuery()
                                        'billing
                                        return_billing += interest
                                    End If
                                End If

                            Case "SERVICE FEE"
                                If GLITEM.Service_Fee_id <> "" Then
                                    If service_fee > 0 Then
                                        myCommand_Process.Parameters.Clear()
                                        myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                                        "idtran=@idtran," & _
                                                                        "idloan=@idloan," & _
                                                                        "idgl4=@idgl4," & _
                                                                        "idclient=@idclient," & _
                                                                        "arrears=@arrears," & _
                                                                        "current_billing=@current_billing," & _
                                                                        "billing=@billing"
                                        myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                                        myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                                        myCommand_Process.Parameters.AddWithValue("@idloan", idloan)
                                        myCommand_Process.Parameters.AddWithValue("@idgl4", GLITEM.Service_Fee_id)
                                        myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                                        myCommand_Process.Parameters.AddWithValue("@arrears", arrears_service_fee)
                                        myCommand_Process.Parameters.AddWithValue("@current_billing", service_fee)
                                        myCommand_Process.Parameters.AddWithValue("@billing", billing_service_fee)
                                        myCommand_Process.ExecuteNonQuery()
                                        'billing
                                        return_billing += service_fee
                                    End If
                                End If

                        End Select


                    Next
                    ' The sum is returned only after every loan has been processed; if the query
                    ' found no loans, the zero set at the start stands.
                    Create_Loan_Billing = return_billing
                End If
            End With
        Catch ex As Exception
            ' The billing line id is added to the message to show which line failed; the caller
            ' then receives zero.
            MsgBox(ex.Message & " Loan " & idtrandet_billing)
        End Try
    End Function

    ''' <summary>
    ''' Inserts one detail row for each open account register of this client under the given GL id
    ''' whose scheduled payment is positive, and returns the sum of those payments. For example, two
    ''' registers with scheduled payments 250 and 0 give one row and a result of 250.
    ''' </summary>
    Private Function Create_Account_Billing(ByVal idclient As String, _
                                                ByVal idgl4 As String, _
                                                ByVal idtrandet_billing As String) As Double
        ' Zero is returned when no register qualifies or when an exception is caught, because the
        ' result is set only after the loop.
        Create_Account_Billing = 0

        Try

            Dim return_billing As Double = 0
            Dim j, k As Integer
            Dim mode_criteria As String
            Dim current_billing As Double
            Dim idaccount_register As String

            return_billing = 0
            k = 0
            j = 0
            ' Assigning the connection here lets the shared command run even if no earlier call
            ' has set it.
            myCommand_Process.Connection = myConn

            ' This criterion comes last in the SQL, so it needs no trailing space.
            mode_criteria = ""
            If Not CheckBoxAllMode.Checked Then
                mode_criteria = "AND a.idmodepayment=@idmodepayment"
            End If

            myCommand_Process.Parameters.Clear()
            ' Only posted, open registers for the current project, this client and the given GL id
            ' qualify. No ORDER BY is given, so the insert order follows the database's row order.
            myCommand_Process.CommandText = "SELECT a.idclient, " & _
                                            " a.idaccount_register," & _
                                            " a.idgl4," & _
                                            " a.sched_payment" & _
                                            " FROM account_register a" & _
                                            " WHERE a.idproject=@idproject" & _
                                            " AND a.idgl4=@idgl4" & _
                                            " AND a.posted='1' AND a.closed='0'" & _
                                            " AND a.idclient=@idclient " & _
                                            mode_criteria
            myCommand_Process.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
            myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
            If mode_criteria <> "" Then
                myCommand_Process.Parameters.AddWithValue("@idmodepayment", ComboBoxModePayment.SelectedValue)
            End If
            ' Clearing the shared table drops any loan rows left by Create_Loan_Billing before the
            ' register rows are loaded.
            myData_Process.Clear()
            myAdapter_Process.SelectCommand = myCommand_Process
            myAdapter_Process.Fill(myData_Process)

            With myData_Process
                If .Rows.Count > 0 Then
                    For j = 0 To .Rows.Count - 1
                        ' A null in either column fails the implicit conversion and ends the call
                        ' in the Catch.
                        idaccount_register = .Rows(j).Item("idaccount_register")
                        current_billing = .Rows(j).Item("sched_payment")

                        'validate so that only accounts with sched payments are created
                        If Math.Round(current_billing, 2) > 0 Then
                            myCommand_Process.Parameters.Clear()
                            ' Register rows set idaccount_register instead of idloan and do not
                            ' set arrears; current_billing and billing both hold the scheduled
                            ' payment.
                            myCommand_Process.CommandText = "INSERT INTO trandet_billingdetail SET idtrandet_billing=@idtrandet_billing," & _
                                                            "idtran=@idtran," & _
                                                            "idaccount_register=@idaccount_register," & _
                                                            "idgl4=@idgl4," & _
                                                            "idclient=@idclient," & _
                                                            "current_billing=@current_billing," & _
                                                            "billing=@billing"
                            myCommand_Process.Parameters.AddWithValue("@idtrandet_billing", idtrandet_billing)
                            myCommand_Process.Parameters.AddWithValue("@idtran", IDTran)
                            myCommand_Process.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                            myCommand_Process.Parameters.AddWithValue("@idgl4", idgl4)
                            myCommand_Process.Parameters.AddWithValue("@idclient", idclient)
                            myCommand_Process.Parameters.AddWithValue("@current_billing", current_billing)
                            myCommand_Process.Parameters.AddWithValue("@billing", current_billing)
                            myCommand_Process.ExecuteNonQuery()
                            'billing
                            return_billing += current_billing

                        End If

                    Next
                    Create_Account_Billing = return_billing
                End If
            End With
        Catch ex As Exception
            ' After the message, the caller receives zero, even if some register rows were already
            ' inserted.
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' An IDTran of zero means no transaction document is loaded, so the billing list cannot be
    ''' attached to one.
    ''' </summary>
    Private Sub ButtonCreateBillingList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreateBillingList.Click
        If IDTran = 0 Then
            MsgBox("No document selected.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ImportBilling_Text2()
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        Dim search As String
        search = Trim(TextBoxSearch.Text)
        ' Single quotes are doubled to escape them inside the filter expression's string literal,
        ' and *, %, [ and ] are put in brackets so they match as plain text.
        search = search.Replace("'", "''")
        search = EscapeLikeValue(search)
        ' Searching "ab" gives client_code LIKE '%ab%' OR account_name LIKE 'ab%', so a client
        ' code matches anywhere but an account name matches only at its start. An empty box gives
        ' '%%' and '%', which match every row with non-null values.
        myBindingSourceTranDet.Filter = "client_code LIKE '%" & search & "%'" & " OR account_name LIKE '" & search & "%'"

    End Sub

    ''' <summary>
    ''' Loads the mode of payment lookup into myDataSetModePayment under the table name "mode" and
    ''' binds ComboBoxModePayment to it. The billing functions read this combo's id when "all modes"
    ''' is unchecked.
    ''' </summary>
    Private Sub FillData_ModePayment()
        Dim mytable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try

            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
            mytable.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetModePayment, "mode")

            ' The combo is bound to the first table of the data set, and only when the query
            ' returned rows; an empty result leaves the combo as it was.
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Selects the entry at position 3, the fourth row in query order. With fewer than
                ' four rows this assignment throws, and the Catch shows the message.
                ComboBoxModePayment.SelectedIndex = 3
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            ' The command, adapter and scratch table are disposed even after an error. The data
            ' set is kept because the combo stays bound to its table.
            mytable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the group area lookup into myDataSetGroup_Area and binds ComboBoxGroup_Area with the
    ''' name shown and the id as its value.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim mytable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try

            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idgroup_area, group_area FROM group_area"
            mytable.Clear()
            myAdapter.SelectCommand = myCommand

            ' Clearing the data set's tables first makes Tables(0) the freshly filled group_area
            ' table each time this runs.
            myDataSetGroup_Area.Tables.Clear()
            myAdapter.Fill(myDataSetGroup_Area, "group_area")

            ' With no group areas, the combo keeps its previous binding.
            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mytable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick an existing folder and stores it both in the path text box and in the
    ''' CSVPath user setting.
    ''' </summary>
    Private Sub ButtonBrowsePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowsePath.Click
        With FolderBrowserDialog1
            .Description = "Excel Path"
            ' Hiding the new folder button limits the choice to folders that already exist.
            .ShowNewFolderButton = False

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBoxDirectoryPath.Text = .SelectedPath
                ' Save writes the setting to the user's configuration so the folder is remembered
                ' on the next run.
                My.Settings.CSVPath = .SelectedPath
                My.Settings.Save()
            End If
        End With

    End Sub

End Class
