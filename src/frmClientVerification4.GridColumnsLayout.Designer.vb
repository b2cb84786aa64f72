Partial Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle205 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle206 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle207 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle208 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle209 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle210 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle211 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle212 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle213 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle214 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle215 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle216 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle217 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle218 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle219 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle220 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle221 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle222 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle223 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle224 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle225 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle205.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle205.Format = "N2"
        Me.DataGridViewTextBoxColumn61.DefaultCellStyle = DataGridViewCellStyle205
        Me.DataGridViewTextBoxColumn61.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Width = 90
        Me.DataGridViewTextBoxColumn62.DataPropertyName = "principal"
        DataGridViewCellStyle206.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle206.Format = "N2"
        Me.DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle206
        Me.DataGridViewTextBoxColumn62.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.Visible = False
        Me.DataGridViewTextBoxColumn63.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn63.DataPropertyName = "interest"
        DataGridViewCellStyle207.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle207.Format = "N2"
        Me.DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle207
        Me.DataGridViewTextBoxColumn63.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.Width = 70
        Me.DataGridViewTextBoxColumn64.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn64.DataPropertyName = "service"
        DataGridViewCellStyle208.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle208.Format = "N2"
        Me.DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle208
        Me.DataGridViewTextBoxColumn64.HeaderText = "Service"
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.Width = 70
        Me.DataGridViewTextBoxColumn65.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn65.DataPropertyName = "fines"
        DataGridViewCellStyle209.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle209.Format = "N2"
        Me.DataGridViewTextBoxColumn65.DefaultCellStyle = DataGridViewCellStyle209
        Me.DataGridViewTextBoxColumn65.HeaderText = "Fines"
        Me.DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        Me.DataGridViewTextBoxColumn65.Width = 70
        Me.DataGridViewTextBoxColumn66.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn66.DataPropertyName = "payment"
        DataGridViewCellStyle210.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle210.Format = "N2"
        Me.DataGridViewTextBoxColumn66.DefaultCellStyle = DataGridViewCellStyle210
        Me.DataGridViewTextBoxColumn66.HeaderText = "Payment"
        Me.DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        Me.DataGridViewTextBoxColumn66.Width = 80
        Me.DataGridViewTextBoxColumn67.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn67.DataPropertyName = "check_in"
        Me.DataGridViewTextBoxColumn67.HeaderText = "Chk"
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.Width = 30
        Me.DataGridViewTextBoxColumn68.DataPropertyName = "idtran"
        Me.DataGridViewTextBoxColumn68.HeaderText = "idtran"
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        Me.DataGridViewTextBoxColumn68.Visible = False
        Me.DataGridViewTextBoxColumn69.DataPropertyName = "idtrandet"
        Me.DataGridViewTextBoxColumn69.HeaderText = "idtrandet"
        Me.DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        Me.DataGridViewTextBoxColumn69.Visible = False
        Me.DataGridViewTextBoxColumn70.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn70.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.Visible = False
        Me.DataGridViewTextBoxColumn71.DataPropertyName = "doc_num"
        Me.DataGridViewTextBoxColumn71.HeaderText = "Reference"
        Me.DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        Me.DataGridViewTextBoxColumn72.DataPropertyName = "short_name"
        Me.DataGridViewTextBoxColumn72.HeaderText = "Account"
        Me.DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        Me.DataGridViewTextBoxColumn72.Width = 150
        Me.DataGridViewTextBoxColumn73.DataPropertyName = "gl4_code"
        Me.DataGridViewTextBoxColumn73.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn73.Name = "DataGridViewTextBoxColumn73"
        Me.DataGridViewTextBoxColumn73.Width = 70
        Me.DataGridViewTextBoxColumn74.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn74.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn74.Name = "DataGridViewTextBoxColumn74"
        Me.DataGridViewTextBoxColumn74.Visible = False
        Me.DataGridViewTextBoxColumn75.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn75.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        Me.DataGridViewTextBoxColumn75.Visible = False
        Me.DataGridViewTextBoxColumn76.DataPropertyName = "doc_date"
        DataGridViewCellStyle211.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn76.DefaultCellStyle = DataGridViewCellStyle211
        Me.DataGridViewTextBoxColumn76.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        Me.DataGridViewTextBoxColumn76.Width = 80
        Me.DataGridViewTextBoxColumn77.DataPropertyName = "doc_type"
        DataGridViewCellStyle212.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn77.DefaultCellStyle = DataGridViewCellStyle212
        Me.DataGridViewTextBoxColumn77.HeaderText = "Ref"
        Me.DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        Me.DataGridViewTextBoxColumn77.Width = 40
        Me.DataGridViewTextBoxColumn78.DataPropertyName = "doc_num"
        DataGridViewCellStyle213.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn78.DefaultCellStyle = DataGridViewCellStyle213
        Me.DataGridViewTextBoxColumn78.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        Me.DataGridViewTextBoxColumn78.Width = 80
        Me.DataGridViewTextBoxColumn79.DataPropertyName = "debit"
        DataGridViewCellStyle214.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle214.Format = "n2"
        Me.DataGridViewTextBoxColumn79.DefaultCellStyle = DataGridViewCellStyle214
        Me.DataGridViewTextBoxColumn79.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        Me.DataGridViewTextBoxColumn80.DataPropertyName = "credit"
        DataGridViewCellStyle215.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle215.Format = "n2"
        Me.DataGridViewTextBoxColumn80.DefaultCellStyle = DataGridViewCellStyle215
        Me.DataGridViewTextBoxColumn80.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn80.Name = "DataGridViewTextBoxColumn80"
        DataGridViewCellStyle216.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle216.Format = "n2"
        Me.DataGridViewTextBoxColumn81.DefaultCellStyle = DataGridViewCellStyle216
        Me.DataGridViewTextBoxColumn81.HeaderText = "Balance"
        Me.DataGridViewTextBoxColumn81.Name = "DataGridViewTextBoxColumn81"
        Me.DataGridViewTextBoxColumn82.DataPropertyName = "check_in"
        DataGridViewCellStyle217.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn82.DefaultCellStyle = DataGridViewCellStyle217
        Me.DataGridViewTextBoxColumn82.HeaderText = "Chk"
        Me.DataGridViewTextBoxColumn82.Name = "DataGridViewTextBoxColumn82"
        Me.DataGridViewTextBoxColumn82.Width = 40
        Me.DataGridViewTextBoxColumn83.DataPropertyName = "idtrandet"
        Me.DataGridViewTextBoxColumn83.HeaderText = "idtrandet"
        Me.DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        Me.DataGridViewTextBoxColumn83.Visible = False
        Me.DataGridViewTextBoxColumn84.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn84.DataPropertyName = "name"
        Me.DataGridViewTextBoxColumn84.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn84.Name = "DataGridViewTextBoxColumn84"
        Me.DataGridViewTextBoxColumn85.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn85.DataPropertyName = "relation"
        Me.DataGridViewTextBoxColumn85.HeaderText = "Relation"
        Me.DataGridViewTextBoxColumn85.Name = "DataGridViewTextBoxColumn85"
        Me.DataGridViewTextBoxColumn86.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn86.DataPropertyName = "date_entered"
        DataGridViewCellStyle218.Format = "d"
        Me.DataGridViewTextBoxColumn86.DefaultCellStyle = DataGridViewCellStyle218
        Me.DataGridViewTextBoxColumn86.HeaderText = "Date Entered"
        Me.DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        Me.DataGridViewTextBoxColumn87.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn87.DataPropertyName = "user_name"
        Me.DataGridViewTextBoxColumn87.HeaderText = "Created by"
        Me.DataGridViewTextBoxColumn87.Name = "DataGridViewTextBoxColumn87"
        Me.DataGridViewTextBoxColumn88.DataPropertyName = "idusers"
        Me.DataGridViewTextBoxColumn88.HeaderText = "idusers"
        Me.DataGridViewTextBoxColumn88.Name = "DataGridViewTextBoxColumn88"
        Me.DataGridViewTextBoxColumn88.Visible = False
        Me.DataGridViewTextBoxColumn89.DataPropertyName = "idbeneficiary"
        Me.DataGridViewTextBoxColumn89.HeaderText = "idbeneficiary"
        Me.DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        Me.DataGridViewTextBoxColumn89.Visible = False
        Me.DataGridViewTextBoxColumn90.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn90.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
        Me.DataGridViewTextBoxColumn90.Visible = False
        Me.doc_num1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num1.DataPropertyName = "doc_num"
        Me.doc_num1.HeaderText = "Reference"
        Me.doc_num1.Name = "doc_num1"
        Me.doc_num1.ReadOnly = True
        Me.doc_num1.Width = 80
        Me.short_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.short_name.DataPropertyName = "short_name"
        Me.short_name.HeaderText = "Loan Type"
        Me.short_name.Name = "short_name"
        Me.short_name.ReadOnly = True
        Me.short_name.Width = 85
        Me.total_loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.total_loan_amount.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle219.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle219.Format = "N2"
        DataGridViewCellStyle219.NullValue = Nothing
        Me.total_loan_amount.DefaultCellStyle = DataGridViewCellStyle219
        Me.total_loan_amount.HeaderText = "Total Loan"
        Me.total_loan_amount.Name = "total_loan_amount"
        Me.total_loan_amount.ReadOnly = True
        Me.total_loan_amount.Width = 80
        Me.loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.loan_amount.DataPropertyName = "loan_amount"
        DataGridViewCellStyle220.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle220.Format = "N2"
        Me.loan_amount.DefaultCellStyle = DataGridViewCellStyle220
        Me.loan_amount.HeaderText = "Principal Amount"
        Me.loan_amount.Name = "loan_amount"
        Me.loan_amount.ReadOnly = True
        Me.loan_amount.Width = 80
        Me.date_granted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.date_granted.DataPropertyName = "date_granted"
        DataGridViewCellStyle221.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle221.Format = "MMM-dd-yyyy"
        DataGridViewCellStyle221.NullValue = Nothing
        Me.date_granted.DefaultCellStyle = DataGridViewCellStyle221
        Me.date_granted.HeaderText = "Granted"
        Me.date_granted.Name = "date_granted"
        Me.date_granted.ReadOnly = True
        Me.date_granted.Width = 75
        Me.maturity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.maturity.DataPropertyName = "maturity"
        DataGridViewCellStyle222.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle222.Format = "MMM-dd-yyyy"
        Me.maturity.DefaultCellStyle = DataGridViewCellStyle222
        Me.maturity.HeaderText = "Maturity"
        Me.maturity.Name = "maturity"
        Me.maturity.ReadOnly = True
        Me.maturity.Width = 75
        Me.amortization.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.amortization.DataPropertyName = "amortization"
        DataGridViewCellStyle223.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle223.Format = "N2"
        DataGridViewCellStyle223.NullValue = Nothing
        Me.amortization.DefaultCellStyle = DataGridViewCellStyle223
        Me.amortization.HeaderText = "Amortization"
        Me.amortization.Name = "amortization"
        Me.amortization.ReadOnly = True
        Me.amortization.Width = 70
        Me.terms.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.terms.DataPropertyName = "terms"
        DataGridViewCellStyle224.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle224.Format = "N2"
        DataGridViewCellStyle224.NullValue = Nothing
        Me.terms.DefaultCellStyle = DataGridViewCellStyle224
        Me.terms.HeaderText = "Terms"
        Me.terms.Name = "terms"
        Me.terms.ReadOnly = True
        Me.terms.Width = 40
        Me.addon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.addon.DataPropertyName = "addon"
        Me.addon.HeaderText = "Add-On Interest"
        Me.addon.Name = "addon"
        Me.addon.ReadOnly = True
        Me.addon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.addon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.addon.Width = 50
        Me.service_add_on.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service_add_on.DataPropertyName = "service_add_on"
        Me.service_add_on.HeaderText = "Add-On Service"
        Me.service_add_on.Name = "service_add_on"
        Me.service_add_on.ReadOnly = True
        Me.service_add_on.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.service_add_on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.service_add_on.Width = 50
        Me.diminishing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.diminishing.DataPropertyName = "diminishing"
        Me.diminishing.HeaderText = "Dim"
        Me.diminishing.Name = "diminishing"
        Me.diminishing.ReadOnly = True
        Me.diminishing.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.diminishing.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.diminishing.Width = 30
        Me.service_amount.DataPropertyName = "service_amount"
        Me.service_amount.HeaderText = "service_amount"
        Me.service_amount.Name = "service_amount"
        Me.service_amount.ReadOnly = True
        Me.service_amount.Visible = False
        Me.service_amount.Width = 107
        Me.service_rate.DataPropertyName = "service_rate"
        Me.service_rate.HeaderText = "service_rate"
        Me.service_rate.Name = "service_rate"
        Me.service_rate.ReadOnly = True
        Me.service_rate.Visible = False
        Me.service_rate.Width = 90
        Me.idloan.DataPropertyName = "idloan"
        Me.idloan.HeaderText = "idloan"
        Me.idloan.Name = "idloan"
        Me.idloan.ReadOnly = True
        Me.idloan.Visible = False
        Me.idloan.Width = 60
        Me.idgl41.DataPropertyName = "idgl4"
        Me.idgl41.HeaderText = "idgl4"
        Me.idgl41.Name = "idgl41"
        Me.idgl41.ReadOnly = True
        Me.idgl41.Visible = False
        Me.idgl41.Width = 54
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        Me.idclient.Width = 65
        Me.interest.DataPropertyName = "interest"
        Me.interest.HeaderText = "interest"
        Me.interest.Name = "interest"
        Me.interest.ReadOnly = True
        Me.interest.Visible = False
        Me.interest.Width = 66
        Me.service_fee.DataPropertyName = "service_fee"
        Me.service_fee.HeaderText = "service_fee"
        Me.service_fee.Name = "service_fee"
        Me.service_fee.ReadOnly = True
        Me.service_fee.Visible = False
        Me.service_fee.Width = 87
        Me.closed.DataPropertyName = "closed"
        Me.closed.HeaderText = "closed"
        Me.closed.Name = "closed"
        Me.closed.ReadOnly = True
        Me.closed.Visible = False
        Me.closed.Width = 63
        Me.principal.DataPropertyName = "principal"
        Me.principal.HeaderText = "principal"
        Me.principal.Name = "principal"
        Me.principal.ReadOnly = True
        Me.principal.Visible = False
        Me.principal.Width = 71
        Me.interest_rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_rate.DataPropertyName = "interest_rate"
        DataGridViewCellStyle225.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle225.Format = "N2"
        Me.interest_rate.DefaultCellStyle = DataGridViewCellStyle225
        Me.interest_rate.HeaderText = "Interest Rate"
        Me.interest_rate.Name = "interest_rate"
        Me.interest_rate.ReadOnly = True
        Me.interest_rate.Width = 50
        Me.interest_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_type.DataPropertyName = "interest_type"
        Me.interest_type.HeaderText = "Interest Type"
        Me.interest_type.Name = "interest_type"
        Me.interest_type.ReadOnly = True
        Me.interest_type.Width = 50
        Me.AcceptButton = Me.ButtonSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1144, 611)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmClientVerification4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Account Verification 4"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageLoanCurrent.ResumeLayout(False)
        Me.TableLayoutPanelLoan.ResumeLayout(False)
        Me.TableLayoutPanelLoan.PerformLayout()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabPageLoanHistory.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPageDebitAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDebitAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDebitAccounts.PerformLayout()
        CType(Me.DataGridViewDebitAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TabPageAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.PerformLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TableLayoutPanelGeneral.ResumeLayout(False)
        Me.TableLayoutPanelGeneral.PerformLayout()
        Me.TabPageAddress.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.PerformLayout()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePersonal.ResumeLayout(False)
        Me.TabPagePersonal.PerformLayout()
        Me.TableLayoutPanelPersonal.ResumeLayout(False)
        Me.TableLayoutPanelPersonal.PerformLayout()
        Me.TabPageBusiness.ResumeLayout(False)
        Me.TableLayoutPanelBusiness.ResumeLayout(False)
        Me.TableLayoutPanelBusiness.PerformLayout()
        Me.TabPageContactNumbers.ResumeLayout(False)
        Me.TableLayoutPanelContact.ResumeLayout(False)
        Me.TableLayoutPanelContact.PerformLayout()
        Me.TabPageOtherInfo.ResumeLayout(False)
        Me.TableLayoutPanelOther.ResumeLayout(False)
        Me.TableLayoutPanelOther.PerformLayout()
        Me.TableLayoutPanelPicture.ResumeLayout(False)
        Me.TableLayoutPanelPicture.PerformLayout()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
