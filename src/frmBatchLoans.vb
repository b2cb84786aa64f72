' A dialog for choosing one of the current project's bank accounts and totalling that bank's
' credit amount from a dataset supplied by the caller. Before showing the form, the caller sets
' the journal number and the detail dataset through the write-only properties. On load, the bank
' list is filled and the journal number is displayed. Get Amount sums the matching credits into
' the amount box, and Save closes with OK only when that amount is nonzero.
Imports MySql.Data.MySqlClient
Public Class frmBatchLoans
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim AddRight As Boolean = False
    Private idloan As String
    Private jvnumber As String
    ''' <summary>
    ''' Its first table is searched for rows by idgl4, and their credit column is summed.
    ''' </summary>
    Dim trandetjv As DataSet
    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property
    Public WriteOnly Property jvnumber_pass()
        Set(value)
            jvnumber = value
        End Set
    End Property
    Public WriteOnly Property trandetjv_pass()
        Set(value)
            trandetjv = value
        End Set
    End Property
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBatchLoans_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs each time the form regains focus, so a fetched amount shows 0.00 again after
        ' switching windows.
        TextBoxNumber.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    Private Sub frmImportAmortization_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillData_Bank()
        TextBoxJVNumber.Text = jvnumber
    End Sub
    Private Sub FillData_Bank()
        Dim ds As New DataSet
        Dim adapter As New MySqlDataAdapter
        Dim comm As New MySqlCommand

        Try
            comm.Connection = myConn
            ' The WHERE on g.idproject also drops bank rows with no matching gl4 row.
            comm.CommandText = "SELECT b.idgl4, g.gl4_name FROM bank_our b LEFT JOIN gl4 g " & _
                                "ON b.idgl4=g.idgl4 WHERE g.idproject=@idproject " & _
                                "ORDER BY g.gl4_name"
            comm.Parameters.AddWithValue("@idproject", ProjectID)
            ds.Clear()
            adapter.SelectCommand = comm
            adapter.Fill(ds)

            ' With no rows, the combo is left unbound and SelectedValue stays empty.
            If ds.Tables(0).Rows.Count > 0 Then
                ComboBoxBank.DataSource = ds.Tables(0)
                ComboBoxBank.DisplayMember = "gl4_name"
                ComboBoxBank.ValueMember = "idgl4"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ds.Dispose()
            adapter.Dispose()
            comm.Dispose()
        End Try
    End Sub

    Private Sub ButtonGetAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetAmount.Click
        Try
            If trandetjv.Tables(0).Rows.Count > 0 Then
                Dim amount As Double = 0
                Dim idgl4 As String = Nothing
                ' A selected value of 1101 gives the filter "idgl4=1101".
                idgl4 = "idgl4=" & ComboBoxBank.SelectedValue
                ' Compute returns DBNull when no row matches the filter, which leads to the
                ' message instead of a total.
                If IsDBNull(trandetjv.Tables(0).Compute("sum(credit)", idgl4)) = False Then
                    amount = trandetjv.Tables(0).Compute("sum(credit)", idgl4)
                    TextBoxNumber.Text = FormatNumber(amount, 2, TriState.True, TriState.True, TriState.UseDefault)
                Else
                    MsgBox("No Bank Amount. Please try to select again.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' The text is coerced to a number, so "0.00" compares equal to zero and Save does nothing.
        If TextBoxNumber.Text <> 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub ComboBoxBank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxBank.SelectedIndexChanged
        ' Changing banks clears the old total, so Get Amount must be clicked again before Save.
        TextBoxNumber.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub
End Class
