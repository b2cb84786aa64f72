Option Strict Off
Option Explicit On

Partial Public Class dsClientLedger
    Inherits Global.System.Data.DataSet

    Partial Public Class LoanStatementRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property credit() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.creditColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'credit' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.creditColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property balance() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.balanceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.balanceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property client_code() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.client_codeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'client_code' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.client_codeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idclient() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.idclientColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.idclientColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property principal() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.principalColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'principal' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableLoanStatement.principalColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property interest_pay() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.interest_payColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest_pay' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableLoanStatement.interest_payColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property service_pay() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.service_payColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'service_pay' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableLoanStatement.service_payColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property interest() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.interestColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableLoanStatement.interestColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property service_fee() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.service_feeColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'service_fee' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableLoanStatement.service_feeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property payment() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.paymentColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'payment' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableLoanStatement.paymentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idtran() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.idtranColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idtran' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.idtranColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idgl4() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.idgl4Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idgl4' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.idgl4Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property interest_dim() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.interest_dimColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest_dim' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.interest_dimColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property service_fee_dim() As String
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.service_fee_dimColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'service_fee_dim' in table 'LoanStatement' is DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableLoanStatement.service_fee_dimColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property diminishing() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.diminishingColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'diminishing' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableLoanStatement.diminishingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property add_on_interest() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.add_on_interestColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'add_on_interest' in table 'LoanStatement' is DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableLoanStatement.add_on_interestColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property add_on_service() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableLoanStatement.add_on_serviceColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'add_on_service' in table 'LoanStatement' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableLoanStatement.add_on_serviceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isloan_doc_numNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.loan_doc_numColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setloan_doc_numNull()
            Me(Me.tableLoanStatement.loan_doc_numColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.gl4_nameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setgl4_nameNull()
            Me(Me.tableLoanStatement.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnatureNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.natureColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnatureNull()
            Me(Me.tableLoanStatement.natureColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_dateNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.doc_dateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_dateNull()
            Me(Me.tableLoanStatement.doc_dateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_typeNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.doc_typeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_typeNull()
            Me(Me.tableLoanStatement.doc_typeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.doc_numColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_numNull()
            Me(Me.tableLoanStatement.doc_numColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdebitNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.debitColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdebitNull()
            Me(Me.tableLoanStatement.debitColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscreditNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.creditColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcreditNull()
            Me(Me.tableLoanStatement.creditColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsbalanceNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.balanceColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetbalanceNull()
            Me(Me.tableLoanStatement.balanceColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isclient_codeNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.client_codeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setclient_codeNull()
            Me(Me.tableLoanStatement.client_codeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.idclientColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidclientNull()
            Me(Me.tableLoanStatement.idclientColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsprincipalNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.principalColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetprincipalNull()
            Me(Me.tableLoanStatement.principalColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isinterest_payNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.interest_payColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setinterest_payNull()
            Me(Me.tableLoanStatement.interest_payColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isservice_payNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.service_payColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setservice_payNull()
            Me(Me.tableLoanStatement.service_payColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsinterestNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.interestColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetinterestNull()
            Me(Me.tableLoanStatement.interestColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isservice_feeNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.service_feeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setservice_feeNull()
            Me(Me.tableLoanStatement.service_feeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IspaymentNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.paymentColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetpaymentNull()
            Me(Me.tableLoanStatement.paymentColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidtranNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.idtranColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidtranNull()
            Me(Me.tableLoanStatement.idtranColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isidgl4Null() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.idgl4Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setidgl4Null()
            Me(Me.tableLoanStatement.idgl4Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isinterest_dimNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.interest_dimColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setinterest_dimNull()
            Me(Me.tableLoanStatement.interest_dimColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isservice_fee_dimNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.service_fee_dimColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setservice_fee_dimNull()
            Me(Me.tableLoanStatement.service_fee_dimColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdiminishingNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.diminishingColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdiminishingNull()
            Me(Me.tableLoanStatement.diminishingColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isadd_on_interestNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.add_on_interestColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setadd_on_interestNull()
            Me(Me.tableLoanStatement.add_on_interestColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isadd_on_serviceNull() As Boolean
            Return Me.IsNull(Me.tableLoanStatement.add_on_serviceColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setadd_on_serviceNull()
            Me(Me.tableLoanStatement.add_on_serviceColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class ClientStatement2Row
        Inherits Global.System.Data.DataRow

        Private tableClientStatement2 As ClientStatement2DataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientStatement2 = CType(Me.Table, ClientStatement2DataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idaccount_register() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.idaccount_registerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idaccount_register' in table 'ClientStatement2' is DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.idaccount_registerColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property acc_doc_num() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.acc_doc_numColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'acc_doc_num' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.acc_doc_numColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property gl4_name() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.gl4_nameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.gl4_nameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nature() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.natureColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.natureColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_date() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.doc_dateColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_date' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.doc_dateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_type() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.doc_typeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_type' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.doc_typeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property doc_num() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.doc_numColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.doc_numColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property debit() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.debitColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'debit' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.debitColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property credit() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.creditColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'credit' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.creditColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property balance() As String
            Get
                Try
                    Return CType(Me(Me.tableClientStatement2.balanceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'ClientStatement2' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientStatement2.balanceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isidaccount_registerNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.idaccount_registerColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setidaccount_registerNull()
            Me(Me.tableClientStatement2.idaccount_registerColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isacc_doc_numNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.acc_doc_numColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setacc_doc_numNull()
            Me(Me.tableClientStatement2.acc_doc_numColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.gl4_nameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setgl4_nameNull()
            Me(Me.tableClientStatement2.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnatureNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.natureColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnatureNull()
            Me(Me.tableClientStatement2.natureColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_dateNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.doc_dateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdoc_dateNull()
            Me(Me.tableClientStatement2.doc_dateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdoc_typeNull() As Boolean
            Return Me.IsNull(Me.tableClientStatement2.doc_typeColumn)
        End Function

    End Class

End Class
