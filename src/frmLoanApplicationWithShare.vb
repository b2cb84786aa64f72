' Declares the fields of a designer-generated partial Windows Forms class: buttons, check boxes,
' labels, text boxes, two groups of DataGridView columns and a few private values that hold form
' state. Friend WithEvents fields can be read from elsewhere in the assembly and can be wired to
' handler methods through Handles clauses. The Imports lets the class's other partial parts name
' MySqlClient types without qualifying them.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields marked WithEvents can raise events into any Handles clause in this class; removing
    ''' WithEvents breaks compilation of those handlers.
    ''' </summary>
    Friend WithEvents ButtonDeleteItemCheck As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDeleteMultiSelect As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The columns from pay_no through idpdc form one grid's column set. Each column's order and
    ''' header are set where the grid is built, not in these declarations.
    ''' </summary>
    Friend WithEvents pay_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bank_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to it. Its events must be
    ''' attached with AddHandler instead.
    ''' </summary>
    Friend check_date As PririBex.ModuleCalendarCell.CalendarColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonPromissory As System.Windows.Forms.Button
    ''' <summary>
    ''' A CheckBox exposes Checked and CheckedChanged. Any handler that reacts to it must go through
    ''' the WithEvents binding declared here.
    ''' </summary>
    Friend WithEvents CheckBoxOverrideAmort As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' Plain TextBox fields hold text only. Code that does arithmetic with their values has to
    ''' parse them and cope with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents TextBoxShare As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSavings As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Generically numbered columns such as these keep their designer default names until they are
    ''' renamed. Renaming one also renames every reference to it.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Like check_date, this calendar column lacks WithEvents.
    ''' </summary>
    Friend CalendarColumn1 As PririBex.ModuleCalendarCell.CalendarColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCLPP As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The columns from pay_order through idamort form a second grid's column set, separate from
    ''' the pay_no group.
    ''' </summary>
    Friend WithEvents pay_order As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_payment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CLPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents share_amort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents savings_amort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_amort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idamort As System.Windows.Forms.DataGridViewTextBoxColumn



    ''' <summary>
    ''' Class-level Dim fields are Private to this class and start at 0 until they are assigned.
    ''' </summary>
    Dim Client_ID As Integer
    Dim Loan_ID As Integer
    ''' <summary>
    ''' Starts at 0, the same as Loan_ID. The two hold distinct values only after code assigns one
    ''' of them separately.
    ''' </summary>
    Dim Loan_ID_BeforeAdd As Integer


    ''' <summary>
    ''' A String field starts as Nothing rather than an empty string. Code that reads it before
    ''' assigning it must allow for Nothing.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String


End Class
