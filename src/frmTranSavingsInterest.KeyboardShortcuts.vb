' Maps keys pressed on the form to its transaction actions and buttons, and checks for changes
' whenever the form closes. The KeyDown handler covers function keys, the keypad plus and divide
' keys, Tab, and Ctrl+S / Ctrl+T.
Partial Public Class frmTranSavingsInterest
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including the one started by btnClose.
        CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'KEY FUNCTIONS
        Select Case e.KeyCode
            ' Keypad plus. When the starting number box is empty, StartingNumber runs first so
            ' that a number is set before the first document is added.
            Case Keys.Add
                'START 1ST TRANSACTION
                If TextBoxStartingNumber.Text = vbNullString Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument()
                End If
            Case Keys.F1
                F1Help()
            Case Keys.F3
                Item_Explanation()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.F8
                ButtonPrintDocCustom.PerformClick()
            Case Keys.F9
                UpdateLoanNewRelease()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            Case Keys.Tab
                If dgvTranDet.Focused Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused Then
                    dgvTranDet.Focus()
                End If

                ' Suppressing the key stops the normal Tab move, so Tab only switches between the
                ' grid and btnAddExp and does nothing from any other control.
                e.SuppressKeyPress = True
            Case Keys.F11
                DateTimePickerDocDate.Focus()
            Case Keys.F12
                AddTrandetItem()
                dgvTranDet.Focus()
            Case Keys.F2
                ButtonStartingNumber.PerformClick()
            Case Keys.F7
                ButtonSetDate.PerformClick()
        End Select

        ' Modifiers must be exactly Control, so Ctrl+Shift+S does not save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If

        If e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            dgvTranDet.Focus()
        End If

    End Sub
End Class
