' Edits, in a grid, the column_interface rows of the journal type picked in ComboBoxJournal and
' saves them through a MySqlDataAdapter. Load builds the journal list and then calls FillData,
' which reloads the rows into a new table. That table gets defaults for new rows and a
' display-only account column. Add appends a row for the account chosen in frmSelectGL, Remove
' deletes the current row, and Save writes all changes and reloads.
Imports MySql.Data.MySqlClient

''' <summary>
''' Report Column Interface: the accounts a journal report shows in its own amount columns
''' (column_interface rows of one journal type, in idcolumn_interface order; the report uses the
''' first four). Debit ticked means the column adds the account's debits, else its credits.
''' Journal type 1 is the one-day Cash Disbursement Journal (frmReportCashDisbursementJournal).
''' </summary>
Public Class frmReportColumnInterface
    Private myAdapter As New MySqlDataAdapter
    Private myTable As New DataTable
    Private myBindingSource As New BindingSource
    Private fSelectGL As New frmSelectGL
    ''' <summary>
    ''' Keeps SelectedIndexChanged from calling FillData while Load is still setting the combo's
    ''' DataSource and members; FillData then runs once at the end of Load.
    ''' </summary>
    Private loaded As Boolean = False

    Private Sub frmReportColumnInterface_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim journals As New DataTable
        journals.Columns.Add("id", GetType(String))
        journals.Columns.Add("name", GetType(String))
        journals.Rows.Add("1", "Cash Disbursement Journal")
        ComboBoxJournal.DataSource = journals
        ComboBoxJournal.DisplayMember = "name"
        ComboBoxJournal.ValueMember = "id"
        loaded = True
        FillData()
    End Sub

    Private Sub FillData()
        Try
            ' A new table each time, so rows and columns of a previous journal type do not remain.
            myTable = New DataTable
            myAdapter.SelectCommand = New MySqlCommand("SELECT idcolumn_interface, idproject, idjournal_type, idgl4, debit FROM column_interface" &
                " WHERE idjournal_type=@idjournal_type ORDER BY idcolumn_interface", myConn)
            myAdapter.SelectCommand.Parameters.AddWithValue("@idjournal_type", ReportComboValue(ComboBoxJournal))
            ' The builder derives the insert, update and delete commands from this SELECT, which
            ' includes the key idcolumn_interface that update and delete need.
            Dim builder As New MySqlCommandBuilder(myAdapter)
            myAdapter.Fill(myTable)
            ' These defaults fill the columns that Add leaves unset: the current journal type,
            ' ProjectID and debit False.
            myTable.Columns("idjournal_type").DefaultValue = ReportComboValue(ComboBoxJournal)
            myTable.Columns("idproject").DefaultValue = ProjectID
            myTable.Columns("debit").DefaultValue = False
            ' The account's code and name are shown beside the saved columns, not saved.
            myTable.Columns.Add("account", GetType(String))
            For Each r As DataRow In myTable.Rows
                Dim GLinfo As GL_INFO = GetGLCodeName(r("idgl4").ToString)
                r("account") = GLinfo.gl4_code & " - " & GLinfo.gl4_name
                ' AcceptChanges after setting account keeps loaded rows Unchanged, so Update does
                ' not write them back.
                r.AcceptChanges()
            Next
            myBindingSource.DataSource = myTable
            DataGridViewColumns.DataSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxJournal_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxJournal.SelectedIndexChanged
        If loaded Then FillData()
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAdd.Click
        If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim r As DataRow = myTable.NewRow
            r("idgl4") = fSelectGL.Idgl4_return
            r("account") = fSelectGL.gl4_code_return & " - " & fSelectGL.gl4_name_return
            myTable.Rows.Add(r)
        End If
    End Sub

    Private Sub ButtonRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRemove.Click
        ' Removing a loaded row marks it Deleted for Update to remove, while a row added since the
        ' last save simply disappears.
        If myBindingSource.Current IsNot Nothing Then myBindingSource.RemoveCurrent()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSave.Click
        Try
            ' Both EndEdit calls commit a cell still being edited to its row before Update;
            ' without them that edit would not be saved.
            DataGridViewColumns.EndEdit()
            myBindingSource.EndEdit()
            myAdapter.Update(myTable)
            MsgBox("Column Interface saved.")
            ' Reloading shows the rows as stored, including the keys the database assigned to new
            ' rows.
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
