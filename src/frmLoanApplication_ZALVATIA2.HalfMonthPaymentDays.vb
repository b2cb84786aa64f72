' Part of the loan application form: this section handles the help window, the two half-month
' payment-day boxes, refreshing the loan, and deleting post-dated check rows from the grid. Each
' payment-day box is filtered as keys are typed, then range-checked when it loses focus. Check
' rows are removed through the binding source and then written back by the adapter, so the grid,
' its dataset table and the database change together. The multi-select checkbox sets the grid's
' selection mode, and the delete routine reads that mode's selected rows.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_ZALVATIA2
    Inherits System.Windows.Forms.Form

#Region "DATAGRID PDC"
#End Region

    ''' <summary>
    ''' Opens the loan application manual page as an MDI child, or brings it to the front if it is
    ''' already open.
    ''' </summary>
    Private Sub F1Help()
        Try
            Dim child As frmHelp
            For Each ChildForm As Form In MDIParent1.MdiChildren
                If ChildForm.Text = "Help - Loan Application" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            child = New frmHelp
            child.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Loan Application.html"
            child.Text = "Help - Loan Application"
            child.MdiParent = MDIParent1
            child.Show()
            child.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBox1stHalf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1stHalf.KeyPress
        ' Only digits and backspace are let through.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> Keys.Back Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBox1stHalf.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If

        ' Reformats the text as it stands before the typed key is added, as a whole number with
        ' digit grouping and no decimals.
        If TextBox1stHalf.Text <> "" Then
            TextBox1stHalf.Text = FormatNumber(CDbl(TextBox1stHalf.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    Private Sub TextBox1stHalf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1stHalf.Validating
        If TextBox1stHalf.Text Is Nothing OrElse Not IsNumeric(TextBox1stHalf.Text) Then
            ' Cancelling keeps focus in the box until it holds a number.
            e.Cancel = True
            Exit Sub
        End If

        Dim paymentDay As Double = 0
        paymentDay = CDbl(TextBox1stHalf.Text)
        ' The first payment day must be from 1 to 28, the highest day present in every month; for
        ' example, 29 is rejected here.
        If Not (paymentDay >= 1 And paymentDay <= 28) Then e.Cancel = True

    End Sub

    Private Sub TextBox2ndHalf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2ndHalf.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> Keys.Back Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBox2ndHalf.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If

        If TextBox2ndHalf.Text <> "" Then
            TextBox2ndHalf.Text = FormatNumber(CDbl(TextBox2ndHalf.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    Private Sub TextBox2ndHalf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox2ndHalf.Validating
        If TextBox2ndHalf.Text Is Nothing OrElse Not IsNumeric(TextBox2ndHalf.Text) Then
            e.Cancel = True
            Exit Sub
        End If

        Dim paymentDay As Double = 0
        paymentDay = CDbl(TextBox2ndHalf.Text)
        ' The second payment day allows up to 31, so 29 or 31 pass here but would be refused in
        ' the first box.
        If Not (paymentDay >= 1 And paymentDay <= 31) Then e.Cancel = True
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click

        ' A Loan_ID of 0 means no loan is loaded, so there is nothing to refresh.
        If Loan_ID = 0 Then Exit Sub
        RefreshLoan()
        MsgBox("Refresh successful.", MsgBoxStyle.Information)

    End Sub

    Private Sub ButtonCreditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreditAccount.Click
        Add_CreditAccount_NetProceed()
    End Sub

    Private Sub ButtonDeleteItemCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItemCheck.Click
        DeleteItemCheck()
    End Sub

    Private Sub DeleteItemCheck()
        Try
            ' Only administrators or users with the add right may delete, and rows of a posted
            ' loan are left untouched.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetPDC.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item(s)?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' Lets the wait cursor paint before the deletion work starts.
                Application.DoEvents()
                If Me.CheckBoxDeleteMultiSelect.Checked Then
                    If Me.DataGridViewPDC.SelectedRows.Count > 0 Then
                        ' Each selected row is made current by index and then removed, and the
                        ' adapter saves all the removals in a single Update.
                        For Each row As DataGridViewRow In DataGridViewPDC.SelectedRows
                            myBindingSourcePDC.Position = row.Index
                            myBindingSourcePDC.RemoveCurrent()
                        Next
                        myBindingSourcePDC.EndEdit()
                        myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    End If
                Else
                    ' With multi-select off, only the binding source's current row is removed and
                    ' saved.
                    myBindingSourcePDC.RemoveCurrent()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CheckBoxDeleteMultiSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxDeleteMultiSelect.CheckedChanged
        ' Full-row selection is needed for the multi-select delete, which reads SelectedRows, a
        ' list that is filled only when whole rows are selected.
        If CheckBoxDeleteMultiSelect.Checked = True Then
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
