' Lets a user load post-dated checks (pdc rows) for posted, unclosed loans of the current project,
' filtered by client type, loan type, bank and check date range, then review, edit, delete, save,
' print or post them. The Shown handler fills the lookup combos and prepares the tran and trandet
' adapters with their tables. FillData rebuilds myAdapterPDC from the "all" checkboxes and reloads
' myDataSetPDC.Tables(0). Saving, deleting, totals, printing and posting all read that table, so a
' load must come first. Posting adds one tran row under a chosen document number, then up to three
' credit lines per check row (principal, interest, service fee), each linked back to its loan.
Imports MySql.Data.MySqlClient

Public Class frmBatchPayment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adapter for the tran header table; replaced in Shown by CreateAdapterCommands_Tran, and its
    ''' Update inserts the single tran row made when posting.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    ''' <summary>
    ''' Holds the tran table as Tables(0) after FillData_Tran; posting needs that table to exist so
    ''' it can call NewRow on it.
    ''' </summary>
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource
    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource
    ''' <summary>
    ''' Adapter for the detail lines written during posting; built in Shown by
    ''' CreateAdapterCommands_TranDet and called once per inserted line.
    ''' </summary>
    Dim myAdapterTranDetCV As New MySqlDataAdapter
    ''' <summary>
    ''' Tables(0) here gets its columns from FillData_TranDetCV(0) in Shown; posting adds rows to it
    ''' with NewRow.
    ''' </summary>
    Dim myDataSetTranDetCV As New DataSet
    Dim myBindingSourceTranDetCV As New BindingSource
    ''' <summary>
    ''' Rebuilt on every FillData with a WHERE clause that matches the checkboxes at that moment;
    ''' Prompt, SaveDataTable and the toolstrip delete all send changes through whichever adapter
    ''' was built last.
    ''' </summary>
    Dim myAdapterPDC As New MySqlDataAdapter
    ''' <summary>
    ''' Tables(0) is the grid's table; totals, saving, both reports and posting all read it.
    ''' </summary>
    Dim myDataSetPDC As New DataSet
    Dim myBindingSourcePDC As New BindingSource
    ''' <summary>
    ''' Lookup tables bound to the bank, collector, loan type and client type combos; their
    ''' ValueMember ids become query parameters and posted values.
    ''' </summary>
    Dim myDataBank As New DataTable
    Dim myDataCollector As New DataTable
    Dim myDataClient_Type As New DataTable
    Dim myDataLoan_Type As New DataTable
    ''' <summary>
    ''' One dialog instance, created with the form and reused for every post, so each ShowDialog
    ''' opens the same object.
    ''' </summary>
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    ''' <summary>
    ''' Set from GetLastID right after the tran insert; every detail line of that post uses it as
    ''' idtran.
    ''' </summary>
    Dim IDTran As Integer = 0
    ''' <summary>
    ''' Assigned from Get_CV_iddoc_num(IDTran) after each successful tran insert.
    ''' </summary>
    Dim CV_iddoc_num As String = ""
    ''' <summary>
    ''' Set in Shown before FillData_Tran runs, which passes it through CInt; non-numeric text makes
    ''' that load fail into its catch.
    ''' </summary>
    Dim DocType_ID As String = ""
    ''' <summary>
    ''' Set in Load; admins or users with this right may save and post, and when a non-admin lacks
    ''' it the grid is read-only.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Exposed through Idloan_return. The posting loop declares its own local idloan, which hides
    ''' this field, so nothing the loop assigns reaches it.
    ''' </summary>
    Dim idloan As String
    ''' <summary>
    ''' Written only through printing_font_size_pass.
    ''' </summary>
    Dim printing_font_size As String

#Region "Properties"

    ''' <summary>
    ''' Untyped, so it returns Object; callers get the idloan field as it stands.
    ''' </summary>
    Public ReadOnly Property Idloan_return()
        Get
            Return idloan

        End Get
    End Property
    ''' <summary>
    ''' Untyped setter; the value is stored as a String in printing_font_size.
    ''' </summary>
    Public WriteOnly Property printing_font_size_pass()
        Set(ByVal value)
            printing_font_size = value
        End Set
    End Property

#End Region

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

#Region "Form Routine"

    ''' <summary>
    ''' The grid fills its container after the shared grid settings are applied.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties(Me.DataGridView1, 10, True, True)
        DataGridView1.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Offers to save pending grid edits. Validate commits the edit in the focused control, and
    ''' EndEdit pushes the binding source's edit into the row so HasChanges can see it.
    ''' </summary>
    Private Sub Prompt()
        Try
            Me.Validate()
            Me.myBindingSourcePDC.EndEdit()
            If myDataSetPDC.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' Sends every added, changed or deleted row through the insert, update and
                    ' delete commands built in CreateAdapterCommands_BatchPaymentNew.
                    Me.myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Only two keys act: numpad Divide moves focus to the search box, and Ctrl+S clicks Save. The
    ''' other branches do nothing.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
            Case Keys.Tab
        End Select
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If
        If e.KeyCode = Keys.Down And e.Modifiers = Keys.Control Then
        End If

        ' Going through PerformClick means the shortcut gets the same permission check as the
        ' button.
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
        If e.KeyCode = Keys.N And e.Modifiers = Keys.Control Then
        End If
    End Sub

    ''' <summary>
    ''' Admins are never restricted. A non-admin without the right gets a read-only grid, though the
    ''' buttons still run their own checks.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH COLLECTION")

        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridView1.ReadOnly = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Order matters here. DocType_ID must be set before FillData_Tran converts it, and each
    ''' adapter must be created before its Fill sets parameters on its SelectCommand.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            DocType_ID = GetDocTypeID("CASH COLLECTION")

            ' Lets the form paint before the blocking lookup queries run.
            Application.DoEvents()

            Call FillData_Collector()
            Call FillData_Bank()
            Call FillData_Loan_Type()
            Call FillData_Client_Type()
            Me.myAdapterTran = CreateAdapterCommands_Tran()
            Call FillData_Tran()
            Me.myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            ' Loads the lines for idtran 0, which gives the CV table its columns so posting can
            ' create rows on it.
            Call FillData_TranDetCV(0)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the check list after a confirmation, then orders the grid columns and refreshes the
    ''' totals.
    ''' </summary>
    Private Sub FillData()
        Dim all_Client_Type As Boolean
        Dim all_loan_type As Boolean
        Dim all_bank As Boolean
        Dim all_date As Boolean

        Try
            ' DefaultButton2 makes No the default, so pressing Enter cancels. The Exit Sub is
            ' inside Try, so Finally still re-enables the panel.
            If MsgBox("Continue to show PDC?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub
            ' Clearing the OR number re-arms posting, because ButtonSelectDocNum_Click refuses to
            ' run while this box has text.
            TextBoxORDocNum.Text = ""
            Me.TableLayoutPanel1.Enabled = False
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            all_Client_Type = CheckBoxAllClient_Type.Checked
            all_loan_type = CheckBoxAllType.Checked
            all_bank = CheckBoxAllBank.Checked
            all_date = CheckBoxAllDates.Checked

            ' The adapter is rebuilt each time because the SQL text itself changes with the four
            ' checkboxes.
            Me.myAdapterPDC = CreateAdapterCommands_BatchPaymentNew(all_Client_Type, all_loan_type, all_bank, all_date)
            ' Dropping the old table throws away any unsaved edits and lets Fill create a fresh
            ' Tables(0) with the new query's columns.
            myDataSetPDC.Tables.Clear()

            ' Mirrors the allall test in CreateAdapterCommands_BatchPaymentNew. Only the filtered
            ' query declares these parameters, so setting them on the all-rows adapter would
            ' throw. Each one gets a value even when its own filter is off. The date range
            ' parameters were already set when the adapter was built.
            If Not (all_Client_Type = True And all_loan_type = True And all_bank = True And all_date = True) Then
                Me.myAdapterPDC.SelectCommand.Parameters("@idclient_type").Value = ComboBoxClient_Type.SelectedValue
                Me.myAdapterPDC.SelectCommand.Parameters("@idbank").Value = ComboBoxBank.SelectedValue
                Me.myAdapterPDC.SelectCommand.Parameters("@check_date").Value = Format(DateTimePickerPDCDate.Value(), "yyyy-MM-dd")
                Me.myAdapterPDC.SelectCommand.Parameters("@idgl4").Value = ComboBoxLoan.SelectedValue
            End If

            Me.myAdapterPDC.Fill(Me.myDataSetPDC, 0)
            Me.myBindingSourcePDC.DataSource = myDataSetPDC.Tables(0)
            DataGridView1.DataSource = myBindingSourcePDC
            Me.BindingNavigator1.BindingSource = myBindingSourcePDC

            'set datagridview1 column
            With DataGridView1
                .Columns("client_code").DisplayIndex = 0
                .Columns("account_name").DisplayIndex = 1
                .Columns("gl4_name").DisplayIndex = 2
                .Columns("doc_num").DisplayIndex = 3
                .Columns("bankname").DisplayIndex = 4
                .Columns("bank_account").DisplayIndex = 5
                .Columns("check_date").DisplayIndex = 6
                .Columns("check_number").DisplayIndex = 7
                .Columns("check_amount").DisplayIndex = 8
                .Columns("principal").DisplayIndex = 9
                .Columns("interest").DisplayIndex = 10
                .Columns("service_fee").DisplayIndex = 11
                .Columns("total_amount").DisplayIndex = 12
            End With

            ' Runs only after a successful fill, so Tables(0) exists when the totals read it.
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success, on error and on the early Exit Sub, so the panel and cursor always
            ' come back.
            TableLayoutPanel1.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Admin only. RemoveCurrent marks the current row, and Update sends its DELETE by idpdc
    ''' straight away, so the row is gone from the database without a separate save.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If gbAdminStatus = False Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                Me.myBindingSourcePDC.RemoveCurrent()
                Me.myBindingSourcePDC.EndEdit()
                Me.myAdapterPDC.Update(myDataSetPDC.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabelSearch.TextChanged
        Dim strSearch As String = Trim(ToolStripTextBoxSearch.Text)


    End Sub

    ''' <summary>
    ''' Returns True whenever no exception occurs, including when the grid is empty or nothing
    ''' changed. It returns False only after showing an error.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim result As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridView1.Rows.Count > 0 Then
                ' Validate and EndEdit move any half-finished cell edit into the row before
                ' HasChanges is checked.
                Me.Validate()
                Me.myBindingSourcePDC.EndEdit()

                If Me.myDataSetPDC.HasChanges Then
                    Me.myAdapterPDC.Update(myDataSetPDC.Tables(0))

                    'edit for new items > with primary column
                    Dim rowIndex As Integer = Me.myBindingSourcePDC.Find("idproject", System.DBNull.Value)
                    If rowIndex >= 0 Then
                        Dim idItem As String = GetLastID()
                        Me.DataGridView1.Rows(rowIndex).Cells("idproject").Value = idItem
                        Me.myBindingSourcePDC.EndEdit()
                        Me.myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    End If
                    'end for primary column

                End If
            End If

            result = True

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Does nothing, with no message, for users who are neither admin nor hold AddRight. Focus
    ''' returns to the grid in every case.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus = True Or AddRight = True Then


                If DataGridView1.Rows.Count > 0 Then
                    If SaveDataTable() = True Then MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try

    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ButtonShowPDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowPDC.Click
        Call FillData()

    End Sub
    ''' <summary>
    ''' Clears before filling so repeated calls don't stack rows. The combo is bound only when rows
    ''' came back, so an empty bank table leaves it unbound and its SelectedValue stays Nothing.
    ''' </summary>
    Private Sub FillData_Bank()
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelectCommand As New MySqlCommand

        Try
            mySelectCommand.Connection = myConn
            mySelectCommand.CommandText = "SELECT idbank, bankname FROM bank"

            myDataBank.Clear()
            myAdapter.SelectCommand = mySelectCommand
            myAdapter.Fill(myDataBank)

            If myDataBank.Rows.Count > 0 Then
                ComboBoxBank.DataSource = myDataBank
                ComboBoxBank.DisplayMember = "bankname"
                ComboBoxBank.ValueMember = "idbank"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            mySelectCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Called once, from Shown; the list is sorted by the "surname, firstname" text it builds.
    ''' </summary>
    Private Sub FillData_Collector()
        Dim myadapter As New MySqlDataAdapter
        Dim myselectcommand As New MySqlCommand

        Try
            myselectcommand.Connection = myConn
            myselectcommand.CommandText = "SELECT idcollector, concat(surname, ', ', firstname) as collector_name FROM collector ORDER BY collector_name"

            myadapter.SelectCommand = myselectcommand
            myadapter.Fill(Me.myDataCollector)
            If myDataCollector.Rows.Count > 0 Then
                ComboBoxCollector.DataSource = myDataCollector
                ComboBoxCollector.DisplayMember = "collector_name"
                ComboBoxCollector.ValueMember = "idcollector"
            End If

        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            myadapter.Dispose()
            myselectcommand.Dispose()
        End Try
    End Sub
    Private Sub FillData_Loan_Type()
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelectCommand As New MySqlCommand

        Try
            mySelectCommand.Connection = myConn
            mySelectCommand.CommandText = "SELECT idgl4, IF((isnull(short_name) or short_name='') ,gl4_name,short_name) as short_name FROM gl4 WHERE subsidiary='1' AND idproject=@idproject AND debit='1' ORDER BY short_name"
            mySelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataLoan_Type.Clear()
            myAdapter.SelectCommand = mySelectCommand
            myAdapter.Fill(myDataLoan_Type)

            If myDataLoan_Type.Rows.Count > 0 Then
                ComboBoxLoan.DataSource = myDataLoan_Type
                ComboBoxLoan.DisplayMember = "short_name"
                ComboBoxLoan.ValueMember = "idgl4"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            mySelectCommand.Dispose()
        End Try
    End Sub
    Private Sub FillData_Client_Type()
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelectCommand As New MySqlCommand

        Try
            mySelectCommand.Connection = myConn
            mySelectCommand.CommandText = "SELECT idclient_type, client_type FROM client_type ORDER BY client_type"

            myDataClient_Type.Clear()
            myAdapter.SelectCommand = mySelectCommand
            myAdapter.Fill(myDataClient_Type)

            If myDataClient_Type.Rows.Count > 0 Then
                ComboBoxClient_Type.DataSource = myDataClient_Type
                ComboBoxClient_Type.DisplayMember = "client_type"
                ComboBoxClient_Type.ValueMember = "idclient_type"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myAdapter.Dispose()
            mySelectCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows 0.00 first so an empty result still shows zeros. With FormatNumber(x, 2, True, True),
    ''' amounts get two decimals, a leading zero and parentheses for negatives, so -12.5 shows as
    ''' (12.50).
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxTotalCheckAmount.Text = FormatNumber(0, 2, True, True)
        TextBoxTotalPrincipal.Text = FormatNumber(0, 2, True, True)
        TextBoxTotalInterest.Text = FormatNumber(0, 2, True, True)
        TextBoxTotalService.Text = FormatNumber(0, 2, True, True)
        If myDataSetPDC.Tables(0).Rows.Count > 0 Then
            ' Compute sums the whole table with no filter. If every value in a column is null the
            ' sum is DBNull and the cast throws; called from FillData, that surfaces as FillData's
            ' message box.
            Dim value_checkamount = CType(myDataSetPDC.Tables(0).Compute("sum(check_amount)", ""), Double)
            TextBoxTotalCheckAmount.Text = FormatNumber(value_checkamount, 2, True, True)
            Dim value_principal = CType(myDataSetPDC.Tables(0).Compute("sum(principal)", ""), Double)
            TextBoxTotalPrincipal.Text = FormatNumber(value_principal, 2, True, True)
            Dim value_interest = CType(myDataSetPDC.Tables(0).Compute("sum(interest)", ""), Double)
            TextBoxTotalInterest.Text = FormatNumber(value_interest, 2, True, True)
            Dim value_service = CType(myDataSetPDC.Tables(0).Compute("sum(service_fee)", ""), Double)
            TextBoxTotalService.Text = FormatNumber(value_service, 2, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Posts the loaded checks as one cash collection. It creates a tran row under a document
    ''' number picked in fSelectStartingNumber, links the collector, marks the number used, then
    ''' writes a detail line for each positive principal, interest and service fee amount. Each line
    ''' is saved at once so GetLastID can be read right after it.
    ''' </summary>
    Private Sub ButtonSelectDocNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectDocNum.Click
        If gbAdminStatus = True Or AddRight = True Then

            If DataGridView1.RowCount <= 0 Then
                MsgBox("No items.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Guards against posting the same list twice. The box is filled after a successful
            ' post and cleared only by FillData.
            If TextBoxORDocNum.Text <> "" Then
                MsgBox("OR already created. Refresh display again.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' One date is required because the tran's doc_date is taken from the first date
            ' picker.
            If CheckBoxAllDates.Checked = True Then
                MsgBox("All Dates selected. Choose one date.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' create datarow
            Dim drTran As DataRow = Me.myDataSetTran.Tables(0).NewRow

            'get doc_type
            Dim iddoc_type = GetDocTypeID("CASH COLLECTION")

            Try
                ' This Exit Sub is inside the Try, so Finally still restores the panel and cursor.
                If MsgBox("Continue posting PDC to OR?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

                Me.TableLayoutPanel1.Enabled = False
                Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim iddoc_num As String = Nothing
                Dim doc_num As String = Nothing
                With fSelectStartingNumber
                    .iddoc_type_pass = iddoc_type
                    ' If the dialog is not confirmed, iddoc_num stays Nothing and the post below
                    ' is skipped.
                    If fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Application.DoEvents()
                        doc_num = fSelectStartingNumber.doc_num_return
                        iddoc_num = fSelectStartingNumber.iddoc_num_return
                    End If
                End With
                ToolStripProgressBar1.Value = 0

                ' Comparing a String with Nothing treats Nothing as "", so an empty number
                ' returned by the dialog also skips posting.
                If iddoc_num <> Nothing Then

                    'add doc num to tran
                    drTran("idproject") = ProjectID
                    drTran("iddoc_num") = iddoc_num
                    drTran("idusers") = gsUserID
                    drTran("iddoc_type") = iddoc_type
                    drTran("doc_date") = DateValidation(DateTimePickerPDCDate.Value)
                    drTran("cancelled") = False
                    drTran("posted") = False
                    drTran("date_created") = GetServerDate()
                    drTran("update_tag") = False
                    drTran("summary") = False
                    Me.myDataSetTran.Tables(0).Rows.Add(drTran)
                    Me.myBindingSourceTran.EndEdit()
                    ' Inserts the tran row at once; GetLastID is read straight after it, before
                    ' any other insert, so IDTran belongs to this row.
                    Me.myAdapterTran.Update(Me.myDataSetTran.Tables(0))
                    IDTran = GetLastID()
                    TranCollectorAdd(IDTran, ComboBoxCollector.SelectedValue)
                    CV_iddoc_num = Get_CV_iddoc_num(IDTran)

                    ' The number is marked used and shown only after the tran insert, and the
                    ' filled text box then blocks a second post.
                    DocumentUsed(iddoc_num)
                    TextBoxORDocNum.Text = doc_num

                    Dim dt As DataTable
                    dt = myDataSetPDC.Tables(0)
                    Dim i As Integer = 0
                    Dim j As Integer = 0
                    If dt.Rows.Count > 0 Then 'batch payment
                        Dim drTranDet As DataRow
                        Dim idloan As String
                        Dim principal As Double
                        Dim interest As Double
                        Dim service_fee As Double

                        ' Row count for the progress bar; it cannot be zero inside this If, so the
                        ' division below is safe.
                        j = dt.Rows.Count

                        For a = 0 To dt.Rows.Count - 1
                            ' Direct conversions. A null idgl4, idclient or principal from the
                            ' LEFT JOINs throws, ending the loop in the catch. Interest and
                            ' service_fee are null-checked and count as 0.
                            Dim idgl4 As String = dt.Rows(a)("idgl4")
                            Dim idclient As String = dt.Rows(a)("idclient")
                            Dim amount As Double = 0

                            principal = dt.Rows(a)("principal")
                            interest = 0
                            service_fee = 0
                            If Not IsDBNull(dt.Rows(a)("interest")) Then
                                interest = dt.Rows(a)("interest")
                            End If
                            If Not IsDBNull(dt.Rows(a)("service_fee")) Then
                                service_fee = dt.Rows(a)("service_fee")
                            End If

                            ' Appending "" turns a DBNull idloan into "", which the checks below
                            ' treat as "no loan", leaving idloan unset and skipping
                            ' TrandetLoanAdd.
                            idloan = dt.Rows(a)("idloan") & ""

                            Dim glinfo As New GL_INFO
                            Dim newdiminishing As Boolean = False
                            Dim interest_code As String = ""
                            Dim service_code As String = ""

                            newdiminishing = dt.Rows(a)("diminishing")
                            ' The loan's GL account gives the interest_code and service_code used
                            ' as idgl4 for the interest and fee lines.
                            glinfo = GetGLCodeName(idgl4)
                            interest_code = glinfo.interest_code
                            service_code = glinfo.service_code

                            ' Each part becomes a separate credit line, and zero or negative
                            ' amounts write nothing. For example, principal 1000, interest 150 and
                            ' a null fee give two lines: credit 1000 on the row's idgl4 and credit
                            ' 150 on interest_code. Debit is always 0 because amount is never
                            ' changed.
                            If principal > 0 Then
                                drTranDet = myDataSetTranDetCV.Tables(0).NewRow
                                drTranDet("idtran") = IDTran
                                If idloan <> "" Then
                                    drTranDet("idloan") = idloan
                                End If
                                drTranDet("idgl4") = idgl4
                                drTranDet("idclient") = idclient
                                drTranDet("debit") = amount
                                drTranDet("credit") = principal
                                drTranDet("check_in") = "L"
                                myDataSetTranDetCV.Tables(0).Rows.Add(drTranDet)
                                myBindingSourceTranDetCV.EndEdit()
                                ' Saved row by row so the GetLastID call that follows returns this
                                ' line's id.
                                myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                                Dim idtrandet_cv As String = GetLastID()
                                ' A zero id skips the loan link. A value that isn't numeric makes
                                ' the CType throw into the catch.
                                If CType(idtrandet_cv, Double) <> 0 Then
                                    If idloan <> "" Then
                                        TrandetLoanAdd(idtrandet_cv, idloan)
                                    End If
                                End If
                            End If

                            ' Same pattern as principal, but posted to the loan's interest
                            ' account.
                            If interest > 0 Then
                                drTranDet = myDataSetTranDetCV.Tables(0).NewRow
                                drTranDet("idtran") = IDTran
                                If idloan <> "" Then
                                    drTranDet("idloan") = idloan
                                End If
                                drTranDet("idgl4") = interest_code
                                drTranDet("idclient") = idclient
                                drTranDet("debit") = amount
                                drTranDet("credit") = interest
                                drTranDet("check_in") = "L"
                                myDataSetTranDetCV.Tables(0).Rows.Add(drTranDet)
                                myBindingSourceTranDetCV.EndEdit()
                                myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))
                                Dim idtrandet As String = GetLastID()
                                If CType(idtrandet, Double) <> 0 Then
                                    If idloan <> "" Then
                                        TrandetLoanAdd(idtrandet, idloan)
                                    End If
                                End If
                            End If

                            ' Same pattern again for the service fee, posted to service_code.
                            If service_fee > 0 Then
                                drTranDet = myDataSetTranDetCV.Tables(0).NewRow
                                drTranDet("idtran") = IDTran
                                If idloan <> "" Then
                                    drTranDet("idloan") = idloan
                                End If
                                drTranDet("idgl4") = service_code
                                drTranDet("idclient") = idclient
                                drTranDet("debit") = amount
                                drTranDet("credit") = service_fee
                                drTranDet("check_in") = "L"
                                myDataSetTranDetCV.Tables(0).Rows.Add(drTranDet)
                                myBindingSourceTranDetCV.EndEdit()
                                myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                                Dim idtrandet_second As String = GetLastID()
                                If CType(idtrandet_second, Double) <> 0 Then
                                    If idloan <> "" Then
                                        TrandetLoanAdd(idtrandet_second, idloan)
                                    End If
                                End If
                            End If
                            i += 1
                            ' The / operator divides as floating point and the result is rounded
                            ' into the Integer Value, so 3 of 8 rows gives 37.5, shown as 38, and
                            ' the last row gives exactly 100.
                            ToolStripProgressBar1.Value = (i / j) * 100

                            Application.DoEvents()
                        Next
                        MsgBox("Posting PDC Payment done.", MsgBoxStyle.Information, Me.Text)
                    End If

                End If

            Catch ex As Exception
                MsgBox(ex.Message)
                ' Removes the header only from the in-memory tran table. Rows that earlier Update
                ' calls already sent to the database, including detail lines, are not undone here.
                Me.myDataSetTran.Tables(0).Rows.Remove(drTran)
            Finally
                TableLayoutPanel1.Enabled = True
                Cursor = Cursors.Default
            End Try

        End If

    End Sub

    Private Sub FillData_Tran()
        Try

            Dim docnum As String = Nothing
            Me.myDataSetTran.Tables.Clear()
            Me.myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            Me.myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)

            Me.myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = docnum

            Me.myAdapterTran.Fill(Me.myDataSetTran, "tran")
            Me.myBindingSourceTran.DataSource = Me.myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Loads detail lines for the given loan id into a fresh "trandet" table at index 0.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            Me.myDataSetTranDet.Tables.Clear() ' @idloan, posted
            Me.myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            Me.myAdapterTranDet.Fill(Me.myDataSetTranDet, "trandet")
            Me.myBindingSourceTranDet.DataSource = Me.myDataSetTranDet.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Clears first so the "trandet" table is always Tables(0), which posting relies on.
    ''' </summary>
    Private Sub FillData_TranDetCV(ByVal id As Integer)
        Try
            Me.myDataSetTranDetCV.Tables.Clear()
            Me.myAdapterTranDetCV.SelectCommand.Parameters("@idtran").Value = id
            Me.myAdapterTranDetCV.Fill(Me.myDataSetTranDetCV, "trandet")
            Me.myBindingSourceTranDetCV.DataSource = Me.myDataSetTranDetCV.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reuses an open MDI child titled "PDC List Report" instead of opening a second one; otherwise
    ''' it hands myDataSetPDC to a new frmReportPDC.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Dim frmTwo As Form
        For Each frmTwo In MDIParent1.MdiChildren
            If frmTwo.Text = "PDC List Report" Then
                frmTwo.BringToFront()
                Exit Sub
            End If
        Next
        Dim fPrintPDC As New frmReportPDC
        fPrintPDC.dsPDC_pass = Me.myDataSetPDC
        fPrintPDC.MdiParent = MDIParent1
        fPrintPDC.Show()
        fPrintPDC.Focus() 'set focus to newly generated form

    End Sub
    ''' <summary>
    ''' Checks the same window title as ButtonPrint, so an open report of either kind with that
    ''' title blocks both buttons. The list report also receives the loan type and bank combo text
    ''' and the first date.
    ''' </summary>
    Private Sub ButtonPrintPDCList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintPDCList.Click
        Dim frmTwo As Form
        For Each frmTwo In MDIParent1.MdiChildren
            If frmTwo.Text = "PDC List Report" Then
                frmTwo.BringToFront()
                Exit Sub
            End If
        Next
        Dim fPrintPDC As New frmReportPDCList
        fPrintPDC.loan_type_pass = ComboBoxLoan.Text
        fPrintPDC.bankname_pass = ComboBoxBank.Text
        fPrintPDC.doc_date_pass = DateTimePickerPDCDate.Value
        fPrintPDC.dsPDC_pass = Me.myDataSetPDC
        fPrintPDC.MdiParent = MDIParent1
        fPrintPDC.Show()
        fPrintPDC.Focus() 'set focus to newly generated form


    End Sub
    ''' <summary>
    ''' Builds the pdc adapter. The SELECT joins bank, loan, doc_num, gl4 and client and keeps only
    ''' posted, unclosed loans of ProjectID. The insert, update and delete commands write back only
    ''' pdc columns, matched by source column name, with update and delete keyed on idpdc.
    ''' </summary>
    Private Function CreateAdapterCommands_BatchPaymentNew(ByVal all_client_type As Boolean, ByVal all_loan_type As Boolean, ByVal all_bank As Boolean, ByVal all_date As Boolean) As MySqlDataAdapter
        Dim strWhere As String = ""
        Dim strclient_type As String = ""
        Dim strloan_type As String = ""
        Dim strfrom_to_bank As String = ""
        Dim strfrom_to_date As String = ""
        Dim allall As Boolean = False

        ' allall means no filter at all, so the query needs only @idproject and gains the
        ' difference column.
        If all_client_type = True And all_loan_type = True And all_bank = True And all_date = True Then
            allall = True
        Else
            If all_client_type = False Then
                strclient_type = "c.idclient_type=@idclient_type "
            End If

            If all_loan_type = False Then
                strloan_type = "l.idgl4=@idgl4 "
            End If

            If all_bank = False Then
                strfrom_to_bank = "p.idbank=@idbank "
            End If

            If all_date = False Then
                strfrom_to_date = "p.check_date >=@date_from AND p.check_date <=@date_to "
            End If

            ' Each active filter adds a condition and an "AND ", then a trailing "AND " is cut
            ' off. Client type and bank off gives " AND c.idclient_type=@idclient_type AND
            ' p.idbank=@idbank AND ", trimmed to end at "@idbank ". The date piece has no
            ' connector after it, so nothing needs trimming when it is the last one.
            strWhere = " AND " & strclient_type & IIf(all_client_type, "", "AND ") & strloan_type & IIf(all_loan_type, "", "AND ") & strfrom_to_bank & IIf(all_bank, "", "AND ") & strfrom_to_date

            Dim trimanding = Microsoft.VisualBasic.Right(strWhere, 4)
            If trimanding = "AND " Then
                strWhere = Microsoft.VisualBasic.Left(strWhere, Len(strWhere) - 4)
            End If
        End If

        Dim myadapter As New MySqlDataAdapter


        If allall = True Then
            myadapter.SelectCommand = New MySqlCommand("SELECT p.idloan, p.idpdc, p.idbank, p.pay_no, " &
                                                        "c.client_code, c.account_name, " &
                                                        "IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, " &
                                                        "b.bankname, p.bank_account, p.check_date, p.check_number, p.check_amount, " &
                                                        "c.idclient_type, c.idclient, g.idgl4, l.diminishing, d.doc_num, " &
                                                        "p.principal, p.interest, p.service_fee, " &
                                                        "(p.principal+p.interest+p.service_fee) as total_amount," &
                                                        "(p.check_amount-(p.principal+p.interest+p.service_fee)) as difference " &
                                                        "FROM pdc p " &
                                                        "LEFT JOIN bank b ON p.idbank=b.idbank " &
                                                        "LEFT JOIN loan l ON p.idloan=l.idloan " &
                                                        "LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " &
                                                        "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " &
                                                        "LEFT JOIN client c ON l.idclient=c.idclient " &
                                                        "WHERE l.posted='1' and l.closed='0' and l.idproject=@idproject", myConn)
            myadapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
        Else
            myadapter.SelectCommand = New MySqlCommand("SELECT p.idloan, p.idpdc, p.idbank, p.pay_no, " &
                                                        "c.client_code, c.account_name, " &
                                                        "IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, " &
                                                        "b.bankname, p.bank_account, p.check_date, p.check_number, p.check_amount, " &
                                                        "c.idclient_type, c.idclient, g.idgl4, l.diminishing, d.doc_num, " &
                                                        "p.principal, p.interest, p.service_fee, " &
                                                        "(p.principal+p.interest+p.service_fee) as total_amount " &
                                                        "FROM pdc p " &
                                                        "LEFT JOIN bank b ON p.idbank=b.idbank " &
                                                        "LEFT JOIN loan l ON p.idloan=l.idloan " &
                                                        "LEFT JOIN doc_num d ON l.iddoc_num=d.iddoc_num " &
                                                        "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 " &
                                                        "LEFT JOIN client c ON l.idclient=c.idclient " &
                                                        "WHERE l.posted='1' and l.closed='0' and l.idproject=@idproject " & strWhere, myConn)
            myadapter.SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)
            ' The range runs from the first picker to the second, both inclusive, sent as yyyyMMdd
            ' strings.
            myadapter.SelectCommand.Parameters.AddWithValue("@date_from", Format(DateTimePickerPDCDate.Value, "yyyyMMdd"))
            myadapter.SelectCommand.Parameters.AddWithValue("@date_to", Format(DateTimePickerPDCDate2.Value, "yyyyMMdd"))

            ' Declared without values in the filtered branch; FillData assigns them from the
            ' combos and the date picker right after building the adapter.
            myadapter.SelectCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
            myadapter.SelectCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
            myadapter.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
            myadapter.SelectCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")
        End If



        ' Only pdc's own columns are written. Joined display columns such as client_code or
        ' bankname are not sent back.
        myadapter.InsertCommand = New MySqlCommand("INSERT INTO pdc " &
                                                   "SET idloan=@idloan, " &
                                                   "idbank=@idbank, " &
                                                   "pay_no=@pay_no, " &
                                                   "bank_account=@bank_account, " &
                                                   "check_date=@check_date, " &
                                                   "check_number=@check_number, " &
                                                   "principal=@principal, " &
                                                   "interest=@interest, " &
                                                   "service_fee=@service_fee, " &
                                                   "check_amount=@check_amount ", myConn)
        myadapter.InsertCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myadapter.InsertCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myadapter.InsertCommand.Parameters.Add("@pay_no", MySqlDbType.Int16, 2, "pay_no")
        myadapter.InsertCommand.Parameters.Add("@bank_account", MySqlDbType.VarChar, 45, "bank_account")
        myadapter.InsertCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        myadapter.InsertCommand.Parameters.Add("@check_number", MySqlDbType.VarChar, 45, "check_number")
        myadapter.InsertCommand.Parameters.Add("@principal", MySqlDbType.Decimal, 14, "principal")
        myadapter.InsertCommand.Parameters.Add("@interest", MySqlDbType.Decimal, 14, "interest")
        myadapter.InsertCommand.Parameters.Add("@service_fee", MySqlDbType.Decimal, 14, "service_fee")
        myadapter.InsertCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")

        myadapter.UpdateCommand = New MySqlCommand("UPDATE pdc " &
                                                   "SET idloan=@idloan, " &
                                                   "idbank=@idbank, " &
                                                   "pay_no=@pay_no, " &
                                                   "bank_account=@bank_account, " &
                                                   "check_date=@check_date, " &
                                                   "check_number=@check_number, " &
                                                   "principal=@principal, " &
                                                   "interest=@interest, " &
                                                   "service_fee=@service_fee, " &
                                                   "check_amount=@check_amount " &
                                                   "WHERE idpdc=@idpdc", myConn)
        myadapter.UpdateCommand.Parameters.Add("@idpdc", MySqlDbType.Int16, 2, "idpdc")
        myadapter.UpdateCommand.Parameters.Add("@idloan", MySqlDbType.Int16, 2, "idloan")
        myadapter.UpdateCommand.Parameters.Add("@idbank", MySqlDbType.Int16, 2, "idbank")
        myadapter.UpdateCommand.Parameters.Add("@pay_no", MySqlDbType.Int16, 2, "pay_no")
        myadapter.UpdateCommand.Parameters.Add("@bank_account", MySqlDbType.VarChar, 45, "bank_account")
        myadapter.UpdateCommand.Parameters.Add("@check_date", MySqlDbType.Date, 10, "check_date")
        myadapter.UpdateCommand.Parameters.Add("@check_number", MySqlDbType.VarChar, 45, "check_number")
        myadapter.UpdateCommand.Parameters.Add("@principal", MySqlDbType.Decimal, 14, "principal")
        myadapter.UpdateCommand.Parameters.Add("@interest", MySqlDbType.Decimal, 14, "interest")
        myadapter.UpdateCommand.Parameters.Add("@service_fee", MySqlDbType.Decimal, 14, "service_fee")
        myadapter.UpdateCommand.Parameters.Add("@check_amount", MySqlDbType.Decimal, 14, "check_amount")


        myadapter.DeleteCommand = New MySqlCommand("DELETE FROM pdc WHERE idpdc=@idpdc", myConn)
        myadapter.DeleteCommand.Parameters.Add("@idpdc", MySqlDbType.Int16, 2, "idpdc")

        Return myadapter
    End Function

    ''' <summary>
    ''' Deletion here is local: Delete_Check only removes the current row from the binding source.
    ''' The database changes only when SaveDataTable or Prompt later calls Update.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If (MsgBox("DELETE PDC. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No) Then Exit Sub

            If Delete_Check() = True Then
                MsgBox("Delete PDC successful.", MsgBoxStyle.Information, Me.Text)
            Else
                MsgBox("Delete PDC failed.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' RemoveCurrent throws when there is no current row, for example with an empty grid. The catch
    ''' shows that error and the function returns False, so the caller reports failure.
    ''' </summary>
    Private Function Delete_Check() As Boolean
        Delete_Check = False
        Try
            Me.myBindingSourcePDC.RemoveCurrent()
            Delete_Check = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

#End Region

End Class
