' Keeps the checks and the transaction detail lines of a cash disbursement form in step with each
' other and with the database. Each set of rows lives in its own DataSet table with a binding
' source, and each edit works on the row at that binding source's current position. Edits write
' the row back through its adapter before reading a new key with GetLastID, and several totals are
' then recomputed from the in-memory tables. Each routine that edits rows exits without changes
' once the posted box is checked. Each of those routines ends by calling RefreshTotals so the
' footer totals match the rows.
Imports MySql.Data.MySqlClient
Imports MySql.Data


Partial Public Class frmTranCashDisbursementCash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the check number on the current check row with one picked in fSelectCheckNumber.
    ''' Any number the row already held is released through ReSet_CheckUsed first. The new number is
    ''' marked with Set_CheckUsed only after the row has been saved and given a key.
    ''' </summary>
    Private Sub SelectCheckNumber()
        'just Select
        Try
            Dim idcheck_num_to_unUsed As String
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' The dialog receives the bank id of the current check row before it is shown.
            fSelectCheckNumber.idbank_our_pass = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_our")

            With myDataSetCheck.Tables(0)
                If fSelectCheckNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    If IsDBNull(.Rows(myBindingSourceCheck.Position).Item("idcheck_num")) = False Then
                        idcheck_num_to_unUsed = .Rows(myBindingSourceCheck.Position).Item("idcheck_num")
                        ReSet_CheckUsed(idcheck_num_to_unUsed) 'mode local(used register) 
                    End If

                    .Rows(myBindingSourceCheck.Position).Item("idcheck_num") = fSelectCheckNumber.idcheck_num_return
                    .Rows(myBindingSourceCheck.Position).Item("check_number") = fSelectCheckNumber.check_num_return
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                    ' A row that still has no idcheck_out was inserted by the save just above, so
                    ' GetLastID has to run after that Update to return the new row's key.
                    If IsDBNull(.Rows(myBindingSourceCheck.Position).Item("idcheck_out")) = True Then
                        .Rows(myBindingSourceCheck.Position).Item("idcheck_out") = GetLastID()
                    End If

                    Set_CheckUsed(fSelectCheckNumber.idcheck_num_return)

                    RefreshTotals()

                End If
            End With

        Catch ex As Exception
            ' Any exception from the dialog, the save or the key lookup ends the method with a
            ' message box.
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "AccountRef"
    ''' <summary>
    ''' These toolbar buttons only route to the update routines. The account button leads to
    ''' UpdateAccountReference below.
    ''' </summary>
    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub

    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub
    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub


    Private Sub dgvTranDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        'remove last row empty
        Dim ff As Integer
        ' Find returns the index of the first line whose idtrandet is still null, meaning a line
        ' never saved, or -1 when every line has a key. Only that one row is removed each time the
        ' grid loses focus.
        ff = myBindingSourceTranDet.Find("idtrandet", System.DBNull.Value)
        If ff >= 0 Then
            myBindingSourceTranDet.Position = ff
            myBindingSourceTranDet.RemoveCurrent()
        End If

    End Sub

    Private Sub dgvCheck_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.Leave
        'remove last row empty
        Dim ff As Integer
        ' Same cleanup for the check grid: the first check row without an idcheck_out key is
        ' dropped when the grid loses focus.
        ff = myBindingSourceCheck.Find("idcheck_out", System.DBNull.Value)
        If ff >= 0 Then
            myBindingSourceCheck.Position = ff
            myBindingSourceCheck.RemoveCurrent()
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the footer totals from the in-memory tables, not from the database. The boxes are
    ''' set to 0.00 first so an empty table shows zeros. For example, lines with debits 150.00 and
    ''' credits 100.00 show a difference of 50.00.
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxDifference.Text = FormatNumber(0, 2)
        TextBoxTotalDebit.Text = FormatNumber(0, 2)
        TextBoxTotalCredit.Text = FormatNumber(0, 2)
        ToolStripTextBoxTotalChecks.Text = FormatNumber(0, 2)

        Dim TotalCredit As Double
        Dim TotalDebit As Double
        Dim TotalChecks As Double

        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then

            ' Compute returns DBNull when no row has a value in the column, which leaves the total
            ' at 0.
            If IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(debit)", "")) = False Then
                TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
            End If
            If IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", "")) = False Then
                TotalCredit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
            End If

            TextBoxTotalDebit.Text = FormatNumber(TotalDebit, 2)
            TextBoxTotalCredit.Text = FormatNumber(TotalCredit, 2)

            'hidden
            TextBoxDifference.Text = FormatNumber(TotalDebit - TotalCredit, 2)
        End If

        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            If IsDBNull(myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")) = False Then
                ' The check total is not rounded first; FormatNumber only rounds it for display.
                TotalChecks = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
            End If
            ToolStripTextBoxTotalChecks.Text = FormatNumber(TotalChecks, 2)
        End If
    End Sub

    ''' <summary>
    ''' Links the current detail line to the current check. The line and check must agree on the
    ''' client. The check takes the line's account name, and the line takes the check's type. The
    ''' check's amount is then set to the sum of credits of all lines carrying its idcheck_in.
    ''' </summary>
    Private Sub UpdateChecks()
        Dim check_out_amount As Double
        Dim idclient As String

        Dim account_name_check As String
        Dim check_type As String
        Dim idcheck_in As String

        Dim sFind As String
        Dim i As Integer

        Dim idcheck_in_last_id As String

        ' The routine continues only when the user is an admin or has the add right.
        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        ' Does nothing while the form's IDTran is 0.
        If Me.IDTran = 0 Then 'new only
            Exit Sub
        End If


        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If


        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            MsgBox("No checks found. Please select a check first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' OrElse stops before the comparison, so a DBNull credit never reaches the > test.
        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit")) OrElse Not (myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0) Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        account_name_check = Nothing
        idclient = Nothing
        account_name_check = Nothing
        check_type = Nothing
        check_out_amount = 0
        idcheck_in = Nothing

        '-------
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)

            If IsDBNull(.Item("check_type")) = True Then
                MsgBox("Please fill-up the Bank-Branch.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            Else
                check_type = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("check_type")
            End If
            '----- idclient check there should edited by the search or something
            If IsDBNull(.Item("idclient")) = False Then
                idclient = .Item("idclient")
            End If
            '----- idcheck_in check there should edited by the search or something
            If IsDBNull(.Item("idcheck_in")) = False Then
                idcheck_in = .Item("idcheck_in")
            End If

        End With

        '-------checks>t_tran_det>check()
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            '--------clients
            If IsDBNull(.Item("idclient")) = True Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            Else
                ' A client already on the check wins. A blank check client takes the line's
                ' client, and a different client aborts before anything is written. For example,
                ' if the check has no client and the line has 12, the check gets 12. In VB an
                ' empty string also equals Nothing here.
                If idclient = Nothing Then
                    idclient = .Item("idclient")
                ElseIf idclient <> .Item("idclient") Then
                    MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            End If


            ' The line's account name is copied to the check, and the line's check_in receives the
            ' check type read above.
            account_name_check = .Item("account_name")
            '------------
            .Item("check_in") = check_type
        End With

        '--- checks_in update 
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
            .Item("idclient") = idclient
            .Item("account_name") = account_name_check
            ' check_amount is saved as 0 here. The real amount is recomputed from the lines
            ' further down and set on the row in memory.
            .Item("check_amount") = check_out_amount
            myBindingSourceCheck.EndEdit()
            myAdapterCheck.Update(myDataSetCheck.Tables(0))

            ' The check's own key (idcheck_out), read after the save, becomes its idcheck_in only
            ' when the check had none yet and the id is nonzero. The lines' idcheck holds that key; the
            ' check adapter loads idcheck_in as NULL, and after an UPDATE the last insert id is stale.
            If IsDBNull(.Item("idcheck_out")) Then idcheck_in_last_id = GetLastID() Else idcheck_in_last_id = .Item("idcheck_out")

            If idcheck_in = Nothing AndAlso idcheck_in_last_id <> 0 Then
                .Item("idcheck_in") = idcheck_in_last_id
                idcheck_in = idcheck_in_last_id
            End If

        End With

        '-------checks>t_tran_det>check()
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            ' The line now points at the check through idcheck, which is the value the credit sum
            ' below filters on.
            .Item("idcheck") = idcheck_in
        End With

        '---check amount
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)

            ' Find confirms at least one line carries this idcheck before Compute runs. For
            ' example, lines with idcheck 7 and credits 200 and 300 give the check an amount of
            ' 500. The filter puts the id into the expression without quotes.
            If idcheck_in <> Nothing Then
                sFind = "idcheck=" & idcheck_in.ToString
                i = myBindingSourceTranDet.Find("idcheck", idcheck_in)
                If i >= 0 Then
                    check_out_amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", sFind)
                    .Item("check_amount") = check_out_amount 'update
                End If
            End If


        End With

        RefreshTotals()

    End Sub

    ''' <summary>
    ''' Moves the check binding source to the check whose idcheck_in matches the given value. It
    ''' then rewrites that check's amount as the sum of credits of lines tagged with it. Nothing
    ''' changes when the value is Nothing or no check matches.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        'search execution
        Dim i As Integer
        Dim check_out_amount As Double
        Dim isRows As Boolean

        If idcheck_in = Nothing Then
            Exit Sub
        End If


        isRows = myDataSetCheck.Tables(0).Rows.Count > 0

        '---check amount
        i = myBindingSourceCheck.Find("idcheck_in", idcheck_in)

        If i >= 0 Then
            myBindingSourceCheck.Position = i

            With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)

                If idcheck_in <> Nothing Then
                    check_out_amount = 0
                    ' The sum is DBNull when no line carries this idcheck, so the amount becomes 0
                    ' instead of failing the cast.
                    If IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString)) = False Then
                        check_out_amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in)
                    End If
                    .Item("check_amount") = check_out_amount 'update
                End If

            End With
        End If
        ' Totals are refreshed even when no check matched.
        RefreshTotals()
    End Sub


    ''' <summary>
    ''' Attaches an account register entry picked in fSelectAccountRegister to the current detail
    ''' line. It fills the line's document, GL and client columns, saves the line, then records the
    ''' line-to-account link through TrandetAccountAdd.
    ''' </summary>
    Private Sub UpdateAccountReference()
        'clientsearch only
        Dim i As Integer
        Dim idtrandet_last As String


        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If Me.IDTran = 0 Then 'new only
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If


            '-----------
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            '-------------
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) = False Then
                Exit Sub
            End If

            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then
                Exit Sub
            End If

            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then
                Exit Sub
            End If

            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then
                Exit Sub
            End If

            '-search client
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then


                '-------
                i = dgvTranDet.Rows.Count - 1
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    .Item("idtran") = Me.IDTran
                    .Item("doc_num_ar") = fSelectAccountRegister.doc_num_return
                    .Item("idgl4") = fSelectAccountRegister.Idgl4_return
                    .Item("idclient") = fSelectAccountRegister.idclient_return
                    .Item("client_code") = fSelectAccountRegister.client_code_return
                    .Item("account_name") = fSelectAccountRegister.client_name_return
                    '-----------
                    .Item("gl4_code") = fSelectAccountRegister.gl4_code_return
                    .Item("gl4_name") = fSelectAccountRegister.gl4_name_return
                    '------------
                    .Item("idcheck") = DBNull.Value
                    .Item("doc_num_loan") = Nothing 'reset
                    ' This is captured before the first save because it decides below whether the
                    ' key comes from GetLastID or from the row itself.
                    Dim isNewLine As Boolean = IsDBNull(.Item("idtrandet"))
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' GetLastID must follow the save so it returns the new line's key. A line saved before
                    ' keeps its own idtrandet: its save was an UPDATE and the last insert id is stale.
                    If isNewLine Then idtrandet_last = GetLastID() Else idtrandet_last = .Item("idtrandet")
                    ' A key of 0 means no line id was obtained, so no account link is added.
                    If idtrandet_last <> 0 Then
                        TrandetAccountAdd(idtrandet_last, fSelectAccountRegister.idaccount_register_return)
                    End If

                    ' The key is written into the row. The second save then sends it along with
                    ' the row.
                    .Item("idtrandet") = idtrandet_last

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With


                '----------------
                dgvTranDet.CurrentCell = dgvTranDet("debit", dgvTranDet.CurrentRow.Index)

                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
End Class
