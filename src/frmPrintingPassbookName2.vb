''' <summary>
''' The passbook name page as Account Verification 2 holds it: the same page as
''' frmPrintingPassbookName.
''' </summary>
Public Class frmPrintingPassbookName2
    Inherits frmPrintingPassbookName

End Class
