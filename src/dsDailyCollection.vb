Partial Class dsDailyCollection
    Partial Public Class dtCollectionDataTable
    End Class

End Class
