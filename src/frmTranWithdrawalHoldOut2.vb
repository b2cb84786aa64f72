' Declares the designer-managed part of a Windows Form. Its Dispose override releases the form's
' component container before the base form's own cleanup runs. The WithEvents fields hold the
' form's grid columns, buttons, text boxes, labels, picture boxes and toolbar buttons. A few
' private fields keep a page index, a list of streams, a client id and a starting-number string.
' Because the class is Partial, every other declaration of this form shares these fields and can
' refer to each control by its field name.
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient
Imports System.IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranWithdrawalHoldOut2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form still releases its window handle and child
        ' controls, even if disposing the component container throws.
        Try
            ' components stays Nothing when the designer placed no non-visual components.
            ' disposing is False when this runs from a finalizer, where other managed objects must
            ' not be touched. In both cases only the base call runs.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was added to it, so those
                ' components need no separate Dispose calls here.
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in the class bind to these columns' events.
    ''' Assigning a new object to one of these fields moves the bound handlers to that object.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each control field stays Nothing until an instance is assigned to it, so touching a control
    ''' before the form's setup has run raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents ButtonStartingNumber As System.Windows.Forms.Button
    Friend WithEvents TextBoxStartingNumber As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents ButtonRFCode As System.Windows.Forms.Button
    Friend WithEvents LabelBalance As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonF1Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonHotKeys As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxClientCodeHead As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxClientNameHead As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the image it held before. Code that
    ''' swaps pictures repeatedly must release the old image itself.
    ''' </summary>
    Friend WithEvents PictureBoxSignature As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClient As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripButtonViewSignature As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonShowImages As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonPrintDocCustom As System.Windows.Forms.Button
    Friend WithEvents TextBoxLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelAvailableBalance As System.Windows.Forms.Label
    Friend WithEvents ButtonPost As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintingSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonDirectPrint As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonWithdrawalSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonSetDate As System.Windows.Forms.Button
    Friend WithEvents ButtonAdminFee As System.Windows.Forms.Button
    Friend WithEvents ButtonActivation As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike the numbered columns above, these column fields carry descriptive names. As
    ''' DataGridViewTextBoxColumn, each one shows its cell values as text and edits them in a text
    ''' box.
    ''' </summary>
    Friend WithEvents doc_num_ar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Starts at 0, the default for an Integer field. Because it lives at class level, its value
    ''' persists across calls on the same form instance until code resets it.
    ''' </summary>
    Private m_currentPageIndex As Integer
    ''' <summary>
    ''' Stream comes from the System.IO import. The list is Nothing until code assigns one, so
    ''' enumerating or indexing it first raises a NullReferenceException. Streams placed in it stay
    ''' open until something closes them.
    ''' </summary>
    Private m_streams As IList(Of Stream)

    'Transaction Master of Client_id
    Dim Client_ID As Integer

    'VIEWING OF IMAGE


    'TRANSACTION MAIN

    'TRANSACTION DETAIL

    'EXPLANATION

    'USERS

    'DOCNUMUSED



    ''' <summary>
    ''' Being a String, StartingNumber_iddoc_num starts as Nothing rather than an empty string.
    ''' </summary>
    Dim StartingNumber_iddoc_num As String

End Class
