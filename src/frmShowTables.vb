''' <summary>
''' Displays a fixed list of data table names in TextBox1 when the form loads, and closes the form
''' when btnClose is clicked. The list is written out in code rather than read from a database, so
''' any table that is added or renamed must also be typed in here by hand.
''' </summary>
Public Class frmShowTables

    ''' <summary>
    ''' Runs as the form loads, before it is first displayed, so the text box already holds the
    ''' whole list when the user sees the form.
    ''' </summary>
    Private Sub frmShowTables_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Collects every line in memory so that the text box receives one finished string instead
        ' of being rebuilt after each addition.
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("Data Tables")
        sb.AppendLine("===========")
        ' Names are kept in ordinal alphabetical order, where an underscore sorts before a letter:
        ' tran_operation comes before trandet, div_det before dividend, and trandet_billing_adb
        ' before trandet_billingdetail. A new name should be inserted at its matching place to
        ' keep the list easy to scan.
        sb.AppendLine("access")
        sb.AppendLine("account_matched")
        sb.AppendLine("account_not_matched")
        sb.AppendLine("account_register")
        sb.AppendLine("amort")
        sb.AppendLine("audit_trail")
        sb.AppendLine("bank")
        sb.AppendLine("bank_branch")
        sb.AppendLine("bank_our")
        sb.AppendLine("beneficiary")
        sb.AppendLine("billing_import")
        sb.AppendLine("billing_import_unique")
        sb.AppendLine("billing_info")
        sb.AppendLine("billing_interface")
        sb.AppendLine("check_in")
        sb.AppendLine("check_num")
        sb.AppendLine("check_out")
        sb.AppendLine("civil_status")
        sb.AppendLine("client")
        sb.AppendLine("client_balance")
        sb.AppendLine("client_branch")
        sb.AppendLine("client_category")
        sb.AppendLine("client_image")
        sb.AppendLine("client_migration")
        sb.AppendLine("client_type")
        sb.AppendLine("cluster")
        sb.AppendLine("collector")
        sb.AppendLine("column_interface")
        sb.AppendLine("column_interface_sum")
        sb.AppendLine("comaker")
        sb.AppendLine("department")
        sb.AppendLine("div_det")
        sb.AppendLine("dividend")
        sb.AppendLine("doc_num")
        sb.AppendLine("doc_type")
        sb.AppendLine("events")
        sb.AppendLine("events_attendance")
        sb.AppendLine("events_ballot")
        sb.AppendLine("events_ballot_details")
        sb.AppendLine("events_candidate_position")
        sb.AppendLine("events_election_candidates")
        sb.AppendLine("events_precinct")
        sb.AppendLine("explanation")
        sb.AppendLine("fiscal_month")
        sb.AppendLine("fiscal_year")
        sb.AppendLine("forward_account")
        sb.AppendLine("forward_loan")
        sb.AppendLine("gender")
        sb.AppendLine("gl1")
        sb.AppendLine("gl2")
        sb.AppendLine("gl3")
        sb.AppendLine("gl4")
        sb.AppendLine("group_area")
        sb.AppendLine("group_product")
        sb.AppendLine("head_account")
        sb.AppendLine("itran")
        sb.AppendLine("itrandet")
        sb.AppendLine("loan")
        sb.AppendLine("loan_charges")
        sb.AppendLine("loan_charges_type")
        sb.AppendLine("menu_options")
        sb.AppendLine("modepayment")
        sb.AppendLine("pdc")
        sb.AppendLine("pettycash")
        sb.AppendLine("printdetail")
        sb.AppendLine("printerset")
        sb.AppendLine("priority_loan")
        sb.AppendLine("product")
        sb.AppendLine("project")
        sb.AppendLine("rank")
        sb.AppendLine("sched_interface")
        sb.AppendLine("signatories")
        sb.AppendLine("tran")
        sb.AppendLine("tran_bankrecon")
        sb.AppendLine("tran_billing_para")
        sb.AppendLine("tran_collector")
        sb.AppendLine("tran_explanation")
        sb.AppendLine("tran_fiscal_month")
        sb.AppendLine("tran_operation")
        sb.AppendLine("trandet")
        sb.AppendLine("trandet_account")
        sb.AppendLine("trandet_bankrecon")
        sb.AppendLine("trandet_billing")
        sb.AppendLine("trandet_billing_adb")
        sb.AppendLine("trandet_billingdetail")
        sb.AppendLine("trandet_check_in")
        sb.AppendLine("trandet_check_out")
        sb.AppendLine("trandet_delivery")
        sb.AppendLine("trandet_explanation")
        sb.AppendLine("trandet_loan")
        sb.AppendLine("trandet_netproceed")
        sb.AppendLine("trandet_not_found")
        sb.AppendLine("trandet_sales")
        ' Append is used instead of AppendLine so that the text does not end with a line break,
        ' which would leave an empty last line in the text box.
        sb.Append("unit_measure")

        ' The text box is filled in a single assignment, replacing whatever text it held before.
        Me.TextBox1.Text = sb.ToString
    End Sub

    ''' <summary>
    ''' The class keeps no fields, so there is nothing to save or release before the form closes.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
