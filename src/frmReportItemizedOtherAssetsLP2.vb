' Holds the controls of a report window: a report viewer, a date picker, three table layout
' panels, five Project and five OtherProject combo boxes with ten matching clear buttons, and
' buttons named for refresh, print, printing setup, signatories setup, activation and close. Every
' field is declared WithEvents, so methods can bind to its events with a Handles clause, as the
' close handler does.
Partial Public Class frmReportItemizedOtherAssetsLP2
    Inherits System.Windows.Forms.Form

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' The viewer type comes from the Microsoft.Reporting.WinForms library, so that assembly must
    ''' be referenced for this class to compile.
    ''' </summary>
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintingSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonSignatoriesSetup As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' The combo boxes are numbered one to five in each of two series, Project and OtherProject,
    ''' and each series has clear buttons with the same numbers.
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
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxOtherProject4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxOtherProject5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxProject5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ButtonOtherClear4 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear5 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear4 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear5 As System.Windows.Forms.Button
    Friend WithEvents ButtonActivate As System.Windows.Forms.Button

    ''' <summary>
    ''' The Handles clause ties this method to the close button's Click event through the WithEvents
    ''' field. Close raises FormClosing, where a handler can cancel it. A form shown modelessly is
    ''' disposed once it closes. A form shown with ShowDialog is only hidden, so its caller must
    ''' dispose it.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
