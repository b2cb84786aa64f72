' Declares the controls of a client detail form as assembly-visible WithEvents fields and closes
' the form when btnClose is clicked. The controls cover contact numbers and email, the Incase
' fields, ATM number and password, creation, update, close and status-change dates, ID numbers and
' four flags, plus DataGridView columns named for loan fields. Because the class is Partial, these
' declarations join its other parts into one type, so any part may attach handlers to these fields
' with Handles.
Partial Public Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend scope lets any code in the assembly read or set these text boxes directly, not only
    ''' this form.
    ''' </summary>
    Friend WithEvents TextBoxTelephoneHome As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMobilePhone As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TextBoxIncase_name As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIncase_address As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIncase_telephone As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIncase_relation As System.Windows.Forms.TextBox
    ''' <summary>
    ''' WithEvents means that assigning a new instance to this field moves every Handles-based
    ''' handler to that instance.
    ''' </summary>
    Friend WithEvents TableLayoutPanelOther As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAtmNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCreatedby As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These pickers always hold a date value, so an empty date can only be shown through
    ''' properties such as ShowCheckBox or a custom format.
    ''' </summary>
    Friend WithEvents DateTimePickerLastUpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerDateCreated As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerDateClosed As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerDateChangeStatus As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBoxSSSNumber As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPasspordID As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    ''' <summary>
    ''' These four flags are two-state unless ThreeState is set, so each reads back as checked or
    ''' unchecked.
    ''' </summary>
    Friend WithEvents CheckBoxWithVehicle As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExcluded As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDamayanMember As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxHealthCare As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These are column objects, not controls; they display data only once they are added to a
    ''' DataGridView's Columns collection.
    ''' </summary>
    Friend WithEvents doc_num1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_loan_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_granted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents maturity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amortization As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents terms As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These three are check box columns, so their cells show a check mark instead of text.
    ''' </summary>
    Friend WithEvents addon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_add_on As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents diminishing As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_type As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This Handles clause compiles only because btnClose is a WithEvents field of this class.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' A modeless form is disposed by Close, while a form shown with ShowDialog is only hidden.
        ' Any FormClosing handler can cancel the close.
        Me.Close()
    End Sub
End Class
