' Loads one client's records into this form's grids and combo boxes, saves edits to loan detail
' rows, and writes forward-balance transactions to MySQL over the shared connection myConn.
' Picking a client in the search dialog sets Client_ID and runs RefreshClient, which fills the
' client, beneficiary, loan, loan history and account data sets in a fixed order and then binds
' the loan number combo. The loaded_data flag gates the selection-change handlers so they only
' refill detail grids once a client load has started. Print buttons copy layout settings from
' GetPrintingParameters into passbook print dialogs before showing them. AddNewForwardTran finds
' or creates the 'FBNW1' document number and its transaction, then inserts three zero-value detail
' lines for the selected loan.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class frmBalanceEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads idrank and rank pairs into myDataSetRank and binds them to ComboBoxRank, so the combo
    ''' shows the rank text and SelectedValue returns idrank.
    ''' </summary>
    Private Sub FillDataRank()
        '...................
        Dim MyTableRank As New DataTable

        Dim myAdapterRank As MySqlDataAdapter
        myAdapterRank = New MySqlDataAdapter()

        Dim sSQLCmdRank As MySqlCommand
        sSQLCmdRank = New MySqlCommand
        '...................
        Try
            '...................
            With sSQLCmdRank
                .Connection = myConn
                .CommandText = "SELECT idrank, rank FROM rank"
            End With

            '...................
            MyTableRank.Clear()

            myAdapterRank.SelectCommand = sSQLCmdRank
            ' Clearing the tables first makes Fill rebuild a single "rank" table, so Tables(0)
            ' below is that table on every reload, for example after the rank dialog closes.
            myDataSetRank.Tables.Clear()
            myAdapterRank.Fill(myDataSetRank, "rank")

            ' When the query returns no rows the combo keeps whatever data source it already had.
            If myDataSetRank.Tables(0).Rows.Count > 0 Then
                ComboBoxRank.DataSource = myDataSetRank.Tables(0)
                ComboBoxRank.DisplayMember = "rank"
                ComboBoxRank.ValueMember = "idrank"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MyTableRank.Dispose()
            myAdapterRank.Dispose()
            sSQLCmdRank.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads all client data on a selection change, but only after a client load has set
    ''' loaded_data.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

        If Not loaded_data Then Exit Sub
        RefreshClient()
    End Sub
    ''' <summary>
    ''' Returns Nothing for a Nothing array and for any bytes Image.FromStream cannot read, because
    ''' the exception is swallowed.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData As Byte()) As Image
        If picData Is Nothing Then Return Nothing

        ' offset is 1 only when the first two bytes match both values, and the read start is
        ' offset * 78. Example: a 1000-byte array that matches is read from index 78 for 922
        ' bytes; any other array is read from index 0 for all 1000.
        Dim offset As Integer = If(picData(0) = &H15S AndAlso picData(1) = &H1CS, 1, 0)

        Dim result As Image = Nothing

        Try
            ' The stream is not closed here; GDI+ needs the source stream for as long as an image
            ' loaded from it is in use.
            Dim ms As New MemoryStream(picData, offset * 78, picData.Length - offset * 78)
            result = Image.FromStream(ms)
        Catch
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Commits pending loan detail edits and writes them through myAdapterLoansDetails, returning
    ''' True unless an exception is raised.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the save work starts.
            Application.DoEvents()

            ' Validate pushes the focused control's value, such as a cell still being typed in,
            ' into the binding source before EndEdit runs.
            Validate()

            'Loans Details
            myBindingSourceLoansDetails.EndEdit()
            ' With no changes the save is skipped and the method still returns True.
            If myDataSetLoansDetails.HasChanges Then
                myAdapterLoansDetails.Update(myDataSetLoansDetails.Tables(0))
            End If
            SaveDataTable = True

        Catch ex As Exception
            ' The function stays False here, so callers such as AddNewRecord_Beneficiary and
            ' ButtonSaveForward_Click stop instead of carrying on.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Adds a blank beneficiary row for the current client after first saving pending loan detail
    ''' edits; it does nothing for users with neither admin status nor AddRight.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Dim objRow As DataRow

        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If Not SaveDataTable() Then
                Exit Sub
            End If
            ' Clearing the filter keeps the new row visible, so MoveLast can land on it.
            myBindingSourceBeneficiary.Filter = ""

            ' The row goes only into the in-memory table; nothing in this method writes it to the
            ' database.
            objRow = myDataSetBeneficiary.Tables(0).NewRow()
            objRow("idclient") = Client_ID
            objRow("name") = DBNull.Value
            objRow("relation") = DBNull.Value
            ' date_entered comes from GetServerDate rather than the local clock.
            objRow("date_entered") = GetServerDate()
            objRow("idusers") = gsUserID
            myDataSetBeneficiary.Tables(0).Rows.Add(objRow)
            myBindingSourceBeneficiary.MoveLast()
            DataGridViewBeneficiary.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only admins can delete; the current beneficiary row is removed and the change is written at
    ''' once.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not gbAdminStatus Then Exit Sub

            ' vbDefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", vbCritical + vbYesNo + vbDefaultButton2, Text) = vbYes Then
                myBindingSourceBeneficiary.RemoveCurrent()
                myBindingSourceBeneficiary.EndEdit()
                ' Update sends every pending change in the table, so unsaved added or edited
                ' beneficiary rows are written together with the deletion.
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
                MsgBox("Delete successful.", vbInformation, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each maintenance button opens its dialog modally and then reloads the matching list, so
    ''' changes made in the dialog appear in the combo.
    ''' </summary>
    Private Sub ButtonType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonType.Click
        fClientType.ShowDialog()
        FillDataClient_Client_Type()
    End Sub

    Private Sub ButtonBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBranch.Click
        fClientBranch.ShowDialog()
        FillDataClient_Client_Branch()
    End Sub

    Private Sub ButtonGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGroup.Click
        fGroupArea.ShowDialog()
        FillDataGroup_Area()
    End Sub

    Private Sub ButtonCluster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCluster.Click
        ' The cluster dialog receives the selected group area, and the reload afterwards uses the
        ' same area to pick clusters.
        fCluster.idgroup_area_pass = ComboBoxGroup_Area.SelectedValue
        fCluster.ShowDialog()
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub
    ''' <summary>
    ''' Changing the group area refills the cluster list, except while loaded_data is False.
    ''' </summary>
    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If Not loaded_data Then Exit Sub
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    Private Sub ButtonRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRank.Click
        fRank.ShowDialog()
        FillDataRank()
    End Sub

    ''' <summary>
    ''' Refills every client-related data set in a fixed order: client, beneficiaries, loans and
    ''' their details, loan history and its details, accounts and their details. The detail fills
    ''' follow their parent fills.
    ''' </summary>
    Private Sub RefreshClient()
        Application.DoEvents()
        'Clients
        FillDataClient()

        Application.DoEvents()

        'Beneficiary
        FillDataBeneficiary()

        'Loans
        FillDataLoans()

        'Loans Details
        FillDataLoansDetails()

        'Loan History
        FillDataLoanHistory()

        'Loan History Details
        FillDataLoanHistoryDetails()

        'Accounts
        FillDataAccounts()

        'Accounts Details
        FillDataAccountsDetails()

        ' Setting the flag at the end enables the grid and combo selection handlers that refill
        ' detail grids.
        loaded_data = True
    End Sub

    Private Sub ButtonViewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    ''' <summary>
    ''' Replaces the current client with the one chosen in fSelectClient and reloads everything for
    ''' it; cancelling the dialog leaves the form unchanged.
    ''' </summary>
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        'Select client
        If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The flag is False while the header fields change so selection handlers do not refill
            ' mid-update. It is True again before RefreshClient, so selection changes raised by
            ' the fills run their own detail fills.
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return
            loaded_data = True
            RefreshClient()
            ' The loan number combo is bound after RefreshClient because it reads myDataSetLoans,
            ' which the loan fill has just loaded.
            FillComboBoxLoanNumber()
        End If
    End Sub

    ''' <summary>
    ''' Reloads only the account details grid for the current account.
    ''' </summary>
    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        FillDataAccountsDetails()
    End Sub

    Private Sub DataGridViewAccounts_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAccounts.SelectionChanged
        If Not loaded_data Then Exit Sub
        FillDataAccountsDetails()
    End Sub

    ''' <summary>
    ''' Prints the current account detail line into the account passbook, using the line number
    ''' typed in TextBoxLineNumber and the "ACCOUNT PASSBOOK" print settings.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Dim account_id As String
        Dim tran_id As String
        Dim PrintingParameterStructure As PRINTING_PARAMETERS

        account_id = ""
        tran_id = ""
        ' Needs at least one account row and a current detail row; otherwise the handler exits
        ' without a message.
        If DataGridViewAccounts.Rows.Count > 0 AndAlso DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then
            account_id = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value
            tran_id = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
        Else
            Exit Sub
        End If
        '----------------------------

        fPassbookAccounts.idaccount_register_pass = account_id
        ' The line number is passed as raw text. The Validating handler below keeps focus in the
        ' box while its Val is 0.
        fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
        fPassbookAccounts.idtrandet_pass = tran_id

        'PRINTING
        PrintingParameterStructure = New PRINTING_PARAMETERS
        ' The New instance above is replaced at once by the settings read for "ACCOUNT PASSBOOK".
        PrintingParameterStructure = GetPrintingParameters("ACCOUNT PASSBOOK")

        fPassbookAccounts.page_1_line_pass = PrintingParameterStructure.page_1
        fPassbookAccounts.page_2_line_pass = PrintingParameterStructure.page_2
        fPassbookAccounts.center_fold_pass = PrintingParameterStructure.center_fold
        fPassbookAccounts.starting_line_pass = PrintingParameterStructure.starting_line
        fPassbookAccounts.printing_font_size_pass = PrintingParameterStructure.printing_font_size
        fPassbookAccounts.printing_font_style_pass = PrintingParameterStructure.printing_font

        fPassbookAccounts.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lets through digits, backspace (code 8) and the period (code 46); any other key is blanked.
    ''' </summary>
    Private Sub TextBoxLineNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ""
        End If
        ' Only one period is allowed. For example, with "12." already in the box, another "." is
        ' blanked because InStr returns its nonzero position.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only admins can open printing setup; the dialog is disposed in Finally because a form shown
    ''' with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub ButtonPrintingSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        If Not gbAdminStatus Then Exit Sub
        Dim f As New frmPrintingSetup
        Try
            f.ShowDialog()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            f.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Val returns 0 for "", "abc" and "0.0", so each of these cancels validation and focus stays
    ''' in the box until a nonzero number is entered.
    ''' </summary>
    Private Sub TextBoxLineNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        If Val(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the passbook cover print dialog with the "PASSBOOK COVER" settings, the branch, client
    ''' code, account name and the three address lines, then shows it. Printing starts at the
    ''' configured starting line.
    ''' </summary>
    Private Sub ButtonPrintName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintName.Click
        Dim PrintingParameterStructure As PRINTING_PARAMETERS
        Dim branch As String
        Dim street As String
        Dim town As String
        Dim city As String

        'PRINTING
        PrintingParameterStructure = New PRINTING_PARAMETERS
        PrintingParameterStructure = GetPrintingParameters("PASSBOOK COVER")

        fPrintingPassbookName.page_1_line_pass = PrintingParameterStructure.page_1
        fPrintingPassbookName.page_2_line_pass = PrintingParameterStructure.page_2
        fPrintingPassbookName.center_fold_pass = PrintingParameterStructure.center_fold
        fPrintingPassbookName.starting_line_pass = PrintingParameterStructure.starting_line
        fPrintingPassbookName.printing_font_size_pass = PrintingParameterStructure.printing_font_size
        fPrintingPassbookName.printing_font_style_pass = PrintingParameterStructure.printing_font
        fPrintingPassbookName.line_number_pass = PrintingParameterStructure.starting_line

        'branch
        branch = ""
        If Not IsDBNull(ComboBoxBranch.Text) Then
            branch = ComboBoxBranch.Text
        End If

        'street
        street = ""
        ' Rows(0) needs the client data set to hold a row, so this runs only once a client has
        ' been loaded; DBNull address fields print as empty strings.
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("street")) Then
            street = myDataSetClient.Tables(0).Rows(0).Item("street")
        End If

        'town
        town = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("town")) Then
            town = myDataSetClient.Tables(0).Rows(0).Item("town")
        End If

        'city
        city = ""
        If Not IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("city")) Then
            city = myDataSetClient.Tables(0).Rows(0).Item("city")
        End If

        ' The branch line always carries the "Branch: " prefix, even when the branch text is
        ' empty.
        fPrintingPassbookName.branch_pass = "Branch: " & branch
        fPrintingPassbookName.account_number_pass = TextBoxClientCode.Text
        fPrintingPassbookName.account_name_pass = TextBoxAccountName.Text
        fPrintingPassbookName.address1_pass = street
        fPrintingPassbookName.address2_pass = town
        fPrintingPassbookName.address3_pass = city

        fPrintingPassbookName.ShowDialog()
    End Sub

    ''' <summary>
    ''' A new loan selection reloads its details and switches transfer mode off, so transfer mode
    ''' never carries over to another loan.
    ''' </summary>
    Private Sub DataGridViewLoans_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewLoans.SelectionChanged
        If Not loaded_data Then Exit Sub
        FillDataLoansDetails()
        CheckBoxTransferMode.Checked = False
    End Sub

    ''' <summary>
    ''' Same digit, backspace and period filter as TextBoxLineNumber_KeyPress.
    ''' </summary>
    Private Sub TextBoxLineNumberLoans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
        End If
    End Sub
    ''' <summary>
    ''' Attached to ButtonViewSummary; reloads the loan details grid through FillDataLoansDetails.
    ''' </summary>
    Private Sub ButtonRefreshLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewSummary.Click
        FillDataLoansDetails()
    End Sub

    ''' <summary>
    ''' The statement uses Client_ID plus the code and name last returned by the client search
    ''' dialog.
    ''' </summary>
    Private Sub ButtonStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStatement.Click
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reloads loan history details when the history selection changes, once loading is enabled.
    ''' </summary>
    Private Sub DataGridViewLoanHistory_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewLoanHistory.SelectionChanged
        If Not loaded_data Then Exit Sub
        FillDataLoanHistoryDetails()
    End Sub

    ''' <summary>
    ''' Blocks edits to the wrong side of a loan detail row: "FL" rows cannot edit credit and "OR"
    ''' rows cannot edit debit; other document types are not restricted. For example, starting to
    ''' edit the credit cell of an FL row sets e.Cancel and the cell stays read-only.
    ''' </summary>
    Private Sub DataGridViewLoansDetails_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridViewLoansDetails.CellBeginEdit
        Dim doc_type As String = Nothing

        'Validation, credit cell can only contain credit values and debit cell can only contain debit values
        doc_type = DataGridViewLoansDetails.CurrentRow.Cells("doc_type").Value
        Select Case doc_type
            Case "FL"
                If DataGridViewLoansDetails.CurrentRow.Cells("credit").Selected Then
                    e.Cancel = True
                End If
            Case "OR"
                If DataGridViewLoansDetails.CurrentRow.Cells("debit").Selected Then
                    e.Cancel = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control for every text cell. The handler is always
    ''' removed first so it does not stack, and it is added back only for debit or credit cells, so
    ''' other columns accept any text.
    ''' </summary>
    Private Sub DataGridViewLoansDetails_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewLoansDetails.EditingControlShowing
        Dim dataGrid As DataGridView
        Dim tb As TextBox

        If TypeOf e.Control Is TextBox Then
            dataGrid = DataGridViewLoansDetails
            tb = CType(e.Control, TextBox)

            RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
            If dataGrid.CurrentRow.Cells("debit").Selected Or _
                dataGrid.CurrentRow.Cells("credit").Selected Then
                AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
            End If
            dataGrid = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Saves pending loan detail edits and confirms only when SaveDataTable reports success.
    ''' </summary>
    Private Sub ButtonSaveForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSaveForward.Click
        If SaveDataTable() Then
            MsgBox("Save successful.", vbInformation, Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes the current loan detail row's debit and credit straight to trandet by idtrandet,
    ''' without going through the data adapter. A DBNull cell is written as 0, so debit DBNull and
    ''' credit 1500 gives debit=0 and credit=1500.
    ''' </summary>
    Private Sub SaveForwardBalance()
        Dim MyTableDocNum As New DataTable

        Dim myAdapterDocNum As MySqlDataAdapter
        myAdapterDocNum = New MySqlDataAdapter()

        Dim sSQLCmdDocNum As MySqlCommand
        sSQLCmdDocNum = New MySqlCommand

        Dim trandet_id As Integer
        Dim debit As Double
        Dim credit As Double

        Try
            trandet_id = 0
            If Not IsDBNull(DataGridViewLoansDetails.CurrentRow.Cells("idtrandet").Value) Then
                trandet_id = DataGridViewLoansDetails.CurrentRow.Cells("idtrandet").Value
            End If
            debit = 0
            If Not IsDBNull(DataGridViewLoansDetails.CurrentRow.Cells("debit").Value) Then
                debit = DataGridViewLoansDetails.CurrentRow.Cells("debit").Value
            End If
            credit = 0
            If Not IsDBNull(DataGridViewLoansDetails.CurrentRow.Cells("credit").Value) Then
                credit = DataGridViewLoansDetails.CurrentRow.Cells("credit").Value
            End If

            With sSQLCmdDocNum
                .Connection = myConn
                .CommandText = "UPDATE trandet SET " & _
                    "debit=@debit, " & _
                    "credit=@credit WHERE idtrandet=@idtrandet"
                .Parameters.Clear()
                .Parameters.AddWithValue("@debit", debit)
                .Parameters.AddWithValue("@credit", credit)
                .Parameters.AddWithValue("@idtrandet", trandet_id)
                .ExecuteNonQuery()
            End With

            MsgBox("Save successful.", vbInformation, Text)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            MyTableDocNum.Dispose()
            myAdapterDocNum.Dispose()
            sSQLCmdDocNum.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the loan details grid through FillDataLoansDetails2 instead of FillDataLoansDetails.
    ''' </summary>
    Private Sub ButtonViewInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewInterest.Click
        FillDataLoansDetails2()
    End Sub
    ''' <summary>
    ''' After the forward lines are added, the grid is reloaded with FillDataLoansDetails2 and moved
    ''' to the first row.
    ''' </summary>
    Private Sub ButtonAddForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddForward.Click
        If MsgBox("Add Forward Balance?", vbYesNo + vbDefaultButton2, Text) = vbYes Then
            AddNewForwardTran()
            FillDataLoansDetails2()
            myBindingSourceLoansDetails.MoveFirst()
        End If
    End Sub

    ''' <summary>
    ''' Finds or creates doc_num 'FBNW1' and the tran row that points to it, then inserts
    ''' receivable, interest and service fee detail lines for the selected loan. Each line starts
    ''' with debit and credit of 0, and each new detail id is linked to the loan through
    ''' TrandetLoanAdd.
    ''' </summary>
    Private Sub AddNewForwardTran()
        Dim MyTableDocNum As New DataTable

        Dim myAdapterDocNum As MySqlDataAdapter
        myAdapterDocNum = New MySqlDataAdapter()

        Dim sSQLCmdDocNum As MySqlCommand
        sSQLCmdDocNum = New MySqlCommand

        Dim docnum_id As String
        Dim tran_id As String
        Dim tran_date As String
        Dim client_id As String
        Dim gl_id As String
        Dim trandet_id As String
        Dim loan_id As String
        Dim loan_payments_items As LOAN_PAYMENTS_ITEMS

        Try
            With sSQLCmdDocNum
                .Connection = myConn

                'doc_num table
                docnum_id = Nothing
                tran_id = Nothing

                .CommandText = "SELECT iddoc_num FROM doc_num WHERE doc_num='FBNW1'"
                myAdapterDocNum.SelectCommand = sSQLCmdDocNum
                ' Fill returns the number of rows read, so any nonzero count counts as found and
                ' the first row's id is used.
                If myAdapterDocNum.Fill(MyTableDocNum) Then
                    docnum_id = MyTableDocNum.Rows(0)("iddoc_num")
                Else
                    ' With no 'FBNW1' row, one is inserted with document type 6 and marked used,
                    ' and its id is read back through GetLastID.
                    .CommandText = "INSERT INTO doc_num SET " & _
                        "idproject=@idproject, " & _
                        "iddoc_type='6', " & _
                        "doc_num='FBNW1', " & _
                        "used='1'"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@idproject", ProjectID)
                    .ExecuteNonQuery()
                    docnum_id = GetLastID()
                End If

                'tran
                If Not docnum_id Is Nothing Then
                    ' The same table, command and parameter collection are reused, so each step
                    ' clears them before setting its own query and parameters.
                    MyTableDocNum.Clear()
                    ' An existing tran for this document number is reused, so every forward
                    ' balance added this way shares one tran.
                    .CommandText = "SELECT idtran FROM tran WHERE iddoc_num=@iddoc_num"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@iddoc_num", docnum_id)
                    myAdapterDocNum.SelectCommand = sSQLCmdDocNum
                    If myAdapterDocNum.Fill(MyTableDocNum) Then
                        tran_id = MyTableDocNum.Rows(0)("idtran")
                    Else
                        ' A new tran is dated from GetForwardDate in yyyy-MM-dd form and is
                        ' created already posted and not cancelled.
                        tran_date = Format(GetForwardDate(), "yyyy-MM-dd")
                        .CommandText = "INSERT INTO tran SET " & _
                            "idproject=@idproject, " & _
                            "iddoc_num=@iddoc_num, " & _
                            "idusers=@idusers, " & _
                            "iddoc_type='6', " & _
                            "doc_date=@doc_date, " & _
                            "cancelled='0', " & _
                            "posted='1', " & _
                            "date_created=now(), " & _
                            "update_tag='0'"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@iddoc_num", docnum_id)
                        .Parameters.AddWithValue("@idusers", gsUserID)
                        .Parameters.AddWithValue("@doc_date", tran_date)
                        .ExecuteNonQuery()
                        tran_id = GetLastID()
                    End If

                    If Not tran_id Is Nothing Then
                        trandet_id = Nothing
                        ' These reads need a current loan row; if there is none, the error is
                        ' caught below and nothing more is inserted.
                        gl_id = DataGridViewLoans.CurrentRow.Cells("idgl4").Value
                        client_id = DataGridViewLoans.CurrentRow.Cells("idclient").Value
                        loan_id = DataGridViewLoans.CurrentRow.Cells("idloan").Value

                        'GET LOAN INTEREST AND SERVICE FEE
                        loan_payments_items = New LOAN_PAYMENTS_ITEMS
                        ' The interest and service fee account ids come from
                        ' GetLoanInterest_ServiceFee for the loan's own account.
                        loan_payments_items = GetLoanInterest_ServiceFee(gl_id)

                        'trandet(LOAN RECEIVABLE)
                        .CommandText = "INSERT INTO trandet SET " & _
                            "idtran=@idtran, " & _
                            "idgl4=@idgl4, " & _
                            "idclient=@idclient, " & _
                            "debit='0', " & _
                            "credit='0'"
                        ' The receivable line uses the loan's own account id; the two lines after
                        ' it use the interest and service fee ids.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idtran", tran_id)
                        .Parameters.AddWithValue("@idgl4", gl_id)
                        .Parameters.AddWithValue("@idclient", client_id)
                        .ExecuteNonQuery()
                        trandet_id = GetLastID()
                        'trandet_loan
                        If Not trandet_id Is Nothing Then
                            ' The link is added only when GetLastID returns an id.
                            TrandetLoanAdd(trandet_id, loan_id)
                        End If

                        'trandet(LOAN INTEREST)
                        .CommandText = "INSERT INTO trandet SET " & _
                            "idtran=@idtran, " & _
                            "idgl4=@idgl4, " & _
                            "idclient=@idclient, " & _
                            "debit='0', " & _
                            "credit='0'"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idtran", tran_id)
                        .Parameters.AddWithValue("@idgl4", loan_payments_items.Interest_id)
                        .Parameters.AddWithValue("@idclient", client_id)
                        .ExecuteNonQuery()
                        trandet_id = GetLastID()
                        'trandet_loan
                        If Not trandet_id Is Nothing Then
                            TrandetLoanAdd(trandet_id, loan_id)
                        End If

                        'trandet(SERVICE FEE)
                        .CommandText = "INSERT INTO trandet SET " & _
                            "idtran=@idtran, " & _
                            "idgl4=@idgl4, " & _
                            "idclient=@idclient, " & _
                            "debit='0', " & _
                            "credit='0'"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idtran", tran_id)
                        .Parameters.AddWithValue("@idgl4", loan_payments_items.Service_Fee_id)
                        .Parameters.AddWithValue("@idclient", client_id)
                        .ExecuteNonQuery()
                        trandet_id = GetLastID()
                        'trandet_loan
                        If Not trandet_id Is Nothing Then
                            TrandetLoanAdd(trandet_id, loan_id)
                        End If

                        ' Each call inserts three more detail lines even when doc_num and tran
                        ' already exist, so confirming twice leaves six lines under the same tran.
                        MsgBox("Save successful.", vbInformation, Text)
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            MyTableDocNum.Dispose()
            myAdapterDocNum.Dispose()
            sSQLCmdDocNum.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the loan number combo to the loans table, showing doc_num and returning idloan; with
    ''' no loans the combo keeps its previous binding.
    ''' </summary>
    Private Sub FillComboBoxLoanNumber()
        Try
            'loan number
            If myDataSetLoans.Tables(0).Rows.Count > 0 Then
                With ComboBoxLoanNumber
                    .DataSource = myDataSetLoans.Tables(0)
                    .DisplayMember = "doc_num"
                    .ValueMember = "idloan"
                End With
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default, before calling TransferCollection.
    ''' </summary>
    Private Sub ButtonTransferCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTransferCollection.Click
        If MsgBox("Transfer this collection?", vbYesNo + vbDefaultButton2, Text) = vbYes Then
            TransferCollection()
        End If
    End Sub
End Class
