' Partial Windows Forms form that declares the grid columns, labels and identification text boxes
' used to show a client's loans and their transaction lines, and closes itself when btnClose is
' clicked. The column fields fall into a loan-summary set, a transaction set suffixed "_loan", a
' parallel set suffixed "_h" or "_hd", and an unsuffixed debit, credit and balance set. Each field
' is declared WithEvents, so a Handles clause in any part of this partial class can subscribe to
' its events, and assigning a new object to the field moves those subscriptions to it.
Partial Public Class frmClientVerification5
    Inherits System.Windows.Forms.Form

#Region "Declaration"

    ''' <summary>
    ''' Loan-summary columns run from here through interest_type; doc_num1 carries a trailing digit,
    ''' so it stays a distinct field from the doc_num column declared further down.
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
    ''' addon, service_add_on and diminishing are check-box columns, so their cells hold
    ''' Boolean-style values rather than text, unlike every other column in this set.
    ''' </summary>
    Friend WithEvents addon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_add_on As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents diminishing As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The id-prefixed columns, such as idloan, idgl41 and idclient, are declared like any display
    ''' column; the declaration alone does not decide whether they are visible.
    ''' </summary>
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
    ''' Transaction columns from item_no through idgl4_loan; most carry the "_loan" suffix so their
    ''' names do not collide with same-purpose columns in the other sets.
    ''' </summary>
    Friend WithEvents item_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_type_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fines As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A second transaction set repeats the same fields with "_h" or "_hd" suffixes; the three
    ''' names ending in "_hd" keep those fields apart from doc_num, principal and interest, which
    ''' exist elsewhere in the class.
    ''' </summary>
    Friend WithEvents item_no_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_date_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_type_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fines_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payment_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A shorter set holding only dates, document identifiers, debit, credit, balance, check_in and
    ''' idtrandet, without the principal, interest, service, fines and payment breakdown found in
    ''' the other two transaction sets.
    ''' </summary>
    Friend WithEvents date_debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    ''' <summary>
    ''' Free-text boxes for the client's identification numbers; nothing here checks their format or
    ''' length.
    ''' </summary>
    Friend WithEvents TextBoxPhilHealth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPagIBIG As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDriversLicense As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPNP As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPoliceClearance As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPostalID As System.Windows.Forms.TextBox
#End Region

#Region "button"

    ''' <summary>
    ''' The Handles clause requires btnClose to be a WithEvents field of this class, and the
    ''' subscription follows any object later assigned to that field.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' With a modeless Show, Close disposes the form; when shown via ShowDialog, the form is
        ' hidden rather than disposed, and DialogResult becomes Cancel unless another value was
        ' already set.
        Me.Close()
    End Sub

#End Region


End Class
