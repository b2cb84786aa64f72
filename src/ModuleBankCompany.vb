Imports MySql.Data.MySqlClient

''' <summary>
''' The bank flag of a GL account (gl4.bank): set when the account is added as one of the
''' company's banks (Check Issuance, Bank Recon), cleared when it is removed. The bank account
''' lists (gl4 ... bank='1') read it.
''' </summary>
Module ModuleBankCompany

    Sub Set_BankCompany(ByVal idgl4 As Object)
        Update_BankFlag(idgl4, True)
    End Sub

    Sub ReSet_BankCompany(ByVal idgl4 As Object)
        Update_BankFlag(idgl4, False)
    End Sub

    Private Sub Update_BankFlag(ByVal idgl4 As Object, ByVal bank As Boolean)
        Using cmd As New MySqlCommand("UPDATE gl4 SET bank=@bank WHERE idgl4=@idgl4", myConn)
            cmd.Parameters.AddWithValue("@bank", bank)
            cmd.Parameters.AddWithValue("@idgl4", idgl4)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
