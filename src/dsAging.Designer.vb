'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAging"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsAging
    Inherits Global.System.Data.DataSet
    
    Private tableAging As AgingDataTable
    
    Private tableSummary_Aging As Summary_AgingDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Aging")) Is Nothing) Then
                MyBase.Tables.Add(New AgingDataTable(ds.Tables("Aging")))
            End If
            If (Not (ds.Tables("Summary_Aging")) Is Nothing) Then
                MyBase.Tables.Add(New Summary_AgingDataTable(ds.Tables("Summary_Aging")))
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
    Public ReadOnly Property Aging() As AgingDataTable
        Get
            Return Me.tableAging
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Summary_Aging() As Summary_AgingDataTable
        Get
            Return Me.tableSummary_Aging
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
        Dim cln As dsAging = CType(MyBase.Clone,dsAging)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("Aging")) Is Nothing) Then
                MyBase.Tables.Add(New AgingDataTable(ds.Tables("Aging")))
            End If
            If (Not (ds.Tables("Summary_Aging")) Is Nothing) Then
                MyBase.Tables.Add(New Summary_AgingDataTable(ds.Tables("Summary_Aging")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
        Me.tableAging = CType(MyBase.Tables("Aging"),AgingDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAging) Is Nothing) Then
                Me.tableAging.InitVars
            End If
        End If
        Me.tableSummary_Aging = CType(MyBase.Tables("Summary_Aging"),Summary_AgingDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSummary_Aging) Is Nothing) Then
                Me.tableSummary_Aging.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAging"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAging.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAging = New AgingDataTable
        MyBase.Tables.Add(Me.tableAging)
        Me.tableSummary_Aging = New Summary_AgingDataTable
        MyBase.Tables.Add(Me.tableSummary_Aging)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAging() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSummary_Aging() As Boolean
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
        Dim ds As dsAging = New dsAging
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub AgingRowChangeEventHandler(ByVal sender As Object, ByVal e As AgingRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub Summary_AgingRowChangeEventHandler(ByVal sender As Object, ByVal e As Summary_AgingRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class AgingDataTable
        Inherits Global.System.Data.TypedTableBase(Of AgingRow)
        
        Private columncode As Global.System.Data.DataColumn
        
        Private columnname As Global.System.Data.DataColumn
        
        Private columngender As Global.System.Data.DataColumn
        
        Private columngl4_code As Global.System.Data.DataColumn
        
        Private columngl4_name As Global.System.Data.DataColumn
        
        Private columnloan_amount As Global.System.Data.DataColumn
        
        Private columndate_granted As Global.System.Data.DataColumn
        
        Private columnmaturity As Global.System.Data.DataColumn
        
        Private columninterest_rate As Global.System.Data.DataColumn
        
        Private columnprincipal As Global.System.Data.DataColumn
        
        Private columninterest As Global.System.Data.DataColumn
        
        Private columnservice_fee As Global.System.Data.DataColumn
        
        Private columnterms As Global.System.Data.DataColumn
        
        Private columndoc_num As Global.System.Data.DataColumn
        
        Private columnposted As Global.System.Data.DataColumn
        
        Private columnage_30 As Global.System.Data.DataColumn
        
        Private columnage_60 As Global.System.Data.DataColumn
        
        Private columnage_90 As Global.System.Data.DataColumn
        
        Private columnage_over As Global.System.Data.DataColumn
        
        Private columnpassed_due As Global.System.Data.DataColumn
        
        Private columndelq As Global.System.Data.DataColumn
        
        Private columnclosed_loan As Global.System.Data.DataColumn
        
        Private columnrestructured As Global.System.Data.DataColumn
        
        Private columndiminishing As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Aging"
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
        Public ReadOnly Property codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property genderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngender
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
        Public ReadOnly Property interest_rateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterest_rate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property principalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprincipal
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
        Public ReadOnly Property termsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnterms
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property doc_numColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndoc_num
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property postedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnposted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_60
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_90Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_90
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_overColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_over
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property passed_dueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassed_due
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property delqColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndelq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property closed_loanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclosed_loan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property restructuredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrestructured
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property diminishingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiminishing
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AgingRow
            Get
                Return CType(Me.Rows(index),AgingRow)
            End Get
        End Property
        
        Public Event AgingRowChanging As AgingRowChangeEventHandler
        
        Public Event AgingRowChanged As AgingRowChangeEventHandler
        
        Public Event AgingRowDeleting As AgingRowChangeEventHandler
        
        Public Event AgingRowDeleted As AgingRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddAgingRow(ByVal row As AgingRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddAgingRow( _
                    ByVal code As String,  _
                    ByVal name As String,  _
                    ByVal gender As String,  _
                    ByVal gl4_code As String,  _
                    ByVal gl4_name As String,  _
                    ByVal loan_amount As Decimal,  _
                    ByVal date_granted As String,  _
                    ByVal maturity As String,  _
                    ByVal interest_rate As String,  _
                    ByVal principal As Decimal,  _
                    ByVal interest As String,  _
                    ByVal service_fee As String,  _
                    ByVal terms As String,  _
                    ByVal doc_num As String,  _
                    ByVal posted As Boolean,  _
                    ByVal age_30 As Decimal,  _
                    ByVal age_60 As Decimal,  _
                    ByVal age_90 As Decimal,  _
                    ByVal age_over As Decimal,  _
                    ByVal passed_due As Decimal,  _
                    ByVal delq As String,  _
                    ByVal closed_loan As String,  _
                    ByVal restructured As String,  _
                    ByVal diminishing As Boolean) As AgingRow
            Dim rowAgingRow As AgingRow = CType(Me.NewRow,AgingRow)
            Dim columnValuesArray() As Object = New Object() {code, name, gender, gl4_code, gl4_name, loan_amount, date_granted, maturity, interest_rate, principal, interest, service_fee, terms, doc_num, posted, age_30, age_60, age_90, age_over, passed_due, delq, closed_loan, restructured, diminishing}
            rowAgingRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAgingRow)
            Return rowAgingRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AgingDataTable = CType(MyBase.Clone,AgingDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AgingDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncode = MyBase.Columns("code")
            Me.columnname = MyBase.Columns("name")
            Me.columngender = MyBase.Columns("gender")
            Me.columngl4_code = MyBase.Columns("gl4_code")
            Me.columngl4_name = MyBase.Columns("gl4_name")
            Me.columnloan_amount = MyBase.Columns("loan_amount")
            Me.columndate_granted = MyBase.Columns("date_granted")
            Me.columnmaturity = MyBase.Columns("maturity")
            Me.columninterest_rate = MyBase.Columns("interest_rate")
            Me.columnprincipal = MyBase.Columns("principal")
            Me.columninterest = MyBase.Columns("interest")
            Me.columnservice_fee = MyBase.Columns("service_fee")
            Me.columnterms = MyBase.Columns("terms")
            Me.columndoc_num = MyBase.Columns("doc_num")
            Me.columnposted = MyBase.Columns("posted")
            Me.columnage_30 = MyBase.Columns("age_30")
            Me.columnage_60 = MyBase.Columns("age_60")
            Me.columnage_90 = MyBase.Columns("age_90")
            Me.columnage_over = MyBase.Columns("age_over")
            Me.columnpassed_due = MyBase.Columns("passed_due")
            Me.columndelq = MyBase.Columns("delq")
            Me.columnclosed_loan = MyBase.Columns("closed_loan")
            Me.columnrestructured = MyBase.Columns("restructured")
            Me.columndiminishing = MyBase.Columns("diminishing")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncode = New Global.System.Data.DataColumn("code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode)
            Me.columnname = New Global.System.Data.DataColumn("name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columngender = New Global.System.Data.DataColumn("gender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngender)
            Me.columngl4_code = New Global.System.Data.DataColumn("gl4_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_code)
            Me.columngl4_name = New Global.System.Data.DataColumn("gl4_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_name)
            Me.columnloan_amount = New Global.System.Data.DataColumn("loan_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_amount)
            Me.columndate_granted = New Global.System.Data.DataColumn("date_granted", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_granted)
            Me.columnmaturity = New Global.System.Data.DataColumn("maturity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmaturity)
            Me.columninterest_rate = New Global.System.Data.DataColumn("interest_rate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest_rate)
            Me.columnprincipal = New Global.System.Data.DataColumn("principal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprincipal)
            Me.columninterest = New Global.System.Data.DataColumn("interest", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest)
            Me.columnservice_fee = New Global.System.Data.DataColumn("service_fee", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnservice_fee)
            Me.columnterms = New Global.System.Data.DataColumn("terms", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnterms)
            Me.columndoc_num = New Global.System.Data.DataColumn("doc_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_num)
            Me.columnposted = New Global.System.Data.DataColumn("posted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnposted)
            Me.columnage_30 = New Global.System.Data.DataColumn("age_30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_30)
            Me.columnage_60 = New Global.System.Data.DataColumn("age_60", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_60)
            Me.columnage_90 = New Global.System.Data.DataColumn("age_90", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_90)
            Me.columnage_over = New Global.System.Data.DataColumn("age_over", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_over)
            Me.columnpassed_due = New Global.System.Data.DataColumn("passed_due", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassed_due)
            Me.columndelq = New Global.System.Data.DataColumn("delq", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelq)
            Me.columnclosed_loan = New Global.System.Data.DataColumn("closed_loan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclosed_loan)
            Me.columnrestructured = New Global.System.Data.DataColumn("restructured", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrestructured)
            Me.columndiminishing = New Global.System.Data.DataColumn("diminishing", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiminishing)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewAgingRow() As AgingRow
            Return CType(Me.NewRow,AgingRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AgingRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AgingRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AgingRowChangedEvent) Is Nothing) Then
                RaiseEvent AgingRowChanged(Me, New AgingRowChangeEvent(CType(e.Row,AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AgingRowChangingEvent) Is Nothing) Then
                RaiseEvent AgingRowChanging(Me, New AgingRowChangeEvent(CType(e.Row,AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AgingRowDeletedEvent) Is Nothing) Then
                RaiseEvent AgingRowDeleted(Me, New AgingRowChangeEvent(CType(e.Row,AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AgingRowDeletingEvent) Is Nothing) Then
                RaiseEvent AgingRowDeleting(Me, New AgingRowChangeEvent(CType(e.Row,AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveAgingRow(ByVal row As AgingRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsAging = New dsAging
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "AgingDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class Summary_AgingDataTable
        Inherits Global.System.Data.TypedTableBase(Of Summary_AgingRow)
        
        Private columngl4_code As Global.System.Data.DataColumn
        
        Private columngl4_name As Global.System.Data.DataColumn
        
        Private columnloan_amount As Global.System.Data.DataColumn
        
        Private columnprincipal As Global.System.Data.DataColumn
        
        Private columninterest As Global.System.Data.DataColumn
        
        Private columnage_30 As Global.System.Data.DataColumn
        
        Private columnage_60 As Global.System.Data.DataColumn
        
        Private columnage_90 As Global.System.Data.DataColumn
        
        Private columnage_over As Global.System.Data.DataColumn
        
        Private columnpassed_due As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Summary_Aging"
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
        Public ReadOnly Property loan_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloan_amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property principalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprincipal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property interestColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninterest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_60
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_90Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_90
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property age_overColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnage_over
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property passed_dueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpassed_due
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As Summary_AgingRow
            Get
                Return CType(Me.Rows(index),Summary_AgingRow)
            End Get
        End Property
        
        Public Event Summary_AgingRowChanging As Summary_AgingRowChangeEventHandler
        
        Public Event Summary_AgingRowChanged As Summary_AgingRowChangeEventHandler
        
        Public Event Summary_AgingRowDeleting As Summary_AgingRowChangeEventHandler
        
        Public Event Summary_AgingRowDeleted As Summary_AgingRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSummary_AgingRow(ByVal row As Summary_AgingRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSummary_AgingRow(ByVal gl4_code As String, ByVal gl4_name As String, ByVal loan_amount As Decimal, ByVal principal As Decimal, ByVal interest As Decimal, ByVal age_30 As Decimal, ByVal age_60 As Decimal, ByVal age_90 As Decimal, ByVal age_over As Decimal, ByVal passed_due As Decimal) As Summary_AgingRow
            Dim rowSummary_AgingRow As Summary_AgingRow = CType(Me.NewRow,Summary_AgingRow)
            Dim columnValuesArray() As Object = New Object() {gl4_code, gl4_name, loan_amount, principal, interest, age_30, age_60, age_90, age_over, passed_due}
            rowSummary_AgingRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSummary_AgingRow)
            Return rowSummary_AgingRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Summary_AgingDataTable = CType(MyBase.Clone,Summary_AgingDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Summary_AgingDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columngl4_code = MyBase.Columns("gl4_code")
            Me.columngl4_name = MyBase.Columns("gl4_name")
            Me.columnloan_amount = MyBase.Columns("loan_amount")
            Me.columnprincipal = MyBase.Columns("principal")
            Me.columninterest = MyBase.Columns("interest")
            Me.columnage_30 = MyBase.Columns("age_30")
            Me.columnage_60 = MyBase.Columns("age_60")
            Me.columnage_90 = MyBase.Columns("age_90")
            Me.columnage_over = MyBase.Columns("age_over")
            Me.columnpassed_due = MyBase.Columns("passed_due")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columngl4_code = New Global.System.Data.DataColumn("gl4_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_code)
            Me.columngl4_name = New Global.System.Data.DataColumn("gl4_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_name)
            Me.columnloan_amount = New Global.System.Data.DataColumn("loan_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_amount)
            Me.columnprincipal = New Global.System.Data.DataColumn("principal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprincipal)
            Me.columninterest = New Global.System.Data.DataColumn("interest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninterest)
            Me.columnage_30 = New Global.System.Data.DataColumn("age_30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_30)
            Me.columnage_60 = New Global.System.Data.DataColumn("age_60", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_60)
            Me.columnage_90 = New Global.System.Data.DataColumn("age_90", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_90)
            Me.columnage_over = New Global.System.Data.DataColumn("age_over", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnage_over)
            Me.columnpassed_due = New Global.System.Data.DataColumn("passed_due", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpassed_due)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSummary_AgingRow() As Summary_AgingRow
            Return CType(Me.NewRow,Summary_AgingRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Summary_AgingRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Summary_AgingRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Summary_AgingRowChangedEvent) Is Nothing) Then
                RaiseEvent Summary_AgingRowChanged(Me, New Summary_AgingRowChangeEvent(CType(e.Row,Summary_AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Summary_AgingRowChangingEvent) Is Nothing) Then
                RaiseEvent Summary_AgingRowChanging(Me, New Summary_AgingRowChangeEvent(CType(e.Row,Summary_AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Summary_AgingRowDeletedEvent) Is Nothing) Then
                RaiseEvent Summary_AgingRowDeleted(Me, New Summary_AgingRowChangeEvent(CType(e.Row,Summary_AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Summary_AgingRowDeletingEvent) Is Nothing) Then
                RaiseEvent Summary_AgingRowDeleting(Me, New Summary_AgingRowChangeEvent(CType(e.Row,Summary_AgingRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSummary_AgingRow(ByVal row As Summary_AgingRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsAging = New dsAging
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Summary_AgingDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class AgingRow
        Inherits Global.System.Data.DataRow
        
        Private tableAging As AgingDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAging = CType(Me.Table,AgingDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'code' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property name() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'name' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gender() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.genderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gender' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.genderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.gl4_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_code' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.gl4_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAging.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_granted() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.date_grantedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_granted' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.date_grantedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property maturity() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.maturityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'maturity' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.maturityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest_rate() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.interest_rateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest_rate' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.interest_rateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property principal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAging.principalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'principal' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.principalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.interestColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.interestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property service_fee() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.service_feeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'service_fee' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.service_feeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property terms() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.termsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'terms' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.termsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property doc_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.doc_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'doc_num' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.doc_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property posted() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAging.postedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'posted' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.postedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_30() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAging.age_30Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_30' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.age_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_60() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAging.age_60Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_60' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.age_60Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_90() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAging.age_90Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_90' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.age_90Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_over() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAging.age_overColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_over' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.age_overColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property passed_due() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAging.passed_dueColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'passed_due' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.passed_dueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property delq() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.delqColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'delq' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.delqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property closed_loan() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.closed_loanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'closed_loan' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.closed_loanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property restructured() As String
            Get
                Try 
                    Return CType(Me(Me.tableAging.restructuredColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'restructured' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.restructuredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property diminishing() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAging.diminishingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'diminishing' in table 'Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAging.diminishingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodeNull() As Boolean
            Return Me.IsNull(Me.tableAging.codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodeNull()
            Me(Me.tableAging.codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnameNull() As Boolean
            Return Me.IsNull(Me.tableAging.nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnameNull()
            Me(Me.tableAging.nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgenderNull() As Boolean
            Return Me.IsNull(Me.tableAging.genderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgenderNull()
            Me(Me.tableAging.genderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_codeNull() As Boolean
            Return Me.IsNull(Me.tableAging.gl4_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_codeNull()
            Me(Me.tableAging.gl4_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableAging.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableAging.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_amountNull() As Boolean
            Return Me.IsNull(Me.tableAging.loan_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_amountNull()
            Me(Me.tableAging.loan_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_grantedNull() As Boolean
            Return Me.IsNull(Me.tableAging.date_grantedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_grantedNull()
            Me(Me.tableAging.date_grantedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmaturityNull() As Boolean
            Return Me.IsNull(Me.tableAging.maturityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmaturityNull()
            Me(Me.tableAging.maturityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isinterest_rateNull() As Boolean
            Return Me.IsNull(Me.tableAging.interest_rateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setinterest_rateNull()
            Me(Me.tableAging.interest_rateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprincipalNull() As Boolean
            Return Me.IsNull(Me.tableAging.principalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprincipalNull()
            Me(Me.tableAging.principalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsinterestNull() As Boolean
            Return Me.IsNull(Me.tableAging.interestColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetinterestNull()
            Me(Me.tableAging.interestColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isservice_feeNull() As Boolean
            Return Me.IsNull(Me.tableAging.service_feeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setservice_feeNull()
            Me(Me.tableAging.service_feeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstermsNull() As Boolean
            Return Me.IsNull(Me.tableAging.termsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettermsNull()
            Me(Me.tableAging.termsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdoc_numNull() As Boolean
            Return Me.IsNull(Me.tableAging.doc_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdoc_numNull()
            Me(Me.tableAging.doc_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspostedNull() As Boolean
            Return Me.IsNull(Me.tableAging.postedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpostedNull()
            Me(Me.tableAging.postedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_30Null() As Boolean
            Return Me.IsNull(Me.tableAging.age_30Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_30Null()
            Me(Me.tableAging.age_30Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_60Null() As Boolean
            Return Me.IsNull(Me.tableAging.age_60Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_60Null()
            Me(Me.tableAging.age_60Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_90Null() As Boolean
            Return Me.IsNull(Me.tableAging.age_90Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_90Null()
            Me(Me.tableAging.age_90Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_overNull() As Boolean
            Return Me.IsNull(Me.tableAging.age_overColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_overNull()
            Me(Me.tableAging.age_overColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispassed_dueNull() As Boolean
            Return Me.IsNull(Me.tableAging.passed_dueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpassed_dueNull()
            Me(Me.tableAging.passed_dueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdelqNull() As Boolean
            Return Me.IsNull(Me.tableAging.delqColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdelqNull()
            Me(Me.tableAging.delqColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isclosed_loanNull() As Boolean
            Return Me.IsNull(Me.tableAging.closed_loanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setclosed_loanNull()
            Me(Me.tableAging.closed_loanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrestructuredNull() As Boolean
            Return Me.IsNull(Me.tableAging.restructuredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrestructuredNull()
            Me(Me.tableAging.restructuredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdiminishingNull() As Boolean
            Return Me.IsNull(Me.tableAging.diminishingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdiminishingNull()
            Me(Me.tableAging.diminishingColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Summary_AgingRow
        Inherits Global.System.Data.DataRow
        
        Private tableSummary_Aging As Summary_AgingDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSummary_Aging = CType(Me.Table,Summary_AgingDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.gl4_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_code' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.gl4_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property gl4_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.gl4_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gl4_name' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.gl4_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property loan_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.loan_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'loan_amount' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.loan_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property principal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.principalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'principal' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.principalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property interest() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.interestColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'interest' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.interestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_30() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.age_30Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_30' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.age_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_60() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.age_60Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_60' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.age_60Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_90() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.age_90Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_90' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.age_90Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property age_over() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.age_overColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'age_over' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.age_overColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property passed_due() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSummary_Aging.passed_dueColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'passed_due' in table 'Summary_Aging' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSummary_Aging.passed_dueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_codeNull() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.gl4_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_codeNull()
            Me(Me.tableSummary_Aging.gl4_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isgl4_nameNull() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.gl4_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setgl4_nameNull()
            Me(Me.tableSummary_Aging.gl4_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isloan_amountNull() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.loan_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setloan_amountNull()
            Me(Me.tableSummary_Aging.loan_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprincipalNull() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.principalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprincipalNull()
            Me(Me.tableSummary_Aging.principalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsinterestNull() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.interestColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetinterestNull()
            Me(Me.tableSummary_Aging.interestColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_30Null() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.age_30Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_30Null()
            Me(Me.tableSummary_Aging.age_30Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_60Null() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.age_60Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_60Null()
            Me(Me.tableSummary_Aging.age_60Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_90Null() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.age_90Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_90Null()
            Me(Me.tableSummary_Aging.age_90Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isage_overNull() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.age_overColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setage_overNull()
            Me(Me.tableSummary_Aging.age_overColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispassed_dueNull() As Boolean
            Return Me.IsNull(Me.tableSummary_Aging.passed_dueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpassed_dueNull()
            Me(Me.tableSummary_Aging.passed_dueColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AgingRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As AgingRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As AgingRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As AgingRow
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
    Public Class Summary_AgingRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As Summary_AgingRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Summary_AgingRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Summary_AgingRow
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
