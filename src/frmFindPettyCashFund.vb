' Lists posted, non-cancelled cash disbursement documents of the current project from the
' pettycash link table, each with the replenishment document its row points to, and filters that
' list by document number as the user types. On Shown it looks up the document type, builds an
' adapter that can read and write pettycash rows, and fills the list. Add_Record_ForReplenishment
' copies the grid's current row into dtForReplenishment, using the idtran given through
' ID_Tran_pass, and saves it through that adapter in two passes. The grid, its navigator and the
' search filter all share one BindingSource over dtPCFDocs.
Imports MySql.Data.MySqlClient
Public Class frmFindPettyCashFund

    Dim myCommand As New MySqlCommand
    Dim myAdapter As New MySqlDataAdapter
    Dim myAdapter_PettyCash As New MySqlDataAdapter
    Dim dtPCFDocs As New DataTable
    Dim dtForReplenishment As New DataTable
    Dim myBindingSource As New BindingSource
    Dim myBindingSource_PettyCash As New BindingSource

    Dim AddRight As Boolean = False
    Dim DocType_ID As String = ""

    Dim Month_Selected As Integer
    Dim Year_Selected As Integer

    ''' <summary>
    ''' Each row added for replenishment takes this value as its idtran, so the caller must set it
    ''' before a record is added.
    ''' </summary>
    Dim ID_Tran As String
    Dim CV_Number As String

    Dim posted As Boolean = False

    ''' <summary>
    ''' The setters store the Object in String or Boolean fields, so the value is converted on
    ''' assignment and a value that cannot convert fails there.
    ''' </summary>
    Public WriteOnly Property ID_Tran_pass() As Object
        Set(value As Object)
            ID_Tran = value
        End Set
    End Property

    Public WriteOnly Property CV_Number_pass() As Object
        Set(value As Object)
            CV_Number = value
        End Set
    End Property

    Public WriteOnly Property posted_pass() As Object
        Set(value As Object)
            posted = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewPettyCashDocs, 10, True, False)

    End Sub

    Private Sub frmImportAmortization_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub BasicForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")

        ' The grid turns read-only only for a user who is neither an admin nor holds the add
        ' right, so admins can always edit.
        If Not gbAdminStatus Then
            If Not AddRight Then
                DataGridViewPettyCashDocs.ReadOnly = True
            End If
        End If

    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Try

            DocType_ID = GetDocTypeID("CASH DISBURSEMENT-CASH")

            ' Shown runs once the form is visible, and DoEvents lets it paint before the queries
            ' run; a failure in the type lookup or adapter setup is reported here, while
            ' FillData_PCF reports its own errors.
            Application.DoEvents()

            myAdapter_PettyCash = CreateAdapterCommands_PettyCash()

            FillData_PCF()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Reuses the form-wide myCommand, so its parameters are cleared and added again on every call.
    ''' </summary>
    Private Sub FillData_PCF()

        Try

            myCommand.Connection = myConn

            ' Fill appends rows, so clearing first keeps repeated calls from stacking duplicates.
            dtPCFDocs.Clear()

            ' Rows come from pettycash, so a document linked by several pettycash rows is listed
            ' once per row; the WHERE on t drops rows without a matching document, while a missing
            ' replenishment transaction only leaves replenishment_doc null.
            myCommand.CommandText = "SELECT p.idtran, d.doc_num, rd.doc_num as replenishment_doc, t.doc_date FROM pettycash p LEFT JOIN tran t ON p.idtran_pettycash=t.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                    "LEFT JOIN tran rt ON p.idtran=rt.idtran LEFT JOIN doc_num rd ON rt.iddoc_num=rd.iddoc_num " & _
                                    "WHERE t.iddoc_type=@iddoc_type AND t.posted=1 AND t.cancelled=0 AND t.idproject=@idproject ORDER BY d.doc_num"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@iddoc_type", DocType_ID)
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(dtPCFDocs)

            myBindingSource.DataSource = dtPCFDocs

            ' The grid and navigator are rebound on each fill so that both follow the same
            ' position and filter.
            DataGridViewPettyCashDocs.DataSource = myBindingSource
            BindingNavigatorPettyCash.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each parameter is tied to the row column of the same name, so Update takes values from each
    ''' changed row: Added rows go to INSERT, Modified rows to UPDATE keyed by idpettycash, and
    ''' Deleted rows to DELETE.
    ''' </summary>
    Private Function CreateAdapterCommands_PettyCash() As MySqlDataAdapter

        Dim local_adapter As New MySqlDataAdapter

        ' GROUP BY p.idpettycash gives one row per replenishment line, with total_amount as the sum of its
        ' debit lines.
        local_adapter.SelectCommand = New MySqlCommand("SELECT p.idpettycash, p.idtran, p.idtran_pettycash, d.doc_num, t.doc_date, sum(td.debit) as total_amount " & _
                                        "FROM pettycash p LEFT JOIN tran t ON p.idtran_pettycash=t.idtran " & _
                                        "LEFT JOIN trandet td ON t.idtran=td.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                                        "WHERE p.idtran=@idtran GROUP BY p.idpettycash " & _
                                        "ORDER BY d.doc_num", myConn)
        ' During Update the value is taken from the idtran column; a plain Fill would need it set
        ' by hand.
        local_adapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")


        local_adapter.InsertCommand = New MySqlCommand("INSERT INTO pettycash SET " & _
                                          "idtran=@idtran, " & _
                                          "idtran_pettycash=@idtran_pettycash", myConn)

        local_adapter.InsertCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")
        local_adapter.InsertCommand.Parameters.Add("@idtran_pettycash", MySqlDbType.Int32, 4, "idtran_pettycash")


        local_adapter.UpdateCommand = New MySqlCommand("UPDATE pettycash SET " & _
                                       "idtran=@idtran, " & _
                                       "idtran_pettycash=@idtran_pettycash " & _
                                       "WHERE idpettycash=@idpettycash", myConn)

        local_adapter.UpdateCommand.Parameters.Add("@idpettycash", MySqlDbType.Int32, 4, "idpettycash")
        local_adapter.UpdateCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")
        local_adapter.UpdateCommand.Parameters.Add("@idtran_pettycash", MySqlDbType.Int32, 4, "idtran_pettycash")


        local_adapter.DeleteCommand = New MySqlCommand("DELETE FROM pettycash WHERE idpettycash=@idpettycash", myConn)
        local_adapter.DeleteCommand.Parameters.Add("@idpettycash", MySqlDbType.Int32, 4, "idpettycash")

        Return local_adapter

    End Function

    Private Sub ButtonGoRight_Click(sender As Object, e As EventArgs)
        Add_Record_ForReplenishment()
    End Sub

    Private Sub Add_Record_ForReplenishment()

        Try

            ' With no rows in the grid there is no current row to copy, so the user is told there
            ' is nothing to add.
            If DataGridViewPettyCashDocs.Rows.Count > 0 Then

                With dtForReplenishment

                    Dim myNewRow As DataRow

                    myNewRow = .NewRow()
                    myNewRow("idtran") = ID_Tran
                    myNewRow("idtran_pettycash") = DataGridViewPettyCashDocs.CurrentRow.Cells("idtran").Value
                    myNewRow("doc_num") = DataGridViewPettyCashDocs.CurrentRow.Cells("doc_num").Value
                    myNewRow("doc_date") = DataGridViewPettyCashDocs.CurrentRow.Cells("doc_date").Value
                    myNewRow("total_amount") = DataGridViewPettyCashDocs.CurrentRow.Cells("total_amount").Value
                    .Rows.Add(myNewRow)

                    myBindingSource_PettyCash.MoveLast()

                    Me.Validate()
                    myBindingSource_PettyCash.EndEdit()
                    ' This first save sends the new Added row as an INSERT, leaving the row in the
                    ' table without its database key.
                    myAdapter_PettyCash.Update(dtForReplenishment)

                    Dim last_id As String

                    ' The id from GetLastID is written into the new row, which marks it Modified;
                    ' if the insert created idpettycash 57, the second save runs the UPDATE WHERE
                    ' idpettycash=57 with the same values, and later edits or deletes of that row
                    ' target 57.
                    last_id = GetLastID()
                    .Rows(.Rows.Count() - 1)("idpettycash") = last_id

                    Me.Validate()
                    myBindingSource_PettyCash.EndEdit()
                    myAdapter_PettyCash.Update(dtForReplenishment)


                End With
            Else
                MsgBox("Nothing to add", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    Private Sub DateTimePickerThisMonthOnly_ValueChanged(sender As Object, e As EventArgs)
        FillData_PCF()
    End Sub

    Private Sub CheckBoxThisMonthOnly_CheckedChanged(sender As Object, e As EventArgs)
        FillData_PCF()
    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        ' Leading and trailing spaces are dropped, so a box holding only spaces filters like an
        ' empty one.
        Dim Search As String = Trim(TextBoxSearch.Text)
        Search = EscapeLikeValue(Search)
        ' Quotes are doubled for the filter's string literal, so O'Hara becomes 'O''Hara', and *, %,
        ' [ and ] are put in brackets so they match as plain text. An empty box gives '%%', which
        ' shows every row.
        myBindingSource.Filter = "doc_num LIKE '%" & Replace(Trim(Search), "'", "''") & "%' "
        ' After filtering, the position goes back to the first matching row.
        myBindingSource.MoveFirst()
    End Sub

End Class
