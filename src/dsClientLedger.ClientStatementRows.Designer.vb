Partial Public Class dsClientLedger
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientStatement2Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_typeNull()
            Me(Me.tableClientStatement2.doc_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableClientStatement2.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdebitNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.debitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdebitNull()
            Me(Me.tableClientStatement2.debitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscreditNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.creditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcreditNull()
            Me(Me.tableClientStatement2.creditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbalanceNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbalanceNull()
            Me(Me.tableClientStatement2.balanceColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ClientStatementRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientStatement As ClientStatementDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientStatement = CType(Me.Table,ClientStatementDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idaccount_register() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.idaccount_registerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idaccount_register' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.idaccount_registerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property acc_doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.acc_doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'acc_doc_num' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.acc_doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nature() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.natureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.natureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.doc_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_date' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.doc_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.doc_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_type' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.doc_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property debit() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.debitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debit' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.debitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property credit() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.creditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'credit' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.creditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatement.idclientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient' in table 'ClientStatement' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatement.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidaccount_registerNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.idaccount_registerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidaccount_registerNull()
            Me(Me.tableClientStatement.idaccount_registerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isacc_doc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.acc_doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setacc_doc_numNull()
            Me(Me.tableClientStatement.acc_doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableClientStatement.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnatureNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.natureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnatureNull()
            Me(Me.tableClientStatement.natureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_dateNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.doc_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_dateNull()
            Me(Me.tableClientStatement.doc_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_typeNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.doc_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_typeNull()
            Me(Me.tableClientStatement.doc_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableClientStatement.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdebitNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.debitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdebitNull()
            Me(Me.tableClientStatement.debitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscreditNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.creditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcreditNull()
            Me(Me.tableClientStatement.creditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbalanceNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbalanceNull()
            Me(Me.tableClientStatement.balanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement.idclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclientNull()
            Me(Me.tableClientStatement.idclientColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ClientStatementDebitRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientStatementDebit As ClientStatementDebitDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientStatementDebit = CType(Me.Table,ClientStatementDebitDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idaccount_register() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.idaccount_registerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idaccount_register' in table 'ClientStatementDebit' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.idaccount_registerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property acc_doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.acc_doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'acc_doc_num' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.acc_doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nature() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.natureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.natureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.doc_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_date' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.doc_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.doc_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_type' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.doc_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property debit() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.debitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debit' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.debitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property credit() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.creditColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'credit' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.creditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property balance() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientStatementDebit.idclientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient' in table 'ClientStatementDebit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientStatementDebit.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidaccount_registerNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.idaccount_registerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidaccount_registerNull()
            Me(Me.tableClientStatementDebit.idaccount_registerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isacc_doc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.acc_doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setacc_doc_numNull()
            Me(Me.tableClientStatementDebit.acc_doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableClientStatementDebit.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnatureNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.natureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnatureNull()
            Me(Me.tableClientStatementDebit.natureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_dateNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.doc_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_dateNull()
            Me(Me.tableClientStatementDebit.doc_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_typeNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.doc_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_typeNull()
            Me(Me.tableClientStatementDebit.doc_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableClientStatementDebit.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdebitNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.debitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdebitNull()
            Me(Me.tableClientStatementDebit.debitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscreditNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.creditColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcreditNull()
            Me(Me.tableClientStatementDebit.creditColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbalanceNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbalanceNull()
            Me(Me.tableClientStatementDebit.balanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableClientStatementDebit.idclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclientNull()
            Me(Me.tableClientStatementDebit.idclientColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class LoanCurrentRow
        Inherits Global.System.Data.DataRow
        
        Private tableLoanCurrent As LoanCurrentDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLoanCurrent = CType(Me.Table,LoanCurrentDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idloan() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.idloanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idloan' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.idloanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_granted() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.date_grantedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_granted' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.date_grantedColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
