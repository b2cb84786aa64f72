' Defines strongly typed ADO.NET tables for a client ledger DataSet: loan history rows and
' co-maker rows, with each column held in a field and exposed through typed properties. New tables
' build their columns in InitClass. Deserialized and cloned tables rebind the same fields by
' column name in InitVars, so a new column has to be registered in both places and in the matching
' positional Add…Row overload. NewRow is routed by the base class to NewRowFromBuilder, which
' yields the typed row classes. Base row events are forwarded as typed events after the base
' handlers run, and GetTypedTableSchema supplies the XML schema for serialization, adding the
' DataSet schema to the caller's set unless a matching one is found.
Partial Public Class dsClientLedger
    Inherits Global.System.Data.DataSet

    Partial Public Class LoanHistoryDataTable
        Inherits Global.System.Data.TypedTableBase(Of LoanHistoryRow)

        ''' <summary>
        ''' Raised from OnRowDeleting after the base DataTable handling and carries the row cast to
        ''' LoanHistoryRow, so handlers see the row before the deletion takes effect.
        ''' </summary>
        Public Event LoanHistoryRowDeleting As LoanHistoryRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowDeleted after the deletion has gone through; for a row that existed
        ''' before, reading its current values now throws DeletedRowInaccessibleException.
        ''' </summary>
        Public Event LoanHistoryRowDeleted As LoanHistoryRowChangeEventHandler

        ''' <summary>
        ''' Appends a row made by NewLoanHistoryRow; Rows.Add throws ArgumentException if the row
        ''' already belongs to this or another table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddLoanHistoryRow(ByVal row As LoanHistoryRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates and appends a row in one call from positional values. The argument order must
        ''' match the column order built by InitClass. Every column except loan_amount is a String,
        ''' so swapping two string arguments stores them in the wrong columns without any error.
        ''' loan_amount is a Decimal parameter, so this overload cannot leave that column null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddLoanHistoryRow(ByVal idloan As String, ByVal gl4_name As String, ByVal doc_num As String, ByVal loan_amount As Decimal, ByVal date_granted As String, ByVal maturity As String, ByVal terms As String, ByVal status As String, ByVal diminishing As String) As LoanHistoryRow
            ' NewRow goes through NewRowFromBuilder, so this cast succeeds; the row stays detached
            ' until Rows.Add below.
            Dim rowLoanHistoryRow As LoanHistoryRow = CType(Me.NewRow, LoanHistoryRow)
            Dim columnValuesArray() As Object = New Object() {idloan, gl4_name, doc_num, loan_amount, date_granted, maturity, terms, status, diminishing}
            ' ItemArray sets all columns in order at once; a value that cannot be converted to its
            ' column's type throws here, before the row joins the table.
            rowLoanHistoryRow.ItemArray = columnValuesArray
            ' Adding raises the row changing and changed notifications with Action Add, and these
            ' reach the typed events through OnRowChanging and OnRowChanged.
            Me.Rows.Add(rowLoanHistoryRow)
            Return rowLoanHistoryRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' MyBase.Clone copies the schema into an instance obtained from CreateInstance, which
            ' is why the cast to LoanHistoryDataTable holds.
            Dim cln As LoanHistoryDataTable = CType(MyBase.Clone, LoanHistoryDataTable)
            ' Re-reads the column fields by name from the clone's own Columns collection, so the
            ' clone's typed column properties refer to its columns.
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LoanHistoryDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnidloan = MyBase.Columns("idloan")
            Me.columngl4_name = MyBase.Columns("gl4_name")
            Me.columndoc_num = MyBase.Columns("doc_num")
            Me.columnloan_amount = MyBase.Columns("loan_amount")
            Me.columndate_granted = MyBase.Columns("date_granted")
            Me.columnmaturity = MyBase.Columns("maturity")
            Me.columnterms = MyBase.Columns("terms")
            Me.columnstatus = MyBase.Columns("status")
            Me.columndiminishing = MyBase.Columns("diminishing")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnidloan = New Global.System.Data.DataColumn("idloan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidloan)
            Me.columngl4_name = New Global.System.Data.DataColumn("gl4_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_name)
            Me.columndoc_num = New Global.System.Data.DataColumn("doc_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_num)
            ' loan_amount is the only Decimal column, matching the Decimal parameter of
            ' AddLoanHistoryRow; dates, maturity and terms are stored as strings, so no date or
            ' number checks happen at this level.
            Me.columnloan_amount = New Global.System.Data.DataColumn("loan_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_amount)
            Me.columndate_granted = New Global.System.Data.DataColumn("date_granted", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_granted)
            Me.columnmaturity = New Global.System.Data.DataColumn("maturity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmaturity)
            Me.columnterms = New Global.System.Data.DataColumn("terms", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnterms)
            Me.columnstatus = New Global.System.Data.DataColumn("status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columndiminishing = New Global.System.Data.DataColumn("diminishing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiminishing)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewLoanHistoryRow() As LoanHistoryRow
            Return CType(Me.NewRow, LoanHistoryRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LoanHistoryRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LoanHistoryRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LoanHistoryRowChanged(Me, New LoanHistoryRowChangeEvent(CType(e.Row, LoanHistoryRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same order as OnRowChanged; an exception thrown by either handler propagates to the
            ' code that made the change.
            MyBase.OnRowChanging(e)
            RaiseEvent LoanHistoryRowChanging(Me, New LoanHistoryRowChangeEvent(CType(e.Row, LoanHistoryRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base notification runs first, then the typed event gets the row cast to
            ' LoanHistoryRow.
            MyBase.OnRowDeleted(e)
            RaiseEvent LoanHistoryRowDeleted(Me, New LoanHistoryRowChangeEvent(CType(e.Row, LoanHistoryRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Base first, then the typed event, while the row still holds its values.
            MyBase.OnRowDeleting(e)
            RaiseEvent LoanHistoryRowDeleting(Me, New LoanHistoryRowChangeEvent(CType(e.Row, LoanHistoryRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveLoanHistoryRow(ByVal row As LoanHistoryRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Builds the XML schema type for this table. The type is a sequence of optional inline
        ''' schema elements followed by a diffgram, plus two attributes with fixed values: the
        ''' DataSet namespace and this table's type name. It also makes sure the DataSet's own
        ''' schema is in xs. The schema is added unless an equal copy is already there, which is
        ''' found by serializing both schemas and comparing their bytes.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' A fresh dsClientLedger instance supplies both the DataSet namespace and the
            ' serializable schema used below.
            Dim ds As dsClientLedger = New dsClientLedger
            ' Allows any number of inline XML Schema namespace elements; a MaxOccurs of
            ' Decimal.MaxValue is how the schema object model expresses unbounded.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' Requires one element from the diffgram namespace (MinOccurs 1, with the default
            ' MaxOccurs of 1), the form in which the table's rows are serialized.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' Fixes the namespace attribute to the DataSet's namespace, so only that value
            ' validates.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            ' The fixed type name identifies this table class.
            attribute2.FixedValue = "LoanHistoryDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The full DataSet schema is serialized and compared below, then added to xs unless an
            ' equal one is found.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' A byte comparison is needed only when xs already holds schemas for this target
            ' namespace; otherwise the schema goes straight to Add.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' Serializes this schema once into s1. Each candidate is written into s2,
                    ' which is emptied with SetLength(0) before every write.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Bytes are compared only when the lengths agree; for example, 1200 bytes
                        ' against 1180 moves straight on to the next candidate.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Each test reads one byte from both streams and stops at the first
                            ' unequal pair or when s1 runs out. If byte 10 of 500 differs, both
                            ' positions end at 11.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' Reaching the end of s1 counts as a match, so the type is returned
                            ' without adding the schema again; with positions at 11 of 500, the
                            ' next candidate is tried instead.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' The Finally block closes both streams on every exit, including the early
                    ' Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or no candidate matched, so the DataSet schema
            ' joins the caller's set.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class CoMakerDataTable
        Inherits Global.System.Data.TypedTableBase(Of CoMakerRow)

        ''' <summary>
        ''' Column fields are set by InitClass for new tables and by InitVars for deserialized or
        ''' cloned ones; the matching …Column properties return them directly.
        ''' </summary>
        Private columnidcomaker As Global.System.Data.DataColumn

        Private columnidloan As Global.System.Data.DataColumn

        Private columnidaccount_register As Global.System.Data.DataColumn

        Private columnidclient As Global.System.Data.DataColumn

        Private columnidgl4 As Global.System.Data.DataColumn

        ''' <summary>
        ''' amount and loan_amount are the two Decimal columns; every other column is a String.
        ''' </summary>
        Private columnamount As Global.System.Data.DataColumn

        Private columngl4_name As Global.System.Data.DataColumn

        Private columndoc_num As Global.System.Data.DataColumn

        Private columndate_granted As Global.System.Data.DataColumn

        Private columnloan_amount As Global.System.Data.DataColumn

        Private columnmaker_name As Global.System.Data.DataColumn

        Private columnloan_closed As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "CoMaker"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only where they differ from the
            ' owning DataSet's values; otherwise this table keeps the defaults it would inherit.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names through ToString, not as CultureInfo
            ' objects.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' Base deserialization restores the columns and rows, so only the field bindings are
            ' missing; InitVars supplies them.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idcomakerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidcomaker
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idloanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidloan
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idaccount_registerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidaccount_register
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idgl4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnidgl4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnamount
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property gl4_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngl4_name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property doc_numColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndoc_num
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property date_grantedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_granted
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property loan_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloan_amount
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property maker_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmaker_name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property loan_closedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnloan_closed
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Same as Rows.Count, which still counts rows marked Deleted until their changes
                ' are accepted; Browsable(False) keeps the property out of design-time property
                ' grids.
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CoMakerRow
            Get
                ' Indexes Rows by position and casts the result. An index outside 0 to Count-1
                ' throws from the collection, and a row marked Deleted is still returned.
                Return CType(Me.Rows(index), CoMakerRow)
            End Get
        End Property

        ''' <summary>
        ''' The four typed events are raised by the OnRow… overrides below, each after the matching
        ''' base handler has run.
        ''' </summary>
        Public Event CoMakerRowChanging As CoMakerRowChangeEventHandler

        Public Event CoMakerRowChanged As CoMakerRowChangeEventHandler

        Public Event CoMakerRowDeleting As CoMakerRowChangeEventHandler

        Public Event CoMakerRowDeleted As CoMakerRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddCoMakerRow(ByVal row As CoMakerRow)
            ' Appends a row made by NewCoMakerRow; Rows.Add throws if the row already belongs to a
            ' table.
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddCoMakerRow(ByVal idcomaker As String, ByVal idloan As String, ByVal idaccount_register As String, ByVal idclient As String, ByVal idgl4 As String, ByVal amount As Decimal, ByVal gl4_name As String, ByVal doc_num As String, ByVal date_granted As String, ByVal loan_amount As Decimal, ByVal maker_name As String, ByVal loan_closed As String) As CoMakerRow
            Dim rowCoMakerRow As CoMakerRow = CType(Me.NewRow, CoMakerRow)
            Dim columnValuesArray() As Object = New Object() {idcomaker, idloan, idaccount_register, idclient, idgl4, amount, gl4_name, doc_num, date_granted, loan_amount, maker_name, loan_closed}
            ' Conversion failures throw here, before Rows.Add, so a bad value leaves the table
            ' unchanged.
            rowCoMakerRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCoMakerRow)
            Return rowCoMakerRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' MyBase.Clone copies the schema into a CoMakerDataTable from CreateInstance, and
            ' InitVars then points the fields at the clone's own columns.
            Dim cln As CoMakerDataTable = CType(MyBase.Clone, CoMakerDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Makes base operations such as Clone and Copy produce a typed CoMakerDataTable.
            Return New CoMakerDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnidcomaker = MyBase.Columns("idcomaker")
            Me.columnidloan = MyBase.Columns("idloan")
            Me.columnidaccount_register = MyBase.Columns("idaccount_register")
            Me.columnidclient = MyBase.Columns("idclient")
            Me.columnidgl4 = MyBase.Columns("idgl4")
            Me.columnamount = MyBase.Columns("amount")
            Me.columngl4_name = MyBase.Columns("gl4_name")
            Me.columndoc_num = MyBase.Columns("doc_num")
            Me.columndate_granted = MyBase.Columns("date_granted")
            Me.columnloan_amount = MyBase.Columns("loan_amount")
            Me.columnmaker_name = MyBase.Columns("maker_name")
            Me.columnloan_closed = MyBase.Columns("loan_closed")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnidcomaker = New Global.System.Data.DataColumn("idcomaker", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidcomaker)
            Me.columnidloan = New Global.System.Data.DataColumn("idloan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidloan)
            Me.columnidaccount_register = New Global.System.Data.DataColumn("idaccount_register", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidaccount_register)
            Me.columnidclient = New Global.System.Data.DataColumn("idclient", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient)
            Me.columnidgl4 = New Global.System.Data.DataColumn("idgl4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidgl4)
            ' amount is Decimal, like loan_amount below; both match the Decimal parameters of
            ' AddCoMakerRow.
            Me.columnamount = New Global.System.Data.DataColumn("amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnamount)
            Me.columngl4_name = New Global.System.Data.DataColumn("gl4_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngl4_name)
            Me.columndoc_num = New Global.System.Data.DataColumn("doc_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_num)
            Me.columndate_granted = New Global.System.Data.DataColumn("date_granted", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_granted)
            Me.columnloan_amount = New Global.System.Data.DataColumn("loan_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_amount)
            Me.columnmaker_name = New Global.System.Data.DataColumn("maker_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmaker_name)
            Me.columnloan_closed = New Global.System.Data.DataColumn("loan_closed", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnloan_closed)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewCoMakerRow() As CoMakerRow
            ' Returns a detached CoMakerRow holding column defaults; it becomes part of the table
            ' only through AddCoMakerRow.
            Return CType(Me.NewRow, CoMakerRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Called by the base class for every new row, so all rows of this table are CoMakerRow
            ' instances.
            Return New CoMakerRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class which row type to use when it creates row arrays.
            Return GetType(CoMakerRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' Base RowChanged handlers fire before CoMakerRowChanged handlers.
            RaiseEvent CoMakerRowChanged(Me, New CoMakerRowChangeEvent(CType(e.Row, CoMakerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' Base RowChanging handlers fire first; an exception in either handler reaches the
            ' code making the change.
            RaiseEvent CoMakerRowChanging(Me, New CoMakerRowChangeEvent(CType(e.Row, CoMakerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' Runs after the deletion; rows that existed before can no longer be read through
            ' their current version.
            RaiseEvent CoMakerRowDeleted(Me, New CoMakerRowChangeEvent(CType(e.Row, CoMakerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised while the row still holds its values, after the base handlers.
            RaiseEvent CoMakerRowDeleting(Me, New CoMakerRowChangeEvent(CType(e.Row, CoMakerRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveCoMakerRow(ByVal row As CoMakerRow)
            ' Removes the row immediately instead of marking it Deleted, so an adapter update will
            ' not delete it from the source.
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsClientLedger = New dsClientLedger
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
            attribute2.FixedValue = "CoMakerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The DataSet schema is compared byte by byte with the schemas under its target
            ' namespace and added only when none matches.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Unequal lengths skip the byte scan; with equal lengths, reaching the end
                        ' of s1 in the scan counts as a match and returns early.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' Both streams are closed here on every exit path, including the Return inside
                    ' the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Adds the DataSet schema when the namespace was absent or no candidate matched.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class CoMakerHistoryDataTable
        Inherits Global.System.Data.TypedTableBase(Of CoMakerHistoryRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "CoMakerHistory"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

    End Class

End Class
