''' <summary>
''' Values of the cash receipt (cash collection) documents.
''' </summary>
Public Module ModuleCashReceipt

    ''' <summary>
    ''' The iddoc_type of the cash collection documents (doc_type "CASH COLLECTION").
    ''' </summary>
    Public ReadOnly Property doc_type_id_cr As String
        Get
            If myConn.State <> ConnectionState.Open Then Return ""
            Return GetDocTypeID("CASH COLLECTION")
        End Get
    End Property

End Module
