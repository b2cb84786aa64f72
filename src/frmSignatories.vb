''' <summary>
''' Signatories of a report (set document_pass before showing): five heading/name/position slots,
''' kept per project in the signatories table through ModulePrintingSetup.
''' </summary>
Public Class frmSignatories
    ''' <summary>
    ''' This is both the title suffix and the key for loading and saving, so it must be set before
    ''' the form is shown.
    ''' </summary>
    Private signatories_document As String

    Public WriteOnly Property document_pass() As String
        Set(ByVal value As String)
            signatories_document = value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSignatories_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        LabelTitle.Text = "Signatories - " & signatories_document
        Dim data As SIGNATORIES_SETUP_DATA = GetSignatoriesValues(signatories_document)
        ' Each slot's heading, name and position go into the numbered text boxes. The save below
        ' passes them back in heading, name, position order, slots 1 to 5.
        TextBoxHeading1.Text = data.signature_head1
        TextBoxHeading2.Text = data.signature_head2
        TextBoxHeading3.Text = data.signature_head3
        TextBoxHeading4.Text = data.signature_head4
        TextBoxHeading5.Text = data.signature_head5
        TextBoxName1.Text = data.signature_name1
        TextBoxName2.Text = data.signature_name2
        TextBoxName3.Text = data.signature_name3
        TextBoxName4.Text = data.signature_name4
        TextBoxName5.Text = data.signature_name5
        TextBoxPosition1.Text = data.signature_position1
        TextBoxPosition2.Text = data.signature_position2
        TextBoxPosition3.Text = data.signature_position3
        TextBoxPosition4.Text = data.signature_position4
        TextBoxPosition5.Text = data.signature_position5
        TextBoxHeading1.Focus()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' DialogResult is set to OK only when the save returns True. Otherwise the form stays open
        ' with the edits intact, so the user can try again.
        If SetSignatoriesValues(signatories_document, _
            TextBoxHeading1.Text, TextBoxHeading2.Text, TextBoxHeading3.Text, TextBoxHeading4.Text, TextBoxHeading5.Text, _
            TextBoxName1.Text, TextBoxName2.Text, TextBoxName3.Text, TextBoxName4.Text, TextBoxName5.Text, _
            TextBoxPosition1.Text, TextBoxPosition2.Text, TextBoxPosition3.Text, TextBoxPosition4.Text, TextBoxPosition5.Text) Then
            MsgBox("Signatories saved.", MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
