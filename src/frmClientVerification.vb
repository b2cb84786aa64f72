' Declares the designer-held controls and per-form fields of a partial Windows Forms class: three
' grid text columns, three buttons, one integer and three strings.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientVerification
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents service_fee_history As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed_history As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_amount_history As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonAmortization As System.Windows.Forms.Button
    Friend WithEvents ButtonCoMaker As System.Windows.Forms.Button
    Friend WithEvents ButtonNotes As System.Windows.Forms.Button



    ''' <summary>
    ''' Dim at class level makes a Private field, zero until assigned.
    ''' </summary>
    Dim Client_ID As Integer


    ''' <summary>
    ''' These three string fields hold Nothing until code assigns them.
    ''' </summary>
    Private privacy_account_1 As String

    Private privacy_account_2 As String

    Private privacy_account_3 As String

End Class
