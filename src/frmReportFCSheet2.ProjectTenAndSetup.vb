' Builds the project-10 column of a balance-sheet report from account-level debit and credit
' totals, and also handles the setup dialogs, the project lookup and saving the project choices.
' ProcessData_Project10 and ProcessData_Project10_Last read the current and previous-period result
' sets. For each nonzero account found in dtConsolidated_Detail they add one BalanceSheet row,
' then they add an UNDIVIDED PROFITS equity row built from the surplus accounts named in
' dtUndividedProfits. Both add into shared totals: project 10's slots are reset, but the grand
' totals are only added to here, so those sums build up across calls. When the form closes, each
' combo box's selection is written back through SetVariableValues.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportFCSheet2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Count of rows in the project table as of the last Fill_Project run, which can be more than
    ''' the ten report columns.
    ''' </summary>
    Private ProjectNumber As Integer
    ''' <summary>
    ''' Dialog for per-report printing options; ButtonPrintingSetup_Click sets its pass properties
    ''' before showing it modally.
    ''' </summary>
    Private fPrintingSetup As frmPrintingSetupPerReport
    Private fSignatories As frmSignatories
    ''' <summary>
    ''' Reused buffer for the project query; Fill_Project clears it before each fill so rows never
    ''' pile up across calls.
    ''' </summary>
    Private myTable As DataTable
    ''' <summary>
    ''' Ten header captions indexed 0 to 9, in the same order as the combo boxes and the
    ''' project_id_array slots.
    ''' </summary>
    Private ProjectNameHeader() As String

#Region "PROCESS SUMMARY ROWS PROJECT 10"
    ''' <summary>
    ''' column_position picks which projectN column gets the amounts (1 to 10); any other value
    ''' leaves every project column empty while total_amount is still set. Any error is rethrown to
    ''' the caller unchanged.
    ''' </summary>
    Private Sub ProcessData_Project10(ByVal column_position As Integer)
        'Financial Condition Sheet 2
        Try
            'LIABILITIES and EQUITY
            Liabilities_Equity(9) = 0
            ' Only project 10's slot (index 9) is reset. Total_Liabilities_Equity and Total_Equity
            ' are added to but not reset here, so they keep the sums from earlier calls.
            Equity(9) = 0

            ' Each row carries one account's idgl4, its normal-balance flag and its raw debit and
            ' credit totals.
            Dim dt As DataTable = dsProject10.Tables(0)

            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim idgl4 As String = dt.Rows(i).Item("idgl4")
                    Dim debit As Boolean = dt.Rows(i).Item("debit")
                    Dim total_debit As Double = dt.Rows(i).Item("total_debit")
                    Dim total_credit As Double = dt.Rows(i).Item("total_credit")

                    'Get Total Debit or Credit depending on balance type. Debit balance type if debit = true and vice versa
                    Dim total_amount As Double = 0
                    ' Sign follows the account's normal balance: a debit-normal account with 500
                    ' in debits and 200 in credits gives 300; a credit-normal one with the same
                    ' totals gives -300.
                    If debit Then
                        total_amount = total_debit - total_credit
                    Else
                        total_amount = total_credit - total_debit
                    End If

                    ' Scales to millions, rounded to six places with banker's rounding:
                    ' 1,234,567.89 becomes 1.234568. Accounts that round to zero are skipped
                    ' below.
                    total_amount = Math.Round(total_amount * (0.000001), 6, MidpointRounding.ToEven)

                    If total_amount <> 0 Then
                        Dim gl3_name As String = ""
                        ' Looks up the account's classification and consolidated title by idgl4,
                        ' quoted as text in the filter. An account with no match adds no row and
                        ' no total.
                        Dim drs As DataRow() = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If drs.Count > 0 Then
                            Dim newRow2 As DataRow = Me.myDataSetProcessed.BalanceSheet.NewRow()
                            'get gl1_name to check whether ASSET, LIABILITIES, EQUITY
                            Dim gl1_name As String = drs(0).Item("gl1_name")
                            ' gl3_name in the output holds the consolidated title, so accounts
                            ' that share a title give separate rows with the same label.
                            newRow2.Item("gl1_name") = drs(0).Item("gl1_name")
                            newRow2.Item("gl3_name") = drs(0).Item("consolidated_title")
                            newRow2.Item("total_amount") = total_amount

                            Select Case column_position
                                Case 1
                                    newRow2.Item("project1") = total_amount
                                Case 2
                                    newRow2.Item("project2") = total_amount
                                Case 3
                                    newRow2.Item("project3") = total_amount
                                Case 4
                                    newRow2.Item("project4") = total_amount
                                Case 5
                                    newRow2.Item("project5") = total_amount
                                Case 6
                                    newRow2.Item("project6") = total_amount
                                Case 7
                                    newRow2.Item("project7") = total_amount
                                Case 8
                                    newRow2.Item("project8") = total_amount
                                Case 9
                                    newRow2.Item("project9") = total_amount
                                Case 10
                                    newRow2.Item("project10") = total_amount
                            End Select

                            ' One row is added per account with no merging; any grouping by title
                            ' is left to whatever reads BalanceSheet.
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow2)

                            'LIABILTIES and EQUITY

                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Liabilities_Equity(9) += total_amount
                                Total_Liabilities_Equity += total_amount
                            End If


                            ' EQUITY and FUND CONTRIBUTIONS count toward both the
                            ' liabilities-plus-equity total above and the equity total here;
                            ' LIABILITIES counts only toward the first.
                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity(9) += total_amount
                                Total_Equity += total_amount
                            End If

                        End If

                    End If
                Next

                'fund contributions and net surplus
                'get net surplus
                Dim total_net_surplus As Double = 0
                Dim idgl4_accumulated_surplus As String = Nothing
                Dim idgl4_current_surplus As String = Nothing
                Dim idproject As Integer = project_id_array(9)

                Dim dtNet As DataTable = dtUndividedProfits
                If dtNet.Rows.Count > 0 Then
                    ' The two surplus accounts come from the first two rows of dtUndividedProfits:
                    ' row 0 for accumulated and row 1 for current. When the table has any rows, it
                    ' must have at least two. If it is empty, both ids stay Nothing.
                    idgl4_accumulated_surplus = dtNet.Rows(0).Item("project10_idgl4") & ""
                    idgl4_current_surplus = dtNet.Rows(1).Item("project10_idgl4") & ""
                End If

                ' Second pass over the same rows that sums only the two surplus accounts, using
                ' the same sign rule but with no scaling and no zero check.
                Dim dt2 As DataTable = dsProject10.Tables(0)
                If dt2.Rows.Count > 0 Then
                    For j As Integer = 0 To dt2.Rows.Count - 1
                        Dim idgl4 As String = dt2.Rows(j).Item("idgl4")
                        Dim debit As Boolean = dt2.Rows(j).Item("debit")
                        Dim total_debit As Double = dt2.Rows(j).Item("total_debit")
                        Dim total_credit As Double = dt2.Rows(j).Item("total_credit")

                        'Get Total Debit or Credit depending on balance type. Debit balance type if debit = true and vice versa
                        Dim total_amount As Double = 0
                        If idgl4 = idgl4_accumulated_surplus Or idgl4 = idgl4_current_surplus Then
                            If debit Then
                                total_amount = total_debit - total_credit
                            Else
                                total_amount = total_credit - total_debit
                            End If

                            total_net_surplus += total_amount

                        End If

                    Next
                End If

                Dim total_undivided_profits_loss As Decimal = 0
                ' The raw surplus balances are added to ProjectNetSurplus(9) first, and the sum is
                ' scaled once as a whole and held as Decimal. For example, 2,000,000 plus 500,000
                ' gives 2.5.
                total_undivided_profits_loss = ProjectNetSurplus(9) + total_net_surplus
                total_undivided_profits_loss = Math.Round(total_undivided_profits_loss * (0.000001), 6, MidpointRounding.ToEven)

                ' The UNDIVIDED PROFITS row is added whenever the input has rows, even when its
                ' amount is zero.
                Dim newRow3 As DataRow = Me.myDataSetProcessed.BalanceSheet.NewRow()
                newRow3.Item("gl1_name") = "EQUITY"
                newRow3.Item("gl3_name") = "UNDIVIDED PROFITS"
                Select Case column_position
                    Case 1
                        newRow3.Item("project1") = total_undivided_profits_loss
                    Case 2
                        newRow3.Item("project2") = total_undivided_profits_loss
                    Case 3
                        newRow3.Item("project3") = total_undivided_profits_loss
                    Case 4
                        newRow3.Item("project4") = total_undivided_profits_loss
                    Case 5
                        newRow3.Item("project5") = total_undivided_profits_loss
                    Case 6
                        newRow3.Item("project6") = total_undivided_profits_loss
                    Case 7
                        newRow3.Item("project7") = total_undivided_profits_loss
                    Case 8
                        newRow3.Item("project8") = total_undivided_profits_loss
                    Case 9
                        newRow3.Item("project9") = total_undivided_profits_loss
                    Case 10
                        newRow3.Item("project10") = total_undivided_profits_loss
                End Select

                newRow3.Item("total_amount") = total_undivided_profits_loss
                myDataSetProcessed.BalanceSheet.Rows.Add(newRow3)

                ' Undivided profits count toward both the liabilities-plus-equity and equity
                ' totals, like the EQUITY accounts above.
                Liabilities_Equity(9) += total_undivided_profits_loss
                Total_Liabilities_Equity += total_undivided_profits_loss

                Equity(9) += total_undivided_profits_loss
                Total_Equity += total_undivided_profits_loss

            End If
            ' Releases only the local reference; dsProject10 still holds the table.
            dt = Nothing

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Previous-period counterpart of ProcessData_Project10 that reads dsProject10_Last. Amounts go
    ''' only into total_amount_last, with no projectN column, and into the _Last totals. Errors are
    ''' rethrown unchanged.
    ''' </summary>
    Private Sub ProcessData_Project10_Last()
        'LIABILITIES and EQUITY
        Try
            'LIABILITIES and EQUITY
            Liabilities_Equity_Previous = 0
            ' Liabilities_Equity_Previous is a single value rather than a per-project slot, so the
            ' whole value is reset here.
            Equity_Last(9) = 0

            Dim dt As DataTable = dsProject10_Last.Tables(0)

            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim idgl4 As String = dt.Rows(i).Item("idgl4")
                    Dim debit As Boolean = dt.Rows(i).Item("debit")
                    Dim total_debit As Double = dt.Rows(i).Item("total_debit")
                    Dim total_credit As Double = dt.Rows(i).Item("total_credit")

                    'Get Total Debit or Credit depending on balance type. Debit balance type if debit = true and vice versa
                    Dim total_amount As Double = 0
                    If debit Then
                        total_amount = total_debit - total_credit
                    Else
                        total_amount = total_credit - total_debit
                    End If

                    ' Same scaling to millions with six-place banker's rounding as the
                    ' current-period pass.
                    total_amount = Math.Round(total_amount * (0.000001), 6, MidpointRounding.ToEven)

                    If total_amount <> 0 Then
                        Dim gl3_name As String = ""
                        ' Same lookup as the current period; accounts missing from
                        ' dtConsolidated_Detail are left out of both the rows and the totals.
                        Dim drs As DataRow() = dtConsolidated_Detail.Select("idgl4='" & idgl4 & "'")
                        If drs.Count > 0 Then
                            Dim newRow2 As DataRow = Me.myDataSetProcessed.BalanceSheet.NewRow()
                            'get gl1_name to check whether ASSET, LIABILITIES, EQUITY
                            Dim gl1_name As String = drs(0).Item("gl1_name")
                            newRow2.Item("gl1_name") = drs(0).Item("gl1_name")
                            newRow2.Item("gl3_name") = drs(0).Item("consolidated_title")
                            ' Only the previous-period column is filled, so an account's current
                            ' and previous figures land on separate rows.
                            newRow2.Item("total_amount_last") = total_amount
                            myDataSetProcessed.BalanceSheet.Rows.Add(newRow2)

                            'LIABILTIES and EQUITY
                            If gl1_name = "LIABILITIES" Or gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Liabilities_Equity_Previous += total_amount
                                Total_Liabilities_Equity_Last += total_amount
                            End If

                            If gl1_name = "EQUITY" Or gl1_name = "FUND CONTRIBUTIONS" Then
                                Equity_Last(9) += total_amount
                                Total_Equity_Last += total_amount
                            End If

                        End If

                    End If
                Next

                'fund contributions and net surplus
                'get net surplus
                Dim total_net_surplus As Double = 0
                Dim idgl4_accumulated_surplus As String = Nothing
                Dim idgl4_current_surplus As String = Nothing
                Dim idproject As Integer = project_id_array(9)

                Dim dtNet As DataTable = dtUndividedProfits
                If dtNet.Rows.Count > 0 Then
                    ' Uses the same project10_idgl4 surplus accounts as the current period, so
                    ' both periods measure the same accounts.
                    idgl4_accumulated_surplus = dtNet.Rows(0).Item("project10_idgl4") & ""
                    idgl4_current_surplus = dtNet.Rows(1).Item("project10_idgl4") & ""
                End If

                Dim dt2 As DataTable = dsProject10_Last.Tables(0)
                If dt2.Rows.Count > 0 Then
                    For j As Integer = 0 To dt2.Rows.Count - 1
                        Dim idgl4 As String = dt2.Rows(j).Item("idgl4")
                        Dim debit As Boolean = dt2.Rows(j).Item("debit")
                        Dim total_debit As Double = dt2.Rows(j).Item("total_debit")
                        Dim total_credit As Double = dt2.Rows(j).Item("total_credit")

                        'Get Total Debit or Credit depending on balance type. Debit balance type if debit = true and vice versa
                        Dim total_amount As Double = 0
                        If idgl4 = idgl4_accumulated_surplus Or idgl4 = idgl4_current_surplus Then
                            If debit Then
                                total_amount = total_debit - total_credit
                            Else
                                total_amount = total_credit - total_debit
                            End If

                            total_net_surplus += total_amount

                        End If

                    Next
                End If

                Dim total_undivided_profits_loss As Decimal = 0
                ' Pairs with ProjectNetSurplus_Last(9), and as before the scaling is applied after
                ' the sum.
                total_undivided_profits_loss = ProjectNetSurplus_Last(9) + total_net_surplus
                total_undivided_profits_loss = Math.Round(total_undivided_profits_loss * (0.000001), 6, MidpointRounding.ToEven)

                Dim newRow3 As DataRow = Me.myDataSetProcessed.BalanceSheet.NewRow()
                newRow3.Item("gl1_name") = "EQUITY"
                newRow3.Item("gl3_name") = "UNDIVIDED PROFITS"

                ' No projectN column is set on this previous-period row.
                newRow3.Item("total_amount_last") = total_undivided_profits_loss
                myDataSetProcessed.BalanceSheet.Rows.Add(newRow3)

                Liabilities_Equity_Previous += total_undivided_profits_loss
                Total_Liabilities_Equity_Last += total_undivided_profits_loss

                Equity_Last(9) += total_undivided_profits_loss
                Total_Equity_Last += total_undivided_profits_loss

            End If

            dt = Nothing

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "SETUP BUTTONS"
    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        ' Both values are set before ShowDialog so the dialog opens with this report's document
        ' type and description; the modal call blocks until the dialog closes.
        fPrintingSetup.document_type_pass = "FINANCIAL CONDITION"

        fPrintingSetup.description_pass = "BALANCE SHEET"
        fPrintingSetup.ShowDialog()
    End Sub

    Private Sub ButtonSignatoriesSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSignatoriesSetup.Click
        ' Same pattern as printing setup, but with only a document type passed.
        fSignatories.document_pass = "FINANCIAL CONDITION"
        fSignatories.ShowDialog()
    End Sub
#End Region

    Private Sub Fill_Project()
        Try
            Dim i As Integer
            ' Zeroing first means slots with no matching project stay 0 when the table has fewer
            ' than ten rows.
            For i = 0 To 9
                project_id_array(i) = 0
            Next

            ' Headers take the displayed text, with OtherProject1 to 5 filling slots 5 to 9.
            ProjectNameHeader(0) = ComboBoxProject1.Text
            ProjectNameHeader(1) = ComboBoxProject2.Text
            ProjectNameHeader(2) = ComboBoxProject3.Text
            ProjectNameHeader(3) = ComboBoxProject4.Text
            ProjectNameHeader(4) = ComboBoxProject5.Text
            ProjectNameHeader(5) = ComboBoxOtherProject1.Text
            ProjectNameHeader(6) = ComboBoxOtherProject2.Text
            ProjectNameHeader(7) = ComboBoxOtherProject3.Text
            ProjectNameHeader(8) = ComboBoxOtherProject4.Text
            ProjectNameHeader(9) = ComboBoxOtherProject5.Text

            ' Loads every project. myCommand and myAdapter are shared objects, so this replaces
            ' whatever command they held.
            myCommand.CommandText = "SELECT * FROM project ORDER BY idproject ASC"
            myAdapter.SelectCommand = myCommand
            myTable.Clear()
            myAdapter.Fill(myTable)

            Dim dt As DataTable = myTable

            If dt.Rows.Count > 0 Then
                ' Counts all projects, not just the ten that get slots.
                ProjectNumber = dt.Rows.Count

                ' The ids come from the table in ascending idproject order, not from what each
                ' combo box shows. Slot j holds the j-th project by idproject, whatever header
                ' name sits at the same index; only the first ten projects get a slot.
                For j As Integer = 0 To Math.Min(dt.Rows.Count, project_id_array.Length) - 1
                    project_id_array(j) = dt.Rows(j).Item("idproject")
                Next

            End If

            dt = Nothing
        Catch ex As Exception
            ' Unlike the processing methods, errors here are shown and not rethrown, which can
            ' leave project_id_array partly filled.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves each combo's selection under report_fc_sheet2_project_1 to _10: Project1 to 5 map to
    ''' keys 1 to 5, and OtherProject1 to 5 map to keys 6 to 10. A combo with no items is skipped
    ''' and keeps its saved value. A failed save shows a message, and the remaining saves still run.
    ''' </summary>
    Private Sub frmReportItemizedOtherAssetsLP2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Dim saveResult As Boolean

        If (ComboBoxProject1.Items.Count > 0) Then
            If Not (ComboBoxProject1.SelectedValue = Nothing) Then
                ' The selected value is stored as text via ToString.
                saveResult = SetVariableValues("report_fc_sheet2_project_1", ComboBoxProject1.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                ' When SelectedValue compares equal to Nothing, Nothing is written, so the stored
                ' choice is cleared rather than left at its old value.
                saveResult = SetVariableValues("report_fc_sheet2_project_1", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxProject2.Items.Count > 0) Then
            If Not (ComboBoxProject2.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_2", ComboBoxProject2.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_2", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxProject3.Items.Count > 0) Then
            If Not (ComboBoxProject3.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_3", ComboBoxProject3.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_3", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxProject4.Items.Count > 0) Then
            If Not (ComboBoxProject4.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_4", ComboBoxProject4.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_4", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxProject5.Items.Count > 0) Then
            If Not (ComboBoxProject5.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_5", ComboBoxProject5.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_5", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        ' OtherProject1 maps to key 6, continuing on from the five main combos.
        If (ComboBoxOtherProject1.Items.Count > 0) Then
            If Not (ComboBoxOtherProject1.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_6", ComboBoxOtherProject1.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_6", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxOtherProject2.Items.Count > 0) Then
            If Not (ComboBoxOtherProject2.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_7", ComboBoxOtherProject2.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_7", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxOtherProject3.Items.Count > 0) Then
            If Not (ComboBoxOtherProject3.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_8", ComboBoxOtherProject3.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_8", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxOtherProject4.Items.Count > 0) Then
            If Not (ComboBoxOtherProject4.SelectedValue = Nothing) Then
                saveResult = SetVariableValues("report_fc_sheet2_project_9", ComboBoxOtherProject4.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_9", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If

        If (ComboBoxOtherProject5.Items.Count > 0) Then
            If Not (ComboBoxOtherProject5.SelectedValue = Nothing) Then
                ' The last combo, OtherProject5, maps to key 10, matching ProjectNameHeader index
                ' 9.
                saveResult = SetVariableValues("report_fc_sheet2_project_10", ComboBoxOtherProject5.SelectedValue.ToString)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                saveResult = SetVariableValues("report_fc_sheet2_project_10", Nothing)
                If Not saveResult Then
                    MsgBox("Project variable save failed.")
                End If
            End If
        End If
    End Sub
End Class
