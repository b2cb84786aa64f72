''' <summary>
''' A modal picker that lists the current project's clients and returns the chosen client's id, code
''' and name to the caller. The caller sets orderby_pass before showing the form, because the Shown
''' handler builds the query from it. Each edit of the search box refills the grid with rows whose
''' filtered column starts with the typed text. The Select button, a double-click or Enter on the
''' grid copies the current row into fields that the _return properties expose, and sets
''' DialogResult to OK.
''' </summary>
Public Class frmSelectClient2

    Private myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Holds an SQL clause that is appended as-is to the query. It also picks the search column:
    ''' exactly "ORDER BY client_code" filters on client_code, and any other value filters on
    ''' account_name.
    ''' </summary>
    Private orderby As String
    Private idloan As String
    Private doc_num As String
    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String
    Private idclient As String
    Private client_code As String
    Private client_name As String


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    WriteOnly Property orderby_pass() As Object
        Set(ByVal value As Object)
            orderby = CStr(value)
        End Set
    End Property


    ReadOnly Property Idloan_return() As Object
        Get
            Return idloan
        End Get
    End Property
    ReadOnly Property doc_num_return() As Object
        Get
            Return doc_num
        End Get
    End Property
    ReadOnly Property Idgl4_return() As Object
        Get
            Return idgl4
        End Get
    End Property
    ReadOnly Property gl4_code_return() As Object
        Get
            Return gl4_code
        End Get
    End Property
    ReadOnly Property gl4_name_return() As Object
        Get
            Return gl4_name
        End Get
    End Property

    ReadOnly Property Idclient_return() As Object
        Get
            Return idclient
        End Get
    End Property
    ReadOnly Property client_code_return() As Object
        Get
            Return client_code
        End Get
    End Property
    ReadOnly Property client_name_return() As Object
        Get
            Return client_name
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub frmSelectClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Tab Then
            DataGridView.Focus()
        End If
        If e.KeyCode = Windows.Forms.Keys.Divide Then
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            Application.DoEvents()
            ' The adapter is built here rather than in the constructor, because orderby is known
            ' only after the caller has set orderby_pass.
            myAdapter = CreateAdapterCommands_ClientSelect2(orderby)
            FillData()
            TextBoxSearch.Focus()
            TextBoxSearch.SelectAll()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub FillData()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Clearing the tables makes Fill create a fresh "client" table each time, so Tables(0)
            ' holds only the latest search result instead of accumulated rows.
            myDataSet.Tables.Clear()

            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' The trailing % turns the search into a prefix match: typing "AB" binds "AB%", and an
            ' empty box binds "%", which matches every client in the project.
            myAdapter.SelectCommand.Parameters("@client_code").Value = TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "client")

            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource

        Catch ex As Exception
            ' If Fill fails after the clear, the dataset can be left with no tables; the
            ' TextChanged handler checks for that case.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
        ' Select is enabled only when the last fill produced a table with at least one row.
        If myDataSet.Tables.Count = 0 Then
            ButtonSelect.Enabled = False
            Exit Sub
        End If
        With myDataSet.Tables(0)
            If .Rows.Count > 0 Then
                ButtonSelect.Enabled = True
            Else
                ButtonSelect.Enabled = False
            End If
        End With
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        ' Cells are read by column name, so the grid must have columns named idclient1,
        ' client_code1 and account_name.
        If DataGridView.CurrentRow Is Nothing Then Exit Sub
        idclient = CStr(DataGridView.CurrentRow.Cells("idclient1").Value)
        client_code = CStr(DataGridView.CurrentRow.Cells("client_code1").Value)
        client_name = CStr(DataGridView.CurrentRow.Cells("account_name").Value)
        ' On a form shown modally, setting DialogResult closes it; the caller then reads the
        ' _return properties.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' Every selection path goes through ButtonSelect. PerformClick does nothing on a disabled
        ' button, so an empty result blocks selection.
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub


    Private Function CreateAdapterCommands_ClientSelect2(ByVal orderby As String) As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sql_filter As String = Nothing

        ' The comparison is exact and case-sensitive, so any other spelling of the clause falls
        ' through to filtering on account_name.
        If orderby = "ORDER BY client_code" Then
            sql_filter = "AND (client_code like @client_code) "
        Else
            sql_filter = "AND (account_name like @client_code) "
        End If

        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("SELECT idclient, client_code, account_name FROM " & _
        "client WHERE idproject=@idproject " & sql_filter & orderby, myConn)

        ' Only the parameter slots are defined here; FillData assigns their values before each
        ' Fill.
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySql.Data.MySqlClient.MySqlDbType.Int16, 2, "idproject")
        myAdapter.SelectCommand.Parameters.Add("@client_code", MySql.Data.MySqlClient.MySqlDbType.VarChar, 20, "client_code")


        Return myAdapter

    End Function
End Class
