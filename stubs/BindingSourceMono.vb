' A plain stand-in for what the .NET Framework's BindingSource.EndEdit does and Mono's does not:
' .NET ends the edit by first pulling every bound control's value into the current row; Mono only
' ends the row's edit, so a value that code put on a bound control (a voucher's Posted box, a
' computed total) never reaches the row that is then saved. The program's "New BindingSource"
' resolves to this class (the root namespace comes before the imported ones), which pulls the
' bound values first and then ends the edit as usual. It also stands in for two more .NET behaviours
' of bound lists that Mono lacks: a grid's current row follows the first row added to an empty list,
' and a date column bound to a control's Text is shown and read back as .NET does (see below).

Public Class BindingSource
    Inherits System.Windows.Forms.BindingSource

    Public Sub New()
        WatchBindings()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
        WatchBindings()
    End Sub

    Public Sub New(ByVal dataSource As Object, ByVal dataMember As String)
        MyBase.New(dataSource, dataMember)
        WatchBindings()
    End Sub

    ' A binding made after the list is filled shows its value as it is added, before any change
    ' of the list: its date or number column is set up then (Mono adds it to the list's manager
    ' first). Bindings made before the list knows its columns are set up on the next change.
    Private Sub WatchBindings()
        If OnMono Then AddHandler CurrencyManager.Bindings.CollectionChanged, Sub(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
                                                                                   If e.Action = System.ComponentModel.CollectionChangeAction.Add Then
                                                                                       FormatBinding(CType(e.Element, System.Windows.Forms.Binding))
                                                                                       AddHandler CType(e.Element, System.Windows.Forms.Binding).Parse, AddressOf BeginRowEdit
                                                                                   End If
                                                                               End Sub
    End Sub

    ' .NET's list manager begins the current row's edit, so the value a bound control writes (as it
    ' loses the focus, or in EndEdit) goes into that edit and the row changes once, when the edit
    ' ends (EndEdit, a move). Mono's row changed on each value, and Mono's manager, once it began an
    ' edit itself (a list filled before its controls were bound, as a Search does), then showed the
    ' row on every control: a value not yet written went back to the row's (a voucher's Posted box;
    ' the charges type and terms a loan type had just filled). Mono's binding raises Parse just
    ' before it writes.
    Private Sub BeginRowEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        Dim view As DataRowView = TryCast(CType(sender, System.Windows.Forms.Binding).BindingManagerBase.Current, DataRowView)
        If view IsNot Nothing Then view.BeginEdit()
    End Sub

    Public Shadows Sub EndEdit()
        Dim view As DataRowView = TryCast(Current, DataRowView)
        Dim unchanged As Boolean = view IsNot Nothing AndAlso view.Row.RowState = DataRowState.Unchanged
        For Each b As System.Windows.Forms.Binding In OwnBindings()
            Try
                b.WriteValue()
            Catch ex As Exception
                ' .NET leaves a value that can't be parsed in the control and keeps the row's value.
            End Try
        Next
        MyBase.EndEdit()
        ' .NET pulls only what was edited: a row that only got its own values back stays unchanged.
        ' Under Mono a form validates every bound control when it closes (.NET only the focused
        ' one), so the row may already hold its own values back before this EndEdit.
        If (unchanged OrElse OnMono) AndAlso view IsNot Nothing AndAlso view.Row.RowState = DataRowState.Modified AndAlso
           view.Row.Table.Columns.Cast(Of DataColumn)().All(Function(c) Object.Equals(view.Row(c, DataRowVersion.Current), view.Row(c, DataRowVersion.Original))) Then
            view.Row.RejectChanges()
        End If
    End Sub

    Protected Overrides Sub OnListChanged(ByVal e As System.ComponentModel.ListChangedEventArgs)
        ' Date bindings made since the last change are set up before this change reaches them (not
        ' on a row's own change, nor on each row a fill adds: only the first can follow new ones).
        If OnMono AndAlso e.ListChangedType <> System.ComponentModel.ListChangedType.ItemChanged AndAlso
           (e.ListChangedType <> System.ComponentModel.ListChangedType.ItemAdded OrElse Count = 1) Then
            FormatBindings()
        End If
        ' .NET's list manager keeps its position inside a list that a new table made shorter (a
        ' picker refilled on each keystroke, a list reloaded after a release); Mono's kept the old
        ' one past the end, and the grid threw "list position" or "Parameter name: y". Mono's
        ' Position setter reads that old row first.
        If OnMono AndAlso e.ListChangedType <> System.ComponentModel.ListChangedType.ItemDeleted AndAlso CurrencyManager IsNot Nothing AndAlso Position >= Count Then
            GetType(System.Windows.Forms.CurrencyManager).GetField("listposition", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(CurrencyManager, Count - 1)
        End If
        MyBase.OnListChanged(e)
        ' .NET's bindings show a value that code puts in the current row; Mono's kept showing the
        ' old one (a client chosen for a new loan stayed blank). Only that column's controls read it,
        ' so what the user typed elsewhere and Mono has not yet written back stays.
        If OnMono AndAlso Not reading AndAlso e.ListChangedType = System.ComponentModel.ListChangedType.ItemChanged AndAlso
           e.NewIndex = Position AndAlso e.PropertyDescriptor IsNot Nothing Then
            reading = True
            Try
                For Each b As System.Windows.Forms.Binding In OwnBindings()
                    If Not b.Control.Focused AndAlso String.Equals(b.BindingMemberInfo.BindingField, e.PropertyDescriptor.Name, StringComparison.OrdinalIgnoreCase) Then
                        Try
                            b.ReadValue()
                        Catch ex As Exception
                            ' A value the control can't show is left as it is, as .NET's binding does.
                        End Try
                    End If
                Next
            Finally
                reading = False
            End Try
        End If
        ' .NET's grid makes the first row of an empty list its current row when it is added (the
        ' position goes from -1 to 0); Mono's grid only follows a position change while it already
        ' has rows, so its CurrentRow stayed Nothing until the user clicked a row.
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso Count = 1 Then
            For Each grid As System.Windows.Forms.DataGridView In OpenControls().OfType(Of System.Windows.Forms.DataGridView)()
                FollowPosition(grid)
            Next
        End If
        ' .NET's combo box selects the list's current row again when the list is reset (a new table
        ' for the same list); Mono's was left with nothing selected (Chart of Accounts' Refresh).
        If OnMono AndAlso e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            For Each combo As System.Windows.Forms.ComboBox In OpenControls().OfType(Of System.Windows.Forms.ComboBox)()
                If combo.DataSource Is Me AndAlso combo.SelectedIndex = -1 AndAlso Position >= 0 AndAlso Position < combo.Items.Count Then combo.SelectedIndex = Position
            Next
        End If
    End Sub

    Private reading As Boolean

    Private Sub FollowPosition(ByVal grid As System.Windows.Forms.DataGridView)
        If grid.DataSource Is Me AndAlso grid.CurrentCell Is Nothing AndAlso
           Position >= 0 AndAlso Position < grid.Rows.Count Then
            For Each c As System.Windows.Forms.DataGridViewCell In grid.Rows(Position).Cells
                If c.Visible Then
                    grid.CurrentCell = c
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>Every control of the open forms, parents before their children.</summary>
    Private Shared Function OpenControls() As List(Of System.Windows.Forms.Control)
        Dim found As New List(Of System.Windows.Forms.Control)
        Dim add As Action(Of System.Windows.Forms.Control) = Sub(parent)
                                                                  found.Add(parent)
                                                                  For Each c As System.Windows.Forms.Control In parent.Controls
                                                                      add(c)
                                                                  Next
                                                              End Sub
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
            add(f)
        Next
        Return found
    End Function

    ''' <summary>
    ''' The bindings to this list: Mono binds controls through a manager of its own, so they are
    ''' found on the open forms' controls.
    ''' </summary>
    Private Function OwnBindings() As List(Of System.Windows.Forms.Binding)
        Return OpenControls().SelectMany(Function(c) c.DataBindings.Cast(Of System.Windows.Forms.Binding)()).Where(Function(b) b.DataSource Is Me).ToList()
    End Function

    ' A date column bound to a control's Text (Mono only). .NET shows DBNull as "" (a date box then
    ' resets to today), reads a date box's text with DateTime.Parse, and keeps the row's value when
    ' a text can't be read. Mono's date box reads its Text only in its own display format (so every
    ' date pushed to it failed and the bindings after it were skipped), and Mono's binding writes an
    ' empty text back as 01/01/0001.
    Private ReadOnly hooked As New HashSet(Of System.Windows.Forms.Binding)

    Private Sub FormatBindings()
        For Each b As System.Windows.Forms.Binding In OwnBindings()
            FormatBinding(b)
        Next
    End Sub

    Private Sub FormatBinding(ByVal b As System.Windows.Forms.Binding)
        If b.PropertyName = "Text" AndAlso Not hooked.Contains(b) Then
            Dim column As System.ComponentModel.PropertyDescriptor = GetItemProperties(Nothing).Find(b.BindingMemberInfo.BindingField, True)
            If column IsNot Nothing AndAlso column.PropertyType Is GetType(Date) Then
                hooked.Add(b)
                AddHandler b.Format, AddressOf FormatDate
                AddHandler b.Parse, AddressOf ParseDate
            ElseIf column IsNot Nothing AndAlso Array.IndexOf(Numbers, column.PropertyType) >= 0 Then
                hooked.Add(b)
                AddHandler b.Parse, AddressOf ParseNumber
            End If
        End If
    End Sub

    Private Sub FormatDate(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        Dim box As System.Windows.Forms.DateTimePicker = TryCast(CType(sender, System.Windows.Forms.Binding).Control, System.Windows.Forms.DateTimePicker)
        If e.Value Is Nothing OrElse IsDBNull(e.Value) Then
            e.Value = ""
        ElseIf box IsNot Nothing AndAlso TypeOf e.Value Is Date Then
            Select Case box.Format
                Case System.Windows.Forms.DateTimePickerFormat.Custom : e.Value = CDate(e.Value).ToString(box.CustomFormat)
                Case System.Windows.Forms.DateTimePickerFormat.Long : e.Value = CDate(e.Value).ToString("D")
                Case System.Windows.Forms.DateTimePickerFormat.Time : e.Value = CDate(e.Value).ToString("T")
                Case Else : e.Value = CDate(e.Value).ToString("d")
            End Select
        End If
    End Sub

    ' .NET reads a number box's text with the type's Parse and NumberStyles.Any ("12,000.00" is
    ' 12000, "12.00" is 12 for a whole-number column); Mono's converter refused both, so a typed
    ' amount never reached the row.
    Private Shared ReadOnly Numbers As Type() = {GetType(Decimal), GetType(Double), GetType(Single), GetType(Integer), GetType(Long), GetType(Short), GetType(UInteger), GetType(ULong), GetType(UShort), GetType(Byte), GetType(SByte)}

    Private Sub ParseNumber(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        If TypeOf e.Value Is String AndAlso CStr(e.Value).Trim() <> "" AndAlso Array.IndexOf(Numbers, e.DesiredType) >= 0 Then
            Try
                e.Value = e.DesiredType.GetMethod("Parse", New Type() {GetType(String), GetType(Globalization.NumberStyles), GetType(IFormatProvider)}) _
                    .Invoke(Nothing, New Object() {CStr(e.Value), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture})
            Catch ex As Exception
                ' Not a number: left for the binding to refuse, as before.
            End Try
        End If
    End Sub

    Private Sub ParseDate(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        Dim b As System.Windows.Forms.Binding = CType(sender, System.Windows.Forms.Binding)
        Dim d As Date
        If TypeOf e.Value Is String AndAlso Not Date.TryParse(CStr(e.Value), d) Then
            Dim view As DataRowView = TryCast(b.BindingManagerBase.Current, DataRowView)
            If view IsNot Nothing Then e.Value = view(b.BindingMemberInfo.BindingField)
        End If
    End Sub

    Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

End Class
