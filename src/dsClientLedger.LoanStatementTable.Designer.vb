Option Strict Off
Option Explicit On

Partial Public Class dsClientLedger
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LoanStatementDataTable
        Inherits Global.System.Data.TypedTableBase(Of LoanStatementRow)
        
        Public Event LoanStatementRowDeleted As LoanStatementRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddLoanStatementRow(ByVal row As LoanStatementRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddLoanStatementRow( _
                    ByVal idloan As String,  _
                    ByVal loan_doc_num As String,  _
                    ByVal gl4_name As String,  _
                    ByVal nature As String,  _
                    ByVal doc_date As String,  _
                    ByVal doc_type As String,  _
                    ByVal doc_num As String,  _
                    ByVal debit As String,  _
                    ByVal credit As String,  _
                    ByVal balance As String,  _
                    ByVal client_code As String,  _
                    ByVal idclient As String,  _
                    ByVal principal As Decimal,  _
                    ByVal interest_pay As Decimal,  _
                    ByVal service_pay As Decimal,  _
                    ByVal interest As Decimal,  _
                    ByVal service_fee As Decimal,  _
                    ByVal payment As Decimal,  _
                    ByVal idtran As String,  _
                    ByVal idgl4 As String,  _
                    ByVal interest_dim As String,  _
                    ByVal service_fee_dim As String,  _
                    ByVal diminishing As Boolean,  _
                    ByVal add_on_interest As Boolean,  _
                    ByVal add_on_service As Boolean) As LoanStatementRow
            Dim rowLoanStatementRow As LoanStatementRow = CType(Me.NewRow,LoanStatementRow)
            Dim columnValuesArray() As Object = New Object() {idloan, loan_doc_num, gl4_name, nature, doc_date, doc_type, doc_num, debit, credit, balance, client_code, idclient, principal, interest_pay, service_pay, interest, service_fee, payment, idtran, idgl4, interest_dim, service_fee_dim, diminishing, add_on_interest, add_on_service}
            rowLoanStatementRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLoanStatementRow)
            Return rowLoanStatementRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LoanStatementDataTable = CType(MyBase.Clone,LoanStatementDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LoanStatementDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidloan = MyBase.Columns("idloan")
            Me.columnloan_doc_num = MyBase.Columns("loan_doc_num")
            Me.columngl4_name = MyBase.Columns("gl4_name")
            Me.columnnature = MyBase.Columns("nature")
            Me.columndoc_date = MyBase.Columns("doc_date")
            Me.columndoc_type = MyBase.Columns("doc_type")
            Me.columndoc_num = MyBase.Columns("doc_num")
            Me.columndebit = MyBase.Columns("debit")
            Me.columncredit = MyBase.Columns("credit")
            Me.columnbalance = MyBase.Columns("balance")
            Me.columnclient_code = MyBase.Columns("client_code")
            Me.columnidclient = MyBase.Columns("idclient")
            Me.columnprincipal = MyBase.Columns("principal")
            Me.columninterest_pay = MyBase.Columns("interest_pay")
            Me.columnservice_pay = MyBase.Columns("service_pay")
            Me.columninterest = MyBase.Columns("interest")
            Me.columnservice_fee = MyBase.Columns("service_fee")
            Me.columnpayment = MyBase.Columns("payment")
            Me.columnidtran = MyBase.Columns("idtran")
            Me.columnidgl4 = MyBase.Columns("idgl4")
            Me.columninterest_dim = MyBase.Columns("interest_dim")
            Me.columnservice_fee_dim = MyBase.Columns("service_fee_dim")
            Me.columndiminishing = MyBase.Columns("diminishing")
            Me.columnadd_on_interest = MyBase.Columns("add_on_interest")
            Me.columnadd_on_service = MyBase.Columns("add_on_service")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidloan = New Global.System.Data.DataColumn("idloan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidloan)
            Me.columnloan_doc_num = New Global.System.Data.DataColumn("loan_doc_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_doc_num)
            Me.columngl4_name = New Global.System.Data.DataColumn("gl4_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_name)
            Me.columnnature = New Global.System.Data.DataColumn("nature", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnature)
            Me.columndoc_date = New Global.System.Data.DataColumn("doc_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_date)
            Me.columndoc_type = New Global.System.Data.DataColumn("doc_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_type)
            Me.columndoc_num = New Global.System.Data.DataColumn("doc_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_num)
            Me.columndebit = New Global.System.Data.DataColumn("debit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebit)
            Me.columncredit = New Global.System.Data.DataColumn("credit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncredit)
            Me.columnbalance = New Global.System.Data.DataColumn("balance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbalance)
            Me.columnclient_code = New Global.System.Data.DataColumn("client_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclient_code)
            Me.columnidclient = New Global.System.Data.DataColumn("idclient", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient)
            Me.columnprincipal = New Global.System.Data.DataColumn("principal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprincipal)
            Me.columninterest_pay = New Global.System.Data.DataColumn("interest_pay", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest_pay)
            Me.columnservice_pay = New Global.System.Data.DataColumn("service_pay", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnservice_pay)
            Me.columninterest = New Global.System.Data.DataColumn("interest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest)
            Me.columnservice_fee = New Global.System.Data.DataColumn("service_fee", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnservice_fee)
            Me.columnpayment = New Global.System.Data.DataColumn("payment", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpayment)
            Me.columnidtran = New Global.System.Data.DataColumn("idtran", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidtran)
            Me.columnidgl4 = New Global.System.Data.DataColumn("idgl4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidgl4)
            Me.columninterest_dim = New Global.System.Data.DataColumn("interest_dim", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest_dim)
            Me.columnservice_fee_dim = New Global.System.Data.DataColumn("service_fee_dim", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnservice_fee_dim)
            Me.columndiminishing = New Global.System.Data.DataColumn("diminishing", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiminishing)
            Me.columnadd_on_interest = New Global.System.Data.DataColumn("add_on_interest", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadd_on_interest)
            Me.columnadd_on_service = New Global.System.Data.DataColumn("add_on_service", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadd_on_service)
            Me.columnidloan.AllowDBNull = false
            Me.columndebit.DefaultValue = CType("0",String)
            Me.columncredit.DefaultValue = CType("0",String)
            Me.columnbalance.DefaultValue = CType("0",String)
            Me.columnprincipal.DefaultValue = CType(0,Decimal)
            Me.columninterest_pay.DefaultValue = CType(0,Decimal)
            Me.columnservice_pay.DefaultValue = CType(0,Decimal)
            Me.columninterest.DefaultValue = CType(0,Decimal)
            Me.columnservice_fee.DefaultValue = CType(0,Decimal)
            Me.columnpayment.DefaultValue = CType(0,Decimal)
            Me.columndiminishing.DefaultValue = CType(false,Boolean)
            Me.columnadd_on_interest.DefaultValue = CType(false,Boolean)
            Me.columnadd_on_service.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewLoanStatementRow() As LoanStatementRow
            Return CType(Me.NewRow,LoanStatementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LoanStatementRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LoanStatementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.LoanStatementRowChangedEvent) Is Nothing) Then
                RaiseEvent LoanStatementRowChanged(Me, New LoanStatementRowChangeEvent(CType(e.Row,LoanStatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.LoanStatementRowChangingEvent) Is Nothing) Then
                RaiseEvent LoanStatementRowChanging(Me, New LoanStatementRowChangeEvent(CType(e.Row,LoanStatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.LoanStatementRowDeletedEvent) Is Nothing) Then
                RaiseEvent LoanStatementRowDeleted(Me, New LoanStatementRowChangeEvent(CType(e.Row,LoanStatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.LoanStatementRowDeletingEvent) Is Nothing) Then
                RaiseEvent LoanStatementRowDeleting(Me, New LoanStatementRowChangeEvent(CType(e.Row,LoanStatementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveLoanStatementRow(ByVal row As LoanStatementRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsClientLedger = New dsClientLedger()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "LoanStatementDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ClientStatement2DataTable
        Inherits Global.System.Data.TypedTableBase(Of ClientStatement2Row)
        
        Private columnidaccount_register As Global.System.Data.DataColumn
        
        Private columnacc_doc_num As Global.System.Data.DataColumn
        
        Private columngl4_name As Global.System.Data.DataColumn
        
        Private columnnature As Global.System.Data.DataColumn
        
        Private columndoc_date As Global.System.Data.DataColumn
        
        Private columndoc_type As Global.System.Data.DataColumn
        
        Private columndoc_num As Global.System.Data.DataColumn
        
        Private columndebit As Global.System.Data.DataColumn
        
        Private columncredit As Global.System.Data.DataColumn
        
        Private columnbalance As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ClientStatement2"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idaccount_registerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidaccount_register
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property acc_doc_numColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnacc_doc_num
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property gl4_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngl4_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property natureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property doc_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndoc_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property doc_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndoc_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property doc_numColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndoc_num
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property debitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndebit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property creditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncredit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ClientStatement2Row
            Get
                Return CType(Me.Rows(index),ClientStatement2Row)
            End Get
        End Property
        
        Public Event ClientStatement2RowChanging As ClientStatement2RowChangeEventHandler
        
        Public Event ClientStatement2RowChanged As ClientStatement2RowChangeEventHandler
        
        Public Event ClientStatement2RowDeleting As ClientStatement2RowChangeEventHandler
        
        Public Event ClientStatement2RowDeleted As ClientStatement2RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddClientStatement2Row(ByVal row As ClientStatement2Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddClientStatement2Row(ByVal idaccount_register As String, ByVal acc_doc_num As String, ByVal gl4_name As String, ByVal nature As String, ByVal doc_date As String, ByVal doc_type As String, ByVal doc_num As String, ByVal debit As String, ByVal credit As String, ByVal balance As String) As ClientStatement2Row
            Dim rowClientStatement2Row As ClientStatement2Row = CType(Me.NewRow,ClientStatement2Row)
            Dim columnValuesArray() As Object = New Object() {idaccount_register, acc_doc_num, gl4_name, nature, doc_date, doc_type, doc_num, debit, credit, balance}
            rowClientStatement2Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowClientStatement2Row)
            Return rowClientStatement2Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ClientStatement2DataTable = CType(MyBase.Clone,ClientStatement2DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ClientStatement2DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidaccount_register = MyBase.Columns("idaccount_register")
            Me.columnacc_doc_num = MyBase.Columns("acc_doc_num")
            Me.columngl4_name = MyBase.Columns("gl4_name")
            Me.columnnature = MyBase.Columns("nature")
            Me.columndoc_date = MyBase.Columns("doc_date")
            Me.columndoc_type = MyBase.Columns("doc_type")
            Me.columndoc_num = MyBase.Columns("doc_num")
            Me.columndebit = MyBase.Columns("debit")
            Me.columncredit = MyBase.Columns("credit")
            Me.columnbalance = MyBase.Columns("balance")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidaccount_register = New Global.System.Data.DataColumn("idaccount_register", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidaccount_register)
            Me.columnacc_doc_num = New Global.System.Data.DataColumn("acc_doc_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnacc_doc_num)
            Me.columngl4_name = New Global.System.Data.DataColumn("gl4_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_name)
            Me.columnnature = New Global.System.Data.DataColumn("nature", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnature)
            Me.columndoc_date = New Global.System.Data.DataColumn("doc_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_date)
            Me.columndoc_type = New Global.System.Data.DataColumn("doc_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_type)
            Me.columndoc_num = New Global.System.Data.DataColumn("doc_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_num)
            Me.columndebit = New Global.System.Data.DataColumn("debit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndebit)
            Me.columncredit = New Global.System.Data.DataColumn("credit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncredit)
            Me.columnbalance = New Global.System.Data.DataColumn("balance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbalance)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewClientStatement2Row() As ClientStatement2Row
            Return CType(Me.NewRow,ClientStatement2Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ClientStatement2Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ClientStatement2Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ClientStatement2RowChangedEvent) Is Nothing) Then
                RaiseEvent ClientStatement2RowChanged(Me, New ClientStatement2RowChangeEvent(CType(e.Row,ClientStatement2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ClientStatement2RowChangingEvent) Is Nothing) Then
                RaiseEvent ClientStatement2RowChanging(Me, New ClientStatement2RowChangeEvent(CType(e.Row,ClientStatement2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ClientStatement2RowDeletedEvent) Is Nothing) Then
                RaiseEvent ClientStatement2RowDeleted(Me, New ClientStatement2RowChangeEvent(CType(e.Row,ClientStatement2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ClientStatement2RowDeletingEvent) Is Nothing) Then
                RaiseEvent ClientStatement2RowDeleting(Me, New ClientStatement2RowChangeEvent(CType(e.Row,ClientStatement2Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveClientStatement2Row(ByVal row As ClientStatement2Row)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
