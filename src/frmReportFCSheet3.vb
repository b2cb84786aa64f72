' Declares the controls of a Windows Forms window that hosts a Microsoft ReportViewer, together
' with a date picker, layout panels, labels and several buttons. It also holds five numbered
' ComboBoxProject and five numbered ComboBoxOtherProject drop-downs, each matched by number to a
' ButtonClear or ButtonOtherClear button. Every control field is declared WithEvents, so handlers
' bind through Handles clauses rather than AddHandler calls. The only behaviour written here is
' that btnClose shuts the window.
Partial Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A WithEvents field wires its Handles methods to whatever control the field holds, so
    ''' assigning a new control to it moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button

    ''' <summary>
    ''' Close raises FormClosing first, so a handler there can cancel it; a form shown with
    ''' ShowDialog is hidden rather than disposed by this call.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' Being a Friend WithEvents field, this viewer is reachable from other code in the same
    ''' assembly and can have its events bound with Handles clauses.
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
    ''' The project drop-downs are numbered one to five, and each number pairs with a clear button
    ''' of the same number.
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
End Class
