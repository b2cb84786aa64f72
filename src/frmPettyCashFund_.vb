' Lists cash-disbursement vouchers on the left and, on the right, the vouchers already linked in
' the pettycash table to the transaction passed in through ID_Tran_pass. The Shown handler builds
' the petty cash adapter and then calls FillData; that order is required because FillData sets the
' adapter's @idtran parameter. Go-right copies the selected left voucher into dtForReplenishment
' and saves it through the adapter's insert command. Go-left removes the selected right row and
' saves the deletion. For non-admin users without the add right, the Load handler makes the left
' grid read-only and disables both buttons.
Imports MySql.Data.MySqlClient
Public Class frmPettyCashFund_
    ''' <summary>
    ''' Shared with myAdapter for the voucher list query; its text and parameters are reset on every
    ''' FillData call.
    ''' </summary>
    Dim myCommand As New MySqlCommand
    Private myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Replaced in the Shown handler by the adapter from CreateAdapterCommands_PettyCash, which
    ''' carries the select, insert and delete commands.
    ''' </summary>
    Private myAdapter_PettyCash As New MySqlDataAdapter
    Dim dtPCFDocs As New DataTable
    Dim dtForReplenishment As New DataTable
    Dim myBindingSource As New BindingSource
    Dim myBindingSource_PettyCash As New BindingSource
    Dim AddRight As Boolean = False
    Private DocType_ID As String = ""
    Private idloan As String
    ''' <summary>
    ''' Must be set through ID_Tran_pass before the form is shown, because it filters the right grid
    ''' and becomes the idtran of every new link row.
    ''' </summary>
    Private ID_Tran As String
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()
        InitializeComponent()
        'set datagridview properties
        Call Set_DataGridview_Properties(DataGridViewPettyCashDocs, HeaderHeight:=10, isColumnHeadersVisible:=True, isRowHeadersVisible:=False)
        Call Set_DataGridview_Properties(DataGridViewForReplenishment, HeaderHeight:=10, isColumnHeadersVisible:=True, isRowHeadersVisible:=False)
    End Sub
    Public WriteOnly Property ID_Tran_pass() As Object
        Set(ByVal value As Object)
            ID_Tran = CStr(value)
        End Set
    End Property
    Public ReadOnly Property Idloan_return() As Object
        Get
            Return idloan
        End Get
    End Property
    ''' <summary>
    ''' This handler and BasicForm_Load both handle the form's Load event, so both run.
    ''' </summary>
    Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MyStr As String = Nothing

        'billing middle name variable
        MyStr = GetVariableValues("billing_middle_name")
        ' Comparing a String to Nothing with = treats Nothing as an empty string, so a stored
        ' empty value is also re-seeded with "0".
        If MyStr = Nothing Then
            If SetVariableValues("billing_middle_name", "0") = False Then
                MsgBox("Saving variable save failed.")
            End If
        End If
        '--

        'billing last name variable
        MyStr = Nothing
        MyStr = GetVariableValues("billing_last_name")
        If MyStr = Nothing Then
            If SetVariableValues("billing_last_name", "0") = False Then
                MsgBox("Saving variable save failed.")
            End If
        End If
        '--
    End Sub

    Private Sub frmImportAmortization_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")
        ' Admins skip the rights check entirely; only non-admins lacking the right are restricted.
        If Not gbAdminStatus Then
            If AddRight = False Then
                DataGridViewPettyCashDocs.ReadOnly = True
                ButtonGoRight.Enabled = False
                ButtonGoLeft.Enabled = False
            End If
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form finish painting before the queries block the UI thread.
            Application.DoEvents()
            myAdapter_PettyCash = CreateAdapterCommands_PettyCash()
            Call FillData() 'fill datagridview with records
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Cleared first so that rows from an earlier load are not kept alongside the new ones.
            dtPCFDocs.Clear()
            myCommand.Connection = myConn
            'get doctype id
            DocType_ID = GetDocTypeID("CASH DISBURSEMENT-CASH")
            ' Sums the debit lines of each transaction; the LEFT JOINs keep vouchers that have no
            ' detail lines, and those get a null total.
            myCommand.CommandText = "SELECT t.idtran, d.doc_num , t.doc_date, sum(td.debit) as total_amount FROM tran t LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN trandet td ON t.idtran=td.idtran WHERE t.iddoc_type=@iddoc_type GROUP BY t.idtran ORDER BY d.doc_num"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@iddoc_type", DocType_ID)
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtPCFDocs)
            myBindingSource.DataSource = dtPCFDocs 'bind table to binding source
            DataGridViewPettyCashDocs.DataSource = myBindingSource 'display in datagridview
            BindingNavigatorPettyCash.BindingSource = myBindingSource 'bind navigator to binding source
            '--
            dtForReplenishment.Clear()
            ' ID_Tran is a string, but the parameter is typed Int32, so the value is converted
            ' when the command runs.
            myAdapter_PettyCash.SelectCommand.Parameters("@idtran").Value = ID_Tran
            myAdapter_PettyCash.Fill(dtForReplenishment)
            myBindingSource_PettyCash.DataSource = dtForReplenishment
            BindingNavigatorReplenishment.BindingSource = myBindingSource_PettyCash
            DataGridViewForReplenishment.DataSource = myBindingSource_PettyCash
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Function CreateAdapterCommands_PettyCash() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter
        ' Groups by link row, so each pettycash entry appears once, totalled from its linked
        ' voucher's debit lines.
        adapter.SelectCommand = New MySqlCommand("SELECT p.idpettycash, p.idtran, p.idtran_pettycash, d.doc_num, t.doc_date, sum(td.debit) as total_amount FROM pettycash p LEFT JOIN tran t ON p.idtran_pettycash=t.idtran LEFT JOIN trandet td ON t.idtran=td.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE p.idtran=@idtran GROUP BY p.idpettycash ", myConn)
        ' The source column lets Update read each changed row's idtran into this parameter.
        adapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")

        adapter.InsertCommand = New MySqlCommand("INSERT INTO pettycash SET idtran=@idtran, idtran_pettycash=@idtran_pettycash; SELECT LAST_INSERT_ID() AS idpettycash", myConn)
        ' The SELECT LAST_INSERT_ID() result is written back into the row's idpettycash, so a
        ' later delete of that row has its key without a refill.
        adapter.InsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord
        adapter.InsertCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")
        adapter.InsertCommand.Parameters.Add("@idtran_pettycash", MySqlDbType.Int32, 4, "idtran_pettycash")

        adapter.UpdateCommand = New MySqlCommand("UPDATE pettycash SET idtran=@idtran, idtran_pettycash=@idtran_pettycash WHERE idpettycash=@idpettycash", myConn)
        adapter.UpdateCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")
        adapter.UpdateCommand.Parameters.Add("@idtran_pettycash", MySqlDbType.Int32, 4, "idtran_pettycash")

        ' Deletes are keyed only by idpettycash, taken from the removed row's original value.
        adapter.DeleteCommand = New MySqlCommand("DELETE FROM pettycash WHERE idpettycash=@idpettycash", myConn)
        adapter.DeleteCommand.Parameters.Add("@idpettycash", MySqlDbType.Int32, 4, "idpettycash")
        Return adapter
    End Function
    Private Sub ButtonGoRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoRight.Click
        Add_Rec_ForReplenishment()
    End Sub
    Private Sub Add_Rec_ForReplenishment()
        Try
            Dim current As DataRowView

            Dim newRow As DataRow
            Dim tbl As DataTable

            'get current row
            current = CType(myBindingSource.Current, DataRowView)

            tbl = dtForReplenishment
            newRow = tbl.NewRow
            newRow("idtran") = ID_Tran
            ' The binding source's current item is the selected voucher, whether or not the
            ' source is sorted or filtered.
            newRow("idtran_pettycash") = current("idtran")
            ' These columns are copied only for display; the insert command sends just idtran and
            ' idtran_pettycash.
            newRow("doc_num") = current("doc_num")
            newRow("doc_date") = current("doc_date")
            newRow("total_amount") = current("total_amount")
            ' The added row is marked Added, so Update inserts it; adding the same voucher twice
            ' creates a second link row.
            tbl.Rows.Add(newRow)

            myBindingSource_PettyCash.EndEdit()
            ' After a successful Update the row is accepted, so a later removal marks it Deleted
            ' rather than discarding it.
            myAdapter_PettyCash.Update(dtForReplenishment)

            ' Selects the newly added row, so go-left would remove it.
            myBindingSource_PettyCash.MoveLast()
            MsgBox("Saved") ''display save to user

            tbl = Nothing
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
        End Try
    End Sub
    Private Sub ButtonGoLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGoLeft.Click
        
        Delete_Replenishment()
    End Sub
    Private Sub Delete_Replenishment()
        Try
            MsgBox("Position:" & myBindingSource_PettyCash.Position)
            ' If the right grid is empty, Position is -1 and RemoveAt throws into the Catch.
            ' Otherwise the current row is marked for deletion, and Update on the next step runs
            ' the delete command.
            myBindingSource_PettyCash.RemoveAt(myBindingSource_PettyCash.Position)
            myBindingSource_PettyCash.EndEdit()
            myAdapter_PettyCash.Update(dtForReplenishment)
            MsgBox("Deleted")
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
        End Try
    End Sub
End Class
