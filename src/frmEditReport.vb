''' <summary>
''' Edit Report: paper size and margins of a report definition (.rdlc, e.g. the custom printing
''' reports in C:\CUSTOM_PRINTING), changed through ReportEditor and saved back to the file.
''' </summary>
Public Class frmEditReport

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmEditReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' No paper is preselected, so Save insists on a choice.
        ComboBoxPaper.SelectedIndex = -1
        LabelPageSize.Text = ""
        ' Save stays disabled until OpenReport has parsed a file.
        ButtonSave.Enabled = False
    End Sub

    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OpenReport(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Shows the page size of the report definition in report_file.
    ''' </summary>
    Public Sub OpenReport(ByVal report_file As String)
        Try
            ' Parsing happens before the path and label are set, so a file that fails to load
            ' leaves the previous report shown.
            Dim editor As New ReportEditor(System.IO.File.ReadAllText(report_file))
            TextBoxReportFile.Text = report_file
            LabelPageSize.Text = editor.PageWidthCM.ToString("0.##") & " x " & editor.PageHeightCM.ToString("0.##") & " cm"
            ButtonSave.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        If TextBoxReportFile.Text = "" Then Exit Sub
        If ComboBoxPaper.SelectedIndex < 0 Then
            MsgBox("Select the paper.", MsgBoxStyle.Exclamation, Me.Text)
            ComboBoxPaper.Focus()
            Exit Sub
        End If
        Try
            ' The file is read again at save time, so the changes apply to its current contents.
            Dim editor As New ReportEditor(System.IO.File.ReadAllText(TextBoxReportFile.Text))
            ' The combo index is cast to PAPER_TYPE, so the combo items must be in the enum's
            ' order: index 0 is the enum's first member.
            editor.SetPaper(CType(ComboBoxPaper.SelectedIndex, ReportEditor.PAPER_TYPE))
            editor.SetTopMargin(CSng(NumericUpDownTop.Value))
            editor.SetBottomMargin(CSng(NumericUpDownBottom.Value))
            editor.SetLeftMargin(CSng(NumericUpDownLeft.Value))
            editor.SetRightMargin(CSng(NumericUpDownRight.Value))
            editor.XMLReport.Save(TextBoxReportFile.Text)
            ' Recomputed from the edited definition, so the label shows the size after SetPaper.
            LabelPageSize.Text = editor.PageWidthCM.ToString("0.##") & " x " & editor.PageHeightCM.ToString("0.##") & " cm"
            MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

End Class
