Option Strict Off
Option Explicit On

Partial Public Class dsClientLedger
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LoanCurrentRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property maturity() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.maturityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'maturity' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.maturityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property terms() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.termsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'terms' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.termsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'status' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property diminishing() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanCurrent.diminishingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'diminishing' in table 'LoanCurrent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanCurrent.diminishingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidloanNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.idloanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidloanNull()
            Me(Me.tableLoanCurrent.idloanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableLoanCurrent.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableLoanCurrent.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_amountNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.loan_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_amountNull()
            Me(Me.tableLoanCurrent.loan_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_grantedNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.date_grantedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_grantedNull()
            Me(Me.tableLoanCurrent.date_grantedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmaturityNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.maturityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmaturityNull()
            Me(Me.tableLoanCurrent.maturityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstermsNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.termsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettermsNull()
            Me(Me.tableLoanCurrent.termsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstatusNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstatusNull()
            Me(Me.tableLoanCurrent.statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdiminishingNull() As Boolean
            Return Me.IsNull(Me.tableLoanCurrent.diminishingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdiminishingNull()
            Me(Me.tableLoanCurrent.diminishingColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class LoanHistoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableLoanHistory As LoanHistoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLoanHistory = CType(Me.Table,LoanHistoryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idloan() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.idloanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idloan' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.idloanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_granted() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.date_grantedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_granted' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.date_grantedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property maturity() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.maturityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'maturity' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.maturityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property terms() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.termsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'terms' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.termsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property status() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'status' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property diminishing() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanHistory.diminishingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'diminishing' in table 'LoanHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanHistory.diminishingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidloanNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.idloanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidloanNull()
            Me(Me.tableLoanHistory.idloanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableLoanHistory.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableLoanHistory.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_amountNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.loan_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_amountNull()
            Me(Me.tableLoanHistory.loan_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_grantedNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.date_grantedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_grantedNull()
            Me(Me.tableLoanHistory.date_grantedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmaturityNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.maturityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmaturityNull()
            Me(Me.tableLoanHistory.maturityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstermsNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.termsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettermsNull()
            Me(Me.tableLoanHistory.termsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstatusNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstatusNull()
            Me(Me.tableLoanHistory.statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdiminishingNull() As Boolean
            Return Me.IsNull(Me.tableLoanHistory.diminishingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdiminishingNull()
            Me(Me.tableLoanHistory.diminishingColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CoMakerRow
        Inherits Global.System.Data.DataRow
        
        Private tableCoMaker As CoMakerDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCoMaker = CType(Me.Table,CoMakerDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcomaker() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.idcomakerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idcomaker' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.idcomakerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idloan() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.idloanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idloan' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.idloanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idaccount_register() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.idaccount_registerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idaccount_register' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.idaccount_registerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.idclientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idgl4() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.idgl4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idgl4' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.idgl4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_granted() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.date_grantedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_granted' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.date_grantedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property maker_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.maker_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'maker_name' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.maker_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_closed() As String
            Get
                Try 
                    Return CType(Me(Me.tableCoMaker.loan_closedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_closed' in table 'CoMaker' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCoMaker.loan_closedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidcomakerNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.idcomakerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidcomakerNull()
            Me(Me.tableCoMaker.idcomakerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidloanNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.idloanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidloanNull()
            Me(Me.tableCoMaker.idloanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidaccount_registerNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.idaccount_registerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidaccount_registerNull()
            Me(Me.tableCoMaker.idaccount_registerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.idclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclientNull()
            Me(Me.tableCoMaker.idclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidgl4Null() As Boolean
            Return Me.IsNull(Me.tableCoMaker.idgl4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidgl4Null()
            Me(Me.tableCoMaker.idgl4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsamountNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetamountNull()
            Me(Me.tableCoMaker.amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableCoMaker.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableCoMaker.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_grantedNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.date_grantedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_grantedNull()
            Me(Me.tableCoMaker.date_grantedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_amountNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.loan_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_amountNull()
            Me(Me.tableCoMaker.loan_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismaker_nameNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.maker_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmaker_nameNull()
            Me(Me.tableCoMaker.maker_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_closedNull() As Boolean
            Return Me.IsNull(Me.tableCoMaker.loan_closedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_closedNull()
            Me(Me.tableCoMaker.loan_closedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class CoMakerHistoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableCoMakerHistory As CoMakerHistoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCoMakerHistory = CType(Me.Table,CoMakerHistoryDataTable)
        End Sub
        
    End Class
    
End Class
