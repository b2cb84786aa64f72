' Shows the notes of one loan. The caller sets the loan id through Loan_ID_pass before the form is
' shown; on Shown the form looks that loan up and puts its notes in the text box. On load it makes
' sure two billing variables exist. A shared adapter, dataset and binding source back the save
' prompt that runs on closing and the delete handler, and each of these writes back only table 0.
Imports System.Data.OleDb
Imports System.Data
Imports System.Drawing.Color

Public Class frmNotes

    ''' <summary>
    ''' Shared by Prompt, CheckforChanges and the delete handler, so all three act on the same rows
    ''' and the same current position.
    ''' </summary>
    Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter ' create your dataadapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    'passing informations
    Private Loan_ID As String

    'Get Add Right
    Private AddRight As Boolean = False
''' <summary>
''' Must be set before the form is shown, because BasicForm_Shown passes Loan_ID to Check_Loan_INFO;
''' the Object value is converted implicitly to String.
''' </summary>
WriteOnly Property Loan_ID_pass As Object
        Set(ByVal value As Object)
            Loan_ID = value
        End Set
    End Property

    'getting back information
    Private idloan As String
ReadOnly Property Idloan_return As Object
        Get
            Return idloan
        End Get
    End Property

    'printing font size 
    Private printing_font_size As String
WriteOnly Property printing_font_size_pass As Object
        Set(ByVal value As Object)
            printing_font_size = value

        End Set
    End Property

    Private Sub Prompt()
        Try
            ' Validate runs pending control validation and EndEdit commits the row being edited,
            ' so edits still in progress count toward HasChanges; answering No leaves the changes
            ' unsaved in the dataset.
            Me.Validate()
            Me.myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", vbYesNo + vbInformation, Me.Text) = vbYes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", vbInformation, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are sorted by message text with Like wildcards: "Column 'x' cannot be null"
            ' matches *Column* and gets the empty-column notice, a text containing Duplicate gets
            ' the duplicate notice, and anything else is shown as is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)

            Else
                MsgBox(ex.Message, )
            End If
        End Try
    End Sub


    Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim result As String = Nothing
        result = ModuleVariable.GetVariableValues("billing_middle_name")
        ' AndAlso calls SetVariableValues only when the read gave Nothing; in VB an empty string
        ' also equals Nothing, so a stored "" is likewise overwritten with "0".
        If result = Nothing AndAlso Not ModuleVariable.SetVariableValues("billing_middle_name", "0") Then
            MsgBox("Saving variable save failed.")
        End If

        result = Nothing
        result = ModuleVariable.GetVariableValues("billing_last_name")
        If result = Nothing AndAlso Not ModuleVariable.SetVariableValues("billing_last_name", "0") Then
            MsgBox("Saving variable save failed.")
        End If


    End Sub

    Private Sub frmImportAmortization_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub


    ''' <summary>
    ''' The handler never sets e.Cancel, so the form closes whatever the answer or a save error.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Form Closing. Check for changes
        CheckforChanges()
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If e.KeyCode = Keys.Down Then
                End If


            Case Keys.Tab

        End Select

        If e.KeyCode = Keys.Divide Then
        End If

        If e.KeyCode = Keys.Down Then
            If e.Modifiers = Keys.Control Then

            End If


        End If
        If e.KeyCode = Keys.S Then
            If e.Modifiers = Keys.Control Then


            End If

        End If

        If e.KeyCode = Keys.N Then
            If e.Modifiers = Keys.Control Then

            End If

        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub


    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            ' DoEvents lets the form finish painting before the lookup runs.
            Application.DoEvents()

            Dim objLoanINFO As New LOAN_INFO

            ' The LOAN_INFO made on the line above is replaced by the looked-up object, and any
            ' exception here shows ErrorMessage(ex) and leaves the text box unchanged.
            objLoanINFO = Check_Loan_INFO(Loan_ID)

            Me.TextBoxLoanNotes.Text = objLoanINFO.loan_notes


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. Non-admins return
    ''' without a message, and DefaultButton2 makes No the default answer.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            'Check if current user is admin
            If Not gbAdminStatus Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                ' RemoveCurrent marks the row deleted, and Update then sends that deletion to the
                ' database; a failure shows only the raw message.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", vbInformation, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub CheckforChanges()
        Try
            ' Does the same steps as Prompt, and FormClosing uses this one.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", vbYesNo + vbInformation, Me.Text) = vbYes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", vbInformation, Me.Text)
                End If
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)

            Else
                MsgBox(ex.Message, )

            End If
        End Try
    End Sub

    Private Sub TextBoxNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Lets through digits, backspace (8) and period (46); any other key is set to Chr(0) so
        ' the control ignores it. For example, "a" (97) is not a number and not 8 or 46, so it is
        ' dropped. Char.IsNumber also accepts other Unicode numerals.
        If (Not Char.IsNumber(e.KeyChar) And (Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46)) Then
            e.KeyChar = Chr(0)
        End If
        If (Asc(e.KeyChar) = 46) Then

        End If

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Down
                ' True when the current row is the last one: with 5 rows, Count 5 equals Position
                ' 4 plus 1.
                If Me.myBindingSource.Count = Me.myBindingSource.Position + 1 Then


                End If
        End Select

    End Sub

End Class
