' Works out the number of loan payments from the term typed in TextBoxTerms, the term unit held in
' terms_type and the payment mode, and posts or unposts the loan record. Calculate_NumberPayment
' runs when the terms box is validated and when the payment mode changes. PostTran runs on each
' click of the posted check box. It toggles the saved posted state, locks or unlocks the layout,
' reloads the loan and writes an audit trail entry.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

#Region "Data table"
#End Region


    ''' <summary>
    ''' An empty term cancels validation, so focus cannot leave the box until something is typed.
    ''' </summary>
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True ' Prevent focus loss
        Else
            Call Calculate_NumberPayment()
        End If
    End Sub

    ''' <summary>
    ''' Writes the payment count into TextBoxNumberPayment from the mode and terms_type; a mode
    ''' matching no case leaves the field unchanged.
    ''' </summary>
    Private Sub Calculate_NumberPayment()
        Dim mode_payment As String = ComboBoxModePayment.Text
        ' Day counts of 1,000 or more show a grouping comma, where Val would stop.
        Dim terms As Double = If(IsNumeric(TextBoxTerms.Text), CDbl(TextBoxTerms.Text), 0)
        Select Case mode_payment
            Case "DAILY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    ' Example: a 2 YEAR term paid daily gives 2 * 365 = 730 payments.
                    TextBoxNumberPayment.Text = Math.Round((TextBoxTerms.Text * 365), 0)
                ElseIf terms_type = "MONTH" Then
                    If TextBoxTerms.Text <> "" Then
                        ' Months count as 30 days, so 3 months gives 90 daily payments.
                        TextBoxNumberPayment.Text = terms * 30
                    End If
                ElseIf terms_type = "DAY" Then
                    If TextBoxTerms.Text <> "" Then
                        TextBoxNumberPayment.Text = terms
                    End If
                End If
            Case "MONTHLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = TextBoxTerms.Text * 12
                ElseIf terms_type = "MONTH" Then
                    ' Val reads leading digits only, so "12 months" yields 12.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If
            Case "SEMI-MONTHLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = TextBoxTerms.Text * 24
                Else
                    ' Every non-YEAR unit lands here and is treated as months at two payments
                    ' each, so 6 gives 12.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = TextBoxTerms.Text * 52
                Else
                    ' A month counts as four weeks here, so 6 gives 24 weekly payments.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    If TextBoxTerms.Text = "" Then Exit Select
                    TextBoxNumberPayment.Text = TextBoxTerms.Text * 4
                Else
                    ' Example: 10 months gives 10 / 3 = 3.33, rounded to 3 quarterly payments.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If
            Case "SEMI-ANNUAL"
                If terms_type = "YEAR" Then
                    ' This branch has no empty check; Val of an empty string is 0, so the count
                    ' becomes 0.
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                Else
                    ' Math.Round rounds halves to even, so 30 months gives 2.5 and becomes 2,
                    ' while 18 months gives 1.5 and also becomes 2.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If
            Case "LUMPSUM"
                ' A lump sum is always one payment, whatever the term.
                TextBoxNumberPayment.Text = 1
        End Select
    End Sub


    ''' <summary>
    ''' Recomputes the count with the current term whenever the mode changes.
    ''' </summary>
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        Call Calculate_NumberPayment()
    End Sub

#Region "Post Report Tran"

    ''' <summary>
    ''' Posts an unposted loan or unposts a posted one, depending on the current state of
    ''' CheckBoxPosted.
    ''' </summary>
    Private Sub PostTran()
        ' Only admins or users with AddRight get past this point; anyone else returns silently.
        If gbAdminStatus Or AddRight Then

        Else
            Exit Sub
        End If

        ' A loan with no positive ID has no saved row to post.
        If Loan_ID <= 0 Then
            MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Try
            If CheckBoxPosted.Checked = True Then
                ' Users with AddRight who are not admins can post but cannot unpost; they return
                ' here without a message.
                If gbAdminStatus = False Then Exit Sub

                ' Unposting is refused when Compare_SystemDate_DocDate returns False for the
                ' document date.
                If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
                    MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Post Transaction")
                    Exit Sub
                End If

                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the wait cursor show before the save blocks the UI.
                    Application.DoEvents()

                    ' The flag is cleared before EndEdit so the bound column is already unposted
                    ' when the adapter writes the row back. A failed save puts the box back.
                    CheckBoxPosted.Checked = False
                    Try
                        myBindingSourceLoan.EndEdit()
                        myAdapterLoan.Update(myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        ' The rethrown error reaches the outer Catch, so the layout unlock, the
                        ' refresh and the audit entry are all skipped.
                        Throw
                    End Try
                    ' Unposting unlocks the layout; posting locks it again through
                    ' TableLayout_Disable.
                    TableLayout_Enable()
                    RefreshLoan()
                    ' The audit text has the form "#<loan number> / <date>", with the month
                    ' written as a short name.
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" + TextBoxLoanNumber.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference + " / " + audit_doc_date
                    Call Add_Audit_Trail(audit_activity, "LOAN", audit_str)
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Me.Text)


                End If

            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Posting requires an amortization schedule to exist.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Me.Text)
                        ' Exits from inside the Try still run the Finally block, which restores
                        ' the cursor.
                        Exit Sub
                    End If

                    CheckBoxPosted.Checked = True
                    If SaveDataTable() = True Then
                        RefreshLoan()
                        TableLayout_Disable()
                        Me.Cursor = Cursors.Default
                        MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
                        ' The posting audit entry is written only when SaveDataTable succeeds.
                        audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                        audit_reference = "#" + TextBoxLoanNumber.Text
                        audit_activity = "POSTED"
                        audit_str = audit_reference + " / " + audit_doc_date
                        Call Add_Audit_Trail(audit_activity, "LOAN", audit_str)


                    Else
                        ' If the save fails, the box is unticked so it matches the unposted row.
                        CheckBoxPosted.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors from either branch, including a failed unpost save, are shown here.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each click runs the full post or unpost flow with its confirmations.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        Call PostTran()
    End Sub


#End Region


End Class
