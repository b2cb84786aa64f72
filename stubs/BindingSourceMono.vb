' A plain stand-in for what the .NET Framework's BindingSource.EndEdit does and Mono's does not:
' .NET ends the edit by first pulling every bound control's value into the current row; Mono only
' ends the row's edit, so a value that code put on a bound control (a voucher's Posted box, a
' computed total) never reaches the row that is then saved. The program's "New BindingSource"
' resolves to this class (the root namespace comes before the imported ones), which pulls the
' bound values first and then ends the edit as usual.

Public Class BindingSource
    Inherits System.Windows.Forms.BindingSource

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

    Public Sub New(ByVal dataSource As Object, ByVal dataMember As String)
        MyBase.New(dataSource, dataMember)
    End Sub

    Public Shadows Sub EndEdit()
        ' Mono binds controls through a manager of its own, so the bindings are found on the open
        ' forms' controls.
        Dim view As DataRowView = TryCast(Current, DataRowView)
        Dim unchanged As Boolean = view IsNot Nothing AndAlso view.Row.RowState = DataRowState.Unchanged
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
            PullBoundValues(f)
        Next
        MyBase.EndEdit()
        ' .NET pulls only what was edited: a row that only got its own values back stays unchanged.
        If unchanged AndAlso view.Row.RowState = DataRowState.Modified AndAlso
           view.Row.Table.Columns.Cast(Of DataColumn)().All(Function(c) Object.Equals(view.Row(c, DataRowVersion.Current), view.Row(c, DataRowVersion.Original))) Then
            view.Row.RejectChanges()
        End If
    End Sub

    Private Sub PullBoundValues(ByVal parent As System.Windows.Forms.Control)
        For Each b As System.Windows.Forms.Binding In parent.DataBindings
            If b.DataSource Is Me Then
                Try
                    b.WriteValue()
                Catch ex As Exception
                    ' .NET leaves a value that can't be parsed in the control and keeps the row's value.
                End Try
            End If
        Next
        For Each c As System.Windows.Forms.Control In parent.Controls
            PullBoundValues(c)
        Next
    End Sub

End Class
