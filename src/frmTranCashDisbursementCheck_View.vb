' Holds part of a Windows form that shows check records in grid columns (bank, number, date,
' amount, maker, payee, deposit, clearing and cancellation fields, plus id columns), with a
' separator panel and a toolbar button. The Dispose override releases the designer's component
' container before the base form tears itself down. Four private fields keep document-number,
' client and loan values as form-level state.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranCashDisbursementCheck_View
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components is Nothing when no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base form releases its handle and child controls after the
            ' container.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these columns' events through Handles clauses.
    ''' </summary>
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PanelSeparationLine As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButtonRemoveRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents maker As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deposited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_deposited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_cleared As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck_out As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank_our As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cleared As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cancelled As System.Windows.Forms.DataGridViewTextBoxColumn


    ''' <summary>
    ''' A class-level Dim is Private, so this and the fields below are reachable only inside the
    ''' form and start as Nothing.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String

    Dim Client_INFO As ModuleStructures.CLIENT_INFO

    ''' <summary>
    ''' Document and loan numbers are kept as text, not numbers.
    ''' </summary>
    Dim iddoc_num As String
    Dim loan_number As String

End Class
