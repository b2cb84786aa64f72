' Declares the controls of a report window built around a ReportViewer: a date picker, five
' numbered project combo boxes and five numbered other-project combo boxes, each with its own
' clear button, and buttons for refresh, print, printing setup, signatories setup and close. The
' fields are declared WithEvents, so Handles clauses in this class can bind to their events. The
' close button's Click handler closes the form.
Partial Public Class frmReportFCSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the same assembly. Because the fields
    ''' are WithEvents, assigning a new control to one moves its Handles subscriptions to that
    ''' control.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintingSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonSignatoriesSetup As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls with the same number form a set: ComboBoxProject1 goes with ButtonClear1, and
    ''' ComboBoxOtherProject1 goes with ButtonOtherClear1, through to 5, so adding or renumbering
    ''' one control means updating its whole set.
    ''' </summary>
    Friend WithEvents ComboBoxProject1 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonClear1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonOtherClear1 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxOtherProject1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProject2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxOtherProject3 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonClear2 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear3 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear2 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxProject4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxOtherProject5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject5 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonClear4 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear4 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear5 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear5 As System.Windows.Forms.Button

    ''' <summary>
    ''' Close raises FormClosing, where the close can still be cancelled, and then FormClosed. A
    ''' form shown modelessly is disposed by Close, while a form shown with ShowDialog is only
    ''' hidden and stays for its caller to dispose.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
