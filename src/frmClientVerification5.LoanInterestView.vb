' Runs the client verification form's client lookup, print buttons and the loan detail views.
' Choosing a client in the selection dialog sets the shared Client_ID and the header boxes, then
' reloads through RefreshClient. Grid selection handlers refill the detail grids only while
' loaded_data is True. ViewInterest and ViewInterest2 walk the ledger rows of a dataset and match
' each one to a detail grid row by idtran through a binding source. They sort each amount into the
' principal, interest, service or fines column by comparing the row's GL account id with codes
' looked up for the selected loan. The print buttons copy values from grids, text boxes and the
' client dataset into fields on other forms, then show those forms modally.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Microsoft.Reporting.WinForms


Partial Public Class frmClientVerification5
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only an OK result from the selection dialog changes the client; cancelling leaves Client_ID,
    ''' the header boxes and the grids as they were.
    ''' </summary>
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        If fSelectClient.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' DoEvents processes pending window messages, so the form repaints after the dialog
            ' closes and before the reload starts.
            System.Windows.Forms.Application.DoEvents()
            ' Clearing the flag first makes the SelectionChanged handlers exit early while the
            ' client fields are being replaced.
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return

            ' The flag is set again before RefreshClient, so selection changes raised while it
            ' reloads the grids do refill the detail grids.
            loaded_data = True
            RefreshClient()
        End If
    End Sub


    Private Sub DataGridViewAccounts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAccounts.SelectionChanged
        If loaded_data = False Then Exit Sub
        FillDataAccountsDetails()
    End Sub

    ''' <summary>
    ''' Passes the current account's idaccount_register, the typed line number and the selected
    ''' detail row's idtrandet to the passbook form through its fields, then shows it modally. An
    ''' empty accounts grid does nothing, and idtrandet stays "" when no detail row is current.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Dim idaccount_register As String = ""
        Dim idtrandet As String = ""
        If DataGridViewAccounts.Rows.Count > 0 Then
            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            fPassbookAccounts.idaccount_register_pass = idaccount_register
            fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = idtrandet
            fPassbookAccounts.ShowDialog()
        End If
    End Sub

    Private Sub TextBoxLineNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        ' Setting e.KeyChar to ChrW(0) discards the key. Only digits, backspace (code 8) and the
        ' period (code 46) get through.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.KeyChar = ChrW(0)
        If Asc(e.KeyChar) = 46 Then
            ' InStr returns the 1-based position of an existing period, and any nonzero value
            ' counts as True. With "12.5" already typed, InStr returns 3, so a second period is
            ' dropped.
            If InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) Then e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Val gives 0 for empty text, for "0" and for text that doesn't start with a number, such as
    ''' ".". Setting Cancel keeps the focus in the box until a nonzero number is entered; "3"
    ''' passes.
    ''' </summary>
    Private Sub TextBoxLineNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        If Val(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Client_ID = 0 means no client has been chosen, so nothing is printed. Otherwise the branch,
    ''' group/area and cluster names come from the combo box texts.
    ''' </summary>
    Private Sub ButtonPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintName.Click
        If Client_ID = 0 Then

        Else

            Dim branch_name As String = ""
            If Not IsDBNull(Me.ComboBoxBranch.Text) Then
                branch_name = Me.ComboBoxBranch.Text
            End If
            Dim group_area_name As String = ""
            If Not IsDBNull(Me.ComboBoxGroup_Area.Text) Then
                group_area_name = Me.ComboBoxGroup_Area.Text
            End If
            Dim cluster_name As String = ""
            If Not IsDBNull(Me.ComboBoxCluster.Text) Then
                cluster_name = Me.ComboBoxCluster.Text
            End If

            Dim address1 As String = ""
            ' Address and phone values come from row 0 of the client dataset's first table, with
            ' DBNull turned into "". That table must hold at least one row, or Rows(0) throws.
            If Not IsDBNull(Me.myDataSetClient.Tables(0).Rows(0).Item("street")) Then
                address1 = Me.myDataSetClient.Tables(0).Rows(0).Item("street")
            End If

            Dim address2 As String = ""
            If Not IsDBNull(Me.myDataSetClient.Tables(0).Rows(0).Item("town")) Then
                address2 = Me.myDataSetClient.Tables(0).Rows(0).Item("town")
            End If
            Dim address3 As String = ""
            If Not IsDBNull(Me.myDataSetClient.Tables(0).Rows(0).Item("city")) Then
                address3 = Me.myDataSetClient.Tables(0).Rows(0).Item("city")
            End If
            Dim telephone As String = ""
            If Not IsDBNull(Me.myDataSetClient.Tables(0).Rows(0).Item("telephonehome")) Then
                telephone = Me.myDataSetClient.Tables(0).Rows(0).Item("telephonehome")
            End If
            Dim mobile_phone As String = ""
            If Not IsDBNull(Me.myDataSetClient.Tables(0).Rows(0).Item("mobilephone")) Then
                mobile_phone = Me.myDataSetClient.Tables(0).Rows(0).Item("mobilephone")
            End If
            ' The values reach fPrintingPassbookName through its public fields, which are set
            ' before ShowDialog so the form has them when it opens.
            fPrintingPassbookName.client_code_pass = TextBoxClientCode.Text
            fPrintingPassbookName.account_name_pass = TextBoxAccountName.Text
            fPrintingPassbookName.branch_name_pass = branch_name
            fPrintingPassbookName.group_name_pass = group_area_name
            fPrintingPassbookName.cluster_name_pass = cluster_name
            fPrintingPassbookName.address1_pass = address1
            fPrintingPassbookName.address2_pass = address2
            fPrintingPassbookName.address3_pass = address3
            fPrintingPassbookName.telephone_pass = telephone
            fPrintingPassbookName.mobilephone_pass = mobile_phone
            fPrintingPassbookName.ShowDialog()


        End If
    End Sub

    ''' <summary>
    ''' Setting the row's DefaultCellStyle colours every cell in the row. A maturity date before the
    ''' server date turns the row crimson; any other date sets it back to black. GetServerDate is
    ''' called each time a maturity cell is formatted.
    ''' </summary>
    Private Sub DataGridViewLoans_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewLoans.CellFormatting

        Dim column As String = Me.DataGridViewLoans.Columns(e.ColumnIndex).Name
        If column = "maturity" Then
            If e.Value < GetServerDate() Then
                Me.DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                Me.DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If

    End Sub


    ''' <summary>
    ''' Applies the same digits, backspace and single-period filter as TextBoxLineNumber to the
    ''' loans line number box.
    ''' </summary>
    Private Sub TextBoxLineNumberLoans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumberLoans.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.KeyChar = ChrW(0)
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) Then e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub ButtonStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStatement.Click
        ' The client code and name come from the selection dialog's last return values, not from
        ' the header text boxes.
        fReportClientStatement3.idclient_pass = Client_ID
        fReportClientStatement3.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement3.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement3.ShowDialog()
    End Sub

    Private Sub DataGridViewLoanHistory_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        ' The three calls run in this order so that ViewInterest2 reworks the history detail grid
        ' last, after both fill calls.
        If loaded_data = False Then Exit Sub
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()
    End Sub


    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged
        ' Clearing loaded_data stops the selection handlers until it is set True again, as
        ' ButtonSearch_Click does after a client is chosen.
        loaded_data = False
    End Sub

    ''' <summary>
    ''' Rebuilds the amounts in the active-loan detail grid. It zeroes the amount columns and,
    ''' unless the loan is an FL document, seeds row 0 with the opening principal, interest, service
    ''' and balance. It then applies each ledger row to its matching grid row, fills the payment
    ''' column and computes a running balance per row.
    ''' </summary>
    Private Sub ViewInterest()
        Try

            ' Exits quietly when either dataset has no tables, for example before any client has
            ' been loaded.
            If Me.myDataSetLoans.Tables.Count <= 0 Then Exit Sub
            If Me.myDataSetLoansDetails2.Tables.Count <= 0 Then Exit Sub
            Dim addon As Boolean = False
            Dim service_add_on As Boolean = False
            If Me.DataGridViewLoans.RowCount > 0 Then
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
            End If
            ' Resets the three balance boxes to "0.00", so they read zero when the ledger turns
            ' out to be empty.
            RefreshTotals()

            Dim dt_ledger As DataTable = myDataSetLoansDetails2.Tables(0)
            If dt_ledger.Rows.Count > 0 Then
                Dim principal_loan As Double = 0
                Dim interest_loan As Double = 0
                Dim service_loan As Double = 0
                Dim fines_loan As Double = 0

                Dim principal_paid_row As Double = 0
                Dim interest_paid_row As Double = 0
                Dim service_paid_row As Double = 0
                Dim fines_paid_row As Double = 0

                Dim is_fl As Boolean = False
                Dim doc_type As String = ""
                ' Whether the loan is FL is decided from the first ledger row's doc_type alone.
                doc_type = Me.myDataSetLoansDetails2.Tables(0).Rows(0).Item("doc_type")
                If doc_type = "FL" Then is_fl = True Else is_fl = False

                ' Zeroing every row first lets the += steps below add up from zero, so a repeated
                ' call doesn't stack amounts on values from the previous call.
                For Each dgvwr As DataGridViewRow In Me.DataGridViewLoansDetails.Rows
                    dgvwr.Cells("principal_loan").Value = 0
                    dgvwr.Cells("interest_loan").Value = 0
                    dgvwr.Cells("service").Value = 0
                    dgvwr.Cells("fines").Value = 0
                    dgvwr.Cells("payment").Value = 0
                Next

                Dim gl_info As New GL_INFO
                Dim idgl_4 As String = ""
                Dim idgl_4_interest As String = ""
                Dim idgl_4_service As String = ""
                Dim idgl_4_fines As String = ""
                Dim is_diminishing As Boolean = False
                Dim id_loan As Integer
                ' The interest and service accounts are the diminishing or regular codes of the
                ' loan's GL4 account, and fines always use fines_code. With an empty loans grid,
                ' every code stays "" and id_loan stays 0.
                If DataGridViewLoans.Rows.Count > 0 Then
                    id_loan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                    is_diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                    idgl_4 = DataGridViewLoans.CurrentRow.Cells("idgl41").Value
                    gl_info = GetGLCodeName(idgl_4)

                    If is_diminishing = True Then
                        idgl_4_interest = gl_info.interest_code_dim
                        idgl_4_service = gl_info.service_code_dim
                    Else
                        idgl_4_interest = gl_info.interest_code
                        idgl_4_service = gl_info.service_code
                    End If
                    idgl_4_fines = gl_info.fines_code
                End If

                Dim total_interest_row As Double = 0


                If is_fl = False Then
                    ' For a non-FL loan, the opening interest is the amortization schedule's
                    ' total. Only a positive total replaces the zero already in row 0.
                    total_interest_row = Get_TotalInterest_FromAmort(id_loan)
                    If total_interest_row > 0 Then
                        interest_loan = total_interest_row
                        DataGridViewLoansDetails.Rows(0).Cells("interest_loan").Value = interest_loan
                    End If
                End If


                If is_fl = False Then
                    If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                        principal_loan = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        Dim rate As Double = 0.0

                        ' The rate is the percentage over 100, rounded to 4 places. For example, a
                        ' loan of 10,000 at a service_rate of 2.5 gives a rate of 0.025 and a
                        ' service charge of 250.00. A DBNull rate leaves the service charge at 0.
                        rate = Math.Round((DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100), 4)
                        service_loan = Math.Round(principal_loan * rate, 2)

                    End If
                    DataGridViewLoansDetails.Rows(0).Cells("service").Value = service_loan
                End If


                If is_fl = False Then
                    ' Row 0's balance_loan comes from total_loan_amount and is the starting point
                    ' of the running balance computed at the end.
                    principal_loan = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                    DataGridViewLoansDetails.Rows(0).Cells("principal_loan").Value = principal_loan
                    DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value = DataGridViewLoans.CurrentRow.Cells("total_loan_amount").Value
                End If
                For ctr = 0 To dt_ledger.Rows.Count - 1
                    Dim idgl_principal As String = Nothing
                    Dim gl4_code As String = Nothing
                    Dim pi_id_loan As String = Nothing
                    Dim total_principal_amort As Double = 0
                    Dim total_interest_amort As Double = 0


                    ' Rows whose debit and credit are both DBNull leave pi_id_loan as Nothing and
                    ' are skipped by the check below.
                    If Not IsDBNull(dt_ledger.Rows(ctr).Item("debit")) Or Not IsDBNull(dt_ledger.Rows(ctr).Item("credit")) Then
                        total_principal_amort = dt_ledger.Rows(ctr).Item("debit")
                        total_interest_amort = dt_ledger.Rows(ctr).Item("credit")
                        pi_id_loan = dt_ledger.Rows(ctr).Item("idtran")
                        idgl_principal = dt_ledger.Rows(ctr).Item("idgl4")
                        gl4_code = dt_ledger.Rows(ctr).Item("gl4_code")

                    End If
                    If pi_id_loan <> Nothing Then
                        ' Find returns the index of the first binding source row with this idtran,
                        ' or -1, and -1 means the ledger row is ignored. The index is used
                        ' directly on the grid rows, so the grid and the binding source must share
                        ' row order.
                        Dim rindex As Integer = Me.myBindingSourceLoansDetails.Find("idtran", pi_id_loan)
                        ' For an FL loan, the debits on the first grid row are the amounts released,
                        ' so they set the opening principal, interest and service instead of adding
                        ' to them.
                        If is_fl = True AndAlso rindex = 0 Then
                            Select Case idgl_principal
                                Case idgl_4
                                    DataGridViewLoansDetails.Rows(rindex).Cells("principal_loan").Value = total_principal_amort
                                    principal_loan = total_principal_amort
                                Case idgl_4_interest
                                    DataGridViewLoansDetails.Rows(rindex).Cells("interest_loan").Value = total_principal_amort
                                    interest_loan = total_principal_amort
                                Case idgl_4_service
                                    DataGridViewLoansDetails.Rows(rindex).Cells("service").Value = total_principal_amort
                                    service_loan = total_principal_amort
                            End Select
                        Else
                            If rindex >= 0 Then

                                ' On other rows, credits are added to the row's column and taken
                                ' off that category's outstanding total. For example, a 1,500
                                ' principal credit against a 10,000 principal makes the cell 1,500
                                ' and principal_loan 8,500.
                                Select Case idgl_principal
                                    Case idgl_4
                                        DataGridViewLoansDetails.Rows(rindex).Cells("principal_loan").Value += total_interest_amort
                                        principal_loan = principal_loan - total_interest_amort
                                    Case idgl_4_interest

                                        ' On the interest account, a credit lowers the outstanding
                                        ' interest. A debit sets the row's interest cell to the
                                        ' debit amount and raises the outstanding interest.
                                        If total_interest_amort > 0 Then
                                            DataGridViewLoansDetails.Rows(rindex).Cells("interest_loan").Value += total_interest_amort
                                            interest_loan = interest_loan - total_interest_amort
                                        End If

                                        If total_principal_amort > 0 Then
                                            DataGridViewLoansDetails.Rows(rindex).Cells("interest_loan").Value = total_principal_amort
                                            interest_loan += total_principal_amort
                                        End If

                                    Case idgl_4_service
                                        DataGridViewLoansDetails.Rows(rindex).Cells("service").Value += total_interest_amort
                                        service_loan = service_loan - total_interest_amort
                                    Case idgl_4_fines
                                        ' Fines credits are shown on their row, but no fines total
                                        ' is kept here.
                                        DataGridViewLoansDetails.Rows(rindex).Cells("fines").Value += total_interest_amort
                                End Select

                            End If

                        End If
                    End If
                Next
                ' FormatNumber shows 2 decimals with a leading digit and puts negative values in
                ' parentheses, so -12.5 appears as "(12.50)".
                TextBoxPrincipalBalance.Text = FormatNumber(principal_loan, 2, True, True)
                TextBoxInterestBalance.Text = FormatNumber(interest_loan, 2, True, True)
                TextBoxServiceBalance.Text = FormatNumber(service_loan, 2, True, True)
                Dim total_amount As Double = 0
                ' Row 0 holds the opening amounts and is skipped. Every later row's payment is the
                ' rounded sum of its four columns, for example 1,500 + 300 + 50 + 0 = 1,850.00. A
                ' sum of zero or less keeps the 0 set earlier.
                For Each dgvwrow As DataGridViewRow In DataGridViewLoansDetails.Rows
                    If dgvwrow.Index > 0 Then
                        total_amount = dgvwrow.Cells("principal_loan").Value + dgvwrow.Cells("interest_loan").Value + dgvwrow.Cells("service").Value + dgvwrow.Cells("fines").Value
                        total_amount = Math.Round(total_amount, 2)
                        If total_amount > 0 Then
                            dgvwrow.Cells("payment").Value = total_amount
                        End If
                    End If
                Next

                '***************************
                'VIEW BALANCE
                '****************************
                With (Me.DataGridViewLoansDetails)
                    ' Starting from row 0's balance, each later row adds its debit_loan and
                    ' subtracts its principal credit. For example, 12,000 with principal credits
                    ' of 1,000 on rows 1 and 2 gives 11,000 and then 10,000. Because credit is
                    ' declared outside the loop, a DBNull principal cell reuses the previous row's
                    ' credit.
                    Dim balance As Double = DataGridViewLoansDetails.Rows(0).Cells("balance_loan").Value
                    Dim debit As Double = 0
                    Dim credit As Double = 0
                    For ctr = 1 To .Rows.Count - 1
                        If Not IsDBNull(.Rows(ctr).Cells("principal_loan").Value) Then
                            credit = .Rows(ctr).Cells("principal_loan").Value
                        End If
                        debit = .Rows(ctr).Cells("debit_loan").Value

                        .Rows(ctr).Cells("credit_loan").Value = credit
                        balance = balance + debit - credit
                        DataGridViewLoansDetails.Rows(ctr).Cells("balance_loan").Value = balance
                        DataGridViewLoansDetails.Rows(ctr).Cells("item_no").Value = ctr
                    Next

                End With
            End If
            dt_ledger = Nothing

        Catch ex As Exception
            ' Any exception is shown in a message box titled with the form's caption. Grid cells
            ' changed before the failure keep their new values.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the amounts in the loan history detail grid. Unlike ViewInterest, each ledger row
    ''' adds its signed net (debit minus credit) to its category. Each row's payment comes from the
    ''' latest credits seen for that grid row, and is overridden at the end by the negated total of
    ''' the row's columns when that is positive.
    ''' </summary>
    Private Sub ViewInterest2()
        Try

            If Me.myDataSetLoanHistory.Tables.Count <= 0 Then Exit Sub
            If Me.myDataSetLoanHistoryDetails2.Tables.Count <= 0 Then Exit Sub

            Dim dt_ledger As DataTable = myDataSetLoanHistoryDetails2.Tables(0)
            If dt_ledger.Rows.Count > 0 Then
                Dim principal_loan As Double = 0
                Dim interest_loan As Double = 0
                Dim service_loan As Double = 0
                Dim fines_loan As Double = 0

                Dim principal_paid_row As Double = 0
                Dim interest_paid_row As Double = 0
                Dim service_paid_row As Double = 0
                Dim fines_paid_row As Double = 0
                ' last_row holds the grid row whose paid amounts are being collected, so those
                ' amounts start from zero whenever the ledger moves on to a different row.
                Dim last_row As Integer = -1

                Dim is_fl As Boolean = False
                Dim doc_type As String = ""
                doc_type = Me.myDataSetLoanHistoryDetails2.Tables(0).Rows(0).Item("doc_type")
                ' Whether the loan is FL is decided from the first history ledger row's doc_type
                ' alone.
                If doc_type = "FL" Then is_fl = True

                For Each dgvwr As DataGridViewRow In Me.DataGridViewLoanHistoryDetail.Rows
                    dgvwr.Cells("principal_hd").Value = 0
                    dgvwr.Cells("interest_hd").Value = 0
                    dgvwr.Cells("service_h").Value = 0
                Next

                Dim gl_info As New GL_INFO
                Dim idgl_4 As String = ""
                Dim idgl_4_interest As String = ""
                Dim idgl_4_service As String = ""
                Dim is_diminishing As Boolean = False
                Dim idgl_4_fines As String = ""
                Dim id_loan As Integer

                If DataGridViewLoanHistory.Rows.Count > 0 Then
                    id_loan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                    is_diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                    idgl_4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                    ' The interest and service accounts are picked from the diminishing or regular
                    ' codes of the history loan's GL4 account, as in ViewInterest.
                    gl_info = GetGLCodeName(idgl_4)

                    If is_diminishing = True Then
                        idgl_4_interest = gl_info.interest_code_dim
                        idgl_4_service = gl_info.service_code_dim
                    Else
                        idgl_4_interest = gl_info.interest_code
                        idgl_4_service = gl_info.service_code
                    End If
                    idgl_4_fines = gl_info.fines_code

                End If

                Dim total_interest_row As Double = 0


                If is_fl = False Then
                    ' For a non-FL loan, row 0 is seeded with the amortization interest total, the
                    ' service charge and the loan amount, because ledger entries on row 0 are
                    ' skipped below.
                    total_interest_row = Get_TotalInterest_FromAmort(id_loan)
                    If total_interest_row > 0 Then
                        interest_loan = total_interest_row
                        DataGridViewLoanHistoryDetail.Rows(0).Cells("interest_hd").Value = interest_loan
                    End If
                End If


                If is_fl = False Then
                    If Not IsDBNull(DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value) Then
                        principal_loan = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                        Dim rate As Double = 0.0

                        rate = Math.Round((DataGridViewLoanHistory.CurrentRow.Cells("service_rate_h").Value / 100), 4)
                        service_loan = Math.Round(principal_loan * rate, 2)

                    End If
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("service_h").Value = service_loan
                End If


                If is_fl = False Then
                    principal_loan = DataGridViewLoanHistory.CurrentRow.Cells("loan_amount_h").Value
                    DataGridViewLoanHistoryDetail.Rows(0).Cells("principal_hd").Value = principal_loan
                End If
                For ctr = 0 To dt_ledger.Rows.Count - 1
                    Dim idgl_principal As String = Nothing
                    Dim gl4_code As String = Nothing
                    Dim pi_id_loan As String = Nothing
                    Dim total_principal_amort As Double = 0
                    Dim total_interest_amort As Double = 0


                    If Not IsDBNull(dt_ledger.Rows(ctr).Item("debit")) Or Not IsDBNull(dt_ledger.Rows(ctr).Item("credit")) Then
                        total_principal_amort = dt_ledger.Rows(ctr).Item("debit")
                        total_interest_amort = dt_ledger.Rows(ctr).Item("credit")
                        pi_id_loan = dt_ledger.Rows(ctr).Item("idtran")
                        idgl_principal = dt_ledger.Rows(ctr).Item("idgl4")

                    End If
                    If pi_id_loan <> Nothing Then
                        Dim rindex As Integer = Me.myBindingSourceLoanHistoryDetails.Find("idtran", pi_id_loan)
                        ' For FL loans every matched row is processed, row 0 included. For other
                        ' loans row 0 is left with its seeded opening amounts.
                        If is_fl = True OrElse rindex <> 0 Then
                            If rindex >= 0 Then

                                If rindex <> last_row Then
                                    principal_paid_row = 0
                                    interest_paid_row = 0
                                    service_paid_row = 0
                                    fines_paid_row = 0
                                    last_row = rindex
                                End If
                                Select Case idgl_principal
                                    Case idgl_4
                                        ' The net debit minus credit goes into the row's cell and
                                        ' the running total. For example, a 1,000 principal credit
                                        ' makes the cell -1,000, moves principal_loan from 10,000
                                        ' to 9,000 and records 1,000 as paid on that row.
                                        Me.DataGridViewLoanHistoryDetail.Rows(rindex).Cells("principal_hd").Value += (total_principal_amort - total_interest_amort)
                                        principal_loan += total_principal_amort - total_interest_amort
                                        principal_paid_row = total_interest_amort
                                    Case idgl_4_interest
                                        Me.DataGridViewLoanHistoryDetail.Rows(rindex).Cells("interest_hd").Value += (total_principal_amort - total_interest_amort)
                                        interest_loan += total_principal_amort - total_interest_amort
                                        interest_paid_row = total_interest_amort
                                    Case idgl_4_service
                                        Me.DataGridViewLoanHistoryDetail.Rows(rindex).Cells("service_h").Value += (total_principal_amort - total_interest_amort)
                                        service_loan += total_principal_amort - total_interest_amort
                                        service_paid_row = total_interest_amort
                                    Case idgl_4_fines
                                        ' Fines carry debit minus credit, like the other
                                        ' categories.
                                        Me.DataGridViewLoanHistoryDetail.Rows(rindex).Cells("fines_h").Value += total_principal_amort - total_interest_amort
                                        fines_loan += total_principal_amort - total_interest_amort
                                        fines_paid_row = total_interest_amort
                                End Select
                                ' The payment is the sum of the credits collected for this grid
                                ' row. It only adds up across ledger entries that arrive one after
                                ' another for the same row, because a different row in between
                                ' resets the sums. For example, a principal credit of 1,000
                                ' followed by an interest credit of 200 gives 1,200.00.
                                Me.DataGridViewLoanHistoryDetail.Rows(rindex).Cells("payment_h").Value = Math.Round(principal_paid_row + interest_paid_row + service_paid_row + fines_paid_row, 2)
                            End If
                        End If
                    End If
                Next
                ' Interest and service totals are shown with 2 decimals, and negative values
                ' appear in parentheses.
                TextBoxInterestBalance2.Text = FormatNumber(interest_loan, 2, True, True)
                TextBoxServiceBalance2.Text = FormatNumber(service_loan, 2, True, True)
                Dim total_amount As Double = 0
                For Each dgvwrow As DataGridViewRow In DataGridViewLoanHistoryDetail.Rows

                    ' Every row is included here, row 0 too. The four signed columns are summed
                    ' and negated, so net credits become a positive payment that overrides
                    ' payment_h. For example, -1,000 + -200 gives 1,200.00. A net debit row, such
                    ' as a seeded row 0, keeps its earlier value.
                    total_amount = dgvwrow.Cells("principal_hd").Value + dgvwrow.Cells("interest_hd").Value + dgvwrow.Cells("service_h").Value + dgvwrow.Cells("fines_h").Value
                    total_amount = Math.Round(total_amount * -1, 2)
                    If total_amount > 0 Then
                        dgvwrow.Cells("payment_h").Value = total_amount
                    End If

                Next


            End If
            dt_ledger = Nothing

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try
    End Sub

    ''' <summary>
    ''' Only the active-loan balance boxes are reset; the history boxes are set by ViewInterest2
    ''' alone.
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxPrincipalBalance.Text = "0.00"
        TextBoxInterestBalance.Text = "0.00"
        TextBoxServiceBalance.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Loads the selected client's images on demand through FillDataClientImage rather than during
    ''' RefreshClient.
    ''' </summary>
    Private Sub ButtonShowImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub


End Class
