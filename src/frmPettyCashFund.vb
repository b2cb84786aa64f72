' Links posted cash disbursement and savings withdrawal transactions of the current project to one
' replenishment transaction, storing each link as a row of the pettycash table. The caller sets
' ID_Tran_pass, CV_Number_pass and posted_pass before the form is shown, because the Shown handler
' reads them to lock the buttons, load the linked rows and show the CV number. Shown then builds
' the pettycash adapter, fills the left grid of candidate documents, fills the right grid of
' linked documents and totals it. The two move buttons add or remove one link, write it to the
' database at once through the same adapter, and recompute the total.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting
Public Class frmPettyCashFund
    ''' <summary>
    ''' Shared by every FillData_PCF call; its parameters are cleared each time, so the month and
    ''' year parameters exist only while the checkbox is checked.
    ''' </summary>
    Dim myCommand As New MySqlCommand
    Dim myAdapter As New MySqlDataAdapter
    Dim myAdapter_PettyCash As New MySqlDataAdapter
    Dim dtPCFDocs As New DataTable
    Dim dtForReplenishment As New DataTable
    Dim myBindingSource As New BindingSource
    Dim myBindingSource_PettyCash As New BindingSource
    ''' <summary>
    ''' Set in Load from the user's right on "TRANSACTION-CASH DISBURSEMENT"; together with
    ''' gbAdminStatus it decides whether the left grid is read-only and whether the move buttons are
    ''' enabled.
    ''' </summary>
    Dim AddRight As Boolean = False
    WriteOnly Property ID_Tran_pass() As Object  'idtran replenishment from transaction 
        Set(ByVal value As Object)
            ID_Tran = CStr(value)
        End Set
    End Property
    WriteOnly Property CV_Number_pass() As Object  'cv number of the replenishment transaction
        Set(ByVal value As Object)
            CV_Number = CStr(value)
        End Set
    End Property
    WriteOnly Property posted_pass() As Object  'posted
        Set(ByVal value As Object)
            ' Read in Shown, so it must be set before the form is displayed; CBool raises an error
            ' for values it cannot convert.
            posted = CBool(value)
        End Set
    End Property

    Dim DocType_ID As String = ""
    Dim DocType_ID2 As String = ""
    Dim Month_Selected As Integer
    Dim Year_Selected As Integer
    ''' <summary>
    ''' Both child forms are created once with this form and reused on every button click, so
    ''' whatever they hold stays between openings.
    ''' </summary>
    Dim fReportPCFSummary As New frmReportPCFSummary
    Dim fFindPettyCashFund As New frmFindPettyCashFund

    Dim ID_Tran As String
    Dim CV_Number As String
    Dim posted As Boolean = False   'if petty cash fund has been posted(approved) replenishment transaction

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()

        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewPettyCashDocs)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewForReplenishment)


    End Sub

    Private Sub frmImportAmortization_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")
        ' Only a user who is neither admin nor holder of the add right gets a read-only candidate
        ' grid.
        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridViewPettyCashDocs.ReadOnly = True
            End If
        End If

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' A posted replenishment locks both move buttons for everyone, admins included.
            If posted Then
                ButtonGoRight.Enabled = False
                ButtonGoLeft.Enabled = False
            Else
                ButtonGoRight.Enabled = gbAdminStatus OrElse AddRight
                ButtonGoLeft.Enabled = gbAdminStatus OrElse AddRight
            End If
            ' Both type ids feed the two OR-ed type conditions of the candidate query.
            DocType_ID = GetDocTypeID("CASH DISBURSEMENT-CASH")
            DocType_ID2 = GetDocTypeID("SAVINGS WITHDRAWAL")
            ' Lets the form paint before the database queries run.
            Application.DoEvents()
            myAdapter_PettyCash = CreateAdapterCommands_PettyCash()
            FillData_PCF()
            FillData_Replenishment()
            Calculate_TotalAmount()
            LabelCVNumber.Text = CV_Number
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    Private Sub FillData_PCF()
        Try

            myCommand.Connection = myConn

            dtPCFDocs.Clear()

            ' Computed on every call but used only when the checkbox adds the date condition.
            Month_Selected = Month(DateTimePickerThisMonthOnly.Value)
            Year_Selected = Year(DateTimePickerThisMonthOnly.Value)

            myCommand.Parameters.Clear()
            Dim Condition As String = "" 'no condition
            If CheckBoxThisMonthOnly.Checked = True Then 'this month only checkbox is checked
                ' Only the fixed condition text is concatenated into the SQL; the values stay
                ' parameters. For example, a picker value in the third month sends 3 and the
                ' picker's year, so only documents dated in that month of that year pass.
                Condition = "AND month(t.doc_date)=@month_selected AND year(t.doc_date)=@year_selected " 'add condition
                myCommand.Parameters.AddWithValue("@month_selected", Month_Selected)
                myCommand.Parameters.AddWithValue("@year_selected", Year_Selected)
            End If

            ' One row per transaction, grouped by idtran, with total_amount as the sum of its
            ' detail debits; only posted, uncancelled transactions of either document type in the
            ' current ProjectID are listed.
            myCommand.CommandText = "SELECT t.idtran, d.doc_num , t.doc_date, sum(td.debit) as total_amount " & _
                                   "FROM tran t LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                   "LEFT JOIN trandet td ON t.idtran=td.idtran " & _
                                   "WHERE (t.iddoc_type=@iddoc_type OR t.iddoc_type=@iddoc_type2) AND t.posted=1 AND t.cancelled=0 " & _
                                   "AND t.idproject=@idproject " & _
                                   Condition & _
                                   "GROUP BY t.idtran " & _
                                   "ORDER BY d.doc_num"
            myCommand.Parameters.AddWithValue("@iddoc_type", DocType_ID)
            myCommand.Parameters.AddWithValue("@iddoc_type2", DocType_ID2)
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtPCFDocs)
            ' Rebinding on each call keeps the search filter's binding source and the navigator
            ' pointed at the refilled table.
            myBindingSource.DataSource = dtPCFDocs
            DataGridViewPettyCashDocs.DataSource = myBindingSource
            BindingNavigatorPettyCash.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Replenishment()
        Try
            dtForReplenishment.Clear()
            ' The replenishment id is passed as a string into an Int32 parameter, so the right
            ' grid shows only links belonging to ID_Tran.
            myAdapter_PettyCash.SelectCommand.Parameters("@idtran").Value = ID_Tran
            myAdapter_PettyCash.Fill(dtForReplenishment)
            myBindingSource_PettyCash.DataSource = dtForReplenishment
            BindingNavigatorReplenishment.BindingSource = myBindingSource_PettyCash
            DataGridViewForReplenishment.DataSource = myBindingSource_PettyCash
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an adapter whose parameters are mapped to source columns, so Update sends Added rows
    ''' to the INSERT, Modified rows to the UPDATE and Deleted rows to the DELETE.
    ''' </summary>
    Private Function CreateAdapterCommands_PettyCash() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter

        ' SELECT COMMAND
        adapter.SelectCommand = New MySqlCommand( _
            "SELECT p.idpettycash, p.idtran, p.idtran_pettycash, d.doc_num, t.doc_date, sum(td.debit) as total_amount FROM pettycash p LEFT JOIN tran t ON p.idtran_pettycash=t.idtran LEFT JOIN trandet td ON t.idtran=td.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
            "WHERE p.idtran=@idtran " & _
            "GROUP BY p.idpettycash " & _
            "ORDER BY d.doc_num", myConn)
        ' add params
        adapter.SelectCommand.Parameters.Add( _
            "@idtran", MySqlDbType.Int32, 4, "idtran")

        ' INSERT COMMAND
        adapter.InsertCommand = New MySqlCommand( _
            "INSERT INTO pettycash " & _
            "SET idtran=@idtran, " & _
            "idtran_pettycash=@idtran_pettycash", myConn)

        ' Int32 parameters carry ids up to 2147483647.
        adapter.InsertCommand.Parameters.Add( _
            "@idtran", MySqlDbType.Int32, 4, "idtran")
        ' The insert does not set idpettycash, so the new DataRow keeps no key after it is saved;
        ' the add routines fill it in afterwards.
        adapter.InsertCommand.Parameters.Add( _
            "@idtran_pettycash", MySqlDbType.Int32, 4, "idtran_pettycash")

        ' UPDATE COMMAND
        adapter.UpdateCommand = New MySqlCommand( _
            "UPDATE pettycash SET " & _
            "idtran=@idtran, idtran_pettycash=@idtran_pettycash " & _
            "WHERE idpettycash=@idpettycash", myConn)

        ' The update and the delete both find the row by idpettycash, so a row without that key
        ' cannot be updated or removed in the database.
        adapter.UpdateCommand.Parameters.Add( _
            "@idpettycash", MySqlDbType.Int32, 4, "idpettycash")

        adapter.UpdateCommand.Parameters.Add( _
            "@idtran", MySqlDbType.Int32, 4, "idtran")
        adapter.UpdateCommand.Parameters.Add( _
            "@idtran_pettycash", MySqlDbType.Int32, 4, "idtran_pettycash")

        'DELETE COMMAND
        adapter.DeleteCommand = New MySqlCommand( _
            "DELETE FROM pettycash WHERE idpettycash=@idpettycash", myConn)

        adapter.DeleteCommand.Parameters.Add( _
            "@idpettycash", MySqlDbType.Int32, 4, "idpettycash")

        Return adapter
    End Function

    ''' <summary>
    ''' Adds only the grid's current row, not the whole selection.
    ''' </summary>
    Private Sub ButtonGoRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoRight.Click
        Add_Record_ForReplenishment()
    End Sub

    ''' <summary>
    ''' Same two-pass save as Add_Record_ForReplenishment, but one new row is added for each
    ''' selected grid row, in SelectedRows order.
    ''' </summary>
    Private Sub Add_Record_ForReplenishment_SELECTEDROWS()
        Try
            ' Checks the grid's row count, not how many rows are selected.
            If DataGridViewPettyCashDocs.Rows.Count <= 0 Then
                MsgBox("Nothing to add", MsgBoxStyle.Information)
                Exit Sub
            End If
            With dtForReplenishment
                Dim row As DataRow
                For i As Integer = 0 To DataGridViewPettyCashDocs.SelectedRows.Count - 1 'add selected rows
                    row = .NewRow

                    row("idtran") = ID_Tran 'transaction replenishment id
                    row("idtran_pettycash") = DataGridViewPettyCashDocs.SelectedRows(i).Cells("idtran").Value
                    row("doc_num") = DataGridViewPettyCashDocs.SelectedRows(i).Cells("doc_num").Value
                    row("doc_date") = DataGridViewPettyCashDocs.SelectedRows(i).Cells("doc_date").Value
                    row("total_amount") = DataGridViewPettyCashDocs.SelectedRows(i).Cells("total_amount").Value

                    .Rows.Add(row)
                Next

                ' Makes the newly added row the current one in the right grid.
                myBindingSource_PettyCash.MoveLast()

                ' necessary to call me.Validate to end last edit
                Me.Validate()
                myBindingSource_PettyCash.EndEdit()
                myAdapter_PettyCash.Update(dtForReplenishment)
                Dim Latest_ID As String
                Latest_ID = GetLastID() 'pass latest id
                .Rows(.Rows.Count - 1).Item("idpettycash") = Latest_ID 'set idpettycash to latest id

                ' necessary to call me.Validate to end last edit
                Me.Validate()
                myBindingSource_PettyCash.EndEdit()
                myAdapter_PettyCash.Update(dtForReplenishment)

                Calculate_TotalAmount()

            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the candidate's id, number, date and amount into a new link row, so the right grid
    ''' shows it without a requery, then saves it in two passes.
    ''' </summary>
    Private Sub Add_Record_ForReplenishment()
        Try
            If DataGridViewPettyCashDocs.Rows.Count <= 0 Then
                MsgBox("Nothing to add", MsgBoxStyle.Information)
                Exit Sub
            End If
            With dtForReplenishment
                Dim row As DataRow

                row = .NewRow


                row("idtran") = ID_Tran 'transaction replenishment id
                ' CurrentRow reflects any search filter, because the filter handler moves to the
                ' first matching row.
                row("idtran_pettycash") = DataGridViewPettyCashDocs.CurrentRow.Cells("idtran").Value
                row("doc_num") = DataGridViewPettyCashDocs.CurrentRow.Cells("doc_num").Value
                row("doc_date") = DataGridViewPettyCashDocs.CurrentRow.Cells("doc_date").Value
                row("total_amount") = DataGridViewPettyCashDocs.CurrentRow.Cells("total_amount").Value

                .Rows.Add(row)

                myBindingSource_PettyCash.MoveLast()

                ' necessary to call me.Validate to end last edit
                Me.Validate()
                myBindingSource_PettyCash.EndEdit()
                ' First pass: the row is Added, so this runs the INSERT; afterwards the adapter
                ' accepts the changes and the row becomes Unchanged.
                myAdapter_PettyCash.Update(dtForReplenishment)
                Dim Latest_ID As String
                Latest_ID = GetLastID() 'pass latest id
                ' Writing the value from GetLastID into the last table row marks that row
                ' Modified; without a key, a later delete could not match the row in the database.
                .Rows(.Rows.Count - 1).Item("idpettycash") = Latest_ID 'set idpettycash to latest id

                ' necessary to call me.Validate to end last edit
                Me.Validate()
                myBindingSource_PettyCash.EndEdit()
                ' Second pass: runs the UPDATE keyed by the new idpettycash, writing back the same
                ' idtran and idtran_pettycash values.
                myAdapter_PettyCash.Update(dtForReplenishment)

                Calculate_TotalAmount()

            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonGoLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoLeft.Click
        Delete_Replenishment()
    End Sub

    ''' <summary>
    ''' Removes the current link row from the table and deletes it in the database through the
    ''' adapter's DELETE.
    ''' </summary>
    Private Sub Delete_Replenishment()
        Try
            If dtForReplenishment.Rows.Count <= 0 Then
                MsgBox("Nothing to remove", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' DefaultButton2 makes No the default answer, so pressing Enter keeps the record.
            If MsgBox("Do you want to remove this record?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                ' On a bound table this marks the current row Deleted, which the following Update
                ' turns into a DELETE by idpettycash.
                myBindingSource_PettyCash.RemoveCurrent()
                ' necessary to call me.Validate to end last edit
                Me.Validate()
                myBindingSource_PettyCash.EndEdit()
                myAdapter_PettyCash.Update(dtForReplenishment)
                Calculate_TotalAmount()
                MsgBox("Record deleted.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Sums total_amount over the linked rows and shows it with two decimals; a negative total such
    ''' as -12.5 is shown in parentheses, as (12.50) in the local format.
    ''' </summary>
    Private Sub Calculate_TotalAmount()
        Try
            Dim Total As Double = 0
            ' Compute's sum over zero rows gives DBNull, which CDbl cannot convert, so an empty
            ' table keeps the total at 0.
            If dtForReplenishment.Rows.Count > 0 Then
                Total = CDbl(dtForReplenishment.Compute("sum(total_amount)", ""))
            End If
            TextBoxTotalAmount.Text = FormatNumber(Total, 2, TriState.True, TriState.True)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Requeries on any date change, even while the checkbox is off and the date has no effect on
    ''' the result.
    ''' </summary>
    Private Sub DateTimePickerThisMonthOnly_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePickerThisMonthOnly.ValueChanged
        FillData_PCF()
    End Sub

    Private Sub CheckBoxThisMonthOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxThisMonthOnly.CheckedChanged
        FillData_PCF()
    End Sub

    ''' <summary>
    ''' Filters the already loaded candidate rows through the binding source; no new database query
    ''' is made.
    ''' </summary>
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        Dim SearchText As String
        SearchText = Trim(TextBoxSearch.Text)
        SearchText = EscapeLikeValue(SearchText)
        ' Single quotes are doubled so the filter string stays valid; for example, A'1 becomes
        ' A''1. *, %, [ and ] are put in brackets so they match as plain text. Empty text gives
        ' '%%', which matches every non-null doc_num.
        myBindingSource.Filter = "doc_num LIKE '%" & Replace(Trim(SearchText), "'", "''") & "%' "
        ' Puts the current row inside the filtered set, since the add button uses the current row.
        myBindingSource.MoveFirst()
    End Sub

    Private Sub ButtonPrintSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintSummary.Click
        ' The replenishment id must be set before the dialog opens, so the report covers this
        ' transaction.
        fReportPCFSummary.idtran_replenishment_pass = ID_Tran
        fReportPCFSummary.ShowDialog()
    End Sub

    Private Sub ButtonFindPCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFindPCF.Click
        ' Opens modally; this form waits until the dialog is closed.
        fFindPettyCashFund.ShowDialog()
    End Sub
End Class
