''' <summary>
''' Savings Interest - Transfer (menu Computation): the savings interest computation whose interest
''' goes to each member's own account in the "Credit interest to" account (the transfer columns of
''' dsSavingsInterest: idaccount_register_savings, transfer_reference, transfer_account), as the
''' excess amount transfer credits its idaccount_register_savings. A member without such an
''' account gets no interest.
''' </summary>
Public Class frmSavingsInterestTransfer
    Inherits frmSavingsInterestNew

    Public Sub New()
        MyBase.New()
        Text = "Savings Interest - Transfer"
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' After the computation's own Process handler.
        AddHandler btnProcess.Click, AddressOf SetTransferAccounts
    End Sub

    Private Sub SetTransferAccounts(ByVal sender As Object, ByVal e As EventArgs)
        For Each r As DataRow In myDataSetSavings.Tables(0).Rows
            Dim target As ACCOUNT_REGISTER_ITEMS = Get_AccountRegister(r("idclient") & "", r("idgl4") & "")
            r("idaccount_register_savings") = target.idaccount_register & ""
            r("transfer_reference") = target.doc_num & ""
            r("transfer_account") = cboAccountRegister.Text
            If target.idaccount_register & "" = "" Then
                r("interest_avg") = 0
                r("interest_lowest") = 0
            End If
        Next
        RefreshTotals()
    End Sub

End Class
