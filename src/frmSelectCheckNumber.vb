' Lets the user pick a check number for one bank account of the current project from a searchable
' grid, and hands the chosen row back through read-only properties. The caller sets the bank id
' and batch flag before the form is shown, because the Shown handler builds the adapter's SQL from
' the flag only once. FillData reruns the query on each edit of the search box. Choosing by
' button, double-click or Enter sets DialogResult, which closes the form when it is shown as a
' dialog.
Imports MySql.Data.MySqlClient
Public Class frmSelectCheckNumber
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim idbank_our1 As String
    Dim show_check_batch As Boolean
    Dim idcheck_num1 As String
    Dim check_num1 As String
    Dim iddoc_num_search As String
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public WriteOnly Property idbank_our_pass() As Object
        Set(value As Object)
            idbank_our1 = value
        End Set
    End Property
    Public WriteOnly Property show_check_batch_pass() As Object
        Set(value As Object)
            show_check_batch = value
        End Set
    End Property
    Public ReadOnly Property idcheck_num_return() As Object
        Get
            Return idcheck_num1
        End Get
    End Property
    Public ReadOnly Property check_num_return() As Object
        Get
            Return check_num1
        End Get
    End Property
    Public WriteOnly Property iddoc_num_search_pass() As Object
        Set(value As Object)
            iddoc_num_search = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        Set_DataGridview_Properties5(DataGridView)
    End Sub
    ''' <summary>
    ''' Each activation puts focus back on the grid and moves the binding to the first row.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        DataGridView.Focus()
        myBindingSource.Position = 0
    End Sub
    Private Sub frmSelectDocumentUnused_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Tab Then
            DataGridView.Focus()
        End If
        ' The keypad slash key jumps to the search box, and Tab goes back to the grid.
        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub
    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets pending paint messages run so the form is drawn before the query blocks.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_SelectCheckNumber_withbatch()
            FillData()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' The tables are cleared so each fill replaces the earlier "check_num" table rather
            ' than merging into it, which keeps Tables(0) the fresh result.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.SelectCommand.Parameters("@idbank_our").Value = idbank_our1
            ' This is a prefix match: typing " 10 " sends "10%" and lists numbers starting with
            ' 10. An empty box sends "%" and lists all of them, up to the query's 50-row limit.
            myAdapter.SelectCommand.Parameters("@check_num").Value = Trim(TextBoxSearch.Text) & "%"
            myAdapter.Fill(myDataSet, "check_num")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub
    Private Sub ButtonSelectLoan_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        ' With no rows the dialog returns Cancel, and the return properties keep their earlier
        ' values.
        If DataGridView.RowCount > 0 Then
            idcheck_num1 = DataGridView.CurrentRow.Cells("idcheck_num").Value
            check_num1 = DataGridView.CurrentRow.Cells("check_num").Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub DataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ButtonSelect.PerformClick()
    End Sub
    Private Sub DataGridViewLoan_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub
    Function CreateAdapterCommands_SelectCheckNumber_withbatch() As MySqlDataAdapter
        Dim d As New MySqlDataAdapter
        Dim batch_command As String = ""
        ' With the batch flag set, any batch '1' number is listed. Otherwise only batch '0'
        ' numbers with no check_out row are listed, because the LEFT JOIN leaves co.idcheck_out
        ' null when no match exists.
        If show_check_batch Then
            batch_command = "AND batch='1' "
        Else
            batch_command = "AND (isnull(co.idcheck_out) AND batch='0')"
        End If
        d.SelectCommand = New MySqlCommand(
            "SELECT " & _
                "cn.idcheck_num, " & _
                "cn.idproject, " & _
                "cn.idbank_our, " & _
                "cn.check_num, " & _
                "cn.used, " & _
                "cn.batch " & _
            "FROM check_num cn " & _
            "LEFT JOIN check_out co ON cn.idcheck_num=co.idcheck_num " & _
            "WHERE cn.idproject=@idproject AND cn.idbank_our=@idbank_our " & _
                "AND cn.check_num like @check_num " & batch_command & _
            "ORDER BY cn.idcheck_num " & _
            "LIMIT 0,50", myConn)
        ' Only the parameter names and types are declared here. FillData sets their values before
        ' every fill.
        d.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        d.SelectCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        d.SelectCommand.Parameters.Add("@check_num", MySqlDbType.VarChar, 20, "check_num")
        Return d
    End Function
End Class
