Imports MySql.Data.MySqlClient

''' <summary>
''' The query step that FinCapconLoan runs: the statement it builds in mysql is run by Run_Process
''' on myConn and its rows handed back by executetheDataset; canceltask stops the row loop.
''' </summary>
Partial Module ModFinAnalysis

    Private mysql As String = ""
    Private canceltask As Integer = 0
    Private blnLoading As Boolean = False
    Private dsCapcon As New PririBex.dsCapcon
    Private dsResult As DataSet

    ''' <summary>
    ''' Runs the statement in mysql for the given step and keeps its rows for executetheDataset.
    ''' </summary>
    Private Sub Run_Process(ByVal process_step As Integer)
        blnLoading = True
        dsResult = New DataSet
        Dim cmd As New MySqlCommand(mysql, myConn)
        Dim da As New MySqlDataAdapter(cmd)
        Try
            cmd.CommandTimeout = 600
            da.Fill(dsResult)
        Finally
            da.Dispose()
            cmd.Dispose()
        End Try
        If dsResult.Tables.Count = 0 Then dsResult.Tables.Add(New DataTable)
    End Sub

    Private Function executetheDataset() As DataSet
        Return dsResult
    End Function

    ''' <summary>
    ''' Lets the grid just bound repaint before the step ends.
    ''' </summary>
    Private Sub Refresh_Form_data()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ends the step: the kept rows are released.
    ''' </summary>
    Private Sub Close_Form()
        dsResult = Nothing
        blnLoading = False
    End Sub
End Module
