' Runs the lifecycle and keyboard shortcuts of a transaction document form. The caller sets the
' document id through iddoc_num_pass before showing the form. Load reads the user's add right.
' Shown creates the adapters, fills the used document numbers, refreshes data, binds the controls
' and restores the passed id. Every close runs CheckforChanges, and KeyDown sends keys to the
' class's add, post, cancel, print, save and help routines.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmTranZALVATIA_View
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write-only and stored as a string; it must be set before Shown, which copies iddoc_num into
    ''' TextBoxDocNumID.
    ''' </summary>
    Public WriteOnly Property iddoc_num_pass() As Object
        Set(ByVal value As Object)
            iddoc_num = CStr(value)
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, whether from btnClose or the window's close box.
        CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' When the starting number box is empty, StartingNumber runs before
                ' AddNewDocument; otherwise only AddNewDocument runs.
                If TextBoxStartingNumber.Text = Nothing Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument()
                End If
            Case Keys.F1 : F1Help()
            Case Keys.F5 : PostTran()
            Case Keys.F6 : CancelTran()
            Case Keys.F8 : ButtonPrintDoc.PerformClick()
            Case Keys.F9 : UpdateLoanNewRelease()
            ' Divide is caught but has no action.
            Case Keys.Divide
            Case Keys.Tab
                If dgvTranDet.Focused = True Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused = True Then
                    dgvTranDet.Focus()
                End If
                ' Suppressed for every Tab press, so Tab only toggles between the grid and
                ' btnAddExp and never follows the normal tab order.
                e.SuppressKeyPress = True
        End Select

        ' Modifiers must equal Control exactly, so Ctrl+Shift+N does not match.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewDocument()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Transparent text keeps the bound id from being visible.
        TextBoxDocNumID.ForeColor = Color.Transparent

        AddRight = GetAddRight(gsUserID, "TRANSACTION-JOURNAL VOUCHER")
    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets pending paint messages run before the data loading starts.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("DM/CM")

            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()
            FillData_DocNumUsed()

            RefreshData()

            'Bindings
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")

            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")

            UpdateReadOnlyStatus()

            ' Runs after the bindings are added, so the passed id replaces whatever text the
            ' binding first showed.
            TextBoxDocNumID.Text = iddoc_num
            dgvTranDet.Focus()

        Catch ex As Exception
            ' Any failure shows only its message and leaves the rest of the setup undone; Finally
            ' still resets the cursor.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
