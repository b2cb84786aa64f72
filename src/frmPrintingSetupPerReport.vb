''' <summary>
''' Font and font size of one report (set document_type_pass and description_pass before
''' showing), kept in printerset through ModulePrintingSetup; the report reads them back with
''' GetPrintingValues.
''' </summary>
Public Class frmPrintingSetupPerReport
    Private print_doc_type As String
    Private print_description As String

    Public WriteOnly Property document_type_pass() As String
        Set(ByVal value As String)
            print_doc_type = value
        End Set
    End Property
    Public WriteOnly Property description_pass() As String
        Set(ByVal value As String)
            print_description = value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPrintingSetupPerReport_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each ShowDialog of the same instance lists the data again, with what the caller passed.
        If Not Me.Visible Then Exit Sub
        LabelTitle.Text = "Printing Setup - " & print_description
        Dim data As PRINTING_SETUP_DATA = GetPrintingValues(print_doc_type, print_description)
        ComboBoxFont.Text = data.font_name
        ComboBoxFontSize.Text = data.font_size
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If Trim(ComboBoxFont.Text) = "" Or Trim(ComboBoxFontSize.Text) = "" Then
            MsgBox("Choose the font and the font size.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If SetPrintingValues(print_doc_type, print_description, ComboBoxFont.Text, ComboBoxFontSize.Text) Then
            MsgBox("Printing setup saved.", MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
