' Designer half of a Windows Forms form that declares its filter controls (payment mode and
' group/area combo boxes, each beside a checkbox) plus a directory text box with a browse button
' and folder and file dialogs, and disposes the designer's component container when the form is
' released.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not during finalization, and
            ' are skipped if none were ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally lets the base form release its own resources even if
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboBoxModePayment As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAllMode As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxGroup_Area As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAllGroup As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxDirectoryPath As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowsePath As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ' Variables for database

    'Summary

    ' transaction

    'explanation

    'users

    'Document Number

    Dim StartingNumber_iddoc_num As String

End Class
