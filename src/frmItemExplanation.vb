''' <summary>
''' A form for viewing and editing the one explanation text stored against a transaction detail,
''' keyed by idtrandet. The caller sets the write-only _pass properties before showing it. Shown
''' gets the adapter from CreateAdapterCommands_Item_Explanation, loads the matching rows, binds the
''' text box to the explanation column, adds a blank row when none exists and fills the labels from
''' the passed values. Save, Close and Delete all write back through that same adapter and dataset,
''' and Close asks before saving.
''' </summary>
Public Class frmItemExplanation

    Private myAdapterExp As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetExp As New DataSet
    Private myBindingSourceExp As New BindingSource
    ''' <summary>
    ''' Holds idtrandet_explanation of the first loaded row; it stays unset when Shown had to add a
    ''' blank row, and SaveData passes it to the update command either way.
    ''' </summary>
    Private IDExp As String
    Private item_number As String
    Private loan_ref As String
    Private account_ref As String
    Private client_code As String
    Private client_name As String
    Private gl4_code As String
    Private gl4_name As String
    Private debit As String
    Private credit As String
    ''' <summary>
    ''' The key that filters the select and fills a new row, so it must be set before the form is
    ''' shown.
    ''' </summary>
    Private idtrandet As String


    ''' <summary>
    ''' Each _pass property only stores its value, converted to String, for Shown to display; none
    ''' can be read back.
    ''' </summary>
    Public WriteOnly Property item_number_pass As Object
        Set(value As Object)
            item_number = value
        End Set
    End Property
    Public WriteOnly Property loan_ref_pass As Object
        Set(value As Object)
            loan_ref = value
        End Set
    End Property
    Public WriteOnly Property account_ref_pass As Object
        Set(value As Object)
            account_ref = value
        End Set
    End Property
    Public WriteOnly Property client_code_pass As Object
        Set(value As Object)
            client_code = value
        End Set
    End Property
    Public WriteOnly Property client_name_pass As Object
        Set(value As Object)
            client_name = value
        End Set
    End Property
    Public WriteOnly Property gl4_code_pass As Object
        Set(value As Object)
            gl4_code = value
        End Set
    End Property
    Public WriteOnly Property gl4_name_pass As Object
        Set(value As Object)
            gl4_name = value
        End Set
    End Property
    Public WriteOnly Property debit_pass As Object
        Set(value As Object)
            debit = value
        End Set
    End Property
    Public WriteOnly Property credit_pass As Object
        Set(value As Object)
            credit = value
        End Set
    End Property
    Public WriteOnly Property idtrandet_pass As Object
        Set(value As Object)
            idtrandet = value
        End Set
    End Property

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        ' Validate and EndEdit commit the pending text-box edit into the row, so HasChanges can
        ' see it.
        Me.Validate()
        myBindingSourceExp.EndEdit()
        If myDataSetExp.HasChanges Then
            If MsgBox("Save the changes. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "") = MsgBoxResult.Yes Then
                SaveData()
            End If
        End If
        Me.Close()
    End Sub
    ' Populates explanation dataset from the database
    Private Sub FillData_Explanation()
        Try
            ' Clearing first keeps Tables(0) the fresh result; if Fill throws, no table is left,
            ' and Shown checks for that and closes the form.
            myDataSetExp.Tables.Clear()
            myAdapterExp.SelectCommand.Parameters("@idtrandet").Value = idtrandet
            myAdapterExp.Fill(myDataSetExp, "explanation")
            myBindingSourceExp.DataSource = myDataSetExp.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Me.Validate()
        myBindingSourceExp.EndEdit()
        If myDataSetExp.HasChanges Then
            SaveData()
        End If
    End Sub

    Private Sub frmItemExplanation_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TextBoxExplanation.Focus()
    End Sub

    Private Sub frmItemExplanation_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.AutoValidate = AutoValidate.EnableAllowFocusChange
        myAdapterExp = CreateAdapterCommands_Item_Explanation()
        FillData_Explanation()
        ' No table means the load did not produce a result set, so there is nothing to bind.
        If myDataSetExp.Tables.Count = 0 Then
            Me.Close()
            Return
        End If
        ' A Static local keeps its value across later Shown events of this instance, so the
        ' binding is added only once.
        Static HasBinding As Boolean
        If Not HasBinding Then
            Me.TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            HasBinding = True
        End If
        ' ADD NEW RECORD if empty results
        If myDataSetExp.Tables(0).Rows.Count <= 0 Then
            ' The blank row is an added row, so HasChanges is true and Close offers to save it
            ' even if nothing was typed.
            Dim nrExp As DataRow = myDataSetExp.Tables(0).NewRow
            nrExp("idtrandet") = idtrandet
            nrExp("explanation") = ""
            myDataSetExp.Tables(0).Rows.Add(nrExp)
        Else
            IDExp = myDataSetExp.Tables(0).Rows(0)("idtrandet_explanation")
        End If
        With Me
            ' item_number is shown one-based with digit grouping: "4" displays as "5", and text
            ' that isn't numeric makes CInt throw.
            .LabelItem_number.Text = FormatNumber(CInt(item_number) + 1, 0, TriState.True, TriState.True, TriState.UseDefault)
            .LabelLoan_ref.Text = loan_ref
            .LabelAccount_ref.Text = account_ref
            .LabelClient_code.Text = client_code
            .LabelClient_name.Text = client_name
            .Labelgl4_code.Text = gl4_code
            .Labelgl4_name.Text = gl4_name
            .LabelDebit.Text = debit
            .LabelCredit.Text = credit
        End With
    End Sub

    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        Try
            If MsgBox("Delete this item explanation. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "") = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the bound row deleted and Update sends the delete; an
                ' unsaved blank row is simply dropped, so Update has nothing to send.
                myBindingSourceExp.RemoveCurrent()
                myBindingSourceExp.EndEdit()
                myAdapterExp.Update(myDataSetExp.Tables(0))
                MsgBox("Delete successful", MsgBoxStyle.Information, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    Private Sub SaveData()
        Try
            ' The update command's key comes from IDExp, not from the row, so it matches only the
            ' first loaded row.
            myAdapterExp.UpdateCommand.Parameters("@idtrandet_explanation").Value = IDExp
            myAdapterExp.Update(myDataSetExp.Tables(0))
            MsgBox("Save successful", MsgBoxStyle.Information, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    Private Sub TextBoxExplanation_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxExplanation.Validating
        ' Empty text cancels validation, so it is never pushed to the row; the focus may still
        ' leave the box (AutoValidate is set in Shown), so Close and Save can be used.
        If String.IsNullOrEmpty(TextBoxExplanation.Text) Then
            e.Cancel = True
        End If
    End Sub
End Class
