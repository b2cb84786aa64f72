' Edits which general-ledger accounts are flagged for withdrawal in the current project, and the
' hold-out amount of each. When the form is shown, an adapter is built and fills a DataSet. A
' BindingSource over that DataSet feeds the grid, the navigator and the search filter, and saves,
' removals and hold-out edits write back through the same adapter. Adding an account skips the
' adapter: a direct UPDATE runs and the data is then refilled. Without admin status or AddRight,
' the save, add, remove and hold-out handlers return early, and closing asks whether to save
' pending changes.
Imports MySql.Data.MySqlClient

Public Class frmWithdrawalSetup


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(Me.DataGridViewAccount)

    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' A failed save keeps the form open, so the unsaved edits are not lost.
        Call CheckforChanges()
        ' CheckforChanges resets SaveFailed first, so answering No leaves it False and the form
        ' closes with the edits discarded.
        e.Cancel = SaveFailed

    End Sub

    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1

            Case Keys.Divide
                TextBoxSearch.Focus()
        End Select

        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ' Goes through PerformClick, so Ctrl+S gets the same rights check and messages as the
            ' Save button.
            ButtonSave.PerformClick()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Check_License_Key_WithdrawalHoldOut() Then LimitString = ""

        ' A non-admin without this right gets a read-only grid, and the write handlers below test
        ' the same pair of flags.
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridViewAccount.ReadOnly = True
            End If
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form finish painting before the query runs.
            Application.DoEvents()
            ' Must run before FillData, because the field's initial adapter has no select command.
            myAdapter = CreateAdapterCommands_WithdrawalSetup()
            Call FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Private Sub FillData()
        Try
            ' Clearing the tables makes a refill rebuild table 0 instead of merging rows into the
            ' old ones.
            myDataSet.Tables.Clear()

            ' The adapter's select command must declare an @idproject parameter; if it doesn't,
            ' the lookup throws and the Catch below shows the message.
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.Fill(myDataSet, "table")

            myBindingSource.DataSource = myDataSet.Tables(0)

            DataGridViewAccount.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckforChanges()
        SaveFailed = False
        Try

            ' Validate commits the cell being edited and EndEdit pushes the current row into the
            ' DataTable. Without both, the last edit would not count in HasChanges.
            Me.Validate()

            Me.myBindingSource.EndEdit()

            If Me.myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                        MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If

            End If

        Catch ex As Exception
            SaveFailed = True
            ' Errors are sorted by their message text, so any message containing the word Column
            ' is shown as the empty-column warning.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Falling out of the Catch returns the default False, which ButtonSave_Click uses to skip the
    ''' success message. An empty grid, or a grid with no changes, returns True.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridViewAccount.Rows.Count > 0 Then

                Me.Validate()
                Me.myBindingSource.EndEdit()

                If Me.myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If

            End If
            Return True

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' On an empty grid nothing is saved and no message is shown.
            If DataGridViewAccount.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            DataGridViewAccount.Focus()
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        Dim find As String
        ' Quotes are doubled for the filter expression, and *, %, [ and ] are put in brackets so
        ' they match as plain text. An empty search gives LIKE '%', which matches every non-null value.
        find = Trim(TextBoxSearch.Text).Replace("'", "''")
        find = EscapeLikeValue(find)
        ' A prefix match on any of three columns: searching ab gives short_name LIKE 'ab%' OR
        ' gl4_name LIKE 'ab%' OR gl4_code LIKE 'ab%'.
        myBindingSource.Filter = "short_name LIKE '" & find & "%' OR gl4_name LIKE '" & find & "%' OR gl4_code LIKE '" & find & "%'"
    End Sub

    ''' <summary>
    ''' Kept as a field, so the same dialog instance is shown each time an account is added.
    ''' </summary>
    Dim fSelectGL_All As New frmSelectGL_Account
    Private Sub UpdateGL()
        Dim cmd As New MySqlCommand
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If fSelectGL_All.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Uses the shared myConn, which must already be open for ExecuteNonQuery to
                ' succeed.
                cmd.Connection = myConn
                cmd.CommandText = "UPDATE gl4 SET withdrawal='1' WHERE idgl4=@idgl4"
                cmd.Parameters.AddWithValue("@idgl4", fSelectGL_All.Idgl4_return)
                cmd.ExecuteNonQuery()
                loaded = False
                ' The refill shows the newly flagged account and also drops any unsaved grid
                ' edits, because FillData clears the tables.
                FillData()
                loaded = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    Private Sub ToolStripButtonAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddAccount.Click
        Call UpdateGL()
    End Sub

    Private Sub ToolStripButtonRemoveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRemoveAccount.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If MsgBox("Are you sure to remove this account?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        ' Clears the flag on the selected row, and the Update writes every pending
                        ' change in the table, not just this row, before the refill.
                        .CurrentRow.Cells("withdrawal").Value = False
                        Me.Validate()
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                        loaded = False
                        FillData()
                        loaded = True
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim loaded As Boolean = False
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Set by CheckforChanges and read by FormClosing to decide whether to cancel the close.
    ''' </summary>
    Dim SaveFailed As Boolean = False

    Private Sub ButtonActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonActivate.Click
        Dim activate As Boolean = False
        ' When no valid licence is found, OK from the key dialog counts as activation. An existing
        ' licence goes straight to the success message.
        If Check_License_Key_WithdrawalHoldOut() = False Then
            Dim fKey As New frmLicensekeyWithdrawalHoldOut
            If fKey.ShowDialog = Windows.Forms.DialogResult.OK Then
                activate = True
            Else
                MsgBox("Invalid License Key.", MsgBoxStyle.Exclamation)
            End If
            fKey.Dispose()
        Else
            activate = True
        End If
        If activate Then
            LimitString = ""
            MsgBox("Successfully Activated. Thank you.", MsgBoxStyle.Information)
        End If
    End Sub

  
    Private Sub ButtonSetHoldOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetHoldOut.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If TextBoxHoldOutAmount.Text = "" Then Exit Sub
            ' CDbl accepts the grouped text that FormatNumber writes into the box.
            Dim HoldOutAmount As Double = CDbl(TextBoxHoldOutAmount.Text)
            If Check_License_Key_WithdrawalHoldOut() = False Then
                ' Without a licence, the amount is capped: for example, 1250 is stored as 200 and
                ' the user is told about the cap.
                If HoldOutAmount > 200.0 Then
                    HoldOutAmount = 200.0
                    MsgBox("Maximum amount is limited to 200.00" & vbNewLine & "Please activate to remove the limit.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
            ' Written to the current row and sent to the database at once, not left waiting for
            ' Save.
            DataGridViewAccount.CurrentRow.Cells("hold_out_amount").Value = HoldOutAmount
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim decimal_point As Boolean = False
    Private Sub TextBoxHoldOutAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxHoldOutAmount.KeyPress
        Try
            ' KeyPress fires before the character is inserted, so these checks see the text as it
            ' was before the key. Digits, backspace (8) and period (46) pass, and any other
            ' character is blanked.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""
            End If

            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxHoldOutAmount.Text, ".", CompareMethod.Text) Then
                    e.KeyChar = ""
                End If
                ' A period typed into text such as 12.00 is blanked as a second point, and the
                ' last two characters are selected so the next digits overwrite the decimals.
                If TextBoxHoldOutAmount.Text.Length > 2 Then
                    TextBoxHoldOutAmount.SelectionStart = TextBoxHoldOutAmount.Text.Length - 2
                    TextBoxHoldOutAmount.SelectionLength = 2
                End If
            End If
            Dim pos As Integer = InStr(TextBoxHoldOutAmount.Text, ".", CompareMethod.Text)
            Dim p As Integer = TextBoxHoldOutAmount.SelectionStart
            ' pos is 1-based and 0 when there is no period, while SelectionStart is 0-based. In
            ' 12.00, pos is 3, so a caret at 2 (before the period) clears the flag and a caret at
            ' 3 sets it. With no period, the flag is always set.
            If p < pos Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxHoldOutAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxHoldOutAmount.TextChanged
        Try
            If Len(TextBoxHoldOutAmount.Text) > 0 Then


                ' Reformats only while the caret is in the integer part. For example, typing 3
                ' before the period of 12.00 gives 123.00, and the caret goes back to position 6
                ' minus 3, which is 3, just before the point. Setting Text here fires TextChanged
                ' again, but the same value is written, so the text does not change further.
                If decimal_point = False Then
                    Dim decPlace As Integer = 2

                    Dim StrVal As String = FormatNumber(CDbl(TextBoxHoldOutAmount.Text), decPlace, TriState.True, TriState.True, TriState.UseDefault)
                    TextBoxHoldOutAmount.Text = StrVal
                    TextBoxHoldOutAmount.SelectionStart = TextBoxHoldOutAmount.Text.Length - (decPlace + 1)
                    TextBoxHoldOutAmount.SelectionLength = 0
                End If

            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxHoldOutAmount_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxHoldOutAmount.Validating
        If TextBoxHoldOutAmount.Text = "" Then
            ' An empty box cancels validation, so focus stays in the box until an amount is
            ' entered.
            e.Cancel = True
        End If
    End Sub

    Dim LimitString As String = " LIMIT 20"
End Class
