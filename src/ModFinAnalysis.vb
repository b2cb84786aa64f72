''' <summary>
''' Builds a running-balance ledger of one contractor's financial rows between two dates and binds
''' it to a grid. A query is assembled in the shared mysql variable before Run_Process and
''' executetheDataset are called. The returned rows are walked in date order, accumulating two
''' balances into dsCapcon.CapconLoan. The shared canceltask flag can stop the walk early.
''' </summary>
Module ModFinAnalysis
    Sub FinCapconLoan(dg As DataGrid, ByVal date_start As Date, ByVal date_end As Date, ByVal contractor As String, ByVal summary As Boolean)
        ' Both date bounds are inclusive. Backslashes and single quotes in the contractor are
        ' doubled, so a'b becomes a''b.
        mysql = String.Concat("select * from financial WHERE date(doc_date)>='", Format(date_start, "yyyy-MM-dd"), "' and date(doc_date)<='", Format(date_end, "yyyy-MM-dd"), "' AND contractor_code='", Replace(Replace(contractor, "\", "\\"), "'", "''"), "' order by doc_date,id")
        ' Because rows are ordered by doc_date,id, summary keeps the earliest 100.
        If summary = True Then mysql = mysql & " limit 100"
        canceltask = 0 : Run_Process(7)

        Dim ii As Integer = dsCapcon.CapconLoan.Rows.Count - 1
        If ii >= 0 Then
            dsCapcon.CapconLoan.Clear()
        End If

        Dim dsX As DataSet = executetheDataset
        Dim dtX As DataTable = dsX.Tables(0)
        If dtX.Rows.Count - 1 >= 0 Then
            Dim pb_balance_capcon As Double = 0
            Dim pb_balance_loan As Double = 0
            For j As Integer = 0 To dtX.Rows.Count - 1
                Application.DoEvents()
                ' DoEvents lets canceltask change mid-loop; rows added so far still reach the
                ' grid.
                If canceltask = 1 Then Exit For
                Dim pb_doc_date As Date = dtX.Rows(j).Item(1)
                Dim pb_capcon As Double = dtX.Rows(j).Item(3)
                Dim pb_withdrawal As Double = dtX.Rows(j).Item(4)
                Dim pb_loan As Double = dtX.Rows(j).Item(5)
                Dim pb_payment As Double = dtX.Rows(j).Item(6)


                ' Balances start at zero at date_start, ignoring earlier rows; capcon 500 and
                ' withdrawal 200 give 300.
                pb_balance_capcon = pb_balance_capcon + pb_capcon - pb_withdrawal
                pb_balance_loan = pb_balance_loan + pb_loan - pb_payment

                dsCapcon.CapconLoan.AddCapconLoanRow(pb_doc_date, pb_capcon, pb_withdrawal, pb_balance_capcon, pb_loan, pb_payment, pb_balance_loan)
            Next
        End If

        dg.DataSource = dsCapcon.CapconLoan
        blnLoading = False
        Refresh_Form_data()
        Close_Form()
    End Sub

End Module
