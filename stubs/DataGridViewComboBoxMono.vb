' A plain stand-in for how the .NET Framework's combo box cell shows a value of a list (DataSource,
' ValueMember, DisplayMember): .NET shows the DisplayMember of the item whose ValueMember is the
' cell's value, reads a chosen name back as that item's value, and opens the cell's combo box on
' its item. Mono's cell shows and reads the value itself (Consolidated Setup's Level showed "1",
' "2", and every choice was refused as "ASSETS is not a valid value for UInt32") and opens on
' whichever item the list was at. The program's "New DataGridViewComboBoxColumn" resolves to this
' class (the root namespace comes before the imported ones), whose cells do what .NET's do under
' Mono; a cell with no DataSource (a list of texts) is left as it is.

Public Class DataGridViewComboBoxColumn
    Inherits System.Windows.Forms.DataGridViewComboBoxColumn

    Public Sub New()
        CellTemplate = New ComboBoxCell()
    End Sub

    Public Class ComboBoxCell
        Inherits System.Windows.Forms.DataGridViewComboBoxCell

        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal valueTypeConverter As System.ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal context As System.Windows.Forms.DataGridViewDataErrorContexts) As Object
            Dim item As Object = FindItem(ValueMember, value)
            If item IsNot Nothing Then value = Member(item, DisplayMember)
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End Function

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            Dim item As Object = FindItem(DisplayMember, formattedValue)
            If item IsNot Nothing Then Return Member(item, ValueMember)
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            If OnMono AndAlso DataSource IsNot Nothing Then
                Dim combo As System.Windows.Forms.ComboBox = CType(DataGridView.EditingControl, System.Windows.Forms.ComboBox)
                combo.SelectedIndex = combo.FindStringExact(CStr(If(initialFormattedValue, "")))
            End If
        End Sub

        ''' <summary>The item of the DataSource whose member is the key (Mono only, members set).</summary>
        Private Function FindItem(ByVal name As String, ByVal key As Object) As Object
            If Not OnMono OrElse DataSource Is Nothing OrElse String.IsNullOrEmpty(ValueMember) OrElse String.IsNullOrEmpty(DisplayMember) Then Return Nothing
            Dim list As IList = System.Windows.Forms.ListBindingHelper.GetList(DataSource)
            Return list.Cast(Of Object)().FirstOrDefault(Function(item) Object.Equals(Member(item, name), key))
        End Function

        Private Function Member(ByVal item As Object, ByVal name As String) As Object
            Return System.ComponentModel.TypeDescriptor.GetProperties(item).Find(name, True).GetValue(item)
        End Function

    End Class

End Class
