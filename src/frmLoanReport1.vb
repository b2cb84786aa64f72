' Counts loans that are posted, not closed and not cancelled, split into brackets by term length.
' When the form is shown, GetNumberLoan runs once for each of four brackets and once for all
' loans. Each run sends a COUNT query over the connection myConn through the form's single adapter
' and dataset, and the count goes into a text box.
Imports MySql.Data.MySqlClient


Public Class frmLoanReport1

    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private AddRight As Boolean = False
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableLayoutPanel1.BackColor = Color.Gainsboro
        TableLayoutPanel1.BorderStyle = BorderStyle.None
        TableLayoutPanel1.CellBorderStyle = TableLayoutPanelCellBorderStyle.None
        LabelTitle.BackColor = Color.Gainsboro
        LabelTitle.ForeColor = Color.Black
        LabelTitle.Padding = New System.Windows.Forms.Padding(5)
        LabelTitle.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        LabelTitle.Dock = DockStyle.Fill
        LabelTitle.AutoSize = True

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the five queries block the UI thread.
            Application.DoEvents()


            With Me
                .TextBox1.Text = GetNumberLoan("Less6month")
                .TextBox2.Text = GetNumberLoan("6-1yr")
                .TextBox3.Text = GetNumberLoan("1yr-3yr")
                .TextBox4.Text = GetNumberLoan("3yr_above")
                .TextBox5.Text = GetNumberLoan("all")
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Function GetNumberLoan(ByVal loan_bracket As String) As Integer
        Dim condition As String
        Dim cmd As New MySqlCommand
        Dim result As Integer = 0


        Try

            condition = ""
            ' Bracket edges are exclusive-inclusive, e.g. terms 12 falls in "6-1yr" and 36 in
            ' "1yr-3yr"; an unrecognised bracket leaves condition empty and so counts all loans.
            Select Case loan_bracket
                Case "Less6month"
                    condition = "AND (l.terms < 6) "
                Case "6-1yr"
                    condition = "AND (l.terms >=6 and l.terms <=12) "
                Case "1yr-3yr"
                    condition = "AND (l.terms > 12 and l.terms <=36) "
                Case "3yr_above"
                    condition = "AND (l.terms > 36) "
                Case "all"
                    condition = ""

            End Select

            cmd.Connection = myConn

            cmd.CommandText = "SELECT count(*) as numberloan FROM loan l WHERE l.posted=1 AND l.closed=0 AND l.cancelled=0 " & condition

            myAdapter.SelectCommand = cmd
            ' The dataset is shared by every call, so clearing it keeps Rows(0) from holding the
            ' previous bracket's count.
            myDataSet.Clear()
            myAdapter.Fill(myDataSet, "table")
            Dim myDataTable As DataTable = myDataSet.Tables(0)

            If myDataTable.Rows.Count > 0 Then

                ' The count's string form is converted implicitly to Integer.
                result = myDataTable.Rows(0).Item("numberloan").ToString
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try
        ' After a failed query the message box shows and the result stays 0, which the text box
        ' then displays.
        GetNumberLoan = result

    End Function

End Class
