''' <summary>
''' Loan arithmetic. frmLoanApplication_Restructure2 imports this module; the loan figures it
''' needs come from ModuleFunctionLoan, so it holds no members of its own.
''' </summary>
Public Module CSLMath
End Module
