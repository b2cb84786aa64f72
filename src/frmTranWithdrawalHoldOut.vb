' Declares the controls of the holdout withdrawal form and the Dispose override that releases the
' form's component container. It also holds private fields for report paging (a page index and a
' list of streams), printing parameters, a client ID, and a starting document number. Every
' control field is Friend WithEvents, so a Handles clause can bind to it, and reassigning the
' field moves the bound handlers to the new control. Each control field stays Nothing until a
' control is assigned to it.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTranWithdrawalHoldOut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even when disposing the component container
        ' throws, so the form's own cleanup is never skipped.
        Try
            ' disposing is False when the call comes from the finalizer, and then other managed
            ' objects must not be touched. components stays Nothing when no component needed the
            ' container, which is why it is checked before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and the child controls, so this
            ' call must run on both the True and the False path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These thirteen columns, numbered 17 to 29, are WithEvents fields like the rest. Any event a
    ''' Handles clause binds to them follows whichever column object is currently stored in the
    ''' field.
    ''' </summary>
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
    ''' The starting-number button and text box are separate fields, so code that reads the typed
    ''' number must use TextBoxStartingNumber.Text. The button itself carries no value.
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
    ''' <summary>
    ''' The client code and client name head boxes are plain TextBox fields. Reading them before a
    ''' control has been assigned throws NullReferenceException.
    ''' </summary>
    Friend WithEvents TextBoxClientCodeHead As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxClientNameHead As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Both picture boxes are declared here. Any Image put into them is a disposable object held by
    ''' the control until it is replaced or the control is disposed.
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
    ''' <summary>
    ''' These sixteen grid columns have lower-case, underscored field names, unlike the numbered
    ''' columns above. Code that refers to them through these field names must change if a field is
    ''' renamed.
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

    ''global variables for 
    ''report viewer
    ''' <summary>
    ''' Starts at 0 when the form is created and keeps its value between uses unless it is reset.
    ''' </summary>
    Private m_currentPageIndex As Integer
    ''' <summary>
    ''' This field stays Nothing until a list is assigned. Each Stream in it is IDisposable, so when
    ''' the list is cleared or replaced, every stream in it should be closed first or its resources
    ''' stay open.
    ''' </summary>
    Private m_streams As IList(Of Stream)
    Private printing_para As PRINTING_PARAMETERS
    'Client ID for image display
    Private Client_ID As Integer
    'global variables for 
    'images
    'global variables for 
    'Transactions - header
    'global variables for 
    'Transactions - detail
    'global variables for Explanation
    'global variables for Users
    'global variables for Document Number used
    ''' <summary>
    ''' Declared as String, so the value is kept as text and leading zeros are preserved.
    ''' </summary>
    Private StartingNumber_iddoc_num As String
    'for document audit
    'for balance
End Class
