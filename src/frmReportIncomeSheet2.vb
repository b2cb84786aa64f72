' Declares the controls of a report window: a date picker, a percentage spinner, five pairs of
' project and other-project drop-downs, each with its own clear button, a report viewer, and
' buttons for refresh, print and setup. Each field is declared WithEvents so that methods with a
' Handles clause are bound to it. The only event handled here is the close button's click, which
' closes the form.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportIncomeSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles
    ''' bindings to the new instance and drops them from the old one.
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
    ''' The project and other-project combo boxes are numbered 1 to 5 but declared out of order, so
    ''' pair each box with the Clear or OtherClear button that has the same digit, not by position.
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
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown returns its Value as a Decimal, kept within the control's Minimum and
    ''' Maximum.
    ''' </summary>
    Friend WithEvents NumericUpDownGRFPercent As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' On a form opened with Show, Close disposes it, so its controls cannot be used afterwards. On
    ''' a modal form, Close hides it and sets DialogResult to Cancel if no result was set.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
