Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAccountBalanceMultiColumns"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsAccountBalanceMultiColumns
    Inherits Global.System.Data.DataSet
    
    Private tableclient_data As client_dataDataTable
    
    Private tableAccountBalance1 As AccountBalance1DataTable
    
    Private tableAccountBalance2 As AccountBalance2DataTable
    
    Private tableAccountBalance3 As AccountBalance3DataTable
    
    Private tableAccountBalance5 As AccountBalance5DataTable
    
    Private tableAccountBalance6 As AccountBalance6DataTable
    
    Private tableAccountBalance4 As AccountBalance4DataTable
    
    Private tableAccountBalance7 As AccountBalance7DataTable
    
    Private tableAccountBalance8 As AccountBalance8DataTable
    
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
            If (Not (ds.Tables("client_data")) Is Nothing) Then
                MyBase.Tables.Add(New client_dataDataTable(ds.Tables("client_data")))
            End If
            If (Not (ds.Tables("AccountBalance1")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance1DataTable(ds.Tables("AccountBalance1")))
            End If
            If (Not (ds.Tables("AccountBalance2")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance2DataTable(ds.Tables("AccountBalance2")))
            End If
            If (Not (ds.Tables("AccountBalance3")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance3DataTable(ds.Tables("AccountBalance3")))
            End If
            If (Not (ds.Tables("AccountBalance5")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance5DataTable(ds.Tables("AccountBalance5")))
            End If
            If (Not (ds.Tables("AccountBalance6")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance6DataTable(ds.Tables("AccountBalance6")))
            End If
            If (Not (ds.Tables("AccountBalance4")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance4DataTable(ds.Tables("AccountBalance4")))
            End If
            If (Not (ds.Tables("AccountBalance7")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance7DataTable(ds.Tables("AccountBalance7")))
            End If
            If (Not (ds.Tables("AccountBalance8")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance8DataTable(ds.Tables("AccountBalance8")))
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
    Public ReadOnly Property client_data() As client_dataDataTable
        Get
            Return Me.tableclient_data
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance1() As AccountBalance1DataTable
        Get
            Return Me.tableAccountBalance1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance2() As AccountBalance2DataTable
        Get
            Return Me.tableAccountBalance2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance3() As AccountBalance3DataTable
        Get
            Return Me.tableAccountBalance3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance5() As AccountBalance5DataTable
        Get
            Return Me.tableAccountBalance5
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance6() As AccountBalance6DataTable
        Get
            Return Me.tableAccountBalance6
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance4() As AccountBalance4DataTable
        Get
            Return Me.tableAccountBalance4
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance7() As AccountBalance7DataTable
        Get
            Return Me.tableAccountBalance7
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AccountBalance8() As AccountBalance8DataTable
        Get
            Return Me.tableAccountBalance8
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
        Dim cln As dsAccountBalanceMultiColumns = CType(MyBase.Clone,dsAccountBalanceMultiColumns)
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
            If (Not (ds.Tables("client_data")) Is Nothing) Then
                MyBase.Tables.Add(New client_dataDataTable(ds.Tables("client_data")))
            End If
            If (Not (ds.Tables("AccountBalance1")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance1DataTable(ds.Tables("AccountBalance1")))
            End If
            If (Not (ds.Tables("AccountBalance2")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance2DataTable(ds.Tables("AccountBalance2")))
            End If
            If (Not (ds.Tables("AccountBalance3")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance3DataTable(ds.Tables("AccountBalance3")))
            End If
            If (Not (ds.Tables("AccountBalance5")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance5DataTable(ds.Tables("AccountBalance5")))
            End If
            If (Not (ds.Tables("AccountBalance6")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance6DataTable(ds.Tables("AccountBalance6")))
            End If
            If (Not (ds.Tables("AccountBalance4")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance4DataTable(ds.Tables("AccountBalance4")))
            End If
            If (Not (ds.Tables("AccountBalance7")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance7DataTable(ds.Tables("AccountBalance7")))
            End If
            If (Not (ds.Tables("AccountBalance8")) Is Nothing) Then
                MyBase.Tables.Add(New AccountBalance8DataTable(ds.Tables("AccountBalance8")))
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
        Me.tableclient_data = CType(MyBase.Tables("client_data"),client_dataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableclient_data) Is Nothing) Then
                Me.tableclient_data.InitVars
            End If
        End If
        Me.tableAccountBalance1 = CType(MyBase.Tables("AccountBalance1"),AccountBalance1DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance1) Is Nothing) Then
                Me.tableAccountBalance1.InitVars
            End If
        End If
        Me.tableAccountBalance2 = CType(MyBase.Tables("AccountBalance2"),AccountBalance2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance2) Is Nothing) Then
                Me.tableAccountBalance2.InitVars
            End If
        End If
        Me.tableAccountBalance3 = CType(MyBase.Tables("AccountBalance3"),AccountBalance3DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance3) Is Nothing) Then
                Me.tableAccountBalance3.InitVars
            End If
        End If
        Me.tableAccountBalance5 = CType(MyBase.Tables("AccountBalance5"),AccountBalance5DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance5) Is Nothing) Then
                Me.tableAccountBalance5.InitVars
            End If
        End If
        Me.tableAccountBalance6 = CType(MyBase.Tables("AccountBalance6"),AccountBalance6DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance6) Is Nothing) Then
                Me.tableAccountBalance6.InitVars
            End If
        End If
        Me.tableAccountBalance4 = CType(MyBase.Tables("AccountBalance4"),AccountBalance4DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance4) Is Nothing) Then
                Me.tableAccountBalance4.InitVars
            End If
        End If
        Me.tableAccountBalance7 = CType(MyBase.Tables("AccountBalance7"),AccountBalance7DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance7) Is Nothing) Then
                Me.tableAccountBalance7.InitVars
            End If
        End If
        Me.tableAccountBalance8 = CType(MyBase.Tables("AccountBalance8"),AccountBalance8DataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccountBalance8) Is Nothing) Then
                Me.tableAccountBalance8.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAccountBalanceMultiColumns"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAccountBalanceMultiColumns.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableclient_data = New client_dataDataTable()
        MyBase.Tables.Add(Me.tableclient_data)
        Me.tableAccountBalance1 = New AccountBalance1DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance1)
        Me.tableAccountBalance2 = New AccountBalance2DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance2)
        Me.tableAccountBalance3 = New AccountBalance3DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance3)
        Me.tableAccountBalance5 = New AccountBalance5DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance5)
        Me.tableAccountBalance6 = New AccountBalance6DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance6)
        Me.tableAccountBalance4 = New AccountBalance4DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance4)
        Me.tableAccountBalance7 = New AccountBalance7DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance7)
        Me.tableAccountBalance8 = New AccountBalance8DataTable()
        MyBase.Tables.Add(Me.tableAccountBalance8)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeclient_data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance3() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance5() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance6() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance4() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance7() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAccountBalance8() As Boolean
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
        Dim ds As dsAccountBalanceMultiColumns = New dsAccountBalanceMultiColumns()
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
    
    Public Delegate Sub client_dataRowChangeEventHandler(ByVal sender As Object, ByVal e As client_dataRowChangeEvent)
    
    Public Delegate Sub AccountBalance1RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance1RowChangeEvent)
    
    Public Delegate Sub AccountBalance2RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance2RowChangeEvent)
    
    Public Delegate Sub AccountBalance3RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance3RowChangeEvent)
    
    Public Delegate Sub AccountBalance5RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance5RowChangeEvent)
    
    Public Delegate Sub AccountBalance6RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance6RowChangeEvent)
    
    Public Delegate Sub AccountBalance4RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance4RowChangeEvent)
    
    Public Delegate Sub AccountBalance7RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance7RowChangeEvent)
    
    Public Delegate Sub AccountBalance8RowChangeEventHandler(ByVal sender As Object, ByVal e As AccountBalance8RowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class client_dataDataTable
        Inherits Global.System.Data.TypedTableBase(Of client_dataRow)
        
        Private columnidclient As Global.System.Data.DataColumn
        
        Private columnclient_code As Global.System.Data.DataColumn
        
        Private columnaccount_name As Global.System.Data.DataColumn
        
        Private columnbalance1 As Global.System.Data.DataColumn
        
        Private columnbalance2 As Global.System.Data.DataColumn
        
        Private columnbalance3 As Global.System.Data.DataColumn
        
        Private columnbalance4 As Global.System.Data.DataColumn
        
        Private columnbalance5 As Global.System.Data.DataColumn
        
        Private columnbalance6 As Global.System.Data.DataColumn
        
        Private columnbalance7 As Global.System.Data.DataColumn
        
        Private columnbalance8 As Global.System.Data.DataColumn
        
        Private columnreference As Global.System.Data.DataColumn
        
        Private columnexplanation As Global.System.Data.DataColumn
        
        Private columnidgender As Global.System.Data.DataColumn
        
        Private columngender As Global.System.Data.DataColumn
        
        Private columnage As Global.System.Data.DataColumn
        
        Private columnoccupation As Global.System.Data.DataColumn
        
        Private columnstreet As Global.System.Data.DataColumn
        
        Private columntown As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "client_data"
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
        Public ReadOnly Property idclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient
            End Get
        End Property
        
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
        Public ReadOnly Property balance1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balance2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balance3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balance4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balance5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balance6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balance7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balance8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property referenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreference
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property explanationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexplanation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idgenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidgender
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property genderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngender
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property occupationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoccupation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property streetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstreet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property townColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntown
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As client_dataRow
            Get
                Return CType(Me.Rows(index),client_dataRow)
            End Get
        End Property
        
        Public Event client_dataRowChanging As client_dataRowChangeEventHandler
        
        Public Event client_dataRowChanged As client_dataRowChangeEventHandler
        
        Public Event client_dataRowDeleting As client_dataRowChangeEventHandler
        
        Public Event client_dataRowDeleted As client_dataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addclient_dataRow(ByVal row As client_dataRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
