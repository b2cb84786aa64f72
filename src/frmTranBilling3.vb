' Windows Forms designer declarations for a form: it disposes the designer's component container
' and declares the form's controls, namely combo boxes for payment mode and group area each paired
' with a checkbox, a directory path text box with a browse button and folder and file dialogs, a
' grid text column, and one string field.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True; when called from finalization,
            ' managed objects are left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes the base form dispose even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents ComboBoxModePayment As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAllMode As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxGroup_Area As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAllGroup As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxDirectoryPath As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowsePath As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog



    'Journal

    'Doc number



    Dim StartingNumber_iddoc_num As String

End Class
