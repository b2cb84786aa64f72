' Declares the controls of a Windows Forms form and its disposal logic. Each control is a Friend
' WithEvents field: buttons, line-number text boxes, labels, table layout panels, two tab pages
' and three data grids with their text columns. The form is released through Dispose, which frees
' the component container on an explicit call and then always hands off to the base form.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientVerificationDALRENO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when this is reached from the finalizer. Other managed objects
            ' may already be finalized by then, so the container is only disposed on an explicit
            ' Dispose call. components stays Nothing when the form holds no non-visual components,
            ' hence the check.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container also disposes every component that was added to it, so
                ' those components need no separate cleanup.
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form always frees its window handle and child
            ' controls, even when disposing the component container throws. Moving it into the Try
            ' would leave the window undisposed on that path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of the class handle this control's events through a Handles
    ''' clause. Assigning a new instance to the field detaches those handlers from the old control
    ''' and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' Friend makes this text box reachable from any code in the same assembly, so renaming or
    ''' retyping it can break callers outside this form.
    ''' </summary>
    Friend WithEvents TextBoxLineNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintingSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintName As System.Windows.Forms.Button
    ''' <summary>
    ''' Layout panels only arrange child controls; the numbering in names such as TableLayoutPanel3
    ''' carries no meaning for the code.
    ''' </summary>
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonRefreshLoan As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintLoan As System.Windows.Forms.Button
    Friend WithEvents TextBoxLineNumberLoans As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage holds its own controls, so a control on this page is shown only while this tab is
    ''' selected.
    ''' </summary>
    Friend WithEvents TabPageLoanHistory As System.Windows.Forms.TabPage
    Friend WithEvents ButtonStatement As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The form declares two grids here, one for history rows and one for detail rows, and each
    ''' binds or fills its own columns.
    ''' </summary>
    Friend WithEvents DataGridViewLoanHistory As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewLoanHistoryDetail As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBoxClientCodeHead As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxClientNameHead As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPageSavingsTime As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintPassbookSavings As System.Windows.Forms.Button
    Friend WithEvents TextBoxLineNumberSavings As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Grid columns are fields as well, so code can reach a column directly without looking it up
    ''' by index or by name string.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Columns keep their own field names, such as doc_date and capcon, which are separate from any
    ''' header text or data property a column may display.
    ''' </summary>
    Friend WithEvents doc_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents capcon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents withdrawal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_capcon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This grid declares its own column fields, listed in the lines that follow.
    ''' </summary>
    Friend WithEvents DataGridViewSavingsTime As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so withdrawal and Withdrawal would clash.
    ''' That is why this grid's similar columns carry suffixed names such as doc_date1, Withdrawal1
    ''' and withdrawal2.
    ''' </summary>
    Friend WithEvents doc_date1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Savings As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Withdrawal1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_savings As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Time_Dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents withdrawal2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Label17 and Label18 are separate Friend fields, so each can be read or changed from code
    ''' independently.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

    'Loans

    Dim Client_ID As Integer

    'Privacy Account Savings
End Class
