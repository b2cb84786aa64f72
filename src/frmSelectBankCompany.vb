' A modal picker lists bank records whose names match the search box and hands the chosen bank's
' id, name and GL id back to the caller through read-only properties, with the dialog result set
' to OK. When the form is shown, the adapter is built and FillData loads the grid, and every
' change to the search text reloads it. Adding a bank picks a GL account in a nested dialog,
' inserts a row, writes it back through the same adapter and reloads. The adapter, dataset and
' binding source are shared by every step, so FillData must have run before select, add or delete
' touch Tables(0).
Imports MySql.Data.MySqlClient
Public Class frmSelectBankCompany

    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private fSelectGL_All As New frmSelectGL_All

    ''' <summary>
    ''' These hold the values the caller reads through the *_return properties after the dialog
    ''' closes; the Select handler fills idbank, bankname and idgl4.
    ''' </summary>
    Dim idloan, doc_num As String
    Dim idgl4, gl4_code, gl4_name As String
    Dim idbank, client_code, bankname As String

    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get

    End Property
    Public ReadOnly Property doc_num_return()
        Get
            Return doc_num
        End Get

    End Property
    Public ReadOnly Property Idgl4_return()
        Get
            Return idgl4
        End Get

    End Property
    Public ReadOnly Property gl4_code_return()
        Get
            Return gl4_code
        End Get

    End Property
    Public ReadOnly Property gl4_name_return()
        Get
            Return gl4_name
        End Get

    End Property
    Public ReadOnly Property Idbank_return()
        Get
            Return idbank
        End Get

    End Property
    Public ReadOnly Property client_code_return()
        Get
            Return client_code
        End Get

    End Property

    Public ReadOnly Property bankname_return()
        Get
            Return bankname
        End Get

    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        TextBoxSearch.Focus()

    End Sub

    Private Sub frmSelectBank_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Tab jumps from the search box to the grid, and the keypad divide key jumps back, so a
        ' user can move between them without the mouse.
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If

        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If

    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the query blocks the UI thread.
            Application.DoEvents()

            myAdapter = CreateAdapterCommands_BankCompany()

            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()

        Try
            ' The tables are cleared first so Fill creates a fresh "bank" table instead of
            ' appending to the old rows, and Tables(0) always refers to the latest result.
            myDataSet.Tables.Clear()

            ' The search text is wrapped for LIKE; typing "nat" gives "%nat%", which matches any
            ' bank name containing "nat".
            myAdapter.SelectCommand.Parameters("@bankname").Value = "%" & TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "bank")

            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        Try

            ' The row-count guard keeps CurrentRow from being read on an empty grid. Setting
            ' DialogResult to OK closes the modal form.
            If myDataSet.Tables(0).Rows.Count > 0 Then
                ' These are grid column names, not the dataset's field names.
                idbank = DataGridView.CurrentRow.Cells("idbank_our").Value
                bankname = DataGridView.CurrentRow.Cells("bankname1").Value
                idgl4 = DataGridView.CurrentRow.Cells("idgl41").Value
                DialogResult = DialogResult.OK
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewLoan_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellContentDoubleClick
        ' Double-click and Enter both go through ButtonSelect, so every way of selecting shares
        ' the same guard.
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub

    Private Sub AddNewRecord()
        Try
            If fSelectGL_All.ShowDialog = DialogResult.OK Then

                ' Clearing the search fires TextChanged and so FillData, which rebuilds Tables(0)
                ' unfiltered before the new row is added to it.
                TextBoxSearch.Text = ""


                Dim newRow As DataRow = myDataSet.Tables(0).NewRow()

                newRow("bankname") = fSelectGL_All.gl4_name_return
                newRow("idgl4") = fSelectGL_All.Idgl4_return
                ' The entry date comes from the server, not the local clock.
                newRow("date_entered") = GetServerDate()
                newRow("closed") = False
                newRow("date_closed") = DBNull.Value
                newRow("idusers") = gsUserID

                myDataSet.Tables(0).Rows.Add(newRow)

                ' Validate and EndEdit commit any pending grid edit, so Update sends every change
                ' in one pass.
                Me.Validate()

                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))


                ' Reloading picks up values the database assigned on insert, such as the row's
                ' key.
                FillData()

            End If
        Catch ex As Exception

            If myDataSet.Tables.Count > 0 Then
                ' RejectChanges drops the unsaved row, so a later Update will not try to insert it
                ' again.
                myDataSet.Tables(0).RejectChanges()
            End If

            ' Database error texts are matched by pattern and turned into short messages; any
            ' other error is shown as is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If

        End Try
    End Sub


    Private Sub ToolStripButtonAddNewBank_Click(sender As Object, e As System.EventArgs) Handles ToolStripButtonAddNewBank.Click
        AddNewRecord()
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Users without admin status leave silently and get no prompt.
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If myDataSet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then

                Application.DoEvents()

                ' RemoveCurrent only marks the row as deleted; Update then sends the DELETE to the
                ' database.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
