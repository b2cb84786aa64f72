' Code-behind for the loan restructure form that handles entry of two semi-monthly pay days, a
' loan refresh, crediting net proceeds, and deletion of rows from the grid bound through
' myBindingSourcePDC. The pay-day boxes filter keystrokes on KeyPress and then enforce a numeric
' day range on Validating, which keeps focus in the box until the value fits. Deletion depends on
' CheckBoxDeleteMultiSelect, whose handler sets the grid's selection mode to match.
Option Compare Text

Imports MySql.Data.MySqlClient
Imports System.Data.Sql
Imports System.Math


Partial Public Class frmLoanApplication_Restructure2
    Inherits System.Windows.Forms.Form

    Private Sub TextBox1stHalf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1stHalf.KeyPress
        ' Only digits and backspace (character code 8) get through; any other key is swallowed by
        ' setting KeyChar to ChrW(0).
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 Then
            e.KeyChar = ChrW(0)
        End If
        ' A period (code 46) is rejected when the text already contains one; the nonzero InStr
        ' position counts as True.
        If Asc(e.KeyChar) = 46 AndAlso InStr(TextBox1stHalf.Text, ".") Then
            e.KeyChar = ChrW(0)
        End If

        If Not TextBox1stHalf.Text = "" Then
            ' The existing text is rewritten as a whole number with digit grouping before the
            ' pressed key is inserted.
            TextBox1stHalf.Text = FormatNumber(CDbl(TextBox1stHalf.Text), 0, TriState.True, TriState.True)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus here until the box holds a whole number from 1 to 28, a day that
    ''' exists in every month.
    ''' </summary>
    Private Sub TextBox1stHalf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1stHalf.Validating
        If TextBox1stHalf.Text Is Nothing OrElse TextBox1stHalf.Text = "" Then
            e.Cancel = True
            Exit Sub
        End If

        Dim currA As Integer = 0
        Try
            ' CInt throws on text that is not numeric or is too large. Only those two exception
            ' types cancel; others propagate. For example, "abc" raises InvalidCastException and
            ' is rejected.
            currA = CInt(TextBox1stHalf.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            e.Cancel = True
            Exit Sub
        End Try

        If Not (currA >= 1 And currA <= 28) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBox2ndHalf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2ndHalf.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 Then
            e.KeyChar = ChrW(0)
        End If
        If Asc(e.KeyChar) = 46 AndAlso InStr(TextBox2ndHalf.Text, ".") Then
            e.KeyChar = ChrW(0)
        End If

        If Not TextBox2ndHalf.Text = "" Then
            TextBox2ndHalf.Text = FormatNumber(CDbl(TextBox2ndHalf.Text), 0, TriState.True, TriState.True)
        End If
    End Sub

    ''' <summary>
    ''' Same checks as the first-half box, but the upper bound is 31, so the second pay day can be
    ''' any calendar day.
    ''' </summary>
    Private Sub TextBox2ndHalf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox2ndHalf.Validating
        If TextBox2ndHalf.Text Is Nothing OrElse TextBox2ndHalf.Text = "" Then
            e.Cancel = True
            Exit Sub
        End If

        Dim currA As Integer = 0
        Try
            currA = CInt(TextBox2ndHalf.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            e.Cancel = True
            Exit Sub
        End Try

        If Not (currA >= 1 And currA <= 31) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ' Nothing is reloaded when no loan is open.
        If Loan_ID = 0 Then Exit Sub

        RefreshLoan()

        MsgBox("Refresh successful.", MsgBoxStyle.Information)
    End Sub

    Private Sub ButtonCreditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreditAccount.Click
        Add_CreditAccount_NetProceed()
    End Sub

    Private Sub ButtonDeleteItemCheck_Click(sender As Object, e As EventArgs) Handles ButtonDeleteItemCheck.Click
        DeleteItemCheck()
    End Sub

    ''' <summary>
    ''' The user needs admin status or the add right, and the loan must be unposted with at least
    ''' one row. The confirmation defaults to No. Rows are removed through the binding source and
    ''' then written to the database by the adapter's Update.
    ''' </summary>
    Private Sub DeleteItemCheck()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked Then Exit Sub

            If myDataSetPDC.Tables(0).Rows.Count = 0 Then Exit Sub

            If (MsgBox("Do you want to DELETE this item(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text)) = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If

            ' DoEvents lets the wait cursor paint before the work starts; Finally restores it even
            ' on early exit or error.
            Me.Cursor = Cursors.WaitCursor()
            Application.DoEvents()

            If CheckBoxDeleteMultiSelect.Checked Then
                If DataGridViewPDC.SelectedRows.Count = 0 Then Exit Sub

                ' Each selected row is made current by its index, then removed.
                For Each row As DataGridViewRow In DataGridViewPDC.SelectedRows
                    myBindingSourcePDC.Position = row.Index
                    myBindingSourcePDC.RemoveCurrent()
                Next
                ' EndEdit commits pending edits so that Update sends the deletions along with
                ' them.
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
            Else
                myBindingSourcePDC.RemoveCurrent()
                myBindingSourcePDC.EndEdit()
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CheckBoxDeleteMultiSelect_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDeleteMultiSelect.CheckedChanged
        ' Full-row selection lets the user pick whole rows for a multi-row delete; cell selection
        ' otherwise leaves a single current row to delete.
        If CheckBoxDeleteMultiSelect.Checked Then
            With DataGridViewPDC
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
        Else
            With DataGridViewPDC
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End With
        End If
    End Sub

End Class
