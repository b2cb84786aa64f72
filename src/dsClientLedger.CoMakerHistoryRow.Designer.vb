Option Strict Off
Option Explicit On

Partial Public Class dsClientLedger
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CoMakerHistoryRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcomaker() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.idcomakerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idcomaker' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.idcomakerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idloan() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.idloanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idloan' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.idloanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idaccount_register() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.idaccount_registerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idaccount_register' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.idaccount_registerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.idclientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idgl4() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.idgl4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idgl4' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.idgl4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_granted() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.date_grantedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_granted' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.date_grantedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property maker_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.maker_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'maker_name' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.maker_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_closed() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMakerHistory.loan_closedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_closed' in table 'CoMakerHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMakerHistory.loan_closedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidcomakerNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.idcomakerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidcomakerNull()
            Me(Me.tableCoMakerHistory.idcomakerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidloanNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.idloanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidloanNull()
            Me(Me.tableCoMakerHistory.idloanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidaccount_registerNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.idaccount_registerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidaccount_registerNull()
            Me(Me.tableCoMakerHistory.idaccount_registerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.idclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclientNull()
            Me(Me.tableCoMakerHistory.idclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidgl4Null() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.idgl4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidgl4Null()
            Me(Me.tableCoMakerHistory.idgl4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsamountNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetamountNull()
            Me(Me.tableCoMakerHistory.amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableCoMakerHistory.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableCoMakerHistory.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_grantedNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.date_grantedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_grantedNull()
            Me(Me.tableCoMakerHistory.date_grantedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_amountNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.loan_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_amountNull()
            Me(Me.tableCoMakerHistory.loan_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismaker_nameNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.maker_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmaker_nameNull()
            Me(Me.tableCoMakerHistory.maker_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_closedNull() As Boolean
            Return Me.IsNull(Me.tableCoMakerHistory.loan_closedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_closedNull()
            Me(Me.tableCoMakerHistory.loan_closedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ClientsRow
        Inherits Global.System.Data.DataRow
        
        Private tableClients As ClientsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClients = CType(Me.Table,ClientsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As String
            Get
                Return CType(Me(Me.tableClients.idclientColumn),String)
            End Get
            Set
                Me(Me.tableClients.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property client_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableClients.client_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'client_code' in table 'Clients' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClients.client_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property account_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableClients.account_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'account_name' in table 'Clients' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClients.account_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isclient_codeNull() As Boolean
            Return Me.IsNull(Me.tableClients.client_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setclient_codeNull()
            Me(Me.tableClients.client_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isaccount_nameNull() As Boolean
            Return Me.IsNull(Me.tableClients.account_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setaccount_nameNull()
            Me(Me.tableClients.account_nameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class LoanStatementForwardRow
        Inherits Global.System.Data.DataRow
        
        Private tableLoanStatementForward As LoanStatementForwardDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLoanStatementForward = CType(Me.Table,LoanStatementForwardDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idloan() As String
            Get
                Return CType(Me(Me.tableLoanStatementForward.idloanColumn),String)
            End Get
            Set
                Me(Me.tableLoanStatementForward.idloanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.loan_doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_doc_num' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.loan_doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nature() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.natureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.natureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.doc_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_date' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.doc_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.doc_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_type' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.doc_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property debit() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.debitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debit' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.debitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property credit() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.creditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'credit' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.creditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property client_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.client_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'client_code' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.client_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.idclientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property principal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.principalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'principal' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.principalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest_pay() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.interest_payColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest_pay' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.interest_payColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property service_pay() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.service_payColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'service_pay' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.service_payColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.interestColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.interestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property service_fee() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.service_feeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'service_fee' in table 'LoanStatementForward' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.service_feeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property payment() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.paymentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'payment' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.paymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idtran() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.idtranColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idtran' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.idtranColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idgl4() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.idgl4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idgl4' in table 'LoanStatementForward' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.idgl4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest_dim() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanStatementForward.interest_dimColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest_dim' in table 'LoanStatementForward' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanStatementForward.interest_dimColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
