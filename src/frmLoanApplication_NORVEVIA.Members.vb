Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplication_NORVEVIA

    ' RefreshLoan: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.CoMakersAndSearch.vb)
    Private Sub RefreshLoan()
        ' Reload with loaded_data False so that setting the loan type while filling does not fire
        ' the change handler, which would reload charges, zero both rates and remove the schedule.
        ' It is set True again only after every fill.
        loaded_data = False
        ' Clear the previous loan's transaction, bank and check ids first, so a loan without a
        ' transaction does not show the last loan's voucher details.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""

        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""


        FillDataLoan()


        FillData_Amortization()
        FillData_Comaker()

        FillData_TranDet(Loan_ID)

        FillData_PDC()

        Format_TextBox()

        If CheckBoxPosted.Checked = True Then
            TableLayout_Disable()
        Else
            TableLayout_Enable()
        End If

        If CheckBoxClosed.Checked = True Then
            CheckBoxClosed.ForeColor = Color.Red
        Else
            CheckBoxClosed.ForeColor = Color.Black
        End If

        If CheckBoxPosted.Checked = True Then
            CheckBoxPosted.ForeColor = Color.Green
        Else
            CheckBoxPosted.ForeColor = Color.Black
        End If

        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()

        ' Expects the loan query to return at least one row; with none, Rows(0) throws. A null
        ' idtran leaves the transaction ids at 0 and the voucher box empty.
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idtran")) = False Then
            IDTran = myDataSetLoan.Tables(0).Rows(0).Item("idtran")

            ' The voucher's document id must be looked up before its display number can be.
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            FillData_Tran()
        End If

        ' Keep the computation options as they were loaded.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked

        loaded_data = True
    End Sub

    ' TableLayout_Enable: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.DecliningAmortization.vb)
    Private Sub TableLayout_Enable()
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
    End Sub

    ' CancelTran: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.DecliningAmortization.vb)
    Private Sub CancelTran()

        ' Allow all Administrator, Senior Loans officer and Loans Officers
        If gbAdminStatus = False Then
            Exit Sub
        End If

        ' Not allowed to cancel if this has been posted.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Try
            If CheckBoxCancelled.Checked = True Then
                ' Check if user wanted to un-cancel the document.
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Unchecked Cancel
                    CheckBoxCancelled.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            Else
                ' if not cancelled
                ' Check if user wanted to cancel the document.
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Checked Cancel
                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the wait cursor show before the save starts.
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("Cancel successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ' ReleaseLoan: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.DecliningAmortization.vb)
    Private Sub ReleaseLoan()
        ' Not allowed to release if this has been posted.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Try

            If CheckBoxReleased.Checked = True Then
                ' Check if user wanted to unrelease the loan.
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Unchecked Released Loan
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            Else
                ' Check if user wanted to release the loan.
                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    ' Checked Released Loan
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ' FillData_TranDet: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.NetProceeds.vb)
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try

            ' Clearing first makes Tables(0) always the freshly filled "trandet" table, which the
            ' other methods index by position.
            myDataSetTranDet.Tables.Clear()
            ' The select command must already define @idloan; only its value is set here.
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' FillData_Tran: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.VoucherAndChecks.vb)
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing

            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' The cursor is reset whether the load succeeds or fails.
            Cursor = Cursors.Default
        End Try
    End Sub

    ' TableLayout_Disable: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.CoMakersAndSearch.vb)
    Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ' Search stays on so another loan can still be picked.
        ButtonSearch.Enabled = True
    End Sub


    ''' <summary>
    ''' Shows the totals of the schedule on the Amortization tab: principal, interest, service fee
    ''' and amount of all rows (the opening row, pay_order 0, carries zeros).
    ''' </summary>
    Private Sub RefreshTotals_Amortization()
        Dim Total_Principal As Double = 0
        Dim Total_Interest As Double = 0
        Dim Total_Service As Double = 0
        Dim Total_Amort As Double = 0
        If myDataSetAmortization.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetAmortization.Tables(0).Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                If row.Table.Columns.Contains("principal") AndAlso Not IsDBNull(row("principal")) Then Total_Principal += CDbl(row("principal"))
                If row.Table.Columns.Contains("interest") AndAlso Not IsDBNull(row("interest")) Then Total_Interest += CDbl(row("interest"))
                If row.Table.Columns.Contains("service") AndAlso Not IsDBNull(row("service")) Then Total_Service += CDbl(row("service"))
                If row.Table.Columns.Contains("amount") AndAlso Not IsDBNull(row("amount")) Then Total_Amort += CDbl(row("amount"))
            Next
        End If
        TextBoxTotalPrincipal.Text = FormatNumber(Math.Round(Total_Principal, 2), 2)
        TextBoxTotalInterest.Text = FormatNumber(Math.Round(Total_Interest, 2), 2)
        TextBoxTotalService.Text = FormatNumber(Math.Round(Total_Service, 2), 2)
        TextBoxTotalAmort.Text = FormatNumber(Math.Round(Total_Amort, 2), 2)
    End Sub


    ''' <summary>
    ''' Totals of the Net Proceeds lines: debit (the principal and debit charges) less credit (the
    ''' charges taken from the loan) is the net proceeds released to the client.
    ''' </summary>
    Private Sub RefreshTotals()
        Dim Total_Debit As Double = 0
        Dim Total_Credit As Double = 0
        If myDataSetTranDet.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        TextBoxNetProceeds.Text = FormatNumber(Total_Debit - Total_Credit, 2)
    End Sub


    ''' <summary>True when the loan already has a schedule (rows in amort).</summary>
    Private Function Check_AmortizationExist() As Boolean
        Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM amort WHERE idloan=@idloan AND pay_order > 0", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function


    ''' <summary>
    ''' The bank-wide (diminishing balance) amortization shown beside the loan: the level payment
    ''' that pays off the loan at the periodic rate over the number of payments.
    ''' </summary>
    Private Sub CalculateBankWide()
        Try
            Dim loan As Double = 0
            Dim rate As Double = 0
            Dim n As Double = 0
            If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            If n > 0 Then
                If rate = 0 Then
                    payment = loan / n
                Else
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

End Class
