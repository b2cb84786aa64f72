' Builds the distribution preview from the chosen dividend and patronage refund computations. Done
' closes the screen, and Process runs ProcessDistribution. The dividend and patronage refund ids
' must be set by their selection buttons first, and at least one of them is required.
' ProcessDistribution reads per-client totals, splits each total into retention, damayan and net,
' and binds a new myData table to the grid. It then refreshes the totals labels, and PostInterest
' later reads these grid columns by name.
Imports MySql.Data.MySqlClient

' Handlers of the distribution screen's buttons.
Partial Public Class frmDividendPatRef_Distribute2

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ProcessDistribution()
    End Sub

    ''' <summary>
    ''' Lists per member the dividend and the patronage refund of the chosen computations
    ''' (div_det), their total, the share retention (the retention rate of the total), the damayan
    ''' (mortuary) amount for damayan members and the net amount, so that retention + damayan +
    ''' net_amount = dividend + patref, as PostInterest posts them.
    ''' </summary>
    Private Sub ProcessDistribution()
        Try
            ' Appending "" turns Nothing into an empty string, so the check works whether an id
            ' was never set or is blank.
            If (iddoc_num_dividend & "") = "" AndAlso (iddoc_num_patref & "") = "" Then
                MsgBox("Select the dividend or the patronage refund computation to distribute.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' Val reads the leading number after commas are removed, so "1,000" gives 1000 and
            ' non-numeric text gives 0.
            Dim retention_rate As Double = Val(TextBoxShareRetention.Text.Replace(",", ""))
            Dim damayan_amount As Double = Val(TextBoxDamayanAmount.Text.Replace(",", ""))
            If retention_rate < 0 OrElse retention_rate > 100 Then
                MsgBox("The share retention must be from 0 to 100 percent.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If

            DisableButtons()
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' The ORDER BY column comes from one of two fixed strings, never from typed text.
            Dim order As String = If(RadioButtonName.Checked, "c.account_name", "c.client_code")
            ' Each SUM(IF...) takes dividends only from the dividend computation and refunds only
            ' from the patronage one, so a client in both still gets one row.
            Dim cmd As New MySqlCommand("SELECT c.idclient, c.client_code, c.account_name, cc.client_category, ct.client_type, " & _
                "SUM(IF(dd.iddividend = @iddividend, dd.dividend, 0)) AS dividend, " & _
                "SUM(IF(dd.iddividend = @idpatref, dd.patref, 0)) AS patref " & _
                "FROM div_det dd JOIN client c ON c.idclient = dd.idclient " & _
                "LEFT JOIN client_category cc ON cc.idclient_category = c.idclient_category " & _
                "LEFT JOIN client_type ct ON ct.idclient_type = c.idclient_type " & _
                "WHERE dd.iddividend IN (@iddividend, @idpatref) " & _
                "GROUP BY c.idclient, c.client_code, c.account_name, cc.client_category, ct.client_type " & _
                "ORDER BY " & order, myConn)
            ' An unset id is sent as "0", so both IN parameters always have a value.
            cmd.Parameters.AddWithValue("@iddividend", If((iddoc_num_dividend & "") = "", "0", iddoc_num_dividend))
            cmd.Parameters.AddWithValue("@idpatref", If((iddoc_num_patref & "") = "", "0", iddoc_num_patref))
            Dim dt As New DataTable
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            cmd.Dispose()

            ' A fresh table replaces the old one, and these column names must match the names that
            ' the grid and PostInterest use.
            myData = New DataTable
            For Each col As String In New String() {"client_code", "account_name", "client_category", "client_type", "idclient"}
                myData.Columns.Add(col, GetType(String))
            Next
            For Each col As String In New String() {"dividend", "patref", "total_distribute", "retention", "damayan", "net_amount"}
                myData.Columns.Add(col, GetType(Double))
            Next

            ProgressBar1.Value = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim src As DataRow = dt.Rows(i)
                Dim dividend_amount As Double = Math.Round(If(IsDBNull(src("dividend")), 0, CDbl(src("dividend"))), 2)
                Dim patref_amount As Double = Math.Round(If(IsDBNull(src("patref")), 0, CDbl(src("patref"))), 2)
                Dim total As Double = Math.Round(dividend_amount + patref_amount, 2)
                ' A client whose total is zero or below gets no row.
                If total <= 0 Then Continue For
                ' For example, a total of 150.00 at a rate of 10 gives a retention of 15.00.
                Dim retention As Double = Math.Round(total * retention_rate / 100, 2)
                Dim damayan As Double = 0
                If damayan_amount > 0 AndAlso CheckIfDamayanMember(src("idclient")) Then
                    ' The damayan amount is capped at what is left after retention. With a total
                    ' of 150, retention of 15 and a damayan amount of 200, damayan is 135 and net
                    ' is 0.
                    damayan = Math.Min(damayan_amount, total - retention)
                End If
                Dim r As DataRow = myData.NewRow()
                r("client_code") = src("client_code") & ""
                r("account_name") = src("account_name") & ""
                r("client_category") = src("client_category") & ""
                r("client_type") = src("client_type") & ""
                r("idclient") = src("idclient") & ""
                r("dividend") = dividend_amount
                r("patref") = patref_amount
                r("total_distribute") = total
                r("retention") = retention
                r("damayan") = damayan
                ' Net takes the remainder, so retention, damayan and net add up to the total.
                r("net_amount") = Math.Round(total - retention - damayan, 2)
                myData.Rows.Add(r)
                ProgressBar1.Value = CInt(((i + 1) / dt.Rows.Count) * 100)
            Next
            dt.Dispose()

            ' With AutoGenerateColumns off, only the columns designed on the grid are shown.
            dgvData.AutoGenerateColumns = False
            dgvData.DataSource = myData
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The early Exit Sub checks inside Try also reach this block.
            Cursor = Cursors.Default
            EnableButtons()
        End Try
    End Sub

End Class
