' Declares the client form's controls and its per-client state as fields of a designer-managed
' partial class. Each control is a Friend WithEvents field, so any method of the class can attach
' to its events with a Handles clause, and other code in the same assembly can read or change it
' directly. The controls cover identity numbers, business details, account status dates, a
' collector choice and head-account buttons. Three private fields hold the current client's ID and
' the head account's ID and details.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to any of these WithEvents fields moves every Handles-bound handler
    ''' from the old control to the new one, because Visual Basic rewires WithEvents events on
    ''' assignment.
    ''' </summary>
    Friend WithEvents TextBoxPasspordID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIn_good_standing As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBoxVoting_right As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TextBoxIncase_name As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIncase_address As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIncase_telephone As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIncase_relation As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetHeadAccount As System.Windows.Forms.Button
    Friend WithEvents ButtonResetHeadAccount As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker's Value is a non-nullable DateTime, so reading these pickers never yields
    ''' Nothing, and an unset date has to be represented some other way.
    ''' </summary>
    Friend WithEvents DateTimePickerDateClosed As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerDateChangeStatus As System.Windows.Forms.DateTimePicker
    Friend WithEvents ButtonCollector As System.Windows.Forms.Button
    ''' <summary>
    ''' With nothing chosen, SelectedIndex is -1 and SelectedItem is Nothing, so any code that reads
    ''' this combo box has to handle that case.
    ''' </summary>
    Friend WithEvents ComboBoxCollector As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTIN As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxClientType As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxHealthCare As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The panel places its child controls by row and column cells, so adding a business field
    ''' means adding a cell to the panel as well as the control itself.
    ''' </summary>
    Friend WithEvents TableLayoutPanelBusiness As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBusinessName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessType As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessStreet As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessTown As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessCity As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessCountry As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessZipcode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessTelephone As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBusinessFax As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPhilHealth As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPagIBIG As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDriversLicense As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPNP As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPoliceClearance As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPostalID As System.Windows.Forms.TextBox
    Friend WithEvents LabelClosedAccount As System.Windows.Forms.Label
    Friend WithEvents ButtonClosedAccount As System.Windows.Forms.Button

    ''' <summary>
    ''' As an Integer, this reads as 0 until it is assigned.
    ''' </summary>
    Private Client_ID As Integer

    ''' <summary>
    ''' Starts as Nothing until assigned. Calling a String method such as Trim on it before then
    ''' throws.
    ''' </summary>
    Private head_account_id As String

    ''' <summary>
    ''' Until it is assigned, this field holds the default value of its type.
    ''' </summary>
    Private head_account_info As ModuleStructures.CLIENT_INFO


End Class
