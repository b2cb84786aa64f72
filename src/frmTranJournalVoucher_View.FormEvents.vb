' Handles the events of a journal voucher view form. The caller first sets the document number ID
' through the write-only property. Load reads the user's add right. Shown then looks up the
' document type, builds the data adapters, fills and refreshes the data, and binds the controls to
' the tran, explanation and document-number binding sources. Keystrokes map to commands such as
' add, post, cancel, print, search and save, and closing always checks for changes first.
Imports MySql.Data.MySqlClient
Imports PririBex.ModuleCommands

Partial Public Class frmTranJournalVoucher_View
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set this before the form is shown, because Shown copies iddoc_num into TextBoxDocNumID only
    ''' after the bindings are added.
    ''' </summary>
    WriteOnly Property iddoc_num_pass()
        Set(ByVal value)
            iddoc_num = value
        End Set
    End Property
    
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether it comes from btnClose or from the window itself.
        CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Add
                ' StartingNumber runs only when the starting-number box is empty; in both branches
                ' AddNewDocument follows.
                If TextBoxStartingNumber.Text = Nothing Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument()
                End If

            Case System.Windows.Forms.Keys.F1
                F1Help()            'Help
            Case System.Windows.Forms.Keys.F5
                PostTran()          'Post
            Case System.Windows.Forms.Keys.F6
                CancelTran()        'Cancel
            Case System.Windows.Forms.Keys.F8
                ButtonPrintDoc.PerformClick() 'Print
            Case System.Windows.Forms.Keys.F9
                UpdateLoanNewRelease() 'Updates Loans New Release

            Case System.Windows.Forms.Keys.Divide
                ButtonSearch.PerformClick() 'Search
            ' Tab swaps focus between the grid and the explanation button. SuppressKeyPress is set
            ' for every Tab, even when neither control has focus.
            Case System.Windows.Forms.Keys.Tab
                If dgvTranDet.Focused = True Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused = True Then
                    dgvTranDet.Focus()
                End If
                e.SuppressKeyPress = True
        End Select

        ' Ctrl+N calls AddNewDocument directly, without the starting-number check that the Add key
        ' makes. The equality test on Modifiers means Ctrl+Shift+N does not match.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewDocument()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
    End Sub


    Private Sub frmTranCashCollection_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The transparent fore color hides the bound ID while the box still serves as a binding
        ' target.
        TextBoxDocNumID.ForeColor = Color.Transparent
        ' The add right is read at Load, so it is already set before Shown runs.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-JOURNAL VOUCHER") 'User Rights
    End Sub


    Private Sub frmTranCashCollection_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets pending paint messages run before the database setup below.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")

            'Tran------------------------------------------------------------------------
            myAdapterTran = CreateAdapterCommands_Tran()
            'Tran Detail------------------------------------------------------------------------
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            'Explanation------------------------------------------------------------------------
            myAdapterExp = CreateAdapterCommands_Explanation()
            'Users------------------------------------------------------------------------
            myAdapterUsers = CreateAdapterCommands_Users()
            'Doc_Num_Used------------------------------------------------------------------------
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()
            ' The adapters must exist before any fill. The document-number data is filled before
            ' RefreshData and before TextBoxDocNumID is bound to myBindingSourceDocNumUsed.
            FillData_DocNumUsed()

            RefreshData()

            'MASTERFILE DATA BINDINGS
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            'Tran
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            'Explanations------------------------------------------------------------------------
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            ' Runs only after every control binding has been added.
            UpdateReadOnlyStatus()
            TextBoxDocNumID.Text = iddoc_num
            dgvTranDet.Focus()

        Catch ex As Exception
            ' Any failure in the setup shows only its message, and the Finally block resets the
            ' cursor either way.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class 'frmTranJournalVoucher_View
