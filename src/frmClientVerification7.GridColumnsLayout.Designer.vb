Partial Class frmClientVerification7
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle291 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle292 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle293 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle294 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle295 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle296 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle297 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle298 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle299 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle300 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle301 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle302 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle303 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle304 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle305 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle306 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle307 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle308 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle309 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle310 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle311 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle312 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle313 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle314 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle315 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle316 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientVerification7))
        '
        'DataGridViewTextBoxColumn38
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "N2"
        Me.DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle66
        Me.DataGridViewTextBoxColumn38.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Visible = False
        Me.DataGridViewTextBoxColumn38.Width = 70
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn39.DataPropertyName = "doc_date"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn39.DefaultCellStyle = DataGridViewCellStyle67
        Me.DataGridViewTextBoxColumn39.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.Visible = False
        Me.DataGridViewTextBoxColumn39.Width = 80
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn40.DataPropertyName = "doc_type"
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle68
        Me.DataGridViewTextBoxColumn40.HeaderText = "Ref"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.Visible = False
        Me.DataGridViewTextBoxColumn40.Width = 40
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn41.DataPropertyName = "doc_num"
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn41.DefaultCellStyle = DataGridViewCellStyle69
        Me.DataGridViewTextBoxColumn41.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.Width = 80
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn42.DataPropertyName = "debit"
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle70.Format = "n2"
        Me.DataGridViewTextBoxColumn42.DefaultCellStyle = DataGridViewCellStyle70
        Me.DataGridViewTextBoxColumn42.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.Width = 40
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.DataPropertyName = "credit"
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle71.Format = "n2"
        Me.DataGridViewTextBoxColumn43.DefaultCellStyle = DataGridViewCellStyle71
        Me.DataGridViewTextBoxColumn43.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.Visible = False
        Me.DataGridViewTextBoxColumn43.Width = 80
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.DataPropertyName = "debit"
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle72.Format = "n2"
        Me.DataGridViewTextBoxColumn44.DefaultCellStyle = DataGridViewCellStyle72
        Me.DataGridViewTextBoxColumn44.HeaderText = "Balance"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Visible = False
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.DataPropertyName = "check_in"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn45.DefaultCellStyle = DataGridViewCellStyle73
        Me.DataGridViewTextBoxColumn45.HeaderText = "Chk"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.Visible = False
        Me.DataGridViewTextBoxColumn45.Width = 40
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.DataPropertyName = "idtrandet"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle74.Format = "n2"
        Me.DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle74
        Me.DataGridViewTextBoxColumn46.HeaderText = "idtrandet"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.Visible = False
        '
        'DataGridViewTextBoxColumn47
        '
        Me.DataGridViewTextBoxColumn47.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn47.DataPropertyName = "name"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn47.DefaultCellStyle = DataGridViewCellStyle75
        Me.DataGridViewTextBoxColumn47.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.Visible = False
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn48.DataPropertyName = "relation"
        Me.DataGridViewTextBoxColumn48.HeaderText = "Relation"
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.Visible = False
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn49.DataPropertyName = "date_entered"
        DataGridViewCellStyle76.Format = "d"
        Me.DataGridViewTextBoxColumn49.DefaultCellStyle = DataGridViewCellStyle76
        Me.DataGridViewTextBoxColumn49.HeaderText = "Date Entered"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.Visible = False
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn50.DataPropertyName = "user_name"
        Me.DataGridViewTextBoxColumn50.HeaderText = "Created by"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.Visible = False
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn51.DataPropertyName = "idusers"
        DataGridViewCellStyle77.Format = "d"
        Me.DataGridViewTextBoxColumn51.DefaultCellStyle = DataGridViewCellStyle77
        Me.DataGridViewTextBoxColumn51.HeaderText = "idusers"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.Visible = False
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn52.DataPropertyName = "idbeneficiary"
        Me.DataGridViewTextBoxColumn52.HeaderText = "idbeneficiary"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.Visible = False
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn53.DataPropertyName = "idclient"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle78.Format = "N2"
        Me.DataGridViewTextBoxColumn53.DefaultCellStyle = DataGridViewCellStyle78
        Me.DataGridViewTextBoxColumn53.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.Visible = False
        Me.DataGridViewTextBoxColumn53.Width = 50
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn54.DataPropertyName = "idbeneficiary"
        Me.DataGridViewTextBoxColumn54.HeaderText = "idbeneficiary"
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.Visible = False
        Me.DataGridViewTextBoxColumn54.Width = 50
        '
        'DataGridViewTextBoxColumn55
        '
        Me.DataGridViewTextBoxColumn55.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn55.DataPropertyName = "idclient"
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle79.Format = "N0"
        Me.DataGridViewTextBoxColumn55.DefaultCellStyle = DataGridViewCellStyle79
        Me.DataGridViewTextBoxColumn55.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.Visible = False
        Me.DataGridViewTextBoxColumn55.Width = 30
        '
        'DataGridViewTextBoxColumn56
        '
        Me.DataGridViewTextBoxColumn56.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn56.DataPropertyName = "doc_date"
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle80.Format = "d"
        Me.DataGridViewTextBoxColumn56.DefaultCellStyle = DataGridViewCellStyle80
        Me.DataGridViewTextBoxColumn56.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.Width = 70
        '
        'DataGridViewTextBoxColumn57
        '
        Me.DataGridViewTextBoxColumn57.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn57.DataPropertyName = "doc_type"
        DataGridViewCellStyle291.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn57.DefaultCellStyle = DataGridViewCellStyle291
        Me.DataGridViewTextBoxColumn57.HeaderText = "Ref"
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.Width = 30
        '
        'DataGridViewTextBoxColumn58
        '
        Me.DataGridViewTextBoxColumn58.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn58.DataPropertyName = "doc_num"
        DataGridViewCellStyle292.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn58.DefaultCellStyle = DataGridViewCellStyle292
        Me.DataGridViewTextBoxColumn58.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn58.Width = 80
        '
        'DataGridViewTextBoxColumn59
        '
        Me.DataGridViewTextBoxColumn59.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn59.DataPropertyName = "debit"
        DataGridViewCellStyle293.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle293.Format = "N2"
        Me.DataGridViewTextBoxColumn59.DefaultCellStyle = DataGridViewCellStyle293
        Me.DataGridViewTextBoxColumn59.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.Width = 80
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn60.DataPropertyName = "credit"
        DataGridViewCellStyle294.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle294.Format = "N2"
        Me.DataGridViewTextBoxColumn60.DefaultCellStyle = DataGridViewCellStyle294
        Me.DataGridViewTextBoxColumn60.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.Width = 80
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn61.DataPropertyName = "balance"
        DataGridViewCellStyle295.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle295.Format = "N2"
        Me.DataGridViewTextBoxColumn61.DefaultCellStyle = DataGridViewCellStyle295
        Me.DataGridViewTextBoxColumn61.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Width = 90
        '
        'DataGridViewTextBoxColumn62
        '
        Me.DataGridViewTextBoxColumn62.DataPropertyName = "principal"
        DataGridViewCellStyle296.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle296.Format = "N2"
        Me.DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle296
        Me.DataGridViewTextBoxColumn62.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.Visible = False
        '
        'DataGridViewTextBoxColumn63
        '
        Me.DataGridViewTextBoxColumn63.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn63.DataPropertyName = "interest"
        DataGridViewCellStyle297.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle297.Format = "N2"
        Me.DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle297
        Me.DataGridViewTextBoxColumn63.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.Width = 70
        '
        'DataGridViewTextBoxColumn64
        '
        Me.DataGridViewTextBoxColumn64.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn64.DataPropertyName = "service"
        DataGridViewCellStyle298.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle298.Format = "N2"
        Me.DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle298
        Me.DataGridViewTextBoxColumn64.HeaderText = "Service"
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.Width = 70
        '
        'DataGridViewTextBoxColumn65
        '
        Me.DataGridViewTextBoxColumn65.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn65.DataPropertyName = "fines"
        DataGridViewCellStyle299.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle299.Format = "N2"
        Me.DataGridViewTextBoxColumn65.DefaultCellStyle = DataGridViewCellStyle299
        Me.DataGridViewTextBoxColumn65.HeaderText = "Fines"
        Me.DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        Me.DataGridViewTextBoxColumn65.Width = 70
        '
        'DataGridViewTextBoxColumn66
        '
        Me.DataGridViewTextBoxColumn66.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn66.DataPropertyName = "payment"
        DataGridViewCellStyle300.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle300.Format = "N2"
        Me.DataGridViewTextBoxColumn66.DefaultCellStyle = DataGridViewCellStyle300
        Me.DataGridViewTextBoxColumn66.HeaderText = "Payment"
        Me.DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        Me.DataGridViewTextBoxColumn66.Width = 80
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn67.DataPropertyName = "check_in"
        Me.DataGridViewTextBoxColumn67.HeaderText = "Chk"
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.Width = 30
        '
        'DataGridViewTextBoxColumn68
        '
        Me.DataGridViewTextBoxColumn68.DataPropertyName = "idtran"
        Me.DataGridViewTextBoxColumn68.HeaderText = "idtran"
        Me.DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        Me.DataGridViewTextBoxColumn68.Visible = False
        '
        'DataGridViewTextBoxColumn69
        '
        Me.DataGridViewTextBoxColumn69.DataPropertyName = "idtrandet"
        Me.DataGridViewTextBoxColumn69.HeaderText = "idtrandet"
        Me.DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        Me.DataGridViewTextBoxColumn69.Visible = False
        '
        'DataGridViewTextBoxColumn70
        '
        Me.DataGridViewTextBoxColumn70.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn70.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        Me.DataGridViewTextBoxColumn70.Visible = False
        '
        'DataGridViewTextBoxColumn71
        '
        Me.DataGridViewTextBoxColumn71.DataPropertyName = "doc_num"
        Me.DataGridViewTextBoxColumn71.HeaderText = "Reference"
        Me.DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        '
        'DataGridViewTextBoxColumn72
        '
        Me.DataGridViewTextBoxColumn72.DataPropertyName = "short_name"
        Me.DataGridViewTextBoxColumn72.HeaderText = "Account"
        Me.DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        Me.DataGridViewTextBoxColumn72.Width = 150
        '
        'DataGridViewTextBoxColumn73
        '
        Me.DataGridViewTextBoxColumn73.DataPropertyName = "gl4_code"
        Me.DataGridViewTextBoxColumn73.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn73.Name = "DataGridViewTextBoxColumn73"
        Me.DataGridViewTextBoxColumn73.Width = 70
        '
        'DataGridViewTextBoxColumn74
        '
        Me.DataGridViewTextBoxColumn74.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn74.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn74.Name = "DataGridViewTextBoxColumn74"
        Me.DataGridViewTextBoxColumn74.Visible = False
        '
        'DataGridViewTextBoxColumn75
        '
        Me.DataGridViewTextBoxColumn75.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn75.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        Me.DataGridViewTextBoxColumn75.Visible = False
        '
        'DataGridViewTextBoxColumn76
        '
        Me.DataGridViewTextBoxColumn76.DataPropertyName = "doc_date"
        DataGridViewCellStyle301.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn76.DefaultCellStyle = DataGridViewCellStyle301
        Me.DataGridViewTextBoxColumn76.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        Me.DataGridViewTextBoxColumn76.Width = 80
        '
        'DataGridViewTextBoxColumn77
        '
        Me.DataGridViewTextBoxColumn77.DataPropertyName = "doc_type"
        DataGridViewCellStyle302.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn77.DefaultCellStyle = DataGridViewCellStyle302
        Me.DataGridViewTextBoxColumn77.HeaderText = "Ref"
        Me.DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        Me.DataGridViewTextBoxColumn77.Width = 40
        '
        'DataGridViewTextBoxColumn78
        '
        Me.DataGridViewTextBoxColumn78.DataPropertyName = "doc_num"
        DataGridViewCellStyle303.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn78.DefaultCellStyle = DataGridViewCellStyle303
        Me.DataGridViewTextBoxColumn78.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        Me.DataGridViewTextBoxColumn78.Width = 80
        '
        'DataGridViewTextBoxColumn79
        '
        Me.DataGridViewTextBoxColumn79.DataPropertyName = "debit"
        DataGridViewCellStyle304.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle304.Format = "n2"
        Me.DataGridViewTextBoxColumn79.DefaultCellStyle = DataGridViewCellStyle304
        Me.DataGridViewTextBoxColumn79.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        '
        'DataGridViewTextBoxColumn80
        '
        Me.DataGridViewTextBoxColumn80.DataPropertyName = "credit"
        DataGridViewCellStyle305.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle305.Format = "n2"
        Me.DataGridViewTextBoxColumn80.DefaultCellStyle = DataGridViewCellStyle305
        Me.DataGridViewTextBoxColumn80.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn80.Name = "DataGridViewTextBoxColumn80"
        '
        'DataGridViewTextBoxColumn81
        '
        DataGridViewCellStyle306.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle306.Format = "n2"
        Me.DataGridViewTextBoxColumn81.DefaultCellStyle = DataGridViewCellStyle306
        Me.DataGridViewTextBoxColumn81.HeaderText = "Balance"
        Me.DataGridViewTextBoxColumn81.Name = "DataGridViewTextBoxColumn81"
        '
        'DataGridViewTextBoxColumn82
        '
        Me.DataGridViewTextBoxColumn82.DataPropertyName = "check_in"
        DataGridViewCellStyle307.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn82.DefaultCellStyle = DataGridViewCellStyle307
        Me.DataGridViewTextBoxColumn82.HeaderText = "Chk"
        Me.DataGridViewTextBoxColumn82.Name = "DataGridViewTextBoxColumn82"
        Me.DataGridViewTextBoxColumn82.Width = 40
        '
        'DataGridViewTextBoxColumn83
        '
        Me.DataGridViewTextBoxColumn83.DataPropertyName = "idtrandet"
        Me.DataGridViewTextBoxColumn83.HeaderText = "idtrandet"
        Me.DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        Me.DataGridViewTextBoxColumn83.Visible = False
        '
        'DataGridViewTextBoxColumn84
        '
        Me.DataGridViewTextBoxColumn84.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn84.DataPropertyName = "name"
        Me.DataGridViewTextBoxColumn84.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn84.Name = "DataGridViewTextBoxColumn84"
        '
        'DataGridViewTextBoxColumn85
        '
        Me.DataGridViewTextBoxColumn85.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn85.DataPropertyName = "relation"
        Me.DataGridViewTextBoxColumn85.HeaderText = "Relation"
        Me.DataGridViewTextBoxColumn85.Name = "DataGridViewTextBoxColumn85"
        '
        'DataGridViewTextBoxColumn86
        '
        Me.DataGridViewTextBoxColumn86.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn86.DataPropertyName = "date_entered"
        DataGridViewCellStyle308.Format = "d"
        Me.DataGridViewTextBoxColumn86.DefaultCellStyle = DataGridViewCellStyle308
        Me.DataGridViewTextBoxColumn86.HeaderText = "Date Entered"
        Me.DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        '
        'DataGridViewTextBoxColumn87
        '
        Me.DataGridViewTextBoxColumn87.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn87.DataPropertyName = "user_name"
        Me.DataGridViewTextBoxColumn87.HeaderText = "Created by"
        Me.DataGridViewTextBoxColumn87.Name = "DataGridViewTextBoxColumn87"
        '
        'DataGridViewTextBoxColumn88
        '
        Me.DataGridViewTextBoxColumn88.DataPropertyName = "idusers"
        Me.DataGridViewTextBoxColumn88.HeaderText = "idusers"
        Me.DataGridViewTextBoxColumn88.Name = "DataGridViewTextBoxColumn88"
        Me.DataGridViewTextBoxColumn88.Visible = False
        '
        'DataGridViewTextBoxColumn89
        '
        Me.DataGridViewTextBoxColumn89.DataPropertyName = "idbeneficiary"
        Me.DataGridViewTextBoxColumn89.HeaderText = "idbeneficiary"
        Me.DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        Me.DataGridViewTextBoxColumn89.Visible = False
        '
        'DataGridViewTextBoxColumn90
        '
        Me.DataGridViewTextBoxColumn90.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn90.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
        Me.DataGridViewTextBoxColumn90.Visible = False
        '
        'doc_num1
        '
        Me.doc_num1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num1.DataPropertyName = "doc_num"
        Me.doc_num1.HeaderText = "Reference"
        Me.doc_num1.Name = "doc_num1"
        Me.doc_num1.ReadOnly = True
        Me.doc_num1.Width = 80
        '
        'short_name
        '
        Me.short_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.short_name.DataPropertyName = "short_name"
        Me.short_name.HeaderText = "Loan Type"
        Me.short_name.Name = "short_name"
        Me.short_name.ReadOnly = True
        '
        'total_loan_amount
        '
        Me.total_loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.total_loan_amount.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle309.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle309.Format = "N2"
        DataGridViewCellStyle309.NullValue = Nothing
        Me.total_loan_amount.DefaultCellStyle = DataGridViewCellStyle309
        Me.total_loan_amount.HeaderText = "Total Loan"
        Me.total_loan_amount.Name = "total_loan_amount"
        Me.total_loan_amount.ReadOnly = True
        Me.total_loan_amount.Width = 80
        '
        'loan_amount
        '
        Me.loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.loan_amount.DataPropertyName = "loan_amount"
        DataGridViewCellStyle310.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle310.Format = "N2"
        Me.loan_amount.DefaultCellStyle = DataGridViewCellStyle310
        Me.loan_amount.HeaderText = "Principal Amount"
        Me.loan_amount.Name = "loan_amount"
        Me.loan_amount.ReadOnly = True
        Me.loan_amount.Width = 80
        '
        'date_granted
        '
        Me.date_granted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.date_granted.DataPropertyName = "date_granted"
        DataGridViewCellStyle311.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle311.Format = "MMM-dd-yyyy"
        DataGridViewCellStyle311.NullValue = Nothing
        Me.date_granted.DefaultCellStyle = DataGridViewCellStyle311
        Me.date_granted.HeaderText = "Granted"
        Me.date_granted.Name = "date_granted"
        Me.date_granted.ReadOnly = True
        Me.date_granted.Width = 5
        '
        'first_paydate
        '
        Me.first_paydate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.first_paydate.DataPropertyName = "first_paydate"
        DataGridViewCellStyle312.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle312.Format = "MMM-dd-yyyy"
        Me.first_paydate.DefaultCellStyle = DataGridViewCellStyle312
        Me.first_paydate.HeaderText = "First Payment"
        Me.first_paydate.Name = "first_paydate"
        Me.first_paydate.ReadOnly = True
        Me.first_paydate.Width = 5
        '
        'maturity
        '
        Me.maturity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.maturity.DataPropertyName = "maturity"
        DataGridViewCellStyle313.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle313.Format = "MMM-dd-yyyy"
        Me.maturity.DefaultCellStyle = DataGridViewCellStyle313
        Me.maturity.HeaderText = "Maturity"
        Me.maturity.Name = "maturity"
        Me.maturity.ReadOnly = True
        Me.maturity.Width = 5
        '
        'amortization
        '
        Me.amortization.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.amortization.DataPropertyName = "amortization"
        DataGridViewCellStyle314.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle314.Format = "N2"
        DataGridViewCellStyle314.NullValue = Nothing
        Me.amortization.DefaultCellStyle = DataGridViewCellStyle314
        Me.amortization.HeaderText = "Amort"
        Me.amortization.Name = "amortization"
        Me.amortization.ReadOnly = True
        Me.amortization.Width = 70
        '
        'terms
        '
        Me.terms.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.terms.DataPropertyName = "terms"
        DataGridViewCellStyle315.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle315.Format = "N2"
        DataGridViewCellStyle315.NullValue = Nothing
        Me.terms.DefaultCellStyle = DataGridViewCellStyle315
        Me.terms.HeaderText = "Terms"
        Me.terms.Name = "terms"
        Me.terms.ReadOnly = True
        Me.terms.Width = 50
        '
        'addon
        '
        Me.addon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.addon.DataPropertyName = "addon"
        Me.addon.HeaderText = "Add-On Interest"
        Me.addon.Name = "addon"
        Me.addon.ReadOnly = True
        Me.addon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.addon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.addon.Width = 50
        '
        'service_add_on
        '
        Me.service_add_on.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service_add_on.DataPropertyName = "service_add_on"
        Me.service_add_on.HeaderText = "Add-On Service"
        Me.service_add_on.Name = "service_add_on"
        Me.service_add_on.ReadOnly = True
        Me.service_add_on.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.service_add_on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.service_add_on.Width = 50
        '
        'diminishing
        '
        Me.diminishing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.diminishing.DataPropertyName = "diminishing"
        Me.diminishing.HeaderText = "Dim"
        Me.diminishing.Name = "diminishing"
        Me.diminishing.ReadOnly = True
        Me.diminishing.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.diminishing.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.diminishing.Width = 30
        '
        'service_amount
        '
        Me.service_amount.DataPropertyName = "service_amount"
        Me.service_amount.HeaderText = "service_amount"
        Me.service_amount.Name = "service_amount"
        Me.service_amount.ReadOnly = True
        Me.service_amount.Visible = False
        Me.service_amount.Width = 107
        '
        'service_rate
        '
        Me.service_rate.DataPropertyName = "service_rate"
        Me.service_rate.HeaderText = "service_rate"
        Me.service_rate.Name = "service_rate"
        Me.service_rate.ReadOnly = True
        Me.service_rate.Visible = False
        Me.service_rate.Width = 90
        '
        'idloan
        '
        Me.idloan.DataPropertyName = "idloan"
        Me.idloan.HeaderText = "idloan"
        Me.idloan.Name = "idloan"
        Me.idloan.ReadOnly = True
        Me.idloan.Visible = False
        Me.idloan.Width = 60
        '
        'idgl41
        '
        Me.idgl41.DataPropertyName = "idgl4"
        Me.idgl41.HeaderText = "idgl4"
        Me.idgl41.Name = "idgl41"
        Me.idgl41.ReadOnly = True
        Me.idgl41.Visible = False
        Me.idgl41.Width = 54
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        Me.idclient.Width = 65
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        Me.interest.HeaderText = "interest"
        Me.interest.Name = "interest"
        Me.interest.ReadOnly = True
        Me.interest.Visible = False
        Me.interest.Width = 66
        '
        'service_fee
        '
        Me.service_fee.DataPropertyName = "service_fee"
        Me.service_fee.HeaderText = "service_fee"
        Me.service_fee.Name = "service_fee"
        Me.service_fee.ReadOnly = True
        Me.service_fee.Visible = False
        Me.service_fee.Width = 87
        '
        'closed
        '
        Me.closed.DataPropertyName = "closed"
        Me.closed.HeaderText = "closed"
        Me.closed.Name = "closed"
        Me.closed.ReadOnly = True
        Me.closed.Visible = False
        Me.closed.Width = 63
        '
        'principal
        '
        Me.principal.DataPropertyName = "principal"
        Me.principal.HeaderText = "principal"
        Me.principal.Name = "principal"
        Me.principal.ReadOnly = True
        Me.principal.Visible = False
        Me.principal.Width = 71
        '
        'interest_rate
        '
        Me.interest_rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_rate.DataPropertyName = "interest_rate"
        DataGridViewCellStyle316.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle316.Format = "N2"
        Me.interest_rate.DefaultCellStyle = DataGridViewCellStyle316
        Me.interest_rate.HeaderText = "Interest Rate"
        Me.interest_rate.Name = "interest_rate"
        Me.interest_rate.ReadOnly = True
        Me.interest_rate.Width = 50
        '
        'interest_type
        '
        Me.interest_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_type.DataPropertyName = "interest_type"
        Me.interest_type.HeaderText = "Interest Type"
        Me.interest_type.Name = "interest_type"
        Me.interest_type.ReadOnly = True
        Me.interest_type.Width = 55
        '
        'frmClientVerification7
        '
        Me.AcceptButton = Me.ButtonSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1244, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmClientVerification7"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Account Verification 7"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageLoanCurrent.ResumeLayout(False)
        Me.TableLayoutPanelLoan.ResumeLayout(False)
        Me.TableLayoutPanelLoan.PerformLayout()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabPageLoanHistory.ResumeLayout(False)
        Me.TableLayoutPanelHistory.ResumeLayout(False)
        Me.TableLayoutPanelHistory.PerformLayout()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanelLoanHistory.ResumeLayout(False)
        Me.TableLayoutPanelLoanHistory.PerformLayout()
        Me.TabPageDebitAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDebitAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDebitAccounts.PerformLayout()
        CType(Me.DataGridViewDebitAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TabPageAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.PerformLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TableLayoutPanelGeneral.ResumeLayout(False)
        Me.TableLayoutPanelGeneral.PerformLayout()
        Me.TabPageAddress.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.PerformLayout()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePersonal.ResumeLayout(False)
        Me.TabPagePersonal.PerformLayout()
        Me.TableLayoutPanelPersonal.ResumeLayout(False)
        Me.TableLayoutPanelPersonal.PerformLayout()
        Me.TabPageBusiness.ResumeLayout(False)
        Me.TableLayoutPanelBusiness.ResumeLayout(False)
        Me.TableLayoutPanelBusiness.PerformLayout()
        Me.TabPageContactNumbers.ResumeLayout(False)
        Me.TableLayoutPanelContact.ResumeLayout(False)
        Me.TableLayoutPanelContact.PerformLayout()
        Me.TabPageOtherInfo.ResumeLayout(False)
        Me.TableLayoutPanelOther.ResumeLayout(False)
        Me.TableLayoutPanelOther.PerformLayout()
        Me.TableLayoutPanelPicture.ResumeLayout(False)
        Me.TableLayoutPanelPicture.PerformLayout()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
