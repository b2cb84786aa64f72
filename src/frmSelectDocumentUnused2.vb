Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Public Class frmSelectDocumentUnused2
    
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource

    Private iddoc_type1 As String
    Private iddoc_num1 As String
    Private doc_num As String
    Private iddoc_num_search As String

    Private idgl4 As String
    Private gl4_code As String
    Private gl4_name As String

    Private idclient As String
    Private client_code As String
    Private client_name As String

    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridView)

    End Sub
    ''' <summary>
    ''' This must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property iddoc_type_pass() As Object

        Set(ByVal value As Object)
            ' We can use this type of property to set values to a variable.                
            Me.iddoc_type1 = value
        End Set

    End Property
    Public ReadOnly Property iddoc_num_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            iddoc_num_return = iddoc_num1
        End Get

    End Property
    Public ReadOnly Property doc_num_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            doc_num_return = doc_num
        End Get

    End Property
    ''' <summary>
    ''' This is the lowest iddoc_num that the list will include.
    ''' </summary>
    Public WriteOnly Property iddoc_num_search_pass() As Object

        Set(ByVal value As Object)
            ' We can use this type of property to set values to a variable.                
            Me.iddoc_num_search = value
        End Set

    End Property
    Public ReadOnly Property Idgl4_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            Idgl4_return = idgl4
        End Get

    End Property
    Public ReadOnly Property gl4_code_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            gl4_code_return = gl4_code
        End Get

    End Property
    Public ReadOnly Property gl4_name_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            gl4_name_return = gl4_name
        End Get

    End Property
    Public ReadOnly Property Idclient_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            Idclient_return = idclient
        End Get

    End Property
    Public ReadOnly Property client_code_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            client_code_return = client_code
        End Get

    End Property
    Public ReadOnly Property client_name_return() As Object

        ' This property is accessed by external objects to get the value of this current form.
        Get
            client_name_return = client_name
        End Get

    End Property
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Me.DataGridView.Focus()
        ' Each activation moves the selection back to the first row, which is the lowest unused
        ' number.
        Me.myBindingSource.Position = 0
    End Sub
    Private Sub frmSelectDocumentUnused_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Tab Then
            Me.DataGridView.Focus()
        End If

        ' KeyPreview lets the numpad slash reach the form first and jump to the search box.
        If e.KeyCode = Keys.Divide Then
            Me.TextBoxSearch.Focus()
        End If
    End Sub
    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try


            ' This lets the form paint before the query runs on the UI thread.
            Application.DoEvents()


            ' The query is built here and not in the constructor because iddoc_type_pass is set
            ' after construction, and the choice of table depends on it.
            myAdapter = CreateAdapterCommands_SelectDocument_Unused_2()

            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub FillData()

        Try
            ' The tables are cleared so that Fill makes a fresh table and Tables(0) holds only
            ' this result, without rows left from an earlier fill.
            Me.myDataSet.Tables.Clear()
            Me.myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            Me.myAdapter.SelectCommand.Parameters("@iddoc_type").Value = Me.iddoc_type1
            Me.myAdapter.SelectCommand.Parameters("@iddoc_num").Value = Me.iddoc_num_search
            Me.myAdapter.Fill(Me.myDataSet, "doc_num")
            Me.myBindingSource.DataSource = myDataSet.Tables(0)
            Me.DataGridView.DataSource = Me.myBindingSource


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged

        FillData()

        If String.IsNullOrEmpty(Me.TextBoxSearch.Text) Then
            Me.myBindingSource.RemoveFilter()
        Else
            Me.myBindingSource.Filter = "CONVERT(doc_num, 'System.String') LIKE '%" & EscapeLikeValue(Me.TextBoxSearch.Text).Replace("'", "''") & "%'"
        End If

    End Sub
    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click

        ' With an empty list the dialog returns Cancel and both return values stay unset.
        If Me.DataGridView.RowCount > 0 Then

            ' Cells are looked up by grid column name, so the displayed number is "doc_num1" even
            ' though its data field is doc_num.
            Me.iddoc_num1 = Me.DataGridView.CurrentRow.Cells("iddoc_num").Value
            Me.doc_num = Me.DataGridView.CurrentRow.Cells("doc_num1").Value

            ' Setting DialogResult closes the modal dialog, so the caller reads the returns after
            ' ShowDialog.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End If

    End Sub
    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick

        ' Double-click and Enter go through the Select button so they follow the same empty-list
        ' rule.
        Me.ButtonSelect.PerformClick()

    End Sub
    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Me.ButtonSelect.PerformClick()
        End Select

    End Sub
    Private Sub frmSelectDocumentUnused_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Private Function CreateAdapterCommands_SelectDocument_Unused_2() As MySqlDataAdapter

        Dim myAdapter2 As New MySqlDataAdapter

        ' Types 14 and 15 are compared as strings, so the caller must pass those values exactly.
        If Me.iddoc_type1 = "14" Or Me.iddoc_type1 = "15" Then '//DIVIDEND OR INTEREST EARNED
            ' The LEFT JOIN with isnull keeps only numbers that have no dividend row, so the list
            ' holds unused numbers from @iddoc_num upward, lowest first.
            myAdapter2.SelectCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used FROM doc_num d LEFT JOIN dividend t ON d.iddoc_num=t.iddoc_num WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.iddoc_num >= @iddoc_num AND isnull(t.iddividend) ORDER BY d.iddoc_num", myConn)
        Else
            ' Same filter as the dividend query, but a number counts as used once any tran row
            ' refers to it.
            myAdapter2.SelectCommand = New MySqlCommand("SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used FROM doc_num d LEFT JOIN tran t ON d.iddoc_num=t.iddoc_num WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.iddoc_num >= @iddoc_num AND isnull(t.idtran) ORDER BY d.iddoc_num", myConn)
        End If

        myAdapter2.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapter2.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        myAdapter2.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int32, 4, "iddoc_num")

        Return myAdapter2

    End Function

End Class
