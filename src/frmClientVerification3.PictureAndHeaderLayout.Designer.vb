Partial Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    ' Sets up the picture, header and other-info panels, following the layout of the sibling
    ' verification forms and frmClient.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'name_loan
        '
        Me.name_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.name_loan.DataPropertyName = "name"
        Me.name_loan.HeaderText = "Name"
        Me.name_loan.Name = "name_loan"
        Me.name_loan.ReadOnly = True
        '
        'relation
        '
        Me.relation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.relation.DataPropertyName = "relation"
        Me.relation.HeaderText = "Relation"
        Me.relation.Name = "relation"
        Me.relation.ReadOnly = True
        '
        'date_entered
        '
        Me.date_entered.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.date_entered.DataPropertyName = "date_entered"
        DataGridViewCellStyle41.Format = "d"
        Me.date_entered.DefaultCellStyle = DataGridViewCellStyle41
        Me.date_entered.HeaderText = "Date Entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.ReadOnly = True
        Me.date_entered.Width = 95
        '
        'user_name
        '
        Me.user_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.user_name.DataPropertyName = "user_name"
        Me.user_name.HeaderText = "Created by"
        Me.user_name.Name = "user_name"
        Me.user_name.ReadOnly = True
        Me.user_name.Width = 83
        '
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.ReadOnly = True
        Me.idusers.Visible = False
        '
        'idbeneficiary
        '
        Me.idbeneficiary.DataPropertyName = "idbeneficiary"
        Me.idbeneficiary.HeaderText = "idbeneficiary"
        Me.idbeneficiary.Name = "idbeneficiary"
        Me.idbeneficiary.ReadOnly = True
        Me.idbeneficiary.Visible = False
        '
        'idclient_loan
        '
        Me.idclient_loan.DataPropertyName = "idclient"
        Me.idclient_loan.HeaderText = "idclient"
        Me.idclient_loan.Name = "idclient_loan"
        Me.idclient_loan.ReadOnly = True
        Me.idclient_loan.Visible = False
        '
        'TableLayoutPanelPicture
        '
        Me.TableLayoutPanelPicture.AutoSize = True
        Me.TableLayoutPanelPicture.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelPicture.ColumnCount = 2
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.15493!))
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.84507!))
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxClient, 0, 0)
        Me.TableLayoutPanelPicture.Controls.Add(Me.Label15, 0, 1)
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxSignature, 0, 2)
        Me.TableLayoutPanelPicture.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanelPicture.Location = New System.Drawing.Point(766, 0)
        Me.TableLayoutPanelPicture.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelPicture.Name = "TableLayoutPanelPicture"
        Me.TableLayoutPanelPicture.RowCount = 5
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 161.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.Size = New System.Drawing.Size(256, 408)
        Me.TableLayoutPanelPicture.TabIndex = 12
        '
        'PictureBoxClient
        '
        Me.PictureBoxClient.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxClient, 2)
        Me.PictureBoxClient.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxClient.Name = "PictureBoxClient"
        Me.PictureBoxClient.Size = New System.Drawing.Size(126, 122)
        Me.PictureBoxClient.TabIndex = 10
        Me.PictureBoxClient.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Picture"
        '
        'PictureBoxSignature
        '
        Me.PictureBoxSignature.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxSignature, 2)
        Me.PictureBoxSignature.Location = New System.Drawing.Point(3, 151)
        Me.PictureBoxSignature.Name = "PictureBoxSignature"
        Me.PictureBoxSignature.Size = New System.Drawing.Size(250, 150)
        Me.PictureBoxSignature.TabIndex = 12
        Me.PictureBoxSignature.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 309)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Signature"
        '
        'ButtonShowImages
        '
        Me.ButtonShowImages.Location = New System.Drawing.Point(721, 429)
        Me.ButtonShowImages.Name = "ButtonShowImages"
        Me.ButtonShowImages.Size = New System.Drawing.Size(126, 28)
        Me.ButtonShowImages.TabIndex = 16
        Me.ButtonShowImages.Text = "Show Images"
        Me.ButtonShowImages.UseVisualStyleBackColor = True
        '
        'ButtonViewImage
        '
        Me.ButtonViewImage.Location = New System.Drawing.Point(721, 395)
        Me.ButtonViewImage.Name = "ButtonViewImage"
        Me.ButtonViewImage.Size = New System.Drawing.Size(126, 28)
        Me.ButtonViewImage.TabIndex = 13
        Me.ButtonViewImage.Text = "Enlarge Signature"
        Me.ButtonViewImage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel7.ColumnCount = 5
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientCodeHead, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientNameHead, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonShowImages, 3, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.TabIndex = 11
        '
        'TextBoxClientCodeHead
        '
        Me.TextBoxClientCodeHead.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientCodeHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientCodeHead.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCodeHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientCodeHead.Location = New System.Drawing.Point(26, 7)
        Me.TextBoxClientCodeHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientCodeHead.Name = "TextBoxClientCodeHead"
        Me.TextBoxClientCodeHead.ReadOnly = True
        Me.TextBoxClientCodeHead.Size = New System.Drawing.Size(200, 22)
        Me.TextBoxClientCodeHead.TabIndex = 2
        Me.TextBoxClientCodeHead.TabStop = False
        '
        'TextBoxClientNameHead
        '
        Me.TextBoxClientNameHead.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientNameHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientNameHead.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientNameHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientNameHead.Location = New System.Drawing.Point(235, 7)
        Me.TextBoxClientNameHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientNameHead.Name = "TextBoxClientNameHead"
        Me.TextBoxClientNameHead.ReadOnly = True
        Me.TextBoxClientNameHead.Size = New System.Drawing.Size(760, 25)
        Me.TextBoxClientNameHead.TabIndex = 3
        Me.TextBoxClientNameHead.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmClientVerification3
        '
        Me.AcceptButton = Me.ButtonSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1244, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmClientVerification3"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Account Verification"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelTabControl.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TableLayoutPanelGeneral.ResumeLayout(False)
        Me.TableLayoutPanelGeneral.PerformLayout()
        Me.TabPageLoanCurrent.ResumeLayout(False)
        Me.TabPageLoanCurrent.PerformLayout()
        Me.TableLayoutPanelLoan.ResumeLayout(False)
        Me.TableLayoutPanelLoan.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabPageLoanHistory.ResumeLayout(False)
        Me.TabPageLoanHistory.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPageDebitAccounts.ResumeLayout(False)
        Me.TabPageDebitAccounts.PerformLayout()
        Me.TableLayoutPanelDebitAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDebitAccounts.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TabPageAccounts.ResumeLayout(False)
        Me.TabPageAccounts.PerformLayout()
        Me.TableLayoutPanelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TabPageBeneficiary.PerformLayout()
        Me.TableLayoutPanelBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.PerformLayout()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        Me.TableLayoutPanelPicture.ResumeLayout(False)
        Me.TableLayoutPanelPicture.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
