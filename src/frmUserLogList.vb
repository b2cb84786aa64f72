' Lists the MySQL server's threads from "show processlist" in a grid and lets an admin end the
' selected thread. FillData runs when the form is first shown, on the Refresh button and on
' Ctrl+S, reusing one adapter, data set and binding source. The grid and the navigator share the
' binding source. KillUser reads the current row's id, sends a kill on the shared connection
' myConn, then calls FillData again.
Imports MySql.Data.MySqlClient
Imports System.Data.Sql

Public Class frmUserLogList
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As DataSet = New DataSet
    Dim myBindingSource As BindingSource = New BindingSource
    Dim AddRight As Boolean = False

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab
        End Select

        ' The keypad divide key moves focus to the search box.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        ' Ctrl+S goes through the Refresh button, so it takes the same path as a click.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonRefresh.PerformClick()
        End If


        'For New
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
        End If
    End Sub

    Private Sub BasicForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        If Module1.gbAdminStatus = False Then
            If AddRight = False Then
                Me.DataGridView1.ReadOnly = True
            End If
        End If

    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the query blocks the UI thread.
            Windows.Forms.Application.DoEvents()
            FillData()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    Private Sub FillData()
        Dim myCmd As MySqlCommand = New MySqlCommand

        Try
            ' Without clearing, Fill would append to the existing "table", so Tables(0) would keep
            ' stale threads.
            myDataSet.Tables.Clear()
            myCmd.Connection = myConn

            myCmd.CommandText = "show processlist"

            myAdapter.SelectCommand = myCmd
            myAdapter.Fill(myDataSet, "table")

            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        FillData()
    End Sub

    Private Sub KillUser()
        Dim myCmd As MySqlCommand = New MySqlCommand

        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            ' DefaultButton2 makes No the default, so pressing Enter does not kill the thread.
            If MsgBox("Do you want to Kill this thread?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                Dim user_id As String = Nothing

                user_id = DataGridView1.CurrentRow.Cells("id").Value


                ' In VB an empty string also equals Nothing, so a blank id is skipped.
                If user_id = Nothing Then
                    ' nothing
                Else
                    myCmd.Connection = myConn
                    ' CLng turns the id into a number, so "42" gives "kill 42". Non-numeric text
                    ' throws, and the handler below reports it.
                    myCmd.CommandText = "kill " & CLng(user_id).ToString()
                    myCmd.ExecuteNonQuery()
                    FillData()
                    MsgBox("Kill successful.", MsgBoxStyle.Information, "Kill")

                End If


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
        End Try
    End Sub

    Private Sub ButtonKill_Click(sender As System.Object, e As System.EventArgs) Handles ButtonKill.Click
        KillUser()
    End Sub

    ''' <summary>
    ''' The grid setup call must follow InitializeComponent, because InitializeComponent creates
    ''' DataGridView1.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call Set_DataGridview_Properties5(DataGridView1)

    End Sub
End Class
