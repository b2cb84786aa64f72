' Builds a window with a report viewer above a bottom control strip. The strip holds a GRF percent
' box, a month/year picker, print, refresh, printing-setup and signatories-setup buttons, and a
' close button. InitializeComponent creates and lays out these controls when the constructor runs,
' and Dispose releases them. The class also keeps form-wide state: 10-slot per-project arrays with
' their totals, a matching set of _Last arrays and data sets, one shared MySQL command and
' adapter, and reusable printing and signatories setup forms. The only event handler here closes
' the form.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportStatementOperationConsolidatedLP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls, since every WithEvents
    ''' control field is Nothing until it assigns them; field initializers such as the setup forms
    ''' have already run by this point.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base class still disposes even if disposing the components
        ' throws.
        Try
            ' Only an explicit Dispose call passes disposing as True; components is never assigned
            ' in InitializeComponent, so here it stays Nothing and the check skips the call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonPrintingSetup = New System.Windows.Forms.Button()
        Me.ButtonSignatoriesSetup = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.NumericUpDownGRFPercent = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NumericUpDownGRFPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ReportViewer1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 601)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonRefresh, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrint, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DateTimePicker1, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintingSetup, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSignatoriesSetup, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDownGRFPercent, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 515)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(876, 82)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(737, 44)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(116, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Location = New System.Drawing.Point(615, 44)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(116, 35)
        Me.ButtonRefresh.TabIndex = 1
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(493, 44)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(116, 35)
        Me.ButtonPrint.TabIndex = 2
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "MMMM yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(319, 44)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(168, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(319, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Month/Year to Compare"
        '
        'ButtonPrintingSetup
        '
        Me.ButtonPrintingSetup.Location = New System.Drawing.Point(493, 3)
        Me.ButtonPrintingSetup.Name = "ButtonPrintingSetup"
        Me.ButtonPrintingSetup.Size = New System.Drawing.Size(116, 35)
        Me.ButtonPrintingSetup.TabIndex = 12
        Me.ButtonPrintingSetup.Text = "Printing Setup"
        Me.ButtonPrintingSetup.UseVisualStyleBackColor = True
        '
        'ButtonSignatoriesSetup
        '
        Me.ButtonSignatoriesSetup.Location = New System.Drawing.Point(615, 3)
        Me.ButtonSignatoriesSetup.Name = "ButtonSignatoriesSetup"
        Me.ButtonSignatoriesSetup.Size = New System.Drawing.Size(116, 35)
        Me.ButtonSignatoriesSetup.TabIndex = 22
        Me.ButtonSignatoriesSetup.Text = "Signatories Setup"
        Me.ButtonSignatoriesSetup.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(1, 1)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(882, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Statement of Income and Expenses Consolidated Report"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(4, 40)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(876, 468)
        Me.ReportViewer1.TabIndex = 8
        '
        'NumericUpDownGRFPercent
        '
        Me.NumericUpDownGRFPercent.Location = New System.Drawing.Point(268, 8)
        Me.NumericUpDownGRFPercent.Margin = New System.Windows.Forms.Padding(8)
        Me.NumericUpDownGRFPercent.Name = "NumericUpDownGRFPercent"
        Me.NumericUpDownGRFPercent.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownGRFPercent.TabIndex = 26
        Me.NumericUpDownGRFPercent.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(105, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Computed Provision for GRF %"
        '
        'frmReportStatementOperationConsolidatedLP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(884, 601)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmReportStatementOperationConsolidatedLP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Statement of Income and Expenses Consolidated Report"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NumericUpDownGRFPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Column 0 takes 100% of the width, so it absorbs the slack and pushes the auto-sized label,
    ''' percent box, picker and buttons to the right, while the last column is a fixed 20-pixel
    ''' margin; row 0 holds the setup controls and row 1 the picker and action buttons.
    ''' </summary>
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Its DialogResult is Cancel, so when the form is shown with ShowDialog a click also sets the
    ''' form's DialogResult, which closes it even apart from the Click handler.
    ''' </summary>
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' It is docked in the 100%-height row of TableLayoutPanel1, so it takes whatever height is
    ''' left between the title row and the auto-sized button panel.
    ''' </summary>
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    ''' <summary>
    ''' The "MMMM yyyy" format shows only the month and year, but Value still holds a full date with
    ''' a day and time.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintingSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonSignatoriesSetup As System.Windows.Forms.Button
    ''' <summary>
    ''' No Minimum, Maximum or DecimalPlaces is set, so the percent keeps the NumericUpDown
    ''' defaults: whole numbers from 0 to 100, starting at 3.
    ''' </summary>
    Friend WithEvents NumericUpDownGRFPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Escape also reaches this handler, because this button is the form's CancelButton.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A VB array bound is the upper index, so (9) gives 10 slots, 0 to 9, and every per-project
    ''' array below has that same size.
    ''' </summary>
    Dim Project_Included(9) As String
    ''' <summary>
    ''' GRF and Unrealized have the same 10 slots as Project_Included and also hold strings, unlike
    ''' the Decimal balance arrays below.
    ''' </summary>
    Dim GRF(9) As String
    Dim Unrealized(9) As String

    Dim dsGRF As New DataSet
    ''' <summary>
    ''' Each 10-slot Decimal array sits beside one scalar total, and Decimal fields default to 0, so
    ''' every total starts at zero when the form is created.
    ''' </summary>
    Dim GRF_Current_YTD_Balance(9) As Decimal
    Dim GRF_Current_YTD_Balance_Total As Decimal

    Dim dsNetUnrealized As New DataSet
    Dim Net_Unrealized_Current_YTD_Balance(9) As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Total As Decimal

    Dim project_id_array(9) As Integer


    ''' <summary>
    ''' NetSurplus, NetSurplus_After_GRF, NetSurplus_After_Unrealized and Annualized_Net follow the
    ''' same pattern of a 10-slot array plus a total.
    ''' </summary>
    Dim NetSurplus(9) As Decimal
    Dim NetSurplusTotal As Decimal

    Dim NetSurplus_After_GRF(9) As Decimal
    Dim NetSurplus_After_GRF_Total As Decimal

    Dim NetSurplus_After_Unrealized(9) As Decimal
    Dim NetSurplus_After_Unrealized_Total As Decimal

    Dim Annualized_Net(9) As Decimal
    Dim Annualized_Net_Total As Decimal


    Dim myDataSetProcessed As dsBalanceSheetConsolidated = New dsBalanceSheetConsolidated

    Dim dsToDate As DataSet = New DataSet
    Dim myBindingSourceToDate As BindingSource = New BindingSource

    Dim dsPreviousBalance As DataSet = New DataSet

    Dim myDataSetTrandet As dsPrintingCV = New dsPrintingCV
    Dim myBindingSourceTrandet As BindingSource = New BindingSource

    ''' <summary>
    ''' These three are Double, unlike the Decimal arrays above, and each is explicitly started at
    ''' 0.0.
    ''' </summary>
    Dim Liabilities_Equity_Previous As Double = 0.0
    Dim Net_Surplus As Double = 0.0
    Dim Net_Surplus_Previous As Double = 0.0


    ''' <summary>
    ''' Field initializers run before the constructor body, so one instance of each setup form is
    ''' created with this form and reused every time.
    ''' </summary>
    Dim fPrintingSetup As frmPrintingSetupPerReport = New frmPrintingSetupPerReport
    ''' <summary>
    ''' Unlike the setup forms beside them, printing_para and signatories_para get no initializer
    ''' and hold their type's default until assigned.
    ''' </summary>
    Dim printing_para As ModulePrintingSetup.PRINTING_SETUP_DATA
    Dim fSignatories As frmSignatories = New frmSignatories
    Dim signatories_para As ModulePrintingSetup.SIGNATORIES_SETUP_DATA

    ''' <summary>
    ''' All queries on this form share this one command and adapter.
    ''' </summary>
    Dim myCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
    Dim myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' myDataSet and myTable are created once with the form, so anything loaded into them stays
    ''' until it is cleared.
    ''' </summary>
    Dim myDataSet As New DataSet
    Dim myTable As New DataTable

    ''' <summary>
    ''' There are eleven sets, dsProject to dsProject10, one more than the 10-slot arrays.
    ''' </summary>
    Dim dsProject As DataSet = New DataSet
    Dim dsProject1 As DataSet = New DataSet
    Dim dsProject2 As DataSet = New DataSet
    Dim dsProject3 As DataSet = New DataSet
    Dim dsProject4 As DataSet = New DataSet
    Dim dsProject5 As DataSet = New DataSet
    Dim dsProject6 As DataSet = New DataSet
    Dim dsProject7 As DataSet = New DataSet
    Dim dsProject8 As DataSet = New DataSet
    Dim dsProject9 As DataSet = New DataSet
    Dim dsProject10 As DataSet = New DataSet


    ''' <summary>
    ''' The _Last data sets match dsProject to dsProject10 one for one, eleven in all, and start
    ''' empty like them.
    ''' </summary>
    Dim dsProject_Last As DataSet = New DataSet
    Dim dsProject1_Last As DataSet = New DataSet
    Dim dsProject2_Last As DataSet = New DataSet
    Dim dsProject3_Last As DataSet = New DataSet
    Dim dsProject4_Last As DataSet = New DataSet
    Dim dsProject5_Last As DataSet = New DataSet
    Dim dsProject6_Last As DataSet = New DataSet
    Dim dsProject7_Last As DataSet = New DataSet
    Dim dsProject8_Last As DataSet = New DataSet
    Dim dsProject9_Last As DataSet = New DataSet
    Dim dsProject10_Last As DataSet = New DataSet

    ''' <summary>
    ''' Each _Last array or total mirrors the field of the same name without the suffix, with the
    ''' same 10-slot size for the arrays.
    ''' </summary>
    Dim GRF_Current_YTD_Balance_Last(9) As Decimal
    Dim GRF_Current_YTD_Balance_Total_Last As Decimal

    Dim Net_Unrealized_Current_YTD_Balance_Last(9) As Decimal
    Dim Net_Unrealized_Current_YTD_Balance_Total_Last As Decimal


    Dim NetSurplus_Last(9) As Decimal
    Dim NetSurplusTotal_Last As Decimal

    Dim NetSurplus_After_GRF_Last(9) As Decimal
    Dim NetSurplus_After_GRF_Total_Last As Decimal

    Dim NetSurplus_After_Unrealized_Last(9) As Decimal
    Dim NetSurplus_After_Unrealized_Total_Last As Decimal

    Dim Annualized_Net_Last(9) As Decimal
    Dim Annualized_Net_Total_Last As Decimal

    ''' <summary>
    ''' A bound of (10) gives 11 slots, one more than the per-project arrays.
    ''' </summary>
    Dim ProjectNameHeader(10) As String
    ''' <summary>
    ''' ProjectNetSurplus and Liabilities_Equity share ProjectNameHeader's 11 slots, indices 0 to
    ''' 10.
    ''' </summary>
    Dim ProjectNetSurplus(10) As Decimal
    Dim Liabilities_Equity(10) As Decimal
    ''' <summary>
    ''' This total is a Double while Liabilities_Equity holds Decimal, so adding the two converts
    ''' between types.
    ''' </summary>
    Dim Total_Liabilities_Equity As Double


End Class
