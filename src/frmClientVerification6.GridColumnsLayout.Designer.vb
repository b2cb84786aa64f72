Partial Class frmClientVerification6
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientVerification6))
        '
        'DataGridViewTextBoxColumn35
        '
        DataGridViewTextBoxColumn35.HeaderText = "Account"
        DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        '
        'DataGridViewTextBoxColumn36
        '
        DataGridViewTextBoxColumn36.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn36.DataPropertyName = "gl4_code"
        DataGridViewTextBoxColumn36.HeaderText = "Code"
        DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        DataGridViewTextBoxColumn36.Width = 70
        '
        'DataGridViewTextBoxColumn37
        '
        DataGridViewTextBoxColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn37.DataPropertyName = "idaccount_register"
        DataGridViewTextBoxColumn37.HeaderText = "idaccount_register"
        DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        DataGridViewTextBoxColumn37.Visible = False
        DataGridViewTextBoxColumn37.Width = 150
        '
        'DataGridViewTextBoxColumn38
        '
        DataGridViewTextBoxColumn38.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn38.DataPropertyName = "idgl4"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle1
        DataGridViewTextBoxColumn38.HeaderText = "idgl4"
        DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        DataGridViewTextBoxColumn38.Visible = False
        DataGridViewTextBoxColumn38.Width = 70
        '
        'DataGridViewTextBoxColumn39
        '
        DataGridViewTextBoxColumn39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn39.DataPropertyName = "doc_date"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn39.DefaultCellStyle = DataGridViewCellStyle2
        DataGridViewTextBoxColumn39.HeaderText = "Date"
        DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        DataGridViewTextBoxColumn39.Visible = False
        DataGridViewTextBoxColumn39.Width = 80
        '
        'DataGridViewTextBoxColumn40
        '
        DataGridViewTextBoxColumn40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn40.DataPropertyName = "doc_type"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle3
        DataGridViewTextBoxColumn40.HeaderText = "Ref"
        DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        DataGridViewTextBoxColumn40.Visible = False
        DataGridViewTextBoxColumn40.Width = 40
        '
        'DataGridViewTextBoxColumn41
        '
        DataGridViewTextBoxColumn41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn41.DataPropertyName = "doc_num"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn41.DefaultCellStyle = DataGridViewCellStyle4
        DataGridViewTextBoxColumn41.HeaderText = "Number"
        DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        DataGridViewTextBoxColumn41.Width = 80
        '
        'DataGridViewTextBoxColumn42
        '
        DataGridViewTextBoxColumn42.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn42.DataPropertyName = "debit"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        DataGridViewTextBoxColumn42.DefaultCellStyle = DataGridViewCellStyle5
        DataGridViewTextBoxColumn42.HeaderText = "Debit"
        DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        DataGridViewTextBoxColumn42.Width = 40
        '
        'DataGridViewTextBoxColumn43
        '
        DataGridViewTextBoxColumn43.DataPropertyName = "credit"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        DataGridViewTextBoxColumn43.DefaultCellStyle = DataGridViewCellStyle6
        DataGridViewTextBoxColumn43.HeaderText = "Credit"
        DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        DataGridViewTextBoxColumn43.Visible = False
        DataGridViewTextBoxColumn43.Width = 80
        '
        'DataGridViewTextBoxColumn44
        '
        DataGridViewTextBoxColumn44.DataPropertyName = "debit"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        DataGridViewTextBoxColumn44.DefaultCellStyle = DataGridViewCellStyle7
        DataGridViewTextBoxColumn44.HeaderText = "Balance"
        DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        DataGridViewTextBoxColumn44.Visible = False
        '
        'DataGridViewTextBoxColumn45
        '
        DataGridViewTextBoxColumn45.DataPropertyName = "check_in"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn45.DefaultCellStyle = DataGridViewCellStyle8
        DataGridViewTextBoxColumn45.HeaderText = "Chk"
        DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        DataGridViewTextBoxColumn45.Visible = False
        DataGridViewTextBoxColumn45.Width = 40
        '
        'DataGridViewTextBoxColumn46
        '
        DataGridViewTextBoxColumn46.DataPropertyName = "idtrandet"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle9
        DataGridViewTextBoxColumn46.HeaderText = "idtrandet"
        DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        DataGridViewTextBoxColumn46.Visible = False
        '
        'DataGridViewTextBoxColumn47
        '
        DataGridViewTextBoxColumn47.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn47.DataPropertyName = "name"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn47.DefaultCellStyle = DataGridViewCellStyle10
        DataGridViewTextBoxColumn47.HeaderText = "Name"
        DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        DataGridViewTextBoxColumn47.Visible = False
        '
        'DataGridViewTextBoxColumn48
        '
        DataGridViewTextBoxColumn48.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn48.DataPropertyName = "relation"
        DataGridViewTextBoxColumn48.HeaderText = "Relation"
        DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        DataGridViewTextBoxColumn48.Visible = False
        '
        'DataGridViewTextBoxColumn49
        '
        DataGridViewTextBoxColumn49.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn49.DataPropertyName = "date_entered"
        DataGridViewCellStyle11.Format = "d"
        DataGridViewTextBoxColumn49.DefaultCellStyle = DataGridViewCellStyle11
        DataGridViewTextBoxColumn49.HeaderText = "Date Entered"
        DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        DataGridViewTextBoxColumn49.Visible = False
        '
        'DataGridViewTextBoxColumn50
        '
        DataGridViewTextBoxColumn50.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn50.DataPropertyName = "user_name"
        DataGridViewTextBoxColumn50.HeaderText = "Created by"
        DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        DataGridViewTextBoxColumn50.Visible = False
        '
        'DataGridViewTextBoxColumn51
        '
        DataGridViewTextBoxColumn51.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn51.DataPropertyName = "idusers"
        DataGridViewCellStyle12.Format = "d"
        DataGridViewTextBoxColumn51.DefaultCellStyle = DataGridViewCellStyle12
        DataGridViewTextBoxColumn51.HeaderText = "idusers"
        DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        DataGridViewTextBoxColumn51.Visible = False
        '
        'DataGridViewTextBoxColumn52
        '
        DataGridViewTextBoxColumn52.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn52.DataPropertyName = "idbeneficiary"
        DataGridViewTextBoxColumn52.HeaderText = "idbeneficiary"
        DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        DataGridViewTextBoxColumn52.Visible = False
        '
        'DataGridViewTextBoxColumn53
        '
        DataGridViewTextBoxColumn53.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn53.DataPropertyName = "idclient"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewTextBoxColumn53.DefaultCellStyle = DataGridViewCellStyle13
        DataGridViewTextBoxColumn53.HeaderText = "idclient"
        DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        DataGridViewTextBoxColumn53.Visible = False
        DataGridViewTextBoxColumn53.Width = 50
        '
        'DataGridViewTextBoxColumn54
        '
        DataGridViewTextBoxColumn54.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn54.DataPropertyName = "idbeneficiary"
        DataGridViewTextBoxColumn54.HeaderText = "idbeneficiary"
        DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        DataGridViewTextBoxColumn54.Visible = False
        DataGridViewTextBoxColumn54.Width = 50
        '
        'DataGridViewTextBoxColumn55
        '
        DataGridViewTextBoxColumn55.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn55.DataPropertyName = "idclient"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewTextBoxColumn55.DefaultCellStyle = DataGridViewCellStyle14
        DataGridViewTextBoxColumn55.HeaderText = "idclient"
        DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        DataGridViewTextBoxColumn55.Visible = False
        DataGridViewTextBoxColumn55.Width = 30
        '
        'DataGridViewTextBoxColumn56
        '
        DataGridViewTextBoxColumn56.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn56.DataPropertyName = "doc_date"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "d"
        DataGridViewTextBoxColumn56.DefaultCellStyle = DataGridViewCellStyle15
        DataGridViewTextBoxColumn56.HeaderText = "Date"
        DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        DataGridViewTextBoxColumn56.Width = 70
        '
        'DataGridViewTextBoxColumn57
        '
        DataGridViewTextBoxColumn57.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn57.DataPropertyName = "doc_type"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewTextBoxColumn57.DefaultCellStyle = DataGridViewCellStyle16
        DataGridViewTextBoxColumn57.HeaderText = "Ref"
        DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        DataGridViewTextBoxColumn57.Width = 30
        '
        'DataGridViewTextBoxColumn58
        '
        DataGridViewTextBoxColumn58.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn58.DataPropertyName = "doc_num"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn58.DefaultCellStyle = DataGridViewCellStyle17
        DataGridViewTextBoxColumn58.HeaderText = "Number"
        DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        DataGridViewTextBoxColumn58.Width = 80
        '
        'DataGridViewTextBoxColumn59
        '
        DataGridViewTextBoxColumn59.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn59.DataPropertyName = "debit"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewTextBoxColumn59.DefaultCellStyle = DataGridViewCellStyle18
        DataGridViewTextBoxColumn59.HeaderText = "Debit"
        DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        DataGridViewTextBoxColumn59.Width = 80
        '
        'DataGridViewTextBoxColumn60
        '
        DataGridViewTextBoxColumn60.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn60.DataPropertyName = "credit"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewTextBoxColumn60.DefaultCellStyle = DataGridViewCellStyle19
        DataGridViewTextBoxColumn60.HeaderText = "Credit"
        DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        DataGridViewTextBoxColumn60.Width = 80
        '
        'DataGridViewTextBoxColumn61
        '
        DataGridViewTextBoxColumn61.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn61.DataPropertyName = "balance"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewTextBoxColumn61.DefaultCellStyle = DataGridViewCellStyle20
        DataGridViewTextBoxColumn61.HeaderText = "Principal"
        DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        DataGridViewTextBoxColumn61.Width = 90
        '
        'DataGridViewTextBoxColumn62
        '
        DataGridViewTextBoxColumn62.DataPropertyName = "principal"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle21
        DataGridViewTextBoxColumn62.HeaderText = "Principal"
        DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        DataGridViewTextBoxColumn62.Visible = False
        '
        'DataGridViewTextBoxColumn63
        '
        DataGridViewTextBoxColumn63.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn63.DataPropertyName = "interest"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle22
        DataGridViewTextBoxColumn63.HeaderText = "Interest"
        DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        DataGridViewTextBoxColumn63.Width = 70
        '
        'DataGridViewTextBoxColumn64
        '
        DataGridViewTextBoxColumn64.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn64.DataPropertyName = "service"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle23
        DataGridViewTextBoxColumn64.HeaderText = "Service"
        DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        DataGridViewTextBoxColumn64.Width = 70
        '
        'DataGridViewTextBoxColumn65
        '
        DataGridViewTextBoxColumn65.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn65.DataPropertyName = "fines"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewTextBoxColumn65.DefaultCellStyle = DataGridViewCellStyle24
        DataGridViewTextBoxColumn65.HeaderText = "Fines"
        DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        DataGridViewTextBoxColumn65.Width = 70
        '
        'DataGridViewTextBoxColumn66
        '
        DataGridViewTextBoxColumn66.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn66.DataPropertyName = "payment"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewTextBoxColumn66.DefaultCellStyle = DataGridViewCellStyle25
        DataGridViewTextBoxColumn66.HeaderText = "Payment"
        DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        DataGridViewTextBoxColumn66.Width = 80
        '
        'DataGridViewTextBoxColumn67
        '
        DataGridViewTextBoxColumn67.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn67.DataPropertyName = "check_in"
        DataGridViewTextBoxColumn67.HeaderText = "Chk"
        DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        DataGridViewTextBoxColumn67.Width = 30
        '
        'DataGridViewTextBoxColumn68
        '
        DataGridViewTextBoxColumn68.DataPropertyName = "idtran"
        DataGridViewTextBoxColumn68.HeaderText = "idtran"
        DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        DataGridViewTextBoxColumn68.Visible = False
        '
        'DataGridViewTextBoxColumn69
        '
        DataGridViewTextBoxColumn69.DataPropertyName = "idtrandet"
        DataGridViewTextBoxColumn69.HeaderText = "idtrandet"
        DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        DataGridViewTextBoxColumn69.Visible = False
        '
        'DataGridViewTextBoxColumn70
        '
        DataGridViewTextBoxColumn70.DataPropertyName = "idgl4"
        DataGridViewTextBoxColumn70.HeaderText = "idgl4"
        DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        DataGridViewTextBoxColumn70.Visible = False
        '
        'DataGridViewTextBoxColumn71
        '
        DataGridViewTextBoxColumn71.DataPropertyName = "doc_num"
        DataGridViewTextBoxColumn71.HeaderText = "Reference"
        DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        '
        'DataGridViewTextBoxColumn72
        '
        DataGridViewTextBoxColumn72.DataPropertyName = "short_name"
        DataGridViewTextBoxColumn72.HeaderText = "Account"
        DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        DataGridViewTextBoxColumn72.Width = 150
        '
        'DataGridViewTextBoxColumn73
        '
        DataGridViewTextBoxColumn73.DataPropertyName = "gl4_code"
        DataGridViewTextBoxColumn73.HeaderText = "Code"
        DataGridViewTextBoxColumn73.Name = "DataGridViewTextBoxColumn73"
        DataGridViewTextBoxColumn73.Width = 70
        '
        'DataGridViewTextBoxColumn74
        '
        DataGridViewTextBoxColumn74.DataPropertyName = "idaccount_register"
        DataGridViewTextBoxColumn74.HeaderText = "idaccount_register"
        DataGridViewTextBoxColumn74.Name = "DataGridViewTextBoxColumn74"
        DataGridViewTextBoxColumn74.Visible = False
        '
        'DataGridViewTextBoxColumn75
        '
        DataGridViewTextBoxColumn75.DataPropertyName = "idgl4"
        DataGridViewTextBoxColumn75.HeaderText = "idgl4"
        DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        DataGridViewTextBoxColumn75.Visible = False
        '
        'DataGridViewTextBoxColumn76
        '
        DataGridViewTextBoxColumn76.DataPropertyName = "doc_date"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn76.DefaultCellStyle = DataGridViewCellStyle26
        DataGridViewTextBoxColumn76.HeaderText = "Date"
        DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        DataGridViewTextBoxColumn76.Width = 80
        '
        'DataGridViewTextBoxColumn77
        '
        DataGridViewTextBoxColumn77.DataPropertyName = "doc_type"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn77.DefaultCellStyle = DataGridViewCellStyle27
        DataGridViewTextBoxColumn77.HeaderText = "Ref"
        DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        DataGridViewTextBoxColumn77.Width = 40
        '
        'DataGridViewTextBoxColumn78
        '
        DataGridViewTextBoxColumn78.DataPropertyName = "doc_num"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn78.DefaultCellStyle = DataGridViewCellStyle28
        DataGridViewTextBoxColumn78.HeaderText = "Number"
        DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        DataGridViewTextBoxColumn78.Width = 80
        '
        'DataGridViewTextBoxColumn79
        '
        DataGridViewTextBoxColumn79.DataPropertyName = "debit"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "n2"
        DataGridViewTextBoxColumn79.DefaultCellStyle = DataGridViewCellStyle29
        DataGridViewTextBoxColumn79.HeaderText = "Debit"
        DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        '
        'DataGridViewTextBoxColumn80
        '
        DataGridViewTextBoxColumn80.DataPropertyName = "credit"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "n2"
        DataGridViewTextBoxColumn80.DefaultCellStyle = DataGridViewCellStyle30
        DataGridViewTextBoxColumn80.HeaderText = "Credit"
        DataGridViewTextBoxColumn80.Name = "DataGridViewTextBoxColumn80"
        '
        'DataGridViewTextBoxColumn81
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "n2"
        DataGridViewTextBoxColumn81.DefaultCellStyle = DataGridViewCellStyle31
        DataGridViewTextBoxColumn81.HeaderText = "Balance"
        DataGridViewTextBoxColumn81.Name = "DataGridViewTextBoxColumn81"
        '
        'DataGridViewTextBoxColumn82
        '
        DataGridViewTextBoxColumn82.DataPropertyName = "check_in"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn82.DefaultCellStyle = DataGridViewCellStyle32
        DataGridViewTextBoxColumn82.HeaderText = "Chk"
        DataGridViewTextBoxColumn82.Name = "DataGridViewTextBoxColumn82"
        DataGridViewTextBoxColumn82.Width = 40
        '
        'DataGridViewTextBoxColumn83
        '
        DataGridViewTextBoxColumn83.DataPropertyName = "idtrandet"
        DataGridViewTextBoxColumn83.HeaderText = "idtrandet"
        DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        DataGridViewTextBoxColumn83.Visible = False
        '
        'DataGridViewTextBoxColumn84
        '
        DataGridViewTextBoxColumn84.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn84.DataPropertyName = "name"
        DataGridViewTextBoxColumn84.HeaderText = "Name"
        DataGridViewTextBoxColumn84.Name = "DataGridViewTextBoxColumn84"
        '
        'DataGridViewTextBoxColumn85
        '
        DataGridViewTextBoxColumn85.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn85.DataPropertyName = "relation"
        DataGridViewTextBoxColumn85.HeaderText = "Relation"
        DataGridViewTextBoxColumn85.Name = "DataGridViewTextBoxColumn85"
        '
        'DataGridViewTextBoxColumn86
        '
        DataGridViewTextBoxColumn86.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn86.DataPropertyName = "date_entered"
        DataGridViewCellStyle33.Format = "d"
        DataGridViewTextBoxColumn86.DefaultCellStyle = DataGridViewCellStyle33
        DataGridViewTextBoxColumn86.HeaderText = "Date Entered"
        DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        '
        'DataGridViewTextBoxColumn87
        '
        DataGridViewTextBoxColumn87.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn87.DataPropertyName = "user_name"
        DataGridViewTextBoxColumn87.HeaderText = "Created by"
        DataGridViewTextBoxColumn87.Name = "DataGridViewTextBoxColumn87"
        '
        'DataGridViewTextBoxColumn88
        '
        DataGridViewTextBoxColumn88.DataPropertyName = "idusers"
        DataGridViewTextBoxColumn88.HeaderText = "idusers"
        DataGridViewTextBoxColumn88.Name = "DataGridViewTextBoxColumn88"
        DataGridViewTextBoxColumn88.Visible = False
        '
        'DataGridViewTextBoxColumn89
        '
        DataGridViewTextBoxColumn89.DataPropertyName = "idbeneficiary"
        DataGridViewTextBoxColumn89.HeaderText = "idbeneficiary"
        DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        DataGridViewTextBoxColumn89.Visible = False
        '
        'DataGridViewTextBoxColumn90
        '
        DataGridViewTextBoxColumn90.DataPropertyName = "idclient"
        DataGridViewTextBoxColumn90.HeaderText = "idclient"
        DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
        DataGridViewTextBoxColumn90.Visible = False
        '
        'item_no
        '
        Me.item_no.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.item_no.DataPropertyName = "item_no"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N0"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.item_no.DefaultCellStyle = DataGridViewCellStyle34
        Me.item_no.HeaderText = "No."
        Me.item_no.Name = "item_no"
        Me.item_no.ReadOnly = True
        Me.item_no.Width = 30
        '
        'doc_date
        '
        Me.doc_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_date.DataPropertyName = "doc_date"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "d"
        DataGridViewCellStyle35.NullValue = Nothing
        Me.doc_date.DefaultCellStyle = DataGridViewCellStyle35
        Me.doc_date.HeaderText = "Date"
        Me.doc_date.Name = "doc_date"
        Me.doc_date.ReadOnly = True
        Me.doc_date.Width = 70
        '
        'doc_type_loan
        '
        Me.doc_type_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_type_loan.DataPropertyName = "doc_type"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.doc_type_loan.DefaultCellStyle = DataGridViewCellStyle36
        Me.doc_type_loan.HeaderText = "Ref"
        Me.doc_type_loan.Name = "doc_type_loan"
        Me.doc_type_loan.ReadOnly = True
        Me.doc_type_loan.Width = 30
        '
        'doc_num_loan
        '
        Me.doc_num_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num_loan.DataPropertyName = "doc_num"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num_loan.DefaultCellStyle = DataGridViewCellStyle37
        Me.doc_num_loan.HeaderText = "Number"
        Me.doc_num_loan.Name = "doc_num_loan"
        Me.doc_num_loan.ReadOnly = True
        Me.doc_num_loan.Width = 80
        '
        'debit_loan
        '
        Me.debit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.debit_loan.DataPropertyName = "debit"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.Format = "N2"
        DataGridViewCellStyle38.NullValue = Nothing
        Me.debit_loan.DefaultCellStyle = DataGridViewCellStyle38
        Me.debit_loan.HeaderText = "Debit"
        Me.debit_loan.Name = "debit_loan"
        Me.debit_loan.ReadOnly = True
        '
        'credit_loan
        '
        Me.credit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.credit_loan.DataPropertyName = "credit"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "N2"
        DataGridViewCellStyle39.NullValue = Nothing
        Me.credit_loan.DefaultCellStyle = DataGridViewCellStyle39
        Me.credit_loan.HeaderText = "Credit"
        Me.credit_loan.Name = "credit_loan"
        Me.credit_loan.ReadOnly = True
        '
        'balance_loan
        '
        Me.balance_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.balance_loan.DataPropertyName = "balance"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N2"
        DataGridViewCellStyle40.NullValue = Nothing
        Me.balance_loan.DefaultCellStyle = DataGridViewCellStyle40
        Me.balance_loan.HeaderText = "Principal"
        Me.balance_loan.Name = "balance_loan"
        Me.balance_loan.ReadOnly = True
        '
        'principal_loan
        '
        Me.principal_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.principal_loan.DataPropertyName = "principal"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "N2"
        DataGridViewCellStyle41.NullValue = Nothing
        Me.principal_loan.DefaultCellStyle = DataGridViewCellStyle41
        Me.principal_loan.HeaderText = "Principal2"
        Me.principal_loan.Name = "principal_loan"
        Me.principal_loan.ReadOnly = True
        Me.principal_loan.Visible = False
        Me.principal_loan.Width = 80
        '
        'interest_loan
        '
        Me.interest_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_loan.DataPropertyName = "interest"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "N2"
        DataGridViewCellStyle42.NullValue = Nothing
        Me.interest_loan.DefaultCellStyle = DataGridViewCellStyle42
        Me.interest_loan.HeaderText = "Interest"
        Me.interest_loan.Name = "interest_loan"
        Me.interest_loan.ReadOnly = True
        '
        'service
        '
        Me.service.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service.DataPropertyName = "service"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.Format = "N2"
        DataGridViewCellStyle43.NullValue = Nothing
        Me.service.DefaultCellStyle = DataGridViewCellStyle43
        Me.service.HeaderText = "Service"
        Me.service.Name = "service"
        Me.service.ReadOnly = True
        Me.service.Width = 80
        '
        'fines
        '
        Me.fines.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fines.DataPropertyName = "fines"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "N2"
        Me.fines.DefaultCellStyle = DataGridViewCellStyle44
        Me.fines.HeaderText = "Fines"
        Me.fines.Name = "fines"
        Me.fines.ReadOnly = True
        Me.fines.Width = 80
        '
        'payment
        '
        Me.payment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.payment.DataPropertyName = "payment"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = Nothing
        Me.payment.DefaultCellStyle = DataGridViewCellStyle45
        Me.payment.HeaderText = "Payment"
        Me.payment.Name = "payment"
        Me.payment.ReadOnly = True
        '
        'check_in_loan
        '
        Me.check_in_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.check_in_loan.DataPropertyName = "check_in"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.check_in_loan.DefaultCellStyle = DataGridViewCellStyle46
        Me.check_in_loan.HeaderText = "Chk"
        Me.check_in_loan.Name = "check_in_loan"
        Me.check_in_loan.ReadOnly = True
        Me.check_in_loan.Width = 30
        '
        'idtran
        '
        Me.idtran.DataPropertyName = "idtran"
        Me.idtran.HeaderText = "idtran"
        Me.idtran.Name = "idtran"
        Me.idtran.ReadOnly = True
        Me.idtran.Visible = False
        '
        'idtrandet_loan
        '
        Me.idtrandet_loan.DataPropertyName = "idtrandet"
        Me.idtrandet_loan.HeaderText = "idtrandet"
        Me.idtrandet_loan.Name = "idtrandet_loan"
        Me.idtrandet_loan.ReadOnly = True
        Me.idtrandet_loan.Visible = False
        '
        'idgl4_loan
        '
        Me.idgl4_loan.DataPropertyName = "idgl4"
        Me.idgl4_loan.HeaderText = "idgl4"
        Me.idgl4_loan.Name = "idgl4_loan"
        Me.idgl4_loan.ReadOnly = True
        Me.idgl4_loan.Visible = False
        '
        'frmClientVerification6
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
        Me.Name = "frmClientVerification6"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Account Verification 4"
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
