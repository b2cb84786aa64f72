' Fills a grid with every project when the form loads and, on Select or a cell double-click,
' returns the current row's idproject as text with DialogResult OK.
Imports MySql.Data.MySqlClient

''' <summary>
''' File > Select Project: lists the projects and hands the chosen idproject back.
''' </summary>
Public Class frmSelectProject

    ''' <summary>
    ''' This stays "" when the form closes without a selection, so callers can test it for empty.
    ''' </summary>
    Public Property idproject_return As String = ""

    Private Sub frmSelectProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtb1 As New DataTable
        Try
            Using dad1 As New MySqlDataAdapter("SELECT idproject, project_name FROM project ORDER BY idproject", myConn)
                dad1.Fill(dtb1)
            End Using
            DataGridView1.DataSource = dtb1
        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both the button and the double-click, so both read the same current row.
    ''' </summary>
    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click, DataGridView1.CellDoubleClick
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        idproject_return = DataGridView1.CurrentRow.Cells("idproject").Value.ToString
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
