''' <summary>
''' Helpers of the computation reports (dividend, patronage refund, distribution, savings
''' interest): they hand the figures the computation screens show to the report DataSets.
''' </summary>
Module ModuleComputationReports

    ''' <summary>
    ''' Copies the rows of a computation grid into a typed report table: each table column takes the
    ''' cell of the grid column with the same DataPropertyName or Name (case is ignored). Cells that
    ''' are empty leave the column at its default. Returns the number of rows copied.
    ''' </summary>
    Public Function CopyGridToTable(ByVal dgv As DataGridView, ByVal table As DataTable) As Integer
        table.Clear()
        If dgv Is Nothing Then Return 0
        Dim map As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For Each col As DataGridViewColumn In dgv.Columns
            If col.DataPropertyName <> "" AndAlso Not map.ContainsKey(col.DataPropertyName) Then map(col.DataPropertyName) = col.Index
        Next
        For Each col As DataGridViewColumn In dgv.Columns
            If Not map.ContainsKey(col.Name) Then map(col.Name) = col.Index
        Next
        For Each row As DataGridViewRow In dgv.Rows
            If row.IsNewRow Then Continue For
            Dim r As DataRow = table.NewRow()
            For Each c As DataColumn In table.Columns
                If Not map.ContainsKey(c.ColumnName) Then Continue For
                Dim v As Object = row.Cells(map(c.ColumnName)).Value
                If v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso CStr(v) = "" AndAlso c.DataType IsNot GetType(String)) Then Continue For
                r(c) = Convert.ChangeType(v, c.DataType, Globalization.CultureInfo.CurrentCulture)
            Next
            table.Rows.Add(r)
        Next
        Return table.Rows.Count
    End Function

    ''' <summary>
    ''' The caption of month k (1 to 12) from the computation screen's month names, or "" when missing.
    ''' </summary>
    Public Function ComputationMonthName(ByVal a_month As String(), ByVal k As Integer) As String
        If a_month Is Nothing OrElse k > a_month.Length - 1 OrElse a_month(k) Is Nothing Then Return ""
        Return a_month(k)
    End Function

End Module
