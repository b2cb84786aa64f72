' Handles the withdrawal hold-out form's closing, loading and keyboard shortcuts. Most shortcuts
' call helper routines or use PerformClick on existing buttons, so a key runs the same code as its
' button. Every close path goes through FormClosing, which calls CheckforChanges.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranWithdrawalHoldOut
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' This runs on any close, including btnClose, so CheckforChanges is called however the form is
    ''' closed.
    ''' </summary>
    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode


            ' Only KeyCode is matched in this Select, so these cases fire with or without modifier
            ' keys. If the starting number is blank, StartingNumber runs before AddNewDocument.
            Case Keys.Add

                'Startin doc num
                If TextBoxStartingNumber.Text = vbNullString Then
                    Call StartingNumber()
                    Call AddNewDocument()
                Else
                    Call AddNewDocument()
                End If
            Case Keys.F1
                Call F1Help()

            Case Keys.F5
                Call PostTran()

            Case Keys.F6
                Call CancelTran()

            Case Keys.F8
                ButtonPrintDocCustom.PerformClick()
            Case Keys.Divide
                ButtonSearch.PerformClick()


            ' Tab swaps focus between the grid and btnAddExp. The key is suppressed even when
            ' neither has focus, so Tab never does its normal focus move here.
            Case Keys.Tab
                If dgvTranDet.Focused Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused Then
                    dgvTranDet.Focus()
                End If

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

        ' The Ctrl combinations are tested after the Select because none of these keys has a case
        ' there.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            Call AddTrandetItem()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If

        ' Ctrl+N follows the same path as Keys.Add.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            If TextBoxStartingNumber.Text = vbNullString Then
                Call StartingNumber()
                Call AddNewDocument()
            Else
                Call AddNewDocument()
            End If
        End If

        If e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control Then
            ToolStripButtonViewSignature.PerformClick()
        End If

    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Transparent text keeps the document ID in the box but hides it from view.
        TextBoxDocNumID.ForeColor = Color.Transparent
        AddRight = GetAddRight(gsUserID, "TRANSACTION-SAVINGS WITHDRAWAL")

    End Sub

End Class
