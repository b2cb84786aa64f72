' Keeps the client code, account name and amount combo boxes on the same entries across sessions
' by saving each box's SelectedIndex as a text variable when the form closes. On load it reads
' those variables back and restores the selections. Three read-only properties expose private
' amort decimals, and a write-only setter lets a caller replace the form's DataSet.
Imports MySql.Data.MySqlClient
Public Class frmBillingColumnInterface

  Private amort_amount, amort_principal, amort_interest, amort_service As Decimal
  Private myDataSetAmortization As New System.Data.DataSet()
  Private myBindingSourceAmortization As New System.Windows.Forms.BindingSource()

  ReadOnly Property amort_amount_return
    Get
      Return amort_amount
    End Get
  End Property

  ReadOnly Property amort_principal_return
    Get
      Return amort_principal
    End Get
  End Property

  ReadOnly Property amort_interest_return
    Get
      Return amort_interest
    End Get
  End Property

  ReadOnly Property amort_service_return
    Get
      Return amort_service
    End Get
  End Property

  ''' <summary>
  ''' The passed Object replaces the DataSet created at field initialisation.
  ''' </summary>
  WriteOnly Property myDataSetAmortization_pass() As Object
    Set(ByVal Value As Object)
      myDataSetAmortization = Value
    End Set
  End Property

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Each index is stored as text, so a box with no selection saves "-1". On the next load that
  ''' value becomes SelectedIndex -1, which restores an empty selection.
  ''' </summary>
  Private Sub frmImportAmortization_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Each of the three saves is checked on its own, so a failing store can show up to three
    ' messages.
    If SetVariableValues("import_amount", ComboBoxAmount.SelectedIndex.ToString()) = False Then
      MsgBox("Saving variable save failed.")
    End If

    If SetVariableValues("import_client_code", ComboBoxClient_Code.SelectedIndex.ToString()) = False Then
      MsgBox("Saving variable save failed.")
    End If

    If SetVariableValues("import_account_name", ComboBoxAccountName.SelectedIndex.ToString()) = False Then
      MsgBox("Saving variable save failed.")
    End If
  End Sub

  Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim myValue As String = Nothing

    myValue = GetVariableValues("import_client_code")
    ' In VB, a String compared to Nothing is also equal when it is "". An empty stored value is
    ' therefore treated as missing: "0" is saved and the first item is selected. If that save
    ' fails, the selection is left unchanged.
    If myValue = Nothing Then
      If SetVariableValues("import_client_code", "0") = False Then
        MsgBox("Saving variable save failed.")
      Else
        ComboBoxClient_Code.SelectedIndex = 0
      End If
    Else
      ' A stored value that is not numeric makes CInt throw. An index past the end of the item
      ' list makes the assignment throw.
      ComboBoxClient_Code.SelectedIndex = CInt(myValue)
    End If

    myValue = Nothing
    myValue = GetVariableValues("import_account_name")
    If myValue = Nothing Then
      If SetVariableValues("import_account_name", "0") = False Then
        MsgBox("Saving variable save failed.")
      Else
        ComboBoxAccountName.SelectedIndex = 0
      End If
    Else
      ComboBoxAccountName.SelectedIndex = CInt(myValue)
    End If

    myValue = Nothing
    myValue = GetVariableValues("import_amount")
    If myValue = Nothing Then
      If SetVariableValues("import_amount", "0") = False Then
        MsgBox("Saving variable save failed.")
      Else
        ComboBoxAmount.SelectedIndex = 0
      End If
    Else
      ComboBoxAmount.SelectedIndex = CInt(myValue)
    End If

  End Sub

End Class
