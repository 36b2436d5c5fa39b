Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form


#Region " Codice generato da Progettazione Windows Form "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        '
        'Tab_Autoreport
        '
        Tab_Autoreport.Name = "Tab_Autoreport"
        Tab_Autoreport.Size = New System.Drawing.Size(232, 442)
        Tab_Autoreport.TabIndex = 4
        Tab_Autoreport.Text = "Autoreport"
        '
        'TXT_AutoreportContinuo_DEC
        '
        TXT_AutoreportContinuo_DEC.Location = New System.Drawing.Point(144, 152)
        TXT_AutoreportContinuo_DEC.MaxLength = 2
        TXT_AutoreportContinuo_DEC.Name = "TXT_AutoreportContinuo_DEC"
        TXT_AutoreportContinuo_DEC.Size = New System.Drawing.Size(24, 20)
        TXT_AutoreportContinuo_DEC.TabIndex = 20
        TXT_AutoreportContinuo_DEC.Text = "00"
        TXT_AutoreportContinuo_DEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_AutoreportMOV_DEC
        '
        TXT_AutoreportMOV_DEC.Location = New System.Drawing.Point(144, 40)
        TXT_AutoreportMOV_DEC.MaxLength = 2
        TXT_AutoreportMOV_DEC.Name = "TXT_AutoreportMOV_DEC"
        TXT_AutoreportMOV_DEC.Size = New System.Drawing.Size(24, 20)
        TXT_AutoreportMOV_DEC.TabIndex = 19
        TXT_AutoreportMOV_DEC.Text = "00"
        TXT_AutoreportMOV_DEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox9
        '
        GroupBox9.Location = New System.Drawing.Point(0, 208)
        GroupBox9.Name = "GroupBox9"
        GroupBox9.Size = New System.Drawing.Size(256, 7)
        GroupBox9.TabIndex = 18
        GroupBox9.TabStop = False
        '
        'BT_AutoreportImpostaSAT
        '
        BT_AutoreportImpostaSAT.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_AutoreportImpostaSAT.Location = New System.Drawing.Point(168, 264)
        BT_AutoreportImpostaSAT.Name = "BT_AutoreportImpostaSAT"
        BT_AutoreportImpostaSAT.Size = New System.Drawing.Size(56, 20)
        BT_AutoreportImpostaSAT.TabIndex = 17
        BT_AutoreportImpostaSAT.Text = "Imposta"
        '
        'CMB_Autoreport_SAT
        '
        CMB_Autoreport_SAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CMB_Autoreport_SAT.Items.AddRange(New Object() {"3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13"})
        CMB_Autoreport_SAT.Location = New System.Drawing.Point(144, 232)
        CMB_Autoreport_SAT.Name = "CMB_Autoreport_SAT"
        CMB_Autoreport_SAT.Size = New System.Drawing.Size(72, 21)
        CMB_Autoreport_SAT.TabIndex = 16
        '
        'LBL_AutoreportImpostaSAT
        '
        LBL_AutoreportImpostaSAT.ForeColor = System.Drawing.Color.RoyalBlue
        LBL_AutoreportImpostaSAT.Location = New System.Drawing.Point(8, 228)
        LBL_AutoreportImpostaSAT.Name = "LBL_AutoreportImpostaSAT"
        LBL_AutoreportImpostaSAT.Size = New System.Drawing.Size(136, 32)
        LBL_AutoreportImpostaSAT.TabIndex = 15
        LBL_AutoreportImpostaSAT.Text = "Numero satelliti minimo per invio coordinata:"
        LBL_AutoreportImpostaSAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_AutoreportCONT_hms
        '
        LBL_AutoreportCONT_hms.Location = New System.Drawing.Point(168, 152)
        LBL_AutoreportCONT_hms.Name = "LBL_AutoreportCONT_hms"
        LBL_AutoreportCONT_hms.Size = New System.Drawing.Size(56, 20)
        LBL_AutoreportCONT_hms.TabIndex = 14
        LBL_AutoreportCONT_hms.Text = "hh/mm/ss"
        LBL_AutoreportCONT_hms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_AutoreportContinuo_SEC
        '
        TXT_AutoreportContinuo_SEC.Location = New System.Drawing.Point(120, 152)
        TXT_AutoreportContinuo_SEC.MaxLength = 2
        TXT_AutoreportContinuo_SEC.Name = "TXT_AutoreportContinuo_SEC"
        TXT_AutoreportContinuo_SEC.Size = New System.Drawing.Size(24, 20)
        TXT_AutoreportContinuo_SEC.TabIndex = 13
        TXT_AutoreportContinuo_SEC.Tag = ""
        TXT_AutoreportContinuo_SEC.Text = "20"
        TXT_AutoreportContinuo_SEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_AutoreportContinuo_MIN
        '
        TXT_AutoreportContinuo_MIN.Location = New System.Drawing.Point(96, 152)
        TXT_AutoreportContinuo_MIN.Name = "TXT_AutoreportContinuo_MIN"
        TXT_AutoreportContinuo_MIN.Size = New System.Drawing.Size(24, 20)
        TXT_AutoreportContinuo_MIN.TabIndex = 12
        TXT_AutoreportContinuo_MIN.Tag = ""
        TXT_AutoreportContinuo_MIN.Text = "00"
        TXT_AutoreportContinuo_MIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBL_AutoreportMOV_hms
        '
        LBL_AutoreportMOV_hms.Location = New System.Drawing.Point(168, 40)
        LBL_AutoreportMOV_hms.Name = "LBL_AutoreportMOV_hms"
        LBL_AutoreportMOV_hms.Size = New System.Drawing.Size(56, 20)
        LBL_AutoreportMOV_hms.TabIndex = 11
        LBL_AutoreportMOV_hms.Text = "hh/mm/ss"
        LBL_AutoreportMOV_hms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_AutoreportMOV_SEC
        '
        TXT_AutoreportMOV_SEC.Location = New System.Drawing.Point(120, 40)
        TXT_AutoreportMOV_SEC.MaxLength = 2
        TXT_AutoreportMOV_SEC.Name = "TXT_AutoreportMOV_SEC"
        TXT_AutoreportMOV_SEC.Size = New System.Drawing.Size(24, 20)
        TXT_AutoreportMOV_SEC.TabIndex = 10
        TXT_AutoreportMOV_SEC.Text = "05"
        TXT_AutoreportMOV_SEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_AutoreportMOV_MIN
        '
        TXT_AutoreportMOV_MIN.Location = New System.Drawing.Point(96, 40)
        TXT_AutoreportMOV_MIN.MaxLength = 2
        TXT_AutoreportMOV_MIN.Name = "TXT_AutoreportMOV_MIN"
        TXT_AutoreportMOV_MIN.Size = New System.Drawing.Size(24, 20)
        TXT_AutoreportMOV_MIN.TabIndex = 9
        TXT_AutoreportMOV_MIN.Text = "00"
        TXT_AutoreportMOV_MIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        GroupBox1.Location = New System.Drawing.Point(-16, 96)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(256, 7)
        GroupBox1.TabIndex = 8
        GroupBox1.TabStop = False
        '
        'BT_AutoreportImpostaCONT
        '
        BT_AutoreportImpostaCONT.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_AutoreportImpostaCONT.Location = New System.Drawing.Point(168, 184)
        BT_AutoreportImpostaCONT.Name = "BT_AutoreportImpostaCONT"
        BT_AutoreportImpostaCONT.Size = New System.Drawing.Size(56, 20)
        BT_AutoreportImpostaCONT.TabIndex = 7
        BT_AutoreportImpostaCONT.Text = "Imposta"
        '
        'BT_AutoreportImpostaMOV
        '
        BT_AutoreportImpostaMOV.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_AutoreportImpostaMOV.Location = New System.Drawing.Point(168, 72)
        BT_AutoreportImpostaMOV.Name = "BT_AutoreportImpostaMOV"
        BT_AutoreportImpostaMOV.Size = New System.Drawing.Size(56, 20)
        BT_AutoreportImpostaMOV.TabIndex = 6
        BT_AutoreportImpostaMOV.Text = "Imposta"
        '
        'CMB_Autoreport_Continuo
        '
        CMB_Autoreport_Continuo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CMB_Autoreport_Continuo.Items.AddRange(New Object() {"OFF", "ON"})
        CMB_Autoreport_Continuo.Location = New System.Drawing.Point(144, 120)
        CMB_Autoreport_Continuo.Name = "CMB_Autoreport_Continuo"
        CMB_Autoreport_Continuo.Size = New System.Drawing.Size(56, 21)
        CMB_Autoreport_Continuo.TabIndex = 5
        '
        'CMB_AutoreportMOV
        '
        CMB_AutoreportMOV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CMB_AutoreportMOV.Items.AddRange(New Object() {"OFF", "ON"})
        CMB_AutoreportMOV.Location = New System.Drawing.Point(144, 8)
        CMB_AutoreportMOV.Name = "CMB_AutoreportMOV"
        CMB_AutoreportMOV.Size = New System.Drawing.Size(56, 21)
        CMB_AutoreportMOV.TabIndex = 4
        '
        'Label13
        '
        Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Label13.Location = New System.Drawing.Point(8, 147)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(88, 32)
        Label13.TabIndex = 3
        Label13.Text = "Tempo report continuo:"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Label12.ForeColor = System.Drawing.Color.RoyalBlue
        Label12.Location = New System.Drawing.Point(8, 120)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(136, 24)
        Label12.TabIndex = 2
        Label12.Text = "Autoreport continuo:"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Label11.Location = New System.Drawing.Point(8, 35)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(88, 32)
        Label11.TabIndex = 1
        Label11.Text = "Tempo report movimento:"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Label10.ForeColor = System.Drawing.Color.RoyalBlue
        Label10.Location = New System.Drawing.Point(8, 8)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(136, 24)
        Label10.TabIndex = 0
        Label10.Text = "Autoreport su movimento:"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_Modalità
        '
        Tab_Modalità.Controls.Add(BT_DestinatariSquillo)
        Tab_Modalità.Controls.Add(BT_DestinatariAutoreport)
        Tab_Modalità.Controls.Add(BT_DestinatariGeofence)
        Tab_Modalità.Controls.Add(BT_DestinatariMOVFERM)
        Tab_Modalità.Controls.Add(CMB_DestinatariAutoreport)
        Tab_Modalità.Controls.Add(CMB_DestinatariGeofence)
        Tab_Modalità.Controls.Add(CMB_DestinatariSquilli)
        Tab_Modalità.Controls.Add(CMB_DestinatariMOVFERM)
        Tab_Modalità.Controls.Add(Label40)
        Tab_Modalità.Controls.Add(Label39)
        Tab_Modalità.Controls.Add(Label38)
        Tab_Modalità.Controls.Add(Label37)
        Tab_Modalità.Controls.Add(Label36)
        Tab_Modalità.Controls.Add(GroupBox5)
        Tab_Modalità.Controls.Add(BT_DestinatariMAIL)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL8)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL7)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL6)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL5)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL4)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL3)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL2)
        Tab_Modalità.Controls.Add(CHK_DestinatariMAIL1)
        Tab_Modalità.Controls.Add(Label35)
        Tab_Modalità.Controls.Add(GroupBox4)
        Tab_Modalità.Controls.Add(BT_DestinatariSMS)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS8)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS7)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS6)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS5)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS4)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS3)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS2)
        Tab_Modalità.Controls.Add(CHK_DestinatariSMS1)
        Tab_Modalità.Controls.Add(Label34)
        Tab_Modalità.Location = New System.Drawing.Point(4, 94)
        Tab_Modalità.Name = "Tab_Modalità"
        Tab_Modalità.Size = New System.Drawing.Size(232, 442)
        Tab_Modalità.TabIndex = 6
        Tab_Modalità.Text = "Destinatari Coordinate"
        '
        'BT_DestinatariSquillo
        '
        BT_DestinatariSquillo.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_DestinatariSquillo.Location = New System.Drawing.Point(168, 408)
        BT_DestinatariSquillo.Name = "BT_DestinatariSquillo"
        BT_DestinatariSquillo.Size = New System.Drawing.Size(56, 20)
        BT_DestinatariSquillo.TabIndex = 34
        BT_DestinatariSquillo.Text = "Imposta"
        '
        'BT_DestinatariAutoreport
        '
        BT_DestinatariAutoreport.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_DestinatariAutoreport.Location = New System.Drawing.Point(168, 360)
        BT_DestinatariAutoreport.Name = "BT_DestinatariAutoreport"
        BT_DestinatariAutoreport.Size = New System.Drawing.Size(56, 20)
        BT_DestinatariAutoreport.TabIndex = 33
        BT_DestinatariAutoreport.Text = "Imposta"
        '
        'BT_DestinatariGeofence
        '
        BT_DestinatariGeofence.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_DestinatariGeofence.Location = New System.Drawing.Point(168, 384)
        BT_DestinatariGeofence.Name = "BT_DestinatariGeofence"
        BT_DestinatariGeofence.Size = New System.Drawing.Size(56, 20)
        BT_DestinatariGeofence.TabIndex = 32
        BT_DestinatariGeofence.Text = "Imposta"
        '
        'BT_DestinatariMOVFERM
        '
        BT_DestinatariMOVFERM.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_DestinatariMOVFERM.Location = New System.Drawing.Point(168, 336)
        BT_DestinatariMOVFERM.Name = "BT_DestinatariMOVFERM"
        BT_DestinatariMOVFERM.Size = New System.Drawing.Size(56, 20)
        BT_DestinatariMOVFERM.TabIndex = 31
        BT_DestinatariMOVFERM.Text = "Imposta"
        '
        'CMB_DestinatariAutoreport
        '
        CMB_DestinatariAutoreport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CMB_DestinatariAutoreport.Items.AddRange(New Object() {"SMS", "MAIL", "URL", "SMS & MAIL", "SMS & URL ", "MAIL & URL ", "SMS & MAIL & URL"})
        CMB_DestinatariAutoreport.Location = New System.Drawing.Point(72, 360)
        CMB_DestinatariAutoreport.Name = "CMB_DestinatariAutoreport"
        CMB_DestinatariAutoreport.Size = New System.Drawing.Size(88, 21)
        CMB_DestinatariAutoreport.TabIndex = 30
        '
        'CMB_DestinatariGeofence
        '
        CMB_DestinatariGeofence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CMB_DestinatariGeofence.Items.AddRange(New Object() {"SMS", "MAIL", "URL", "SMS & MAIL", "SMS & URL ", "MAIL & URL ", "SMS & MAIL & URL"})
        CMB_DestinatariGeofence.Location = New System.Drawing.Point(72, 384)
        CMB_DestinatariGeofence.Name = "CMB_DestinatariGeofence"
        CMB_DestinatariGeofence.Size = New System.Drawing.Size(88, 21)
        CMB_DestinatariGeofence.TabIndex = 29
        '
        'CMB_DestinatariSquilli
        '
        CMB_DestinatariSquilli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CMB_DestinatariSquilli.Items.AddRange(New Object() {"SMS", "MAIL", "URL", "SMS & MAIL", "SMS & URL ", "MAIL & URL ", "SMS & MAIL & URL"})
        CMB_DestinatariSquilli.Location = New System.Drawing.Point(72, 408)
        CMB_DestinatariSquilli.Name = "CMB_DestinatariSquilli"
        CMB_DestinatariSquilli.Size = New System.Drawing.Size(88, 21)
        CMB_DestinatariSquilli.TabIndex = 28
        '
        'CMB_DestinatariMOVFERM
        '
        CMB_DestinatariMOVFERM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CMB_DestinatariMOVFERM.Items.AddRange(New Object() {"SMS", "MAIL", "URL", "SMS & MAIL", "SMS & URL ", "MAIL & URL ", "SMS & MAIL & URL"})
        CMB_DestinatariMOVFERM.Location = New System.Drawing.Point(72, 336)
        CMB_DestinatariMOVFERM.Name = "CMB_DestinatariMOVFERM"
        CMB_DestinatariMOVFERM.Size = New System.Drawing.Size(88, 21)
        CMB_DestinatariMOVFERM.TabIndex = 27
        '
        'Label40
        '
        Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.Color.RoyalBlue
        Label40.Location = New System.Drawing.Point(8, 360)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(80, 20)
        Label40.TabIndex = 26
        Label40.Text = "Autoreport:"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label39.ForeColor = System.Drawing.Color.RoyalBlue
        Label39.Location = New System.Drawing.Point(8, 384)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(80, 20)
        Label39.TabIndex = 25
        Label39.Text = "Allarme Geofence:"
        Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label38.ForeColor = System.Drawing.Color.RoyalBlue
        Label38.Location = New System.Drawing.Point(8, 408)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(80, 20)
        Label38.TabIndex = 24
        Label38.Text = "Su squillo:"
        Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Label37.Location = New System.Drawing.Point(8, 304)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(216, 24)
        Label37.TabIndex = 23
        Label37.Text = "Modalità invio coordinata:"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label36.ForeColor = System.Drawing.Color.RoyalBlue
        Label36.Location = New System.Drawing.Point(8, 336)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(80, 20)
        Label36.TabIndex = 22
        Label36.Text = "Movimento Fermata:"
        Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        GroupBox5.Location = New System.Drawing.Point(-16, 296)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(264, 7)
        GroupBox5.TabIndex = 21
        GroupBox5.TabStop = False
        '
        'BT_DestinatariMAIL
        '
        BT_DestinatariMAIL.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_DestinatariMAIL.Location = New System.Drawing.Point(168, 272)
        BT_DestinatariMAIL.Name = "BT_DestinatariMAIL"
        BT_DestinatariMAIL.Size = New System.Drawing.Size(56, 20)
        BT_DestinatariMAIL.TabIndex = 20
        BT_DestinatariMAIL.Text = "Imposta"
        '
        'CHK_DestinatariMAIL8
        '
        CHK_DestinatariMAIL8.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL8.Location = New System.Drawing.Point(144, 248)
        CHK_DestinatariMAIL8.Name = "CHK_DestinatariMAIL8"
        CHK_DestinatariMAIL8.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL8.TabIndex = 19
        CHK_DestinatariMAIL8.Text = "e-mail 8"
        '
        'CHK_DestinatariMAIL7
        '
        CHK_DestinatariMAIL7.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL7.Location = New System.Drawing.Point(144, 232)
        CHK_DestinatariMAIL7.Name = "CHK_DestinatariMAIL7"
        CHK_DestinatariMAIL7.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL7.TabIndex = 18
        CHK_DestinatariMAIL7.Text = "e-mail 7"
        '
        'CHK_DestinatariMAIL6
        '
        CHK_DestinatariMAIL6.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL6.Location = New System.Drawing.Point(144, 216)
        CHK_DestinatariMAIL6.Name = "CHK_DestinatariMAIL6"
        CHK_DestinatariMAIL6.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL6.TabIndex = 17
        CHK_DestinatariMAIL6.Text = "e-mail 6"
        '
        'CHK_DestinatariMAIL5
        '
        CHK_DestinatariMAIL5.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL5.Location = New System.Drawing.Point(144, 200)
        CHK_DestinatariMAIL5.Name = "CHK_DestinatariMAIL5"
        CHK_DestinatariMAIL5.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL5.TabIndex = 16
        CHK_DestinatariMAIL5.Text = "e-mail 5"
        '
        'CHK_DestinatariMAIL4
        '
        CHK_DestinatariMAIL4.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL4.Location = New System.Drawing.Point(16, 248)
        CHK_DestinatariMAIL4.Name = "CHK_DestinatariMAIL4"
        CHK_DestinatariMAIL4.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL4.TabIndex = 15
        CHK_DestinatariMAIL4.Text = "e-mail 4"
        '
        'CHK_DestinatariMAIL3
        '
        CHK_DestinatariMAIL3.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL3.Location = New System.Drawing.Point(16, 232)
        CHK_DestinatariMAIL3.Name = "CHK_DestinatariMAIL3"
        CHK_DestinatariMAIL3.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL3.TabIndex = 14
        CHK_DestinatariMAIL3.Text = "e-mail 3"
        '
        'CHK_DestinatariMAIL2
        '
        CHK_DestinatariMAIL2.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL2.Location = New System.Drawing.Point(16, 216)
        CHK_DestinatariMAIL2.Name = "CHK_DestinatariMAIL2"
        CHK_DestinatariMAIL2.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL2.TabIndex = 13
        CHK_DestinatariMAIL2.Text = "e-mail 2"
        '
        'CHK_DestinatariMAIL1
        '
        CHK_DestinatariMAIL1.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariMAIL1.Location = New System.Drawing.Point(16, 200)
        CHK_DestinatariMAIL1.Name = "CHK_DestinatariMAIL1"
        CHK_DestinatariMAIL1.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariMAIL1.TabIndex = 12
        CHK_DestinatariMAIL1.Text = "e-mail 1"
        '
        'Label35
        '
        Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label35.ForeColor = System.Drawing.Color.RoyalBlue
        Label35.Location = New System.Drawing.Point(8, 160)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(216, 32)
        Label35.TabIndex = 11
        Label35.Text = "Indirizzi e-mail abilitati alla ricezione delle coordinate:"
        Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        GroupBox4.Location = New System.Drawing.Point(-16, 152)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(264, 7)
        GroupBox4.TabIndex = 10
        GroupBox4.TabStop = False
        '
        'BT_DestinatariSMS
        '
        BT_DestinatariSMS.FlatStyle = System.Windows.Forms.FlatStyle.System
        BT_DestinatariSMS.Location = New System.Drawing.Point(168, 120)
        BT_DestinatariSMS.Name = "BT_DestinatariSMS"
        BT_DestinatariSMS.Size = New System.Drawing.Size(56, 20)
        BT_DestinatariSMS.TabIndex = 9
        BT_DestinatariSMS.Text = "Imposta"
        '
        'CHK_DestinatariSMS8
        '
        CHK_DestinatariSMS8.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS8.Location = New System.Drawing.Point(144, 96)
        CHK_DestinatariSMS8.Name = "CHK_DestinatariSMS8"
        CHK_DestinatariSMS8.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS8.TabIndex = 8
        CHK_DestinatariSMS8.Text = "Numero 8"
        '
        'CHK_DestinatariSMS7
        '
        CHK_DestinatariSMS7.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS7.Location = New System.Drawing.Point(144, 80)
        CHK_DestinatariSMS7.Name = "CHK_DestinatariSMS7"
        CHK_DestinatariSMS7.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS7.TabIndex = 7
        CHK_DestinatariSMS7.Text = "Numero 7"
        '
        'CHK_DestinatariSMS6
        '
        CHK_DestinatariSMS6.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS6.Location = New System.Drawing.Point(144, 64)
        CHK_DestinatariSMS6.Name = "CHK_DestinatariSMS6"
        CHK_DestinatariSMS6.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS6.TabIndex = 6
        CHK_DestinatariSMS6.Text = "Numero 6"
        '
        'CHK_DestinatariSMS5
        '
        CHK_DestinatariSMS5.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS5.Location = New System.Drawing.Point(144, 48)
        CHK_DestinatariSMS5.Name = "CHK_DestinatariSMS5"
        CHK_DestinatariSMS5.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS5.TabIndex = 5
        CHK_DestinatariSMS5.Text = "Numero 5"
        '
        'CHK_DestinatariSMS4
        '
        CHK_DestinatariSMS4.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS4.Location = New System.Drawing.Point(16, 96)
        CHK_DestinatariSMS4.Name = "CHK_DestinatariSMS4"
        CHK_DestinatariSMS4.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS4.TabIndex = 4
        CHK_DestinatariSMS4.Text = "Numero 4"
        '
        'CHK_DestinatariSMS3
        '
        CHK_DestinatariSMS3.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS3.Location = New System.Drawing.Point(16, 80)
        CHK_DestinatariSMS3.Name = "CHK_DestinatariSMS3"
        CHK_DestinatariSMS3.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS3.TabIndex = 3
        CHK_DestinatariSMS3.Text = "Numero 3"
        '
        'CHK_DestinatariSMS2
        '
        CHK_DestinatariSMS2.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS2.Location = New System.Drawing.Point(16, 64)
        CHK_DestinatariSMS2.Name = "CHK_DestinatariSMS2"
        CHK_DestinatariSMS2.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS2.TabIndex = 2
        CHK_DestinatariSMS2.Text = "Numero 2"
        '
        'CHK_DestinatariSMS1
        '
        CHK_DestinatariSMS1.FlatStyle = System.Windows.Forms.FlatStyle.System
        CHK_DestinatariSMS1.Location = New System.Drawing.Point(16, 48)
        CHK_DestinatariSMS1.Name = "CHK_DestinatariSMS1"
        CHK_DestinatariSMS1.Size = New System.Drawing.Size(80, 16)
        CHK_DestinatariSMS1.TabIndex = 1
        CHK_DestinatariSMS1.Text = "Numero 1"
        '
        'Label34
        '
        Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.ForeColor = System.Drawing.Color.RoyalBlue
        Label34.Location = New System.Drawing.Point(8, 8)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(216, 32)
        Label34.TabIndex = 0
        Label34.Text = "Numeri abilitati alla ricezione delle coordinate via SMS:"
        Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tab_LOG
        '
        Tab_LOG.Controls.Add(Label46)
        Tab_LOG.Controls.Add(Label45)
        Tab_LOG.Controls.Add(GroupBox6)
        Tab_LOG.Controls.Add(TXT_LogCON_SEC)
        Tab_LOG.Controls.Add(TXT_LogCON_MIN)
        Tab_LOG.Controls.Add(TXT_LogMOV_SEC)
        Tab_LOG.Controls.Add(TXT_LogMOV_MIN)
        Tab_LOG.Controls.Add(BT_LOGMovFrequenza)
        Tab_LOG.Controls.Add(Label44)
        Tab_LOG.Controls.Add(BT_LOGContinuoFrequenza)
        Tab_LOG.Controls.Add(Label43)
        Tab_LOG.Controls.Add(BT_LOGContinuoON)
        Tab_LOG.Controls.Add(CMB_LOGContinua)
        Tab_LOG.Controls.Add(Label42)
        Tab_LOG.Controls.Add(BT_LOGMovON)
        Tab_LOG.Controls.Add(CMB_LOGMov)
        Tab_LOG.Controls.Add(Label41)
        Tab_LOG.Location = New System.Drawing.Point(4, 94)
        Tab_LOG.Name = "Tab_LOG"
        Tab_LOG.Size = New System.Drawing.Size(232, 442)
        Tab_LOG.TabIndex = 5
        Tab_LOG.Text = "LOG"
        '
        'Label46
        '
        Label46.Location = New System.Drawing.Point(128, 40)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(40, 20)
        Label46.TabIndex = 17
        Label46.Text = "mm/ss"
        Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Label45.Location = New System.Drawing.Point(128, 120)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(40, 20)
        Label45.TabIndex = 16
        Label45.Text = "mm/ss"
        Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        GroupBox6.Location = New System.Drawing.Point(-8, 72)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Size = New System.Drawing.Size(256, 7)
        GroupBox6.TabIndex = 15
        GroupBox6.TabStop = False
        '
        'TXT_LogCON_SEC
        '
        TXT_LogCON_SEC.Location = New System.Drawing.Point(104, 120)
        TXT_LogCON_SEC.MaxLength = 2
        TXT_LogCON_SEC.Name = "TXT_LogCON_SEC"
        TXT_LogCON_SEC.Size = New System.Drawing.Size(24, 20)
        TXT_LogCON_SEC.TabIndex = 14
        TXT_LogCON_SEC.Text = "30"
        TXT_LogCON_SEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXT_LogCON_MIN
        '
        TXT_LogCON_MIN.Location = New System.Drawing.Point(80, 120)
        TXT_LogCON_MIN.MaxLength = 2
        TXT_LogCON_MIN.Name = "TXT_LogCON_MIN"
        TXT_LogCON_MIN.Size = New System.Drawing.Size(24, 20)
        TXT_LogCON_MIN.TabIndex = 13
        TXT_LogCON_MIN.Text = "00"
        TXT_LogCON_MIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    End Sub

#End Region

End Class
