' A dialog that loads payment modes from MySQL into a grid, narrows them by prefix as the user
' types, and hands the chosen row's id and name back to the caller. The adapter is built when the
' form is first shown, and FillData binds the filled table through a binding source so the search
' filter reaches the grid. Enter or a double-click goes through the Select button, which copies
' the current row into fields that the caller reads through the two read-only properties after an
' OK result.
Imports MySql.Data.MySqlClient

Public Class frmSelectModePayment

    ''' <summary>
    ''' Holds a value only after Select closed the dialog with OK; otherwise it stays Nothing.
    ''' </summary>
    ReadOnly Property idmodepayment_return()
        Get
            Return idmodepayment
        End Get
    End Property
    ReadOnly Property modepayment_return()
        Get
            Return modepayment
        End Get
    End Property

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
    Dim myDataSet As DataSet = New DataSet
    Dim myBindingSource As BindingSource = New BindingSource

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ' INSTANTIATE DataGridView PROPERTIES
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridView)
    End Sub

    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' FOCUS ON TextBoxSearch
        TextBoxSearch.Focus()
    End Sub

    Private Sub frmSelectGL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        ' Keys.Divide is the numeric keypad slash, used here to jump back to the search box.
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets pending paint messages run so the form is drawn before the blocking query
            ' starts.
            Application.DoEvents()

            ' CALL myAdapter FROM ModuleCommands
            myAdapter = CreateAdapterCommands_SelectModePayment()
            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first makes a repeated fill replace the rows instead of appending, and
            ' keeps Tables(0) pointing at the "mode" table.
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "mode")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxSearch.TextChanged
        Dim filter_string As String
        filter_string = Trim(TextBoxSearch.Text)
        filter_string = EscapeLikeValue(filter_string)

        ' Single quotes are doubled so a search containing an apostrophe still forms a valid
        ' filter expression, and *, %, [ and ] are in brackets so they match as plain text.
        ' Matching is by prefix, and an empty box matches every row.
        myBindingSource.Filter = "modepayment LIKE '" & Replace(filter_string, "'", "''") & "%'"
    End Sub

    Dim idmodepayment As String
    Dim modepayment As String

    Private Sub ButtonSelectLoan_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelect.Click
        ' RowCount counts only rows left by the filter, so a search with no matches closes the
        ' dialog with Cancel.
        If DataGridView.RowCount > 0 Then
            ' These are grid column names, not the data field names used in the filter.
            idmodepayment = DataGridView.CurrentRow.Cells("idmodepayment1").Value
            modepayment = DataGridView.CurrentRow.Cells("modepayment1").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub DataGridView_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' Reuses the Select logic so both paths set the same fields and result.
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub

End Class
