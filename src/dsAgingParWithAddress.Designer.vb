'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAgingParWithAddress"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsAgingParWithAddress
    Inherits Global.System.Data.DataSet
    
    Private tableAgingPAR As AgingPARDataTable
    
    Private tableLoanSummary As LoanSummaryDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("AgingPAR")) Is Nothing) Then
                MyBase.Tables.Add(New AgingPARDataTable(ds.Tables("AgingPAR")))
            End If
            If (Not (ds.Tables("LoanSummary")) Is Nothing) Then
                MyBase.Tables.Add(New LoanSummaryDataTable(ds.Tables("LoanSummary")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AgingPAR() As AgingPARDataTable
        Get
            Return Me.tableAgingPAR
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LoanSummary() As LoanSummaryDataTable
        Get
            Return Me.tableLoanSummary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsAgingParWithAddress = CType(MyBase.Clone,dsAgingParWithAddress)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("AgingPAR")) Is Nothing) Then
                MyBase.Tables.Add(New AgingPARDataTable(ds.Tables("AgingPAR")))
            End If
            If (Not (ds.Tables("LoanSummary")) Is Nothing) Then
                MyBase.Tables.Add(New LoanSummaryDataTable(ds.Tables("LoanSummary")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAgingPAR = CType(MyBase.Tables("AgingPAR"),AgingPARDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAgingPAR) Is Nothing) Then
                Me.tableAgingPAR.InitVars
            End If
        End If
        Me.tableLoanSummary = CType(MyBase.Tables("LoanSummary"),LoanSummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLoanSummary) Is Nothing) Then
                Me.tableLoanSummary.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAgingParWithAddress"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAgingParWithAddress.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAgingPAR = New AgingPARDataTable()
        MyBase.Tables.Add(Me.tableAgingPAR)
        Me.tableLoanSummary = New LoanSummaryDataTable()
        MyBase.Tables.Add(Me.tableLoanSummary)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAgingPAR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLoanSummary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsAgingParWithAddress = New dsAgingParWithAddress()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    Public Delegate Sub AgingPARRowChangeEventHandler(ByVal sender As Object, ByVal e As AgingPARRowChangeEvent)
    
    Public Delegate Sub LoanSummaryRowChangeEventHandler(ByVal sender As Object, ByVal e As LoanSummaryRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class AgingPARDataTable
        Inherits Global.System.Data.TypedTableBase(Of AgingPARRow)
        
        Private columnclient_code As Global.System.Data.DataColumn
        
        Private columnaccount_name As Global.System.Data.DataColumn
        
        Private columntype_loan As Global.System.Data.DataColumn
        
        Private columnloan_amount As Global.System.Data.DataColumn
        
        Private columndate_granted As Global.System.Data.DataColumn
        
        Private columnmaturity As Global.System.Data.DataColumn
        
        Private columnterms As Global.System.Data.DataColumn
        
        Private columnmode_payment As Global.System.Data.DataColumn
        
        Private columnamortization As Global.System.Data.DataColumn
        
        Private columninterest_amort As Global.System.Data.DataColumn
        
        Private columncurrent_balance As Global.System.Data.DataColumn
        
        Private columnscheduled_balance As Global.System.Data.DataColumn
        
        Private columnpast_1_30days As Global.System.Data.DataColumn
        
        Private columnpast_1_12mos As Global.System.Data.DataColumn
        
        Private columnpast_over12mos As Global.System.Data.DataColumn
        
        Private columnpar_1_30days As Global.System.Data.DataColumn
        
        Private columnpar_1_12mos As Global.System.Data.DataColumn
        
        Private columnpar_over12mos As Global.System.Data.DataColumn
        
        Private columnnumber_paid As Global.System.Data.DataColumn
        
        Private columnamount_paid As Global.System.Data.DataColumn
        
        Private columnnumber_arrears As Global.System.Data.DataColumn
        
        Private columndlq As Global.System.Data.DataColumn
        
        Private columncollector As Global.System.Data.DataColumn
        
        Private columnaddress As Global.System.Data.DataColumn
        
        Private columncontactno As Global.System.Data.DataColumn
        
        Private columnmobileno As Global.System.Data.DataColumn
        
        Private columnloan_ref As Global.System.Data.DataColumn
        
        Private columnclient_branch As Global.System.Data.DataColumn
        
        Private columninterest_paid As Global.System.Data.DataColumn
        
        Private columnlast_payment_amount As Global.System.Data.DataColumn
        
        Private columnlast_payment_date As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AgingPAR"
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
        Public ReadOnly Property client_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclient_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property account_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccount_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property type_loanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntype_loan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loan_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloan_amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_grantedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_granted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property maturityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmaturity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property termsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnterms
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mode_paymentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmode_payment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property amortizationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnamortization
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property interest_amortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterest_amort
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property current_balanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncurrent_balance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property scheduled_balanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnscheduled_balance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property past_1_30daysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpast_1_30days
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property past_1_12mosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpast_1_12mos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property past_over12mosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpast_over12mos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property par_1_30daysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpar_1_30days
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property par_1_12mosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpar_1_12mos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property par_over12mosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpar_over12mos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property number_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumber_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property amount_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnamount_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property number_arrearsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumber_arrears
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dlqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndlq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property collectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncollector
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property contactnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontactno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mobilenoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmobileno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loan_refColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloan_ref
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property client_branchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclient_branch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property interest_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterest_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property last_payment_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlast_payment_amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property last_payment_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlast_payment_date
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AgingPARRow
            Get
                Return CType(Me.Rows(index),AgingPARRow)
            End Get
        End Property
        
        Public Event AgingPARRowChanging As AgingPARRowChangeEventHandler
        
        Public Event AgingPARRowChanged As AgingPARRowChangeEventHandler
        
        Public Event AgingPARRowDeleting As AgingPARRowChangeEventHandler
        
        Public Event AgingPARRowDeleted As AgingPARRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddAgingPARRow(ByVal row As AgingPARRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddAgingPARRow( _
                    ByVal client_code As String,  _
                    ByVal account_name As String,  _
                    ByVal type_loan As String,  _
                    ByVal loan_amount As Decimal,  _
                    ByVal date_granted As String,  _
                    ByVal maturity As String,  _
                    ByVal terms As String,  _
                    ByVal mode_payment As String,  _
                    ByVal amortization As String,  _
                    ByVal interest_amort As Decimal,  _
                    ByVal current_balance As Decimal,  _
                    ByVal scheduled_balance As Decimal,  _
                    ByVal past_1_30days As Decimal,  _
                    ByVal past_1_12mos As Decimal,  _
                    ByVal past_over12mos As Decimal,  _
                    ByVal par_1_30days As Decimal,  _
                    ByVal par_1_12mos As Decimal,  _
                    ByVal par_over12mos As Decimal,  _
                    ByVal number_paid As Decimal,  _
                    ByVal amount_paid As Decimal,  _
                    ByVal number_arrears As Decimal,  _
                    ByVal dlq As String,  _
                    ByVal collector As String,  _
                    ByVal address As String,  _
                    ByVal contactno As String,  _
                    ByVal mobileno As String,  _
                    ByVal loan_ref As String,  _
                    ByVal client_branch As String,  _
                    ByVal interest_paid As Decimal,  _
                    ByVal last_payment_amount As Decimal,  _
                    ByVal last_payment_date As String) As AgingPARRow
            Dim rowAgingPARRow As AgingPARRow = CType(Me.NewRow,AgingPARRow)
            Dim columnValuesArray() As Object = New Object() {client_code, account_name, type_loan, loan_amount, date_granted, maturity, terms, mode_payment, amortization, interest_amort, current_balance, scheduled_balance, past_1_30days, past_1_12mos, past_over12mos, par_1_30days, par_1_12mos, par_over12mos, number_paid, amount_paid, number_arrears, dlq, collector, address, contactno, mobileno, loan_ref, client_branch, interest_paid, last_payment_amount, last_payment_date}
            rowAgingPARRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAgingPARRow)
            Return rowAgingPARRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AgingPARDataTable = CType(MyBase.Clone,AgingPARDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AgingPARDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnclient_code = MyBase.Columns("client_code")
            Me.columnaccount_name = MyBase.Columns("account_name")
            Me.columntype_loan = MyBase.Columns("type_loan")
            Me.columnloan_amount = MyBase.Columns("loan_amount")
            Me.columndate_granted = MyBase.Columns("date_granted")
            Me.columnmaturity = MyBase.Columns("maturity")
            Me.columnterms = MyBase.Columns("terms")
            Me.columnmode_payment = MyBase.Columns("mode_payment")
            Me.columnamortization = MyBase.Columns("amortization")
            Me.columninterest_amort = MyBase.Columns("interest_amort")
            Me.columncurrent_balance = MyBase.Columns("current_balance")
            Me.columnscheduled_balance = MyBase.Columns("scheduled_balance")
            Me.columnpast_1_30days = MyBase.Columns("past_1_30days")
            Me.columnpast_1_12mos = MyBase.Columns("past_1_12mos")
            Me.columnpast_over12mos = MyBase.Columns("past_over12mos")
            Me.columnpar_1_30days = MyBase.Columns("par_1_30days")
            Me.columnpar_1_12mos = MyBase.Columns("par_1_12mos")
            Me.columnpar_over12mos = MyBase.Columns("par_over12mos")
            Me.columnnumber_paid = MyBase.Columns("number_paid")
            Me.columnamount_paid = MyBase.Columns("amount_paid")
            Me.columnnumber_arrears = MyBase.Columns("number_arrears")
            Me.columndlq = MyBase.Columns("dlq")
            Me.columncollector = MyBase.Columns("collector")
            Me.columnaddress = MyBase.Columns("address")
            Me.columncontactno = MyBase.Columns("contactno")
            Me.columnmobileno = MyBase.Columns("mobileno")
            Me.columnloan_ref = MyBase.Columns("loan_ref")
            Me.columnclient_branch = MyBase.Columns("client_branch")
            Me.columninterest_paid = MyBase.Columns("interest_paid")
            Me.columnlast_payment_amount = MyBase.Columns("last_payment_amount")
            Me.columnlast_payment_date = MyBase.Columns("last_payment_date")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnclient_code = New Global.System.Data.DataColumn("client_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclient_code)
            Me.columnaccount_name = New Global.System.Data.DataColumn("account_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount_name)
            Me.columntype_loan = New Global.System.Data.DataColumn("type_loan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntype_loan)
            Me.columnloan_amount = New Global.System.Data.DataColumn("loan_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_amount)
            Me.columndate_granted = New Global.System.Data.DataColumn("date_granted", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_granted)
            Me.columnmaturity = New Global.System.Data.DataColumn("maturity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmaturity)
            Me.columnterms = New Global.System.Data.DataColumn("terms", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnterms)
            Me.columnmode_payment = New Global.System.Data.DataColumn("mode_payment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmode_payment)
            Me.columnamortization = New Global.System.Data.DataColumn("amortization", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnamortization)
            Me.columninterest_amort = New Global.System.Data.DataColumn("interest_amort", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest_amort)
            Me.columncurrent_balance = New Global.System.Data.DataColumn("current_balance", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrent_balance)
            Me.columnscheduled_balance = New Global.System.Data.DataColumn("scheduled_balance", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnscheduled_balance)
            Me.columnpast_1_30days = New Global.System.Data.DataColumn("past_1_30days", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpast_1_30days)
            Me.columnpast_1_12mos = New Global.System.Data.DataColumn("past_1_12mos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpast_1_12mos)
            Me.columnpast_over12mos = New Global.System.Data.DataColumn("past_over12mos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpast_over12mos)
            Me.columnpar_1_30days = New Global.System.Data.DataColumn("par_1_30days", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpar_1_30days)
            Me.columnpar_1_12mos = New Global.System.Data.DataColumn("par_1_12mos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpar_1_12mos)
            Me.columnpar_over12mos = New Global.System.Data.DataColumn("par_over12mos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpar_over12mos)
            Me.columnnumber_paid = New Global.System.Data.DataColumn("number_paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumber_paid)
            Me.columnamount_paid = New Global.System.Data.DataColumn("amount_paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnamount_paid)
            Me.columnnumber_arrears = New Global.System.Data.DataColumn("number_arrears", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumber_arrears)
            Me.columndlq = New Global.System.Data.DataColumn("dlq", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndlq)
            Me.columncollector = New Global.System.Data.DataColumn("collector", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncollector)
            Me.columnaddress = New Global.System.Data.DataColumn("address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddress)
            Me.columncontactno = New Global.System.Data.DataColumn("contactno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontactno)
            Me.columnmobileno = New Global.System.Data.DataColumn("mobileno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmobileno)
            Me.columnloan_ref = New Global.System.Data.DataColumn("loan_ref", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_ref)
            Me.columnclient_branch = New Global.System.Data.DataColumn("client_branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclient_branch)
            Me.columninterest_paid = New Global.System.Data.DataColumn("interest_paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest_paid)
            Me.columnlast_payment_amount = New Global.System.Data.DataColumn("last_payment_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlast_payment_amount)
            Me.columnlast_payment_date = New Global.System.Data.DataColumn("last_payment_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlast_payment_date)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewAgingPARRow() As AgingPARRow
            Return CType(Me.NewRow,AgingPARRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AgingPARRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AgingPARRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AgingPARRowChanged(Me, New AgingPARRowChangeEvent(CType(e.Row,AgingPARRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AgingPARRowChanging(Me, New AgingPARRowChangeEvent(CType(e.Row,AgingPARRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AgingPARRowDeleted(Me, New AgingPARRowChangeEvent(CType(e.Row,AgingPARRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AgingPARRowDeleting(Me, New AgingPARRowChangeEvent(CType(e.Row,AgingPARRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveAgingPARRow(ByVal row As AgingPARRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAgingParWithAddress = New dsAgingParWithAddress()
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
            attribute2.FixedValue = "AgingPARDataTable"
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
    Partial Public Class LoanSummaryDataTable
        Inherits Global.System.Data.TypedTableBase(Of LoanSummaryRow)
        
        Private columnidgl4 As Global.System.Data.DataColumn
        
        Private columngl4_code As Global.System.Data.DataColumn
        
        Private columngl4_name As Global.System.Data.DataColumn
        
        Private columntotal_loan As Global.System.Data.DataColumn
        
        Private columntotal_current As Global.System.Data.DataColumn
        
        Private columntotal_arrears As Global.System.Data.DataColumn
        
        Private columntotal_dlq As Global.System.Data.DataColumn
        
        Private columntotal_par As Global.System.Data.DataColumn
        
        Private columnmale As Global.System.Data.DataColumn
        
        Private columnfemale As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LoanSummary"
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
        Public ReadOnly Property idgl4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnidgl4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property gl4_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngl4_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property gl4_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngl4_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_loanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_loan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_currentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_current
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_arrearsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_arrears
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_dlqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_dlq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_parColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_par
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property maleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property femaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfemale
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As LoanSummaryRow
            Get
                Return CType(Me.Rows(index),LoanSummaryRow)
            End Get
        End Property
        
        Public Event LoanSummaryRowChanging As LoanSummaryRowChangeEventHandler
        
        Public Event LoanSummaryRowChanged As LoanSummaryRowChangeEventHandler
        
        Public Event LoanSummaryRowDeleting As LoanSummaryRowChangeEventHandler
        
        Public Event LoanSummaryRowDeleted As LoanSummaryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddLoanSummaryRow(ByVal row As LoanSummaryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddLoanSummaryRow( _
                    ByVal idgl4 As String,  _
                    ByVal gl4_code As String,  _
                    ByVal gl4_name As String,  _
                    ByVal total_loan As Decimal,  _
                    ByVal total_current As Decimal,  _
                    ByVal total_arrears As Decimal,  _
                    ByVal total_dlq As Decimal,  _
                    ByVal total_par As Decimal,  _
                    ByVal male As Decimal,  _
                    ByVal female As Decimal) As LoanSummaryRow
            Dim rowLoanSummaryRow As LoanSummaryRow = CType(Me.NewRow,LoanSummaryRow)
            Dim columnValuesArray() As Object = New Object() {idgl4, gl4_code, gl4_name, total_loan, total_current, total_arrears, total_dlq, total_par, male, female}
            rowLoanSummaryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLoanSummaryRow)
            Return rowLoanSummaryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LoanSummaryDataTable = CType(MyBase.Clone,LoanSummaryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LoanSummaryDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidgl4 = MyBase.Columns("idgl4")
            Me.columngl4_code = MyBase.Columns("gl4_code")
            Me.columngl4_name = MyBase.Columns("gl4_name")
            Me.columntotal_loan = MyBase.Columns("total_loan")
            Me.columntotal_current = MyBase.Columns("total_current")
            Me.columntotal_arrears = MyBase.Columns("total_arrears")
            Me.columntotal_dlq = MyBase.Columns("total_dlq")
            Me.columntotal_par = MyBase.Columns("total_par")
            Me.columnmale = MyBase.Columns("male")
            Me.columnfemale = MyBase.Columns("female")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidgl4 = New Global.System.Data.DataColumn("idgl4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidgl4)
            Me.columngl4_code = New Global.System.Data.DataColumn("gl4_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_code)
            Me.columngl4_name = New Global.System.Data.DataColumn("gl4_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_name)
            Me.columntotal_loan = New Global.System.Data.DataColumn("total_loan", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_loan)
            Me.columntotal_current = New Global.System.Data.DataColumn("total_current", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_current)
            Me.columntotal_arrears = New Global.System.Data.DataColumn("total_arrears", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_arrears)
            Me.columntotal_dlq = New Global.System.Data.DataColumn("total_dlq", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_dlq)
            Me.columntotal_par = New Global.System.Data.DataColumn("total_par", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_par)
            Me.columnmale = New Global.System.Data.DataColumn("male", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmale)
            Me.columnfemale = New Global.System.Data.DataColumn("female", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfemale)
            Me.columntotal_loan.DefaultValue = CType(0,Decimal)
            Me.columntotal_current.DefaultValue = CType(0,Decimal)
            Me.columntotal_arrears.DefaultValue = CType(0,Decimal)
            Me.columntotal_dlq.DefaultValue = CType(0,Decimal)
            Me.columntotal_par.DefaultValue = CType(0,Decimal)
            Me.columnmale.DefaultValue = CType(0,Decimal)
            Me.columnfemale.DefaultValue = CType(0,Decimal)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewLoanSummaryRow() As LoanSummaryRow
            Return CType(Me.NewRow,LoanSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LoanSummaryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LoanSummaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LoanSummaryRowChanged(Me, New LoanSummaryRowChangeEvent(CType(e.Row,LoanSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LoanSummaryRowChanging(Me, New LoanSummaryRowChangeEvent(CType(e.Row,LoanSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LoanSummaryRowDeleted(Me, New LoanSummaryRowChangeEvent(CType(e.Row,LoanSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LoanSummaryRowDeleting(Me, New LoanSummaryRowChangeEvent(CType(e.Row,LoanSummaryRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveLoanSummaryRow(ByVal row As LoanSummaryRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAgingParWithAddress = New dsAgingParWithAddress()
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
            attribute2.FixedValue = "LoanSummaryDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class AgingPARRow
        Inherits Global.System.Data.DataRow
        
        Private tableAgingPAR As AgingPARDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAgingPAR = CType(Me.Table,AgingPARDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property client_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.client_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'client_code' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.client_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property account_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.account_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'account_name' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.account_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property type_loan() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.type_loanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'type_loan' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.type_loanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_granted() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.date_grantedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_granted' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.date_grantedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property maturity() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.maturityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'maturity' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.maturityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property terms() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.termsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'terms' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.termsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mode_payment() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.mode_paymentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mode_payment' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.mode_paymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property amortization() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.amortizationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amortization' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.amortizationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest_amort() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.interest_amortColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest_amort' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.interest_amortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property current_balance() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.current_balanceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'current_balance' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.current_balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property scheduled_balance() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.scheduled_balanceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'scheduled_balance' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.scheduled_balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property past_1_30days() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.past_1_30daysColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'past_1_30days' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.past_1_30daysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property past_1_12mos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.past_1_12mosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'past_1_12mos' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.past_1_12mosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property past_over12mos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.past_over12mosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'past_over12mos' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.past_over12mosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property par_1_30days() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.par_1_30daysColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'par_1_30days' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.par_1_30daysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property par_1_12mos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.par_1_12mosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'par_1_12mos' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.par_1_12mosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property par_over12mos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.par_over12mosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'par_over12mos' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.par_over12mosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property number_paid() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.number_paidColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'number_paid' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.number_paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property amount_paid() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.amount_paidColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'amount_paid' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.amount_paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property number_arrears() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.number_arrearsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'number_arrears' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.number_arrearsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dlq() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.dlqColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dlq' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.dlqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property collector() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.collectorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'collector' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.collectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property address() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.addressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'address' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property contactno() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.contactnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'contactno' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.contactnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mobileno() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.mobilenoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mobileno' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.mobilenoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_ref() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.loan_refColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_ref' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.loan_refColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property client_branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.client_branchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'client_branch' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.client_branchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest_paid() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.interest_paidColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest_paid' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.interest_paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property last_payment_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.last_payment_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'last_payment_amount' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.last_payment_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property last_payment_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableAgingPAR.last_payment_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'last_payment_date' in table 'AgingPAR' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAgingPAR.last_payment_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isclient_codeNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.client_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setclient_codeNull()
            Me(Me.tableAgingPAR.client_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isaccount_nameNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.account_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setaccount_nameNull()
            Me(Me.tableAgingPAR.account_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istype_loanNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.type_loanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settype_loanNull()
            Me(Me.tableAgingPAR.type_loanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_amountNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.loan_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_amountNull()
            Me(Me.tableAgingPAR.loan_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_grantedNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.date_grantedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_grantedNull()
            Me(Me.tableAgingPAR.date_grantedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmaturityNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.maturityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmaturityNull()
            Me(Me.tableAgingPAR.maturityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstermsNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.termsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettermsNull()
            Me(Me.tableAgingPAR.termsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismode_paymentNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.mode_paymentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmode_paymentNull()
            Me(Me.tableAgingPAR.mode_paymentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsamortizationNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.amortizationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetamortizationNull()
            Me(Me.tableAgingPAR.amortizationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isinterest_amortNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.interest_amortColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setinterest_amortNull()
            Me(Me.tableAgingPAR.interest_amortColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscurrent_balanceNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.current_balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcurrent_balanceNull()
            Me(Me.tableAgingPAR.current_balanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isscheduled_balanceNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.scheduled_balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setscheduled_balanceNull()
            Me(Me.tableAgingPAR.scheduled_balanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispast_1_30daysNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.past_1_30daysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpast_1_30daysNull()
            Me(Me.tableAgingPAR.past_1_30daysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispast_1_12mosNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.past_1_12mosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpast_1_12mosNull()
            Me(Me.tableAgingPAR.past_1_12mosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispast_over12mosNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.past_over12mosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpast_over12mosNull()
            Me(Me.tableAgingPAR.past_over12mosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispar_1_30daysNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.par_1_30daysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpar_1_30daysNull()
            Me(Me.tableAgingPAR.par_1_30daysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispar_1_12mosNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.par_1_12mosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpar_1_12mosNull()
            Me(Me.tableAgingPAR.par_1_12mosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispar_over12mosNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.par_over12mosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpar_over12mosNull()
            Me(Me.tableAgingPAR.par_over12mosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnumber_paidNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.number_paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnumber_paidNull()
            Me(Me.tableAgingPAR.number_paidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isamount_paidNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.amount_paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setamount_paidNull()
            Me(Me.tableAgingPAR.amount_paidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnumber_arrearsNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.number_arrearsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnumber_arrearsNull()
            Me(Me.tableAgingPAR.number_arrearsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdlqNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.dlqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdlqNull()
            Me(Me.tableAgingPAR.dlqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscollectorNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.collectorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcollectorNull()
            Me(Me.tableAgingPAR.collectorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsaddressNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.addressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetaddressNull()
            Me(Me.tableAgingPAR.addressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscontactnoNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.contactnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcontactnoNull()
            Me(Me.tableAgingPAR.contactnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmobilenoNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.mobilenoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmobilenoNull()
            Me(Me.tableAgingPAR.mobilenoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_refNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.loan_refColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_refNull()
            Me(Me.tableAgingPAR.loan_refColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isclient_branchNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.client_branchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setclient_branchNull()
            Me(Me.tableAgingPAR.client_branchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isinterest_paidNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.interest_paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setinterest_paidNull()
            Me(Me.tableAgingPAR.interest_paidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islast_payment_amountNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.last_payment_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlast_payment_amountNull()
            Me(Me.tableAgingPAR.last_payment_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islast_payment_dateNull() As Boolean
            Return Me.IsNull(Me.tableAgingPAR.last_payment_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlast_payment_dateNull()
            Me(Me.tableAgingPAR.last_payment_dateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class LoanSummaryRow
        Inherits Global.System.Data.DataRow
        
        Private tableLoanSummary As LoanSummaryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLoanSummary = CType(Me.Table,LoanSummaryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idgl4() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.idgl4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idgl4' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.idgl4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.gl4_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_code' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.gl4_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_loan() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.total_loanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_loan' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.total_loanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_current() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.total_currentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_current' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.total_currentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_arrears() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.total_arrearsColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_arrears' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.total_arrearsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_dlq() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.total_dlqColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_dlq' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.total_dlqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_par() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.total_parColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_par' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.total_parColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property male() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.maleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'male' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.maleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property female() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableLoanSummary.femaleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'female' in table 'LoanSummary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLoanSummary.femaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidgl4Null() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.idgl4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidgl4Null()
            Me(Me.tableLoanSummary.idgl4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_codeNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.gl4_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_codeNull()
            Me(Me.tableLoanSummary.gl4_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableLoanSummary.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_loanNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.total_loanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_loanNull()
            Me(Me.tableLoanSummary.total_loanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_currentNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.total_currentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_currentNull()
            Me(Me.tableLoanSummary.total_currentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_arrearsNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.total_arrearsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_arrearsNull()
            Me(Me.tableLoanSummary.total_arrearsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_dlqNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.total_dlqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_dlqNull()
            Me(Me.tableLoanSummary.total_dlqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_parNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.total_parColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_parNull()
            Me(Me.tableLoanSummary.total_parColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmaleNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.maleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmaleNull()
            Me(Me.tableLoanSummary.maleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfemaleNull() As Boolean
            Return Me.IsNull(Me.tableLoanSummary.femaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfemaleNull()
            Me(Me.tableLoanSummary.femaleColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AgingPARRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As AgingPARRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As AgingPARRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As AgingPARRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class LoanSummaryRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LoanSummaryRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As LoanSummaryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As LoanSummaryRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
