Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranJournalVoucher_View

    ' (as in frmTranSalesJournal)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        Dim DecimalPlace, Count As Integer
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "
        ' String representation of amount.
        MyNumber = Trim(Str(MyNumber))
        ' Position of decimal place 0 if none.
        DecimalPlace = InStr(MyNumber, ".")

        ' Take the cents and set MyNumber to Dollar Amount.
        If DecimalPlace > 0 Then
            ' Pads with "00" and keeps the first two digits, so ".5" becomes "50". Digits past the
            ' second are dropped, not rounded.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        Count = 1
        ' Takes three digits at a time from the right, each group one power of a thousand higher.
        ' For 1234.5 the cents are "50", then "234" gives "Two Hundred Thirty Four", then "1"
        ' gives "One Thousand". The result is "One Thousand Two Hundred Thirty Four and 50/100
        ' Pesos".
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' An all-zero group returns "" from GetHundreds, so its place word is skipped. 1000000
            ' reads "One Million" with no "Thousand".
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' With no decimal point Cents is never set, and Nothing compares equal to "" here. A whole
        ' amount ends in " Pesos Only", and zero gives "No Pesos Only".
        Select Case Cents
            Case ""
                Cents = " Pesos Only"
            Case "One"
                Cents = " and One Cent Pesos"
            Case Else
                Cents = " and " & Cents & "/100 Pesos"
        End Select

        SpellNumber = Dollars & Cents

    End Function

    ' (as in frmTranSalesJournal)
    ' Converts a number from 100-999 into text 
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String
        ' Returns "" for "000" so that empty groups add no words.
        If Val(MyNumber) = 0 Then Return ""
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)

        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If

        GetHundreds = Result
    End Function

    ' (as in frmTranSalesJournal)
    Public Function GetDigit(ByVal Digit As String) As String
        Select Case Val(Digit)
            Case 1 : GetDigit = "One"
            Case 2 : GetDigit = "Two"
            Case 3 : GetDigit = "Three"
            Case 4 : GetDigit = "Four"
            Case 5 : GetDigit = "Five"
            Case 6 : GetDigit = "Six"
            Case 7 : GetDigit = "Seven"
            Case 8 : GetDigit = "Eight"
            Case 9 : GetDigit = "Nine"
            Case Else : GetDigit = ""
        End Select
    End Function

    ' (as in frmTranSalesJournal)
    ' Converts a number from 10 to 99 into text. 
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = "" ' Null out the temporary function value.
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then ' If value between 10-19...
            Select Case Val(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
                Case Else
            End Select
        Else ' If value between 20-99...
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
                Case Else
            End Select
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1)) ' Retrieve ones place.
        End If
        GetTens = Result
    End Function

End Class
