Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsBirthday"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsBirthday
    Inherits Global.System.Data.DataSet
    
    Private tableBirthdayList As BirthdayListDataTable
    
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
            If (Not (ds.Tables("BirthdayList")) Is Nothing) Then
                MyBase.Tables.Add(New BirthdayListDataTable(ds.Tables("BirthdayList")))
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
    Public ReadOnly Property BirthdayList() As BirthdayListDataTable
        Get
            Return Me.tableBirthdayList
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
        Dim cln As dsBirthday = CType(MyBase.Clone,dsBirthday)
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
            If (Not (ds.Tables("BirthdayList")) Is Nothing) Then
                MyBase.Tables.Add(New BirthdayListDataTable(ds.Tables("BirthdayList")))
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
        Me.tableBirthdayList = CType(MyBase.Tables("BirthdayList"),BirthdayListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBirthdayList) Is Nothing) Then
                Me.tableBirthdayList.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsBirthday"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsBirthday.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableBirthdayList = New BirthdayListDataTable()
        MyBase.Tables.Add(Me.tableBirthdayList)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeBirthdayList() As Boolean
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
        Dim ds As dsBirthday = New dsBirthday()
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub BirthdayListRowChangeEventHandler(ByVal sender As Object, ByVal e As BirthdayListRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class BirthdayListDataTable
        Inherits Global.System.Data.TypedTableBase(Of BirthdayListRow)
        
        Private columnclient_code As Global.System.Data.DataColumn
        
        Private columnaccount_name As Global.System.Data.DataColumn
        
        Private columnbirthday As Global.System.Data.DataColumn
        
        Private columnmembership As Global.System.Data.DataColumn
        
        Private columnemployee_id As Global.System.Data.DataColumn
        
        Private columnatm_number As Global.System.Data.DataColumn
        
        Private columnlastname As Global.System.Data.DataColumn
        
        Private columnfirstname As Global.System.Data.DataColumn
        
        Private columnmidname As Global.System.Data.DataColumn
        
        Private columnbirthdate As Global.System.Data.DataColumn
        
        Private columnspousename As Global.System.Data.DataColumn
        
        Private columneducation As Global.System.Data.DataColumn
        
        Private columnoccupation As Global.System.Data.DataColumn
        
        Private columnstreet As Global.System.Data.DataColumn
        
        Private columntown As Global.System.Data.DataColumn
        
        Private columncity As Global.System.Data.DataColumn
        
        Private columncountry As Global.System.Data.DataColumn
        
        Private columnzipcode As Global.System.Data.DataColumn
        
        Private columnbusinessname As Global.System.Data.DataColumn
        
        Private columnbusinesstype As Global.System.Data.DataColumn
        
        Private columnbusinessstreet As Global.System.Data.DataColumn
        
        Private columnbusinesstown As Global.System.Data.DataColumn
        
        Private columnbusinesscity As Global.System.Data.DataColumn
        
        Private columnbusinesscountry As Global.System.Data.DataColumn
        
        Private columnbusinesszipcode As Global.System.Data.DataColumn
        
        Private columnbusinesstelephone As Global.System.Data.DataColumn
        
        Private columnbusinessfax As Global.System.Data.DataColumn
        
        Private columntelephonehome As Global.System.Data.DataColumn
        
        Private columnmobilephone As Global.System.Data.DataColumn
        
        Private columnemail As Global.System.Data.DataColumn
        
        Private columnwithvehicle As Global.System.Data.DataColumn
        
        Private columnexclude As Global.System.Data.DataColumn
        
        Private columnidgroup_area As Global.System.Data.DataColumn
        
        Private columnidcluster As Global.System.Data.DataColumn
        
        Private columnidrank As Global.System.Data.DataColumn
        
        Private columnidusers As Global.System.Data.DataColumn
        
        Private columnclosed As Global.System.Data.DataColumn
        
        Private columndate_created As Global.System.Data.DataColumn
        
        Private columnlast_update As Global.System.Data.DataColumn
        
        Private columnidclient_category As Global.System.Data.DataColumn
        
        Private columnidcivil_status As Global.System.Data.DataColumn
        
        Private columnidgender As Global.System.Data.DataColumn
        
        Private columnsupplier As Global.System.Data.DataColumn
        
        Private columnidclient_type As Global.System.Data.DataColumn
        
        Private columnidclient_branch As Global.System.Data.DataColumn
        
        Private columnincase_name As Global.System.Data.DataColumn
        
        Private columnincase_address As Global.System.Data.DataColumn
        
        Private columnincase_telephone As Global.System.Data.DataColumn
        
        Private columnincase_relation As Global.System.Data.DataColumn
        
        Private columnidno_tin As Global.System.Data.DataColumn
        
        Private columnidno_sss As Global.System.Data.DataColumn
        
        Private columnidno_passport As Global.System.Data.DataColumn
        
        Private columnin_good_standing As Global.System.Data.DataColumn
        
        Private columnvoting_right As Global.System.Data.DataColumn
        
        Private columnidbank_branch As Global.System.Data.DataColumn
        
        Private columndamayan_member As Global.System.Data.DataColumn
        
        Private columnsubscribed_capital As Global.System.Data.DataColumn
        
        Private columndate_closed As Global.System.Data.DataColumn
        
        Private columndate_change_status As Global.System.Data.DataColumn
        
        Private columnidcollector As Global.System.Data.DataColumn
        
        Private columnhealth_care As Global.System.Data.DataColumn
        
        Private columnidno_philhealth As Global.System.Data.DataColumn
        
        Private columnidno_pagibig As Global.System.Data.DataColumn
        
        Private columnidno_driverslicense As Global.System.Data.DataColumn
        
        Private columnidno_pnp As Global.System.Data.DataColumn
        
        Private columnidno_policeclearance As Global.System.Data.DataColumn
        
        Private columnidno_postalid As Global.System.Data.DataColumn
        
        Private columnbalances As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "BirthdayList"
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
        Public ReadOnly Property birthdayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbirthday
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property membershipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmembership
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property employee_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemployee_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property atm_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnatm_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lastnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlastname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property firstnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfirstname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property midnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmidname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property birthdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbirthdate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property spousenameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnspousename
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property educationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columneducation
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property countryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property zipcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnzipcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businessnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinessname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businesstypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinesstype
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businessstreetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinessstreet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businesstownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinesstown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businesscityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinesscity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businesscountryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinesscountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businesszipcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinesszipcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businesstelephoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinesstelephone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property businessfaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbusinessfax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property telephonehomeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelephonehome
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mobilephoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmobilephone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property withvehicleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwithvehicle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property excludeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexclude
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idgroup_areaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidgroup_area
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idclusterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidcluster
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idrankColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidrank
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idusersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidusers
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property closedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclosed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_createdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_created
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property last_updateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlast_update
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idclient_categoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient_category
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idcivil_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidcivil_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idgenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidgender
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property supplierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsupplier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idclient_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idclient_branchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient_branch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property incase_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnincase_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property incase_addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnincase_address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property incase_telephoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnincase_telephone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property incase_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnincase_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_tinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_tin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_sssColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_sss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_passportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_passport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property in_good_standingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_good_standing
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property voting_rightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvoting_right
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idbank_branchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidbank_branch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property damayan_memberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndamayan_member
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property subscribed_capitalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubscribed_capital
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_closedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_closed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_change_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_change_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idcollectorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidcollector
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property health_careColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhealth_care
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_philhealthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_philhealth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_pagibigColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_pagibig
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_driverslicenseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_driverslicense
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_pnpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_pnp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_policeclearanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_policeclearance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idno_postalidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidno_postalid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property balancesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalances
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As BirthdayListRow
            Get
                Return CType(Me.Rows(index),BirthdayListRow)
            End Get
        End Property
        
        Public Event BirthdayListRowChanging As BirthdayListRowChangeEventHandler
        
        Public Event BirthdayListRowChanged As BirthdayListRowChangeEventHandler
        
        Public Event BirthdayListRowDeleting As BirthdayListRowChangeEventHandler
        
        Public Event BirthdayListRowDeleted As BirthdayListRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddBirthdayListRow(ByVal row As BirthdayListRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddBirthdayListRow( _
                    ByVal client_code As String,  _
                    ByVal account_name As String,  _
                    ByVal birthday As String,  _
                    ByVal membership As String,  _
                    ByVal employee_id As String,  _
                    ByVal atm_number As String,  _
                    ByVal lastname As String,  _
                    ByVal firstname As String,  _
                    ByVal midname As String,  _
                    ByVal birthdate As String,  _
                    ByVal spousename As String,  _
                    ByVal education As String,  _
                    ByVal occupation As String,  _
                    ByVal street As String,  _
                    ByVal town As String,  _
                    ByVal city As String,  _
                    ByVal country As String,  _
                    ByVal zipcode As String,  _
                    ByVal businessname As String,  _
                    ByVal businesstype As String,  _
                    ByVal businessstreet As String,  _
                    ByVal businesstown As String,  _
                    ByVal businesscity As String,  _
                    ByVal businesscountry As String,  _
                    ByVal businesszipcode As String,  _
                    ByVal businesstelephone As String,  _
                    ByVal businessfax As String,  _
                    ByVal telephonehome As String,  _
                    ByVal mobilephone As String,  _
                    ByVal email As String,  _
                    ByVal withvehicle As String,  _
                    ByVal exclude As String,  _
                    ByVal idgroup_area As String,  _
                    ByVal idcluster As String,  _
                    ByVal idrank As String,  _
                    ByVal idusers As String,  _
                    ByVal closed As String,  _
                    ByVal date_created As String,  _
                    ByVal last_update As String,  _
                    ByVal idclient_category As String,  _
                    ByVal idcivil_status As String,  _
                    ByVal idgender As String,  _
                    ByVal supplier As String,  _
                    ByVal idclient_type As String,  _
                    ByVal idclient_branch As String,  _
                    ByVal incase_name As String,  _
                    ByVal incase_address As String,  _
                    ByVal incase_telephone As String,  _
                    ByVal incase_relation As String,  _
                    ByVal idno_tin As String,  _
                    ByVal idno_sss As String,  _
                    ByVal idno_passport As String,  _
                    ByVal in_good_standing As String,  _
                    ByVal voting_right As String,  _
                    ByVal idbank_branch As String,  _
                    ByVal damayan_member As String,  _
                    ByVal subscribed_capital As String,  _
                    ByVal date_closed As String,  _
                    ByVal date_change_status As String,  _
                    ByVal idcollector As String,  _
                    ByVal health_care As String,  _
                    ByVal idno_philhealth As String,  _
                    ByVal idno_pagibig As String,  _
                    ByVal idno_driverslicense As String,  _
                    ByVal idno_pnp As String,  _
                    ByVal idno_policeclearance As String,  _
                    ByVal idno_postalid As String,  _
                    ByVal balances As Decimal) As BirthdayListRow
            Dim rowBirthdayListRow As BirthdayListRow = CType(Me.NewRow,BirthdayListRow)
            Dim columnValuesArray() As Object = New Object() {client_code, account_name, birthday, membership, employee_id, atm_number, lastname, firstname, midname, birthdate, spousename, education, occupation, street, town, city, country, zipcode, businessname, businesstype, businessstreet, businesstown, businesscity, businesscountry, businesszipcode, businesstelephone, businessfax, telephonehome, mobilephone, email, withvehicle, exclude, idgroup_area, idcluster, idrank, idusers, closed, date_created, last_update, idclient_category, idcivil_status, idgender, supplier, idclient_type, idclient_branch, incase_name, incase_address, incase_telephone, incase_relation, idno_tin, idno_sss, idno_passport, in_good_standing, voting_right, idbank_branch, damayan_member, subscribed_capital, date_closed, date_change_status, idcollector, health_care, idno_philhealth, idno_pagibig, idno_driverslicense, idno_pnp, idno_policeclearance, idno_postalid, balances}
            rowBirthdayListRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowBirthdayListRow)
            Return rowBirthdayListRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BirthdayListDataTable = CType(MyBase.Clone,BirthdayListDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BirthdayListDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnclient_code = MyBase.Columns("client_code")
            Me.columnaccount_name = MyBase.Columns("account_name")
            Me.columnbirthday = MyBase.Columns("birthday")
            Me.columnmembership = MyBase.Columns("membership")
            Me.columnemployee_id = MyBase.Columns("employee_id")
            Me.columnatm_number = MyBase.Columns("atm_number")
            Me.columnlastname = MyBase.Columns("lastname")
            Me.columnfirstname = MyBase.Columns("firstname")
            Me.columnmidname = MyBase.Columns("midname")
            Me.columnbirthdate = MyBase.Columns("birthdate")
            Me.columnspousename = MyBase.Columns("spousename")
            Me.columneducation = MyBase.Columns("education")
            Me.columnoccupation = MyBase.Columns("occupation")
            Me.columnstreet = MyBase.Columns("street")
            Me.columntown = MyBase.Columns("town")
            Me.columncity = MyBase.Columns("city")
            Me.columncountry = MyBase.Columns("country")
            Me.columnzipcode = MyBase.Columns("zipcode")
            Me.columnbusinessname = MyBase.Columns("businessname")
            Me.columnbusinesstype = MyBase.Columns("businesstype")
            Me.columnbusinessstreet = MyBase.Columns("businessstreet")
            Me.columnbusinesstown = MyBase.Columns("businesstown")
            Me.columnbusinesscity = MyBase.Columns("businesscity")
            Me.columnbusinesscountry = MyBase.Columns("businesscountry")
            Me.columnbusinesszipcode = MyBase.Columns("businesszipcode")
            Me.columnbusinesstelephone = MyBase.Columns("businesstelephone")
            Me.columnbusinessfax = MyBase.Columns("businessfax")
            Me.columntelephonehome = MyBase.Columns("telephonehome")
            Me.columnmobilephone = MyBase.Columns("mobilephone")
            Me.columnemail = MyBase.Columns("email")
            Me.columnwithvehicle = MyBase.Columns("withvehicle")
            Me.columnexclude = MyBase.Columns("exclude")
            Me.columnidgroup_area = MyBase.Columns("idgroup_area")
            Me.columnidcluster = MyBase.Columns("idcluster")
            Me.columnidrank = MyBase.Columns("idrank")
            Me.columnidusers = MyBase.Columns("idusers")
            Me.columnclosed = MyBase.Columns("closed")
            Me.columndate_created = MyBase.Columns("date_created")
            Me.columnlast_update = MyBase.Columns("last_update")
            Me.columnidclient_category = MyBase.Columns("idclient_category")
            Me.columnidcivil_status = MyBase.Columns("idcivil_status")
            Me.columnidgender = MyBase.Columns("idgender")
            Me.columnsupplier = MyBase.Columns("supplier")
            Me.columnidclient_type = MyBase.Columns("idclient_type")
            Me.columnidclient_branch = MyBase.Columns("idclient_branch")
            Me.columnincase_name = MyBase.Columns("incase_name")
            Me.columnincase_address = MyBase.Columns("incase_address")
            Me.columnincase_telephone = MyBase.Columns("incase_telephone")
            Me.columnincase_relation = MyBase.Columns("incase_relation")
            Me.columnidno_tin = MyBase.Columns("idno_tin")
            Me.columnidno_sss = MyBase.Columns("idno_sss")
            Me.columnidno_passport = MyBase.Columns("idno_passport")
            Me.columnin_good_standing = MyBase.Columns("in_good_standing")
            Me.columnvoting_right = MyBase.Columns("voting_right")
            Me.columnidbank_branch = MyBase.Columns("idbank_branch")
            Me.columndamayan_member = MyBase.Columns("damayan_member")
            Me.columnsubscribed_capital = MyBase.Columns("subscribed_capital")
            Me.columndate_closed = MyBase.Columns("date_closed")
            Me.columndate_change_status = MyBase.Columns("date_change_status")
            Me.columnidcollector = MyBase.Columns("idcollector")
            Me.columnhealth_care = MyBase.Columns("health_care")
            Me.columnidno_philhealth = MyBase.Columns("idno_philhealth")
            Me.columnidno_pagibig = MyBase.Columns("idno_pagibig")
            Me.columnidno_driverslicense = MyBase.Columns("idno_driverslicense")
            Me.columnidno_pnp = MyBase.Columns("idno_pnp")
            Me.columnidno_policeclearance = MyBase.Columns("idno_policeclearance")
            Me.columnidno_postalid = MyBase.Columns("idno_postalid")
            Me.columnbalances = MyBase.Columns("balances")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnclient_code = New Global.System.Data.DataColumn("client_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclient_code)
            Me.columnaccount_name = New Global.System.Data.DataColumn("account_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount_name)
            Me.columnbirthday = New Global.System.Data.DataColumn("birthday", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbirthday)
            Me.columnmembership = New Global.System.Data.DataColumn("membership", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmembership)
            Me.columnemployee_id = New Global.System.Data.DataColumn("employee_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_id)
            Me.columnatm_number = New Global.System.Data.DataColumn("atm_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnatm_number)
            Me.columnlastname = New Global.System.Data.DataColumn("lastname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastname)
            Me.columnfirstname = New Global.System.Data.DataColumn("firstname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfirstname)
            Me.columnmidname = New Global.System.Data.DataColumn("midname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmidname)
            Me.columnbirthdate = New Global.System.Data.DataColumn("birthdate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbirthdate)
            Me.columnspousename = New Global.System.Data.DataColumn("spousename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnspousename)
            Me.columneducation = New Global.System.Data.DataColumn("education", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneducation)
            Me.columnoccupation = New Global.System.Data.DataColumn("occupation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoccupation)
            Me.columnstreet = New Global.System.Data.DataColumn("street", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstreet)
            Me.columntown = New Global.System.Data.DataColumn("town", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntown)
            Me.columncity = New Global.System.Data.DataColumn("city", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncity)
            Me.columncountry = New Global.System.Data.DataColumn("country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncountry)
            Me.columnzipcode = New Global.System.Data.DataColumn("zipcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnzipcode)
            Me.columnbusinessname = New Global.System.Data.DataColumn("businessname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinessname)
            Me.columnbusinesstype = New Global.System.Data.DataColumn("businesstype", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinesstype)
            Me.columnbusinessstreet = New Global.System.Data.DataColumn("businessstreet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinessstreet)
            Me.columnbusinesstown = New Global.System.Data.DataColumn("businesstown", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinesstown)
            Me.columnbusinesscity = New Global.System.Data.DataColumn("businesscity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinesscity)
            Me.columnbusinesscountry = New Global.System.Data.DataColumn("businesscountry", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinesscountry)
            Me.columnbusinesszipcode = New Global.System.Data.DataColumn("businesszipcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinesszipcode)
            Me.columnbusinesstelephone = New Global.System.Data.DataColumn("businesstelephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinesstelephone)
            Me.columnbusinessfax = New Global.System.Data.DataColumn("businessfax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbusinessfax)
            Me.columntelephonehome = New Global.System.Data.DataColumn("telephonehome", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelephonehome)
            Me.columnmobilephone = New Global.System.Data.DataColumn("mobilephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmobilephone)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnwithvehicle = New Global.System.Data.DataColumn("withvehicle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwithvehicle)
            Me.columnexclude = New Global.System.Data.DataColumn("exclude", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexclude)
            Me.columnidgroup_area = New Global.System.Data.DataColumn("idgroup_area", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidgroup_area)
            Me.columnidcluster = New Global.System.Data.DataColumn("idcluster", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidcluster)
            Me.columnidrank = New Global.System.Data.DataColumn("idrank", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidrank)
            Me.columnidusers = New Global.System.Data.DataColumn("idusers", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidusers)
            Me.columnclosed = New Global.System.Data.DataColumn("closed", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclosed)
            Me.columndate_created = New Global.System.Data.DataColumn("date_created", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_created)
            Me.columnlast_update = New Global.System.Data.DataColumn("last_update", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlast_update)
            Me.columnidclient_category = New Global.System.Data.DataColumn("idclient_category", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient_category)
            Me.columnidcivil_status = New Global.System.Data.DataColumn("idcivil_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidcivil_status)
            Me.columnidgender = New Global.System.Data.DataColumn("idgender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidgender)
            Me.columnsupplier = New Global.System.Data.DataColumn("supplier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsupplier)
            Me.columnidclient_type = New Global.System.Data.DataColumn("idclient_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient_type)
            Me.columnidclient_branch = New Global.System.Data.DataColumn("idclient_branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient_branch)
            Me.columnincase_name = New Global.System.Data.DataColumn("incase_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnincase_name)
            Me.columnincase_address = New Global.System.Data.DataColumn("incase_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnincase_address)
            Me.columnincase_telephone = New Global.System.Data.DataColumn("incase_telephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnincase_telephone)
            Me.columnincase_relation = New Global.System.Data.DataColumn("incase_relation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnincase_relation)
            Me.columnidno_tin = New Global.System.Data.DataColumn("idno_tin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_tin)
            Me.columnidno_sss = New Global.System.Data.DataColumn("idno_sss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_sss)
            Me.columnidno_passport = New Global.System.Data.DataColumn("idno_passport", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_passport)
            Me.columnin_good_standing = New Global.System.Data.DataColumn("in_good_standing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnin_good_standing)
            Me.columnvoting_right = New Global.System.Data.DataColumn("voting_right", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvoting_right)
            Me.columnidbank_branch = New Global.System.Data.DataColumn("idbank_branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidbank_branch)
            Me.columndamayan_member = New Global.System.Data.DataColumn("damayan_member", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndamayan_member)
            Me.columnsubscribed_capital = New Global.System.Data.DataColumn("subscribed_capital", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsubscribed_capital)
            Me.columndate_closed = New Global.System.Data.DataColumn("date_closed", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_closed)
            Me.columndate_change_status = New Global.System.Data.DataColumn("date_change_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_change_status)
            Me.columnidcollector = New Global.System.Data.DataColumn("idcollector", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidcollector)
            Me.columnhealth_care = New Global.System.Data.DataColumn("health_care", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhealth_care)
            Me.columnidno_philhealth = New Global.System.Data.DataColumn("idno_philhealth", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_philhealth)
            Me.columnidno_pagibig = New Global.System.Data.DataColumn("idno_pagibig", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_pagibig)
            Me.columnidno_driverslicense = New Global.System.Data.DataColumn("idno_driverslicense", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_driverslicense)
            Me.columnidno_pnp = New Global.System.Data.DataColumn("idno_pnp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_pnp)
            Me.columnidno_policeclearance = New Global.System.Data.DataColumn("idno_policeclearance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_policeclearance)
            Me.columnidno_postalid = New Global.System.Data.DataColumn("idno_postalid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidno_postalid)
            Me.columnbalances = New Global.System.Data.DataColumn("balances", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbalances)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewBirthdayListRow() As BirthdayListRow
            Return CType(Me.NewRow,BirthdayListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BirthdayListRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BirthdayListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.BirthdayListRowChangedEvent) Is Nothing) Then
                RaiseEvent BirthdayListRowChanged(Me, New BirthdayListRowChangeEvent(CType(e.Row,BirthdayListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.BirthdayListRowChangingEvent) Is Nothing) Then
                RaiseEvent BirthdayListRowChanging(Me, New BirthdayListRowChangeEvent(CType(e.Row,BirthdayListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.BirthdayListRowDeletedEvent) Is Nothing) Then
                RaiseEvent BirthdayListRowDeleted(Me, New BirthdayListRowChangeEvent(CType(e.Row,BirthdayListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.BirthdayListRowDeletingEvent) Is Nothing) Then
                RaiseEvent BirthdayListRowDeleting(Me, New BirthdayListRowChangeEvent(CType(e.Row,BirthdayListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveBirthdayListRow(ByVal row As BirthdayListRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsBirthday = New dsBirthday()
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
            attribute2.FixedValue = "BirthdayListDataTable"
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
    Partial Public Class BirthdayListRow
        Inherits Global.System.Data.DataRow
        
        Private tableBirthdayList As BirthdayListDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBirthdayList = CType(Me.Table,BirthdayListDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property client_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.client_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'client_code' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.client_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property account_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.account_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'account_name' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.account_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property birthday() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.birthdayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'birthday' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.birthdayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property membership() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.membershipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'membership' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.membershipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_id() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.employee_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_id' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.employee_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property atm_number() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.atm_numberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'atm_number' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.atm_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lastname() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.lastnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lastname' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.lastnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property firstname() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.firstnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'firstname' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.firstnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property midname() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.midnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'midname' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.midnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property birthdate() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.birthdateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'birthdate' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.birthdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property spousename() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.spousenameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'spousename' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.spousenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property education() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.educationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'education' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.educationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property occupation() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.occupationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'occupation' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.occupationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property street() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.streetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'street' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.streetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property town() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.townColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'town' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.townColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property city() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.cityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'city' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.cityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property country() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.countryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'country' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.countryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property zipcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.zipcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'zipcode' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.zipcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businessname() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businessnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businessname' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businessnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businesstype() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businesstypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businesstype' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businesstypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businessstreet() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businessstreetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businessstreet' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businessstreetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businesstown() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businesstownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businesstown' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businesstownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businesscity() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businesscityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businesscity' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businesscityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businesscountry() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businesscountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businesscountry' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businesscountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businesszipcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businesszipcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businesszipcode' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businesszipcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businesstelephone() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businesstelephoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businesstelephone' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businesstelephoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property businessfax() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.businessfaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'businessfax' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.businessfaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telephonehome() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.telephonehomeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'telephonehome' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.telephonehomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mobilephone() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.mobilephoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mobilephone' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.mobilephoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.emailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'email' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property withvehicle() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.withvehicleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'withvehicle' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.withvehicleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property exclude() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.excludeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'exclude' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.excludeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idgroup_area() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idgroup_areaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idgroup_area' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idgroup_areaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcluster() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idclusterColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idcluster' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idclusterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idrank() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idrankColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idrank' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idrankColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idusers() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idusersColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idusers' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idusersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property closed() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.closedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'closed' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.closedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_created() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.date_createdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_created' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.date_createdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property last_update() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.last_updateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'last_update' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.last_updateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient_category() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idclient_categoryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient_category' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idclient_categoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcivil_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idcivil_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idcivil_status' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idcivil_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idgender() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idgenderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idgender' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idgenderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property supplier() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.supplierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'supplier' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.supplierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idclient_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient_type' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idclient_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient_branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idclient_branchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idclient_branch' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idclient_branchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property incase_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.incase_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'incase_name' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.incase_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property incase_address() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.incase_addressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'incase_address' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.incase_addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property incase_telephone() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.incase_telephoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'incase_telephone' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.incase_telephoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property incase_relation() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.incase_relationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'incase_relation' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.incase_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_tin() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_tinColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_tin' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_tinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_sss() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_sssColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_sss' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_sssColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_passport() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_passportColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_passport' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_passportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property in_good_standing() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.in_good_standingColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'in_good_standing' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.in_good_standingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property voting_right() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.voting_rightColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'voting_right' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.voting_rightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idbank_branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idbank_branchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idbank_branch' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idbank_branchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property damayan_member() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.damayan_memberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'damayan_member' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.damayan_memberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property subscribed_capital() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.subscribed_capitalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subscribed_capital' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.subscribed_capitalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_closed() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.date_closedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_closed' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.date_closedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_change_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.date_change_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_change_status' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.date_change_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcollector() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idcollectorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idcollector' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idcollectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property health_care() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.health_careColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'health_care' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.health_careColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_philhealth() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_philhealthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_philhealth' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_philhealthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_pagibig() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_pagibigColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_pagibig' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_pagibigColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_driverslicense() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_driverslicenseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_driverslicense' in table 'BirthdayList' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_driverslicenseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_pnp() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_pnpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_pnp' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_pnpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_policeclearance() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_policeclearanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_policeclearance' in table 'BirthdayList' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_policeclearanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idno_postalid() As String
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.idno_postalidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idno_postalid' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.idno_postalidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property balances() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableBirthdayList.balancesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balances' in table 'BirthdayList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableBirthdayList.balancesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isclient_codeNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.client_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setclient_codeNull()
            Me(Me.tableBirthdayList.client_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isaccount_nameNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.account_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setaccount_nameNull()
            Me(Me.tableBirthdayList.account_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbirthdayNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.birthdayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbirthdayNull()
            Me(Me.tableBirthdayList.birthdayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmembershipNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.membershipColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmembershipNull()
            Me(Me.tableBirthdayList.membershipColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_idNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.employee_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_idNull()
            Me(Me.tableBirthdayList.employee_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isatm_numberNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.atm_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setatm_numberNull()
            Me(Me.tableBirthdayList.atm_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslastnameNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.lastnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlastnameNull()
            Me(Me.tableBirthdayList.lastnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfirstnameNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.firstnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfirstnameNull()
            Me(Me.tableBirthdayList.firstnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmidnameNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.midnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmidnameNull()
            Me(Me.tableBirthdayList.midnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbirthdateNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.birthdateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbirthdateNull()
            Me(Me.tableBirthdayList.birthdateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsspousenameNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.spousenameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetspousenameNull()
            Me(Me.tableBirthdayList.spousenameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IseducationNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.educationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SeteducationNull()
            Me(Me.tableBirthdayList.educationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsoccupationNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.occupationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetoccupationNull()
            Me(Me.tableBirthdayList.occupationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstreetNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.streetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstreetNull()
            Me(Me.tableBirthdayList.streetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstownNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.townColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettownNull()
            Me(Me.tableBirthdayList.townColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscityNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.cityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcityNull()
            Me(Me.tableBirthdayList.cityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscountryNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.countryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcountryNull()
            Me(Me.tableBirthdayList.countryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IszipcodeNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.zipcodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetzipcodeNull()
            Me(Me.tableBirthdayList.zipcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinessnameNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businessnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinessnameNull()
            Me(Me.tableBirthdayList.businessnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinesstypeNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businesstypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinesstypeNull()
            Me(Me.tableBirthdayList.businesstypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinessstreetNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businessstreetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinessstreetNull()
            Me(Me.tableBirthdayList.businessstreetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinesstownNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businesstownColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinesstownNull()
            Me(Me.tableBirthdayList.businesstownColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinesscityNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businesscityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinesscityNull()
            Me(Me.tableBirthdayList.businesscityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinesscountryNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businesscountryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinesscountryNull()
            Me(Me.tableBirthdayList.businesscountryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinesszipcodeNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businesszipcodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinesszipcodeNull()
            Me(Me.tableBirthdayList.businesszipcodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinesstelephoneNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businesstelephoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinesstelephoneNull()
            Me(Me.tableBirthdayList.businesstelephoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbusinessfaxNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.businessfaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbusinessfaxNull()
            Me(Me.tableBirthdayList.businessfaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstelephonehomeNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.telephonehomeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettelephonehomeNull()
            Me(Me.tableBirthdayList.telephonehomeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmobilephoneNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.mobilephoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmobilephoneNull()
            Me(Me.tableBirthdayList.mobilephoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsemailNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.emailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetemailNull()
            Me(Me.tableBirthdayList.emailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IswithvehicleNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.withvehicleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetwithvehicleNull()
            Me(Me.tableBirthdayList.withvehicleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsexcludeNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.excludeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetexcludeNull()
            Me(Me.tableBirthdayList.excludeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidgroup_areaNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idgroup_areaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidgroup_areaNull()
            Me(Me.tableBirthdayList.idgroup_areaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclusterNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idclusterColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclusterNull()
            Me(Me.tableBirthdayList.idclusterColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidrankNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idrankColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidrankNull()
            Me(Me.tableBirthdayList.idrankColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidusersNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idusersColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidusersNull()
            Me(Me.tableBirthdayList.idusersColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsclosedNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.closedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetclosedNull()
            Me(Me.tableBirthdayList.closedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_createdNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.date_createdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_createdNull()
            Me(Me.tableBirthdayList.date_createdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islast_updateNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.last_updateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlast_updateNull()
            Me(Me.tableBirthdayList.last_updateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidclient_categoryNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idclient_categoryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidclient_categoryNull()
            Me(Me.tableBirthdayList.idclient_categoryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidcivil_statusNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idcivil_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidcivil_statusNull()
            Me(Me.tableBirthdayList.idcivil_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidgenderNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idgenderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidgenderNull()
            Me(Me.tableBirthdayList.idgenderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssupplierNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.supplierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsupplierNull()
            Me(Me.tableBirthdayList.supplierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidclient_typeNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idclient_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidclient_typeNull()
            Me(Me.tableBirthdayList.idclient_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidclient_branchNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idclient_branchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidclient_branchNull()
            Me(Me.tableBirthdayList.idclient_branchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isincase_nameNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.incase_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setincase_nameNull()
            Me(Me.tableBirthdayList.incase_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isincase_addressNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.incase_addressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setincase_addressNull()
            Me(Me.tableBirthdayList.incase_addressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isincase_telephoneNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.incase_telephoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setincase_telephoneNull()
            Me(Me.tableBirthdayList.incase_telephoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isincase_relationNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.incase_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setincase_relationNull()
            Me(Me.tableBirthdayList.incase_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_tinNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_tinColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_tinNull()
            Me(Me.tableBirthdayList.idno_tinColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_sssNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_sssColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_sssNull()
            Me(Me.tableBirthdayList.idno_sssColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_passportNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_passportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_passportNull()
            Me(Me.tableBirthdayList.idno_passportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isin_good_standingNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.in_good_standingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setin_good_standingNull()
            Me(Me.tableBirthdayList.in_good_standingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvoting_rightNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.voting_rightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvoting_rightNull()
            Me(Me.tableBirthdayList.voting_rightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidbank_branchNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idbank_branchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidbank_branchNull()
            Me(Me.tableBirthdayList.idbank_branchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdamayan_memberNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.damayan_memberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdamayan_memberNull()
            Me(Me.tableBirthdayList.damayan_memberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issubscribed_capitalNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.subscribed_capitalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsubscribed_capitalNull()
            Me(Me.tableBirthdayList.subscribed_capitalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_closedNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.date_closedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_closedNull()
            Me(Me.tableBirthdayList.date_closedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_change_statusNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.date_change_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_change_statusNull()
            Me(Me.tableBirthdayList.date_change_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidcollectorNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idcollectorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidcollectorNull()
            Me(Me.tableBirthdayList.idcollectorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ishealth_careNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.health_careColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Sethealth_careNull()
            Me(Me.tableBirthdayList.health_careColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_philhealthNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_philhealthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_philhealthNull()
            Me(Me.tableBirthdayList.idno_philhealthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_pagibigNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_pagibigColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_pagibigNull()
            Me(Me.tableBirthdayList.idno_pagibigColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_driverslicenseNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_driverslicenseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_driverslicenseNull()
            Me(Me.tableBirthdayList.idno_driverslicenseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_pnpNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_pnpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_pnpNull()
            Me(Me.tableBirthdayList.idno_pnpColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_policeclearanceNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_policeclearanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_policeclearanceNull()
            Me(Me.tableBirthdayList.idno_policeclearanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidno_postalidNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.idno_postalidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidno_postalidNull()
            Me(Me.tableBirthdayList.idno_postalidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsbalancesNull() As Boolean
            Return Me.IsNull(Me.tableBirthdayList.balancesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetbalancesNull()
            Me(Me.tableBirthdayList.balancesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class BirthdayListRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As BirthdayListRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As BirthdayListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As BirthdayListRow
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
