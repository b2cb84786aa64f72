Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program's settings (Settings.settings): user-scoped ones the program writes back with Save
    ''' (server, port, default project, CSV folder, interest computation choices, loan ledger IDs,
    ''' amortization import columns), application-scoped ones it only reads. PrintOutputFolder is the
    ''' folder the printer stand-in (stubs/PrinterOutput.vb) writes printed documents to; empty means a
    ''' "printer" folder under the user's temp folder.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.10.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property


        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")> _
        Public Property Server() As String
            Get
                Return CType(Me("Server"), String)
            End Get
            Set(ByVal value As String)
                Me("Server") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3306")> _
        Public Property PortNumber() As String
            Get
                Return CType(Me("PortNumber"), String)
            End Get
            Set(ByVal value As String)
                Me("PortNumber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ProjectID() As String
            Get
                Return CType(Me("ProjectID"), String)
            End Get
            Set(ByVal value As String)
                Me("ProjectID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CSVPath() As String
            Get
                Return CType(Me("CSVPath"), String)
            End Get
            Set(ByVal value As String)
                Me("CSVPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("ADB")> _
        Public Property TypeComputation() As String
            Get
                Return CType(Me("TypeComputation"), String)
            End Get
            Set(ByVal value As String)
                Me("TypeComputation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property InterestPerAnnum() As String
            Get
                Return CType(Me("InterestPerAnnum"), String)
            End Get
            Set(ByVal value As String)
                Me("InterestPerAnnum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property MinimumBalance() As String
            Get
                Return CType(Me("MinimumBalance"), String)
            End Get
            Set(ByVal value As String)
                Me("MinimumBalance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ComputeDormant() As Boolean
            Get
                Return CType(Me("ComputeDormant"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ComputeDormant") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property SavingsDeposit() As Integer
            Get
                Return CType(Me("SavingsDeposit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SavingsDeposit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property InterestExpense() As Integer
            Get
                Return CType(Me("InterestExpense"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("InterestExpense") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public ReadOnly Property Dividend_ShareCode() As Integer
            Get
                Return CType(Me("Dividend_ShareCode"), Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Car_Loan_Code() As String
            Get
                Return CType(Me("Car_Loan_Code"), String)
            End Get
            Set(ByVal value As String)
                Me("Car_Loan_Code") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Car_Loan_Insurance() As String
            Get
                Return CType(Me("Car_Loan_Insurance"), String)
            End Get
            Set(ByVal value As String)
                Me("Car_Loan_Insurance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Housing_Loan_Code() As String
            Get
                Return CType(Me("Housing_Loan_Code"), String)
            End Get
            Set(ByVal value As String)
                Me("Housing_Loan_Code") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Housing_Loan_Insurance() As String
            Get
                Return CType(Me("Housing_Loan_Insurance"), String)
            End Get
            Set(ByVal value As String)
                Me("Housing_Loan_Insurance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Amort_Amortization() As Integer
            Get
                Return CType(Me("Amort_Amortization"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Amort_Amortization") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Amort_Balance() As Integer
            Get
                Return CType(Me("Amort_Balance"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Amort_Balance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Amort_Date_Payment() As Integer
            Get
                Return CType(Me("Amort_Date_Payment"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Amort_Date_Payment") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Amort_Interest() As Integer
            Get
                Return CType(Me("Amort_Interest"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Amort_Interest") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Amort_Principal() As Integer
            Get
                Return CType(Me("Amort_Principal"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Amort_Principal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Amort_Service_fee() As Integer
            Get
                Return CType(Me("Amort_Service_fee"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Amort_Service_fee") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public ReadOnly Property PrintOutputFolder() As String
            Get
                Return CType(Me("PrintOutputFolder"), String)
            End Get
        End Property
    End Class
End Namespace
