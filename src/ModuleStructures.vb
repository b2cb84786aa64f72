''' <summary>
''' Small records that the shared lookups hand back to the forms (one GL account, one client,
''' one document number, the printing layout of a document, ...). Ids are kept as text, the way
''' the forms pass them into their SQL parameters.
''' </summary>
Public Module ModuleStructures

    ' One chart-of-accounts entry (gl4) with the codes of the accounts that go with a loan.
    Public Structure GL_INFO
        Dim idgl4 As String
        Dim gl4_code As String
        Dim gl4_name As String
        Dim short_name As String
        Dim debit As Boolean
        Dim subsidiary As Boolean
        Dim account As Boolean
        Dim interest_code As String
        Dim interest_code_dim As String
        Dim interest_receivable_code As String
        Dim service_code As String
        Dim service_code_dim As String
        Dim fines_code As String
    End Structure

    ' A client (client table); head accounts of sub accounts use the same record.
    Public Structure CLIENT_INFO
        Dim idclient As String
        Dim client_code As String
        Dim client_name As String
    End Structure

    ' Layout of one printed document (printerset table, keyed by description).
    Public Structure PRINTING_PARAMETERS
        Dim printing_font As String
        Dim printing_font_size As String
        Dim page_1 As String
        Dim page_2 As String
        Dim center_fold As String
        Dim starting_line As String
        Dim top_margin As String
        Dim left_margin As String
        Dim bottom_margin As String
        Dim right_margin As String
        Dim design As String
    End Structure

    ' Company name and address (sys_variable company_name, company_address1..3).
    Public Structure COMPANY_INFO
        Dim company_name As String
        Dim address_street As String
        Dim address_town As String
        Dim address_city As String
    End Structure

    ' A document number (doc_num table).
    Public Structure DOCUMENT_NUMBER_ITEMS
        Dim iddoc_num As String
        Dim doc_num As String
    End Structure

    ' A client's account in the account register (account_register table) and its document number.
    Public Structure ACCOUNT_REGISTER_ITEMS
        Dim idaccount_register As String
        Dim doc_num As String
    End Structure

    ' The interest and service fee accounts that go with a loan account (plain and diminishing).
    Public Structure LOAN_PAYMENTS_ITEMS
        Dim Interest_id As String
        Dim Interest_code As String
        Dim Interest_name As String
        Dim Interest_id_dim As String
        Dim Interest_code_dim As String
        Dim Interest_name_dim As String
        Dim Service_Fee_id As String
        Dim Service_Fee_code As String
        Dim Service_Fee_name As String
        Dim Service_Fee_id_dim As String
        Dim Service_Fee_code_dim As String
        Dim Service_Fee_name_dim As String
    End Structure

    ' A loan found by its reference (loan table) with its GL account codes.
    Public Structure LOAN_ITEMS
        Dim idloan As String
        Dim idgl4 As String
        Dim loan_title As String
        Dim interest_code As String
        Dim fines_code As String
    End Structure

    ' Free text kept on a loan.
    Public Structure LOAN_INFO
        Dim loan_notes As String
    End Structure

    ' The collector set for the current user.
    Public Structure COLLECTOR_INFO
        Dim idcollector As String
        Dim collector_name As String
    End Structure

End Module
