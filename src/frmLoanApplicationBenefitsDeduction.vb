' Holds the control and field declarations for a Windows Forms window: buttons, panels, a table
' layout panel, a checkbox, many DataGridView text columns and a calendar column. It also holds
' private fields for two integer identifiers, a third integer and a string. The DesignerGenerated
' attribute marks the class as maintained by the Visual Studio form designer, so hand edits to
' these declarations can be replaced when the form is changed in the designer. All control fields
' here except the calendar column are declared WithEvents, so handlers anywhere in the class can
' attach to them with Handles clauses.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form. Because of WithEvents, assigning a different control to one of these fields detaches
    ''' any Handles-clause handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ButtonPrintStatement As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectDocNumber As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonCalculateAmort2 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxNocheck As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each of these fields holds one grid column object. WithEvents lets the column's own events
    ''' be handled through Handles clauses, which is separate from handling the cell events of the
    ''' grid that contains the column.
    ''' </summary>
    Friend WithEvents doc_num_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_ar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet_netproceed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan_previous As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pay_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bank_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These numbered columns keep the designer's generic names. The number in a name does not tell
    ''' which grid holds the column or where the column sits in that grid.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the fields around it, this column is not declared WithEvents, so no method can name
    ''' it in a Handles clause. Its events can only be wired with AddHandler.
    ''' </summary>
    Friend CalendarColumn1 As ModuleCalendarCell.CalendarColumn
    ''' <summary>
    ''' The numbered fields continue here only in declaration order. The order in which fields are
    ''' declared does not set the order of columns in a grid.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Both IDs are Integer and start at 0. As Integer they can hold values only up to
    ''' 2,147,483,647.
    ''' </summary>
    Dim Client_ID, Loan_ID As Integer
    ''' <summary>
    ''' A Dim at class level declares a Private field, so this field and the one below are visible
    ''' only inside this class. It is an Integer separate from Loan_ID, so it starts at 0 and can
    ''' keep its own value while Loan_ID is reassigned.
    ''' </summary>
    Dim Loan_ID_BeforeAdd As Integer
    ''' <summary>
    ''' A String field starts as Nothing until it is assigned, so code that reads it before then
    ''' must allow for Nothing. Any arithmetic on a number stored here needs an explicit conversion
    ''' first.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String

End Class
