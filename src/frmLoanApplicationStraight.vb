' Declares part of a designer-generated Windows Forms form class, with ten grid text-box columns
' and four private fields, and imports the MySQL client types for use in the class.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these columns' events through Handles
    ''' clauses, and Friend lets other code in the same assembly reach the columns.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private, and as Integers they hold 0 until assigned,
    ''' so a stored 0 looks the same as an unset value.
    ''' </summary>
    Dim Client_ID As Integer
    Dim Loan_ID As Integer
    Dim Loan_ID_BeforeAdd As Integer

    ''' <summary>
    ''' This value is held as a String and starts as Nothing.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String

End Class
