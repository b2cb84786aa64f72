' Sets up the forward-balance transaction form and handles its close, keyboard and load events.
' Each key press is sent to one of the form's routines: add a document, help, post, cancel, search
' or add a detail item. Some Ctrl key combinations repeat these actions. On load, the document
' date is fixed to the forward date and the user's add right is read.
Partial Public Class frmTranForwardBalance
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Runs on every close path, the Close button included, and does not cancel the closing
        ' itself.
        CheckforChanges()

    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Keys.Add and Keys.Divide are the numeric keypad plus and slash keys, so the main
        ' keyboard's plus and slash keys do nothing here.
        Select Case e.KeyCode
            Case Keys.Add
                AddNewDocument()
            Case Keys.F1
                F1Help()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            Case Keys.F12
                AddTrandetItem()
        End Select

        ' The modifiers must equal Control exactly, so Ctrl+Shift+Down adds nothing, while F12
        ' adds an item on its own.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddTrandetItem()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewDocument()
        End If
    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' MinDate is set before Value because a Value below MinDate would throw, and disabling the
        ' picker then keeps the date on the forward date.
        DateTimePickerDocDate.MinDate = GetForwardDate()
        DateTimePickerDocDate.Value = GetForwardDate()
        DateTimePickerDocDate.Enabled = False
        AddRight = GetAddRight(gsUserID, "TRANSACTION-FORWARD BALANCE")

    End Sub

End Class
