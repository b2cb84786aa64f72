Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsClientLedger"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsClientLedger
    Inherits Global.System.Data.DataSet
    
    Private tableLoanStatement As LoanStatementDataTable
    
    Private tableClientStatement2 As ClientStatement2DataTable
    
    Private tableClientStatement As ClientStatementDataTable
    
    Private tableClientStatementDebit As ClientStatementDebitDataTable
    
    Private tableLoanCurrent As LoanCurrentDataTable
    
    Private tableLoanHistory As LoanHistoryDataTable
    
    Private tableCoMaker As CoMakerDataTable
    
    Private tableCoMakerHistory As CoMakerHistoryDataTable
    
    Private tableClients As ClientsDataTable
    
    Private tableLoanStatementForward As LoanStatementForwardDataTable
    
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
            If (Not (ds.Tables("LoanStatement")) Is Nothing) Then
                MyBase.Tables.Add(New LoanStatementDataTable(ds.Tables("LoanStatement")))
            End If
            If (Not (ds.Tables("ClientStatement2")) Is Nothing) Then
                MyBase.Tables.Add(New ClientStatement2DataTable(ds.Tables("ClientStatement2")))
            End If
            If (Not (ds.Tables("ClientStatement")) Is Nothing) Then
                MyBase.Tables.Add(New ClientStatementDataTable(ds.Tables("ClientStatement")))
            End If
            If (Not (ds.Tables("ClientStatementDebit")) Is Nothing) Then
                MyBase.Tables.Add(New ClientStatementDebitDataTable(ds.Tables("ClientStatementDebit")))
            End If
            If (Not (ds.Tables("LoanCurrent")) Is Nothing) Then
                MyBase.Tables.Add(New LoanCurrentDataTable(ds.Tables("LoanCurrent")))
            End If
            If (Not (ds.Tables("LoanHistory")) Is Nothing) Then
                MyBase.Tables.Add(New LoanHistoryDataTable(ds.Tables("LoanHistory")))
            End If
            If (Not (ds.Tables("CoMaker")) Is Nothing) Then
                MyBase.Tables.Add(New CoMakerDataTable(ds.Tables("CoMaker")))
            End If
            If (Not (ds.Tables("CoMakerHistory")) Is Nothing) Then
                MyBase.Tables.Add(New CoMakerHistoryDataTable(ds.Tables("CoMakerHistory")))
            End If
            If (Not (ds.Tables("Clients")) Is Nothing) Then
                MyBase.Tables.Add(New ClientsDataTable(ds.Tables("Clients")))
            End If
            If (Not (ds.Tables("LoanStatementForward")) Is Nothing) Then
                MyBase.Tables.Add(New LoanStatementForwardDataTable(ds.Tables("LoanStatementForward")))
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
    Public ReadOnly Property LoanStatement() As LoanStatementDataTable
        Get
            Return Me.tableLoanStatement
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ClientStatement2() As ClientStatement2DataTable
        Get
            Return Me.tableClientStatement2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ClientStatement() As ClientStatementDataTable
        Get
            Return Me.tableClientStatement
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ClientStatementDebit() As ClientStatementDebitDataTable
        Get
            Return Me.tableClientStatementDebit
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LoanCurrent() As LoanCurrentDataTable
        Get
            Return Me.tableLoanCurrent
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LoanHistory() As LoanHistoryDataTable
        Get
            Return Me.tableLoanHistory
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CoMaker() As CoMakerDataTable
        Get
            Return Me.tableCoMaker
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CoMakerHistory() As CoMakerHistoryDataTable
        Get
            Return Me.tableCoMakerHistory
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Clients() As ClientsDataTable
        Get
            Return Me.tableClients
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LoanStatementForward() As LoanStatementForwardDataTable
        Get
            Return Me.tableLoanStatementForward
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
        Dim cln As dsClientLedger = CType(MyBase.Clone,dsClientLedger)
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
            If (Not (ds.Tables("LoanStatement")) Is Nothing) Then
                MyBase.Tables.Add(New LoanStatementDataTable(ds.Tables("LoanStatement")))
            End If
            If (Not (ds.Tables("ClientStatement2")) Is Nothing) Then
                MyBase.Tables.Add(New ClientStatement2DataTable(ds.Tables("ClientStatement2")))
            End If
            If (Not (ds.Tables("ClientStatement")) Is Nothing) Then
                MyBase.Tables.Add(New ClientStatementDataTable(ds.Tables("ClientStatement")))
            End If
            If (Not (ds.Tables("ClientStatementDebit")) Is Nothing) Then
                MyBase.Tables.Add(New ClientStatementDebitDataTable(ds.Tables("ClientStatementDebit")))
            End If
            If (Not (ds.Tables("LoanCurrent")) Is Nothing) Then
                MyBase.Tables.Add(New LoanCurrentDataTable(ds.Tables("LoanCurrent")))
            End If
            If (Not (ds.Tables("LoanHistory")) Is Nothing) Then
                MyBase.Tables.Add(New LoanHistoryDataTable(ds.Tables("LoanHistory")))
            End If
            If (Not (ds.Tables("CoMaker")) Is Nothing) Then
                MyBase.Tables.Add(New CoMakerDataTable(ds.Tables("CoMaker")))
            End If
            If (Not (ds.Tables("CoMakerHistory")) Is Nothing) Then
                MyBase.Tables.Add(New CoMakerHistoryDataTable(ds.Tables("CoMakerHistory")))
            End If
            If (Not (ds.Tables("Clients")) Is Nothing) Then
                MyBase.Tables.Add(New ClientsDataTable(ds.Tables("Clients")))
            End If
            If (Not (ds.Tables("LoanStatementForward")) Is Nothing) Then
                MyBase.Tables.Add(New LoanStatementForwardDataTable(ds.Tables("LoanStatementForward")))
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
        Me.tableLoanStatement = CType(MyBase.Tables("LoanStatement"),LoanStatementDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLoanStatement) Is Nothing) Then
                Me.tableLoanStatement.InitVars
            End If
        End If
        Me.tableClientStatement2 = CType(MyBase.Tables("ClientStatement2"),ClientStatement2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableClientStatement2) Is Nothing) Then
                Me.tableClientStatement2.InitVars
            End If
        End If
        Me.tableClientStatement = CType(MyBase.Tables("ClientStatement"),ClientStatementDataTable)
        If (initTable = true) Then
            If (Not (Me.tableClientStatement) Is Nothing) Then
                Me.tableClientStatement.InitVars
            End If
        End If
        Me.tableClientStatementDebit = CType(MyBase.Tables("ClientStatementDebit"),ClientStatementDebitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableClientStatementDebit) Is Nothing) Then
                Me.tableClientStatementDebit.InitVars
            End If
        End If
        Me.tableLoanCurrent = CType(MyBase.Tables("LoanCurrent"),LoanCurrentDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLoanCurrent) Is Nothing) Then
                Me.tableLoanCurrent.InitVars
            End If
        End If
        Me.tableLoanHistory = CType(MyBase.Tables("LoanHistory"),LoanHistoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLoanHistory) Is Nothing) Then
                Me.tableLoanHistory.InitVars
            End If
        End If
        Me.tableCoMaker = CType(MyBase.Tables("CoMaker"),CoMakerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCoMaker) Is Nothing) Then
                Me.tableCoMaker.InitVars
            End If
        End If
        Me.tableCoMakerHistory = CType(MyBase.Tables("CoMakerHistory"),CoMakerHistoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCoMakerHistory) Is Nothing) Then
                Me.tableCoMakerHistory.InitVars
            End If
        End If
        Me.tableClients = CType(MyBase.Tables("Clients"),ClientsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableClients) Is Nothing) Then
                Me.tableClients.InitVars
            End If
        End If
        Me.tableLoanStatementForward = CType(MyBase.Tables("LoanStatementForward"),LoanStatementForwardDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLoanStatementForward) Is Nothing) Then
                Me.tableLoanStatementForward.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsClientLedger"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsClientLedger.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableLoanStatement = New LoanStatementDataTable()
        MyBase.Tables.Add(Me.tableLoanStatement)
        Me.tableClientStatement2 = New ClientStatement2DataTable()
        MyBase.Tables.Add(Me.tableClientStatement2)
        Me.tableClientStatement = New ClientStatementDataTable()
        MyBase.Tables.Add(Me.tableClientStatement)
        Me.tableClientStatementDebit = New ClientStatementDebitDataTable()
        MyBase.Tables.Add(Me.tableClientStatementDebit)
        Me.tableLoanCurrent = New LoanCurrentDataTable()
        MyBase.Tables.Add(Me.tableLoanCurrent)
        Me.tableLoanHistory = New LoanHistoryDataTable()
        MyBase.Tables.Add(Me.tableLoanHistory)
        Me.tableCoMaker = New CoMakerDataTable()
        MyBase.Tables.Add(Me.tableCoMaker)
        Me.tableCoMakerHistory = New CoMakerHistoryDataTable()
        MyBase.Tables.Add(Me.tableCoMakerHistory)
        Me.tableClients = New ClientsDataTable()
        MyBase.Tables.Add(Me.tableClients)
        Me.tableLoanStatementForward = New LoanStatementForwardDataTable()
        MyBase.Tables.Add(Me.tableLoanStatementForward)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLoanStatement() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeClientStatement2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeClientStatement() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeClientStatementDebit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLoanCurrent() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLoanHistory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCoMaker() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCoMakerHistory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeClients() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLoanStatementForward() As Boolean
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
        Dim ds As dsClientLedger = New dsClientLedger()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class LoanStatementDataTable
        Inherits Global.System.Data.TypedTableBase(Of LoanStatementRow)
        
        Private columnidloan As Global.System.Data.DataColumn
        
        Private columnloan_doc_num As Global.System.Data.DataColumn
        
        Private columngl4_name As Global.System.Data.DataColumn
        
        Private columnnature As Global.System.Data.DataColumn
        
        Private columndoc_date As Global.System.Data.DataColumn
        
        Private columndoc_type As Global.System.Data.DataColumn
        
        Private columndoc_num As Global.System.Data.DataColumn
        
        Private columndebit As Global.System.Data.DataColumn
        
        Private columncredit As Global.System.Data.DataColumn
        
        Private columnbalance As Global.System.Data.DataColumn
        
        Private columnclient_code As Global.System.Data.DataColumn
        
        Private columnidclient As Global.System.Data.DataColumn
        
        Private columnprincipal As Global.System.Data.DataColumn
        
        Private columninterest_pay As Global.System.Data.DataColumn
        
        Private columnservice_pay As Global.System.Data.DataColumn
        
        Private columninterest As Global.System.Data.DataColumn
        
        Private columnservice_fee As Global.System.Data.DataColumn
        
        Private columnpayment As Global.System.Data.DataColumn
        
        Private columnidtran As Global.System.Data.DataColumn
        
        Private columnidgl4 As Global.System.Data.DataColumn
        
        Private columninterest_dim As Global.System.Data.DataColumn
        
        Private columnservice_fee_dim As Global.System.Data.DataColumn
        
        Private columndiminishing As Global.System.Data.DataColumn
        
        Private columnadd_on_interest As Global.System.Data.DataColumn
        
        Private columnadd_on_service As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LoanStatement"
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
        Public ReadOnly Property idloanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidloan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property loan_doc_numColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloan_doc_num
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property client_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclient_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property principalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprincipal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property interest_payColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterest_pay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property service_payColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnservice_pay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property interestColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property service_feeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnservice_fee
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property paymentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpayment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idtranColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidtran
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idgl4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnidgl4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property interest_dimColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterest_dim
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property service_fee_dimColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnservice_fee_dim
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property diminishingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiminishing
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property add_on_interestColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnadd_on_interest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property add_on_serviceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnadd_on_service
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As LoanStatementRow
            Get
                Return CType(Me.Rows(index),LoanStatementRow)
            End Get
        End Property
        
        Public Event LoanStatementRowChanging As LoanStatementRowChangeEventHandler
        
        Public Event LoanStatementRowChanged As LoanStatementRowChangeEventHandler
        
        Public Event LoanStatementRowDeleting As LoanStatementRowChangeEventHandler
        
    End Class
    
End Class
