Partial Class dsTrialBalanceDaily2
End Class
