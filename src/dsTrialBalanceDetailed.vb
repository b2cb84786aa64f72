Partial Class dsTrialBalanceDetailed
    Partial Class TrialBalanceDataTable

    End Class

End Class
