Partial Class frmTranCashCollection3
    Inherits System.Windows.Forms.Form

    Private myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource
    Private myAdapterOtherCash As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetOtherCash As New DataSet
    Private myBindingSourceOtherCash As New BindingSource
    Private myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource
    Private myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetCheck As New DataSet
    Private myBindingSourceCheck As New BindingSource
    Private myAdapterExp As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetExp As New DataSet
    Private myBindingSourceExp As New BindingSource
    Private myAdapterUsers As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetUsers As New DataSet
    Private myBindingSourceUsers As New BindingSource
    Private myAdapterDocNumUsed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetDocNumUsed As New DataSet
    Private myBindingSourceDocNumUsed As New BindingSource

    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0 'user idusers
    ' Set by CheckforChanges when the user chose to save and the save did not succeed.
    Private SaveFailed As Boolean = False
    Dim Client_INFO As New ModuleStructures.CLIENT_INFO
    Dim IDTran As Integer = 0

    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectClient As New frmSelectClient
    Dim fSelectClient_Loan_Account As New frmSelectClient_Loan_Account
    Dim fSelectGL As New frmSelectGL
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectCollector As New frmSelectCollector
    Dim fCOHInterface As New frmCOHInterface

    Dim fPrintingOR As New frmPrintingOR
    Dim fPrintingCustomOR As New frmPrintingCustomOR
    Dim fPrintingSetupOR As New frmPrintingSetup
    Dim fItemExplanation As New frmItemExplanation

    Dim StartingNumber_iddoc_num As String = Nothing 'iddocument_number
    Dim AddRight As Boolean = False
    Dim Collector_Change As Boolean = False

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call Set_DataGridview_Properties(dgvTranDet, 5, False, False)
        Call Set_DataGridview_Properties(dgvCheck, 1, False, False)

        With dgvCheck
            Dim colIdCheckIn As New DataGridViewTextBoxColumn
            Dim colIdTran As New DataGridViewTextBoxColumn
            Dim colCheckNumber As New DataGridViewTextBoxColumn
            Dim colCheckDate As New ModuleCalendarCell.CalendarColumn
            Dim colCheckAmount As New DataGridViewTextBoxColumn
            Dim colIdBank As New DataGridViewTextBoxColumn
            Dim colIdBankBranch As New DataGridViewTextBoxColumn
            Dim colIdClient As New DataGridViewTextBoxColumn
            Dim colPayee As New DataGridViewTextBoxColumn
            Dim colDateCleared As New DataGridViewTextBoxColumn
            Dim colDeposited As New DataGridViewTextBoxColumn
            Dim colBankName As New DataGridViewTextBoxColumn
            Dim colBranch As New DataGridViewTextBoxColumn
            Dim colCheckType As New DataGridViewTextBoxColumn
            Dim colAccountName As New DataGridViewTextBoxColumn

            With colIdCheckIn
                .DataPropertyName = "idcheck_in"
                .HeaderText = "idcheck_in"
                .Name = "idcheck_in"
                .Visible = False
            End With
            With colIdTran
                .DataPropertyName = "idtran"
                .HeaderText = "idtran"
                .Name = "idtran"
                .Visible = False
            End With
            With colCheckNumber
                .DataPropertyName = "check_number"
                .HeaderText = "Chk #"
                .Name = "check_number"
                .Width = 80
                .MaxInputLength = 16
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colCheckDate
                .DataPropertyName = "check_date"
                .HeaderText = "Date"
                .Name = "check_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            With colCheckAmount
                .DataPropertyName = "check_amount"
                .HeaderText = "Amount"
                .Name = "check_amount"
                .Width = 100
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colIdBank
                .DataPropertyName = "idbank"
                .HeaderText = "idbank"
                .Name = "idbank"
                .Visible = False
            End With
            With colIdBankBranch
                .DataPropertyName = "idbank_branch"
                .HeaderText = "idbank_branch"
                .Name = "idbank_branch"
                .Visible = False
            End With
            With colIdClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            With colPayee
                .DataPropertyName = "payee"
                .HeaderText = "Payee"
                .Name = "payee"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colDateCleared
                .DataPropertyName = "date_cleared"
                .HeaderText = "date_cleared"
                .Name = "date_cleared"
                .Visible = False
            End With
            With colDeposited
                .DataPropertyName = "deposited"
                .HeaderText = "deposited"
                .Name = "deposited"
                .Visible = False
            End With
            With colBankName
                .DataPropertyName = "bankname"
                .HeaderText = "Bank"
                .Name = "bankname"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colBranch
                .DataPropertyName = "branch"
                .HeaderText = "Branch"
                .Name = "branch"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colCheckType
                .DataPropertyName = "check_type"
                .HeaderText = "Type"
                .Name = "check_type"
                .Width = 50
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colAccountName
                .DataPropertyName = "account_name"
                .HeaderText = "Payor"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            .Columns.Add(colCheckNumber)
            .Columns.Add(colCheckDate)
            .Columns.Add(colBankName)
            .Columns.Add(colBranch)
            .Columns.Add(colAccountName)
            .Columns.Add(colPayee)
            .Columns.Add(colCheckType)
            .Columns.Add(colCheckAmount)
            .Columns.Add(colIdCheckIn)
            .Columns.Add(colIdTran)
            .Columns.Add(colIdBank)
            .Columns.Add(colIdBankBranch)
            .Columns.Add(colIdClient)
            .Columns.Add(colDateCleared)
            .Columns.Add(colDeposited)
        End With

    End Sub

    Private Sub btnAddExp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub 'prevents modification of datagridview

            If myDataSetExp.Tables(0).Rows.Count > 0 Then
                myBindingSourceExp.RemoveCurrent()
                myBindingSourceExp.EndEdit()
                myAdapterExp.Update(myDataSetExp.Tables(0))
            End If

            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim newTrandetRow As DataRow = myDataSetExp.Tables(0).NewRow()
                newTrandetRow("idtran") = IDTran
                newTrandetRow("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(newTrandetRow)

                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()
                If dgvCheck.Rows.Count > 0 Then
                    Dim bankname As String = dgvCheck.Rows(0).Cells.Item("bankname").Value & ""
                    Dim branch As String = dgvCheck.Rows(0).Cells.Item("branch").Value & ""
                    Dim check_no As String = dgvCheck.Rows(0).Cells.Item("check_number").Value & ""
                    TextBoxExplanation.Text = bankname & "-" & branch & " #" & check_no
                End If
            Else
                TextBoxExplanation.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub 'prevents modification of datagridview
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If dgvTranDet.Rows.Count > 0 Then
                If SaveDataTable() = True Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            dgvTranDet.Focus()
        End Try


    End Sub

    Private Sub RefreshData()
        Try
            lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            lblStatus.ForeColor = Color.Green
            Application.DoEvents()

            FillData_Users()
            FillData_OtherCash()
            FillData_Tran()

            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
            End If
            FillData_TranDet(IDTran)
            FillData_Check(IDTran)
            FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            CheckforChanges()
            If SaveFailed = True Then Exit Sub
            lblStatus.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            FillData_Tran()
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Check(IDTran)
                FillData_Explanation(IDTran)
            Else
                IDTran = 0
                myDataSetTranDet.Tables(0).Clear()
                myDataSetCheck.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If
            RefreshTotals()
            UpdateReadOnlyStatus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        ' Unsaved edits are offered for saving first, as when switching documents; the reload would drop them.
        CheckforChanges()
        If SaveFailed = True Then Exit Sub
        RefreshData()
    End Sub

    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Dim Rowd As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            Dim ColumnName As String = dgvTranDet.Columns(e.ColumnIndex).Name
            If ColumnName = "debit" Then
                If Not Rowd("debit") = 0 Then
                    Rowd("credit") = 0
                End If
            ElseIf ColumnName = "credit" Then
                If Not Rowd("credit") = 0 Then
                    Rowd("debit") = 0
                End If
            End If
            If IsDBNull(Rowd("idcheck")) = False Then
                Dim idcheck As String = Nothing
                idcheck = Rowd("idcheck")
                If Not idcheck Is Nothing Then
                    If CDbl(Rowd("credit")) > 0 Then
                        UpdateChecksSearch(idcheck)
                    Else
                        UpdateChecksSearch(idcheck)
                        Rowd("idcheck") = DBNull.Value
                        Rowd("check_in") = DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If
            Rowd = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'Validate if Credit and Debit cell is not empty
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim textboxCell As DataGridViewCell = dgvTranDet.Item(e.ColumnIndex, e.RowIndex)
            If textboxCell.IsInEditMode Then
                Dim idtrandet As Integer = 0
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    idtrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                End If
                Dim val As String = Trim(textboxCell.EditedFormattedValue)
                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If val = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If val = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim row As DataGridViewRow = dgvTranDet.CurrentRow
        If row.Cells("doc_num_ar").Selected = True Then
            UpdateClient()
        ElseIf row.Cells("doc_num_loan").Selected = True Then
            UpdateClient()
        ElseIf row.Cells("client_code").Selected = True Then
            UpdateClient()
        ElseIf row.Cells("account_name").Selected = True Then
            UpdateClient()
        ElseIf row.Cells("gl4_code").Selected = True Then
            UpdateGL()
        ElseIf row.Cells("gl4_name").Selected = True Then
            UpdateGL()
        ElseIf row.Cells("check_in").Selected = True Then
            UpdateChecks()
        End If
        row = Nothing
    End Sub

    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim editTextBox As TextBox
            With dgvTranDet
                editTextBox = DirectCast(e.Control, TextBox)
                RemoveHandler editTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler editTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter 'enter key
                Dim row As DataGridViewRow = dgvTranDet.CurrentRow
                If row.Cells("doc_num_ar").Selected = True Then
                    UpdateClient()
                ElseIf row.Cells("doc_num_loan").Selected = True Then
                    UpdateClient()
                ElseIf row.Cells("client_code").Selected = True Then
                    UpdateClient()
                ElseIf row.Cells("account_name").Selected = True Then
                    UpdateClient()
                ElseIf row.Cells("gl4_code").Selected = True Then
                    UpdateGL()
                ElseIf row.Cells("gl4_name").Selected = True Then
                    UpdateGL()
                ElseIf row.Cells("check_in").Selected = True Then
                    UpdateChecks()
                End If
                row = Nothing
                e.SuppressKeyPress = True
            Case Keys.Add '+ key (numpad)
                AddTrandetItem()
                e.SuppressKeyPress = True
            Case Keys.Down 'Down Key
                If myBindingSourceTranDet.Count = myBindingSourceTranDet.Position + 1 Then
                    AddTrandetItem()
                End If
            Case Keys.Up 'up Key
                If dgvTranDet.RowCount <= 0 Then Exit Sub
                Dim curPos As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                If curPos = myBindingSourceTranDet.Position Then
                    If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                        myBindingSourceTranDet.RemoveCurrent()
                        e.SuppressKeyPress = True
                        dgvTranDet.Refresh()
                    End If
                End If
            Case Keys.F10 'F10
                UpdateLoanReference()
        End Select
    End Sub

    Private Sub CheckforChanges()
        Try
            SaveFailed = False
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub 'prevents modification of datagridview 

            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()
            If myDataSetExp.HasChanges() Or myDataSetTran.HasChanges() Or myDataSetTranDet.HasChanges() Or myDataSetCheck.HasChanges() Then
                Dim response As Integer = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text)
                If response = vbYes Then
                    SaveFailed = Not SaveDataTable()
                End If
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex))
        End Try

    End Sub

    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        'Delete trandet item
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub 'prevents modification of datagridview 
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                'Check charges
                Dim idcheck As String = Nothing
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")
                End If

                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                If Not idcheck Is Nothing Then
                    UpdateChecksSearch(idcheck)
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))
                End If
                RefreshTotals()
                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
