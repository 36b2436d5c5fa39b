Option Strict Off
Option Explicit On


Imports System.Math

Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'Label50
        '
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_GeofenceNomeArea
        '
        Me.TXT_GeofenceNomeArea.Location = New System.Drawing.Point(80, 80)
        Me.TXT_GeofenceNomeArea.MaxLength = 10
        Me.TXT_GeofenceNomeArea.Name = "TXT_GeofenceNomeArea"
        Me.TXT_GeofenceNomeArea.Size = New System.Drawing.Size(80, 20)
        Me.TXT_GeofenceNomeArea.TabIndex = 30
        Me.TXT_GeofenceNomeArea.Text = "Area"
        '
        'BT_Modifica_GeoLon2
        '
        Me.BT_Modifica_GeoLon2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Modifica_GeoLon2.Location = New System.Drawing.Point(168, 176)
        Me.BT_Modifica_GeoLon2.Name = "BT_Modifica_GeoLon2"
        Me.BT_Modifica_GeoLon2.Size = New System.Drawing.Size(56, 20)
        Me.BT_Modifica_GeoLon2.TabIndex = 29
        Me.BT_Modifica_GeoLon2.Text = "Modifica"
        '
        'BT_Modifica_GeoLat2
        '
        Me.BT_Modifica_GeoLat2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Modifica_GeoLat2.Location = New System.Drawing.Point(168, 152)
        Me.BT_Modifica_GeoLat2.Name = "BT_Modifica_GeoLat2"
        Me.BT_Modifica_GeoLat2.Size = New System.Drawing.Size(56, 20)
        Me.BT_Modifica_GeoLat2.TabIndex = 28
        Me.BT_Modifica_GeoLat2.Text = "Modifica"
        '
        'BT_Modifica_GeoLon1
        '
        Me.BT_Modifica_GeoLon1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Modifica_GeoLon1.Location = New System.Drawing.Point(168, 128)
        Me.BT_Modifica_GeoLon1.Name = "BT_Modifica_GeoLon1"
        Me.BT_Modifica_GeoLon1.Size = New System.Drawing.Size(56, 20)
        Me.BT_Modifica_GeoLon1.TabIndex = 27
        Me.BT_Modifica_GeoLon1.Text = "Modifica"
        '
        'BT_Modifica_GeoLat1
        '
        Me.BT_Modifica_GeoLat1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Modifica_GeoLat1.Location = New System.Drawing.Point(168, 104)
        Me.BT_Modifica_GeoLat1.Name = "BT_Modifica_GeoLat1"
        Me.BT_Modifica_GeoLat1.Size = New System.Drawing.Size(56, 20)
        Me.BT_Modifica_GeoLat1.TabIndex = 26
        Me.BT_Modifica_GeoLat1.Text = "Modifica"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(8, 248)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 20)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "Cerca Punto sulla Mappa"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(8, 280)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(216, 104)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Premi il pulsante 'Cerca Punto sulla Mappa' quindi fai Click sulla Mappa per visua" & _
            "lizzare le coordinate del punto. Una volta individuato il punto corretto, inserir" & _
            "e le coordinate all'interno di 'Latitudine' e 'Longitudine'. Occorrono 2 punti p" & _
            "er attivare il Geofence."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CMB_GeofenceID
        '
        Me.CMB_GeofenceID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_GeofenceID.Items.AddRange(New Object() {"1", "2", "3"})
        Me.CMB_GeofenceID.Location = New System.Drawing.Point(80, 56)
        Me.CMB_GeofenceID.Name = "CMB_GeofenceID"
        Me.CMB_GeofenceID.Size = New System.Drawing.Size(48, 21)
        Me.CMB_GeofenceID.TabIndex = 23
        '
        'Label59
        '
        Me.Label59.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label59.Location = New System.Drawing.Point(8, 56)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(72, 20)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "ID Area:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label58.Location = New System.Drawing.Point(24, 200)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(200, 20)
        Me.Label58.TabIndex = 21
        Me.Label58.Text = "Allarme su Uscita area"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label57.Location = New System.Drawing.Point(24, 224)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(200, 20)
        Me.Label57.TabIndex = 20
        Me.Label57.Text = "Allarme su Ingresso area"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RD_GeofenceOUT
        '
        Me.RD_GeofenceOUT.Checked = True
        Me.RD_GeofenceOUT.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RD_GeofenceOUT.ForeColor = System.Drawing.Color.RoyalBlue
        Me.RD_GeofenceOUT.Location = New System.Drawing.Point(8, 200)
        Me.RD_GeofenceOUT.Name = "RD_GeofenceOUT"
        Me.RD_GeofenceOUT.Size = New System.Drawing.Size(16, 20)
        Me.RD_GeofenceOUT.TabIndex = 19
        Me.RD_GeofenceOUT.TabStop = True
        '
        'RD_GeofenceIN
        '
        Me.RD_GeofenceIN.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RD_GeofenceIN.ForeColor = System.Drawing.Color.RoyalBlue
        Me.RD_GeofenceIN.Location = New System.Drawing.Point(8, 224)
        Me.RD_GeofenceIN.Name = "RD_GeofenceIN"
        Me.RD_GeofenceIN.Size = New System.Drawing.Size(16, 20)
        Me.RD_GeofenceIN.TabIndex = 18
        '
        'TXT_GeofenceLONG2
        '
        Me.TXT_GeofenceLONG2.BackColor = System.Drawing.Color.White
        Me.TXT_GeofenceLONG2.Location = New System.Drawing.Point(80, 176)
        Me.TXT_GeofenceLONG2.MaxLength = 9
        Me.TXT_GeofenceLONG2.Name = "TXT_GeofenceLONG2"
        Me.TXT_GeofenceLONG2.ReadOnly = True
        Me.TXT_GeofenceLONG2.Size = New System.Drawing.Size(80, 20)
        Me.TXT_GeofenceLONG2.TabIndex = 15
        Me.TXT_GeofenceLONG2.Text = "+008.1000"
        '
        'TXT_GeofenceLAT2
        '
        Me.TXT_GeofenceLAT2.BackColor = System.Drawing.Color.White
        Me.TXT_GeofenceLAT2.Location = New System.Drawing.Point(80, 152)
        Me.TXT_GeofenceLAT2.MaxLength = 8
        Me.TXT_GeofenceLAT2.Name = "TXT_GeofenceLAT2"
        Me.TXT_GeofenceLAT2.ReadOnly = True
        Me.TXT_GeofenceLAT2.Size = New System.Drawing.Size(80, 20)
        Me.TXT_GeofenceLAT2.TabIndex = 14
        Me.TXT_GeofenceLAT2.Text = "+45.1000"
        '
        'Label54
        '
        Me.Label54.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label54.Location = New System.Drawing.Point(8, 152)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(72, 20)
        Me.Label54.TabIndex = 13
        Me.Label54.Text = "Latitudine 2:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label55.Location = New System.Drawing.Point(8, 176)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(80, 20)
        Me.Label55.TabIndex = 12
        Me.Label55.Text = "Longitudine 2:"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BT_GeofenceLATLONG
        '
        Me.BT_GeofenceLATLONG.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_GeofenceLATLONG.Location = New System.Drawing.Point(168, 248)
        Me.BT_GeofenceLATLONG.Name = "BT_GeofenceLATLONG"
        Me.BT_GeofenceLATLONG.Size = New System.Drawing.Size(56, 20)
        Me.BT_GeofenceLATLONG.TabIndex = 7
        Me.BT_GeofenceLATLONG.Text = "Imposta"
        '
        'TXT_GeofenceLONG1
        '
        Me.TXT_GeofenceLONG1.BackColor = System.Drawing.Color.White
        Me.TXT_GeofenceLONG1.Location = New System.Drawing.Point(80, 128)
        Me.TXT_GeofenceLONG1.MaxLength = 9
        Me.TXT_GeofenceLONG1.Name = "TXT_GeofenceLONG1"
        Me.TXT_GeofenceLONG1.ReadOnly = True
        Me.TXT_GeofenceLONG1.Size = New System.Drawing.Size(80, 20)
        Me.TXT_GeofenceLONG1.TabIndex = 6
        Me.TXT_GeofenceLONG1.Text = "+008.0000"
        '
        'TXT_GeofenceLAT1
        '
        Me.TXT_GeofenceLAT1.BackColor = System.Drawing.Color.White
        Me.TXT_GeofenceLAT1.Location = New System.Drawing.Point(80, 104)
        Me.TXT_GeofenceLAT1.MaxLength = 8
        Me.TXT_GeofenceLAT1.Name = "TXT_GeofenceLAT1"
        Me.TXT_GeofenceLAT1.ReadOnly = True
        Me.TXT_GeofenceLAT1.Size = New System.Drawing.Size(80, 20)
        Me.TXT_GeofenceLAT1.TabIndex = 5
        Me.TXT_GeofenceLAT1.Text = "+45.0000"
        '
        'BT_GeofenceON
        '
        Me.BT_GeofenceON.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_GeofenceON.Location = New System.Drawing.Point(168, 16)
        Me.BT_GeofenceON.Name = "BT_GeofenceON"
        Me.BT_GeofenceON.Size = New System.Drawing.Size(56, 20)
        Me.BT_GeofenceON.TabIndex = 4
        Me.BT_GeofenceON.Text = "Imposta"
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label49.Location = New System.Drawing.Point(8, 104)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(72, 20)
        Me.Label49.TabIndex = 3
        Me.Label49.Text = "Latitudine 1:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label48.Location = New System.Drawing.Point(8, 128)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(80, 20)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Longitudine 1:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMB_Geofence
        '
        Me.CMB_Geofence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Geofence.Items.AddRange(New Object() {"OFF", "ON"})
        Me.CMB_Geofence.Location = New System.Drawing.Point(80, 16)
        Me.CMB_Geofence.Name = "CMB_Geofence"
        Me.CMB_Geofence.Size = New System.Drawing.Size(80, 21)
        Me.CMB_Geofence.TabIndex = 1
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label47.Location = New System.Drawing.Point(8, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(72, 20)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Geofence:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_Info
        '
        Me.Tab_Info.Controls.Add(Me.BT_INFO_ImpostaPIN)
        Me.Tab_Info.Controls.Add(Me.TXT_INFO_PIN)
        Me.Tab_Info.Controls.Add(Me.LBL_Info_PIN)
        Me.Tab_Info.Controls.Add(Me.TXT_INFO_IMEI)
        Me.Tab_Info.Controls.Add(Me.Label63)
        Me.Tab_Info.Controls.Add(Me.BT_INFO_Imposta)
        Me.Tab_Info.Controls.Add(Me.TXT_INFO_Nome)
        Me.Tab_Info.Controls.Add(Me.Label62)
        Me.Tab_Info.Location = New System.Drawing.Point(4, 94)
        Me.Tab_Info.Name = "Tab_Info"
        Me.Tab_Info.Size = New System.Drawing.Size(232, 442)
        Me.Tab_Info.TabIndex = 11
        Me.Tab_Info.Text = "Info Localizzatore"
        '
        'BT_INFO_ImpostaPIN
        '
        Me.BT_INFO_ImpostaPIN.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_INFO_ImpostaPIN.Location = New System.Drawing.Point(168, 72)
        Me.BT_INFO_ImpostaPIN.Name = "BT_INFO_ImpostaPIN"
        Me.BT_INFO_ImpostaPIN.Size = New System.Drawing.Size(56, 20)
        Me.BT_INFO_ImpostaPIN.TabIndex = 7
        Me.BT_INFO_ImpostaPIN.Text = "Imposta"
        '
        'TXT_INFO_PIN
        '
        Me.TXT_INFO_PIN.Location = New System.Drawing.Point(80, 72)
        Me.TXT_INFO_PIN.MaxLength = 4
        Me.TXT_INFO_PIN.Name = "TXT_INFO_PIN"
        Me.TXT_INFO_PIN.Size = New System.Drawing.Size(80, 20)
        Me.TXT_INFO_PIN.TabIndex = 6
        Me.TXT_INFO_PIN.Text = ""
        '
        'LBL_Info_PIN
        '
        Me.LBL_Info_PIN.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LBL_Info_PIN.Location = New System.Drawing.Point(8, 72)
        Me.LBL_Info_PIN.Name = "LBL_Info_PIN"
        Me.LBL_Info_PIN.Size = New System.Drawing.Size(80, 20)
        Me.LBL_Info_PIN.TabIndex = 5
        Me.LBL_Info_PIN.Text = "Codice PIN:"
        Me.LBL_Info_PIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_INFO_IMEI
        '
        Me.TXT_INFO_IMEI.BackColor = System.Drawing.Color.White
        Me.TXT_INFO_IMEI.Location = New System.Drawing.Point(80, 8)
        Me.TXT_INFO_IMEI.MaxLength = 20
        Me.TXT_INFO_IMEI.Name = "TXT_INFO_IMEI"
        Me.TXT_INFO_IMEI.ReadOnly = True
        Me.TXT_INFO_IMEI.Size = New System.Drawing.Size(144, 20)
        Me.TXT_INFO_IMEI.TabIndex = 4
        Me.TXT_INFO_IMEI.Text = ""
        '
        'Label63
        '
        Me.Label63.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label63.Location = New System.Drawing.Point(8, 8)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(80, 20)
        Me.Label63.TabIndex = 3
        Me.Label63.Text = "IMEI:"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BT_INFO_Imposta
        '
        Me.BT_INFO_Imposta.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_INFO_Imposta.Location = New System.Drawing.Point(168, 40)
        Me.BT_INFO_Imposta.Name = "BT_INFO_Imposta"
        Me.BT_INFO_Imposta.Size = New System.Drawing.Size(56, 20)
        Me.BT_INFO_Imposta.TabIndex = 2
        Me.BT_INFO_Imposta.Text = "Imposta"
        '
        'TXT_INFO_Nome
        '
        Me.TXT_INFO_Nome.Location = New System.Drawing.Point(80, 40)
        Me.TXT_INFO_Nome.MaxLength = 17
        Me.TXT_INFO_Nome.Name = "TXT_INFO_Nome"
        Me.TXT_INFO_Nome.Size = New System.Drawing.Size(80, 20)
        Me.TXT_INFO_Nome.TabIndex = 1
        Me.TXT_INFO_Nome.Text = ""
        '
        'Label62
        '
        Me.Label62.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label62.Location = New System.Drawing.Point(8, 40)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(80, 20)
        Me.Label62.TabIndex = 0
        Me.Label62.Text = "Nome Localizzatore:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_MailURL
        '
        Me.Tab_MailURL.Controls.Add(Me.BT_MailLeggi)
        Me.Tab_MailURL.Controls.Add(Me.BT_MailMittente)
        Me.Tab_MailURL.Controls.Add(Me.TXT_MailMittente)
        Me.Tab_MailURL.Controls.Add(Me.Label30)
        Me.Tab_MailURL.Controls.Add(Me.BT_MailCancella)
        Me.Tab_MailURL.Controls.Add(Me.BT_URL)
        Me.Tab_MailURL.Controls.Add(Me.TXT_URLTCP)
        Me.Tab_MailURL.Controls.Add(Me.Label29)
        Me.Tab_MailURL.Controls.Add(Me.TXT_URL)
        Me.Tab_MailURL.Controls.Add(Me.Label28)
        Me.Tab_MailURL.Controls.Add(Me.Label27)
        Me.Tab_MailURL.Controls.Add(Me.GroupBox3)
        Me.Tab_MailURL.Controls.Add(Me.CMB_Mail)
        Me.Tab_MailURL.Controls.Add(Me.Label26)
        Me.Tab_MailURL.Controls.Add(Me.GroupBox2)
        Me.Tab_MailURL.Controls.Add(Me.Label25)
        Me.Tab_MailURL.Controls.Add(Me.Label24)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail8)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail2)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail3)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail4)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail5)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail6)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail7)
        Me.Tab_MailURL.Controls.Add(Me.BT_Mail1)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail5)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail6)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail7)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail8)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail4)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail3)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail2)
        Me.Tab_MailURL.Controls.Add(Me.TXT_Mail1)
        Me.Tab_MailURL.Controls.Add(Me.Label23)
        Me.Tab_MailURL.Controls.Add(Me.Label22)
        Me.Tab_MailURL.Controls.Add(Me.Label21)
        Me.Tab_MailURL.Controls.Add(Me.Label20)
        Me.Tab_MailURL.Controls.Add(Me.Label19)
        Me.Tab_MailURL.Controls.Add(Me.Label18)
        Me.Tab_MailURL.Controls.Add(Me.Label17)
        Me.Tab_MailURL.Controls.Add(Me.Label16)
        Me.Tab_MailURL.Location = New System.Drawing.Point(4, 94)
        Me.Tab_MailURL.Name = "Tab_MailURL"
        Me.Tab_MailURL.Size = New System.Drawing.Size(232, 442)
        Me.Tab_MailURL.TabIndex = 8
        Me.Tab_MailURL.Text = "Mail/URL"
        '
        'BT_MailLeggi
        '
        Me.BT_MailLeggi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_MailLeggi.Location = New System.Drawing.Point(168, 304)
        Me.BT_MailLeggi.Name = "BT_MailLeggi"
        Me.BT_MailLeggi.Size = New System.Drawing.Size(56, 20)
        Me.BT_MailLeggi.TabIndex = 41
        Me.BT_MailLeggi.Text = "Leggi"
        '
        'BT_MailMittente
        '
        Me.BT_MailMittente.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_MailMittente.Location = New System.Drawing.Point(168, 32)
        Me.BT_MailMittente.Name = "BT_MailMittente"
        Me.BT_MailMittente.Size = New System.Drawing.Size(56, 20)
        Me.BT_MailMittente.TabIndex = 40
        Me.BT_MailMittente.Text = "Imposta"
        '
        'TXT_MailMittente
        '
        Me.TXT_MailMittente.Location = New System.Drawing.Point(56, 32)
        Me.TXT_MailMittente.MaxLength = 90
        Me.TXT_MailMittente.Name = "TXT_MailMittente"
        Me.TXT_MailMittente.Size = New System.Drawing.Size(104, 20)
        Me.TXT_MailMittente.TabIndex = 39
        Me.TXT_MailMittente.Text = ""
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label30.Location = New System.Drawing.Point(8, 30)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 24)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "Mittente:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BT_MailCancella
        '
        Me.BT_MailCancella.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_MailCancella.Location = New System.Drawing.Point(168, 280)
        Me.BT_MailCancella.Name = "BT_MailCancella"
        Me.BT_MailCancella.Size = New System.Drawing.Size(56, 20)
        Me.BT_MailCancella.TabIndex = 37
        Me.BT_MailCancella.Text = "Cancella"
        '
        'BT_URL
        '
        Me.BT_URL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_URL.Location = New System.Drawing.Point(168, 412)
        Me.BT_URL.Name = "BT_URL"
        Me.BT_URL.Size = New System.Drawing.Size(56, 20)
        Me.BT_URL.TabIndex = 36
        Me.BT_URL.Text = "Imposta"
        '
        'TXT_URLTCP
        '
        Me.TXT_URLTCP.Location = New System.Drawing.Point(64, 363)
        Me.TXT_URLTCP.MaxLength = 5
        Me.TXT_URLTCP.Name = "TXT_URLTCP"
        Me.TXT_URLTCP.Size = New System.Drawing.Size(48, 20)
        Me.TXT_URLTCP.TabIndex = 35
        Me.TXT_URLTCP.Text = "80"
        Me.TXT_URLTCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(8, 363)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 20)
        Me.Label29.TabIndex = 34
        Me.Label29.Text = "Porta TCP:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_URL
        '
        Me.TXT_URL.Location = New System.Drawing.Point(64, 387)
        Me.TXT_URL.MaxLength = 93
        Me.TXT_URL.Name = "TXT_URL"
        Me.TXT_URL.Size = New System.Drawing.Size(160, 20)
        Me.TXT_URL.TabIndex = 33
        Me.TXT_URL.Text = ""
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label28.Location = New System.Drawing.Point(8, 387)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 20)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "URL:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label27.Location = New System.Drawing.Point(8, 339)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(216, 20)
        Me.Label27.TabIndex = 31
        Me.Label27.Text = "Impostazione URL"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(0, 331)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 7)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        '
        'CMB_Mail
        '
        Me.CMB_Mail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Mail.Items.AddRange(New Object() {"Mittente", "e-mail 1", "e-mail 2", "e-mail 3", "e-mail 4", "e-mail 5", "e-mail 6", "e-mail 7", "e-mail 8"})
        Me.CMB_Mail.Location = New System.Drawing.Point(64, 292)
        Me.CMB_Mail.Name = "CMB_Mail"
        Me.CMB_Mail.Size = New System.Drawing.Size(96, 21)
        Me.CMB_Mail.TabIndex = 29
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(8, 292)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 20)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "ID mail:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(-8, 248)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(248, 7)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(8, 256)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(216, 20)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "Indirizzi e-mail"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(8, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(216, 20)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "Memorizzazione indirizzi e-mail"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BT_Mail8
        '
        Me.BT_Mail8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail8.Location = New System.Drawing.Point(168, 224)
        Me.BT_Mail8.Name = "BT_Mail8"
        Me.BT_Mail8.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail8.TabIndex = 24
        Me.BT_Mail8.Text = "Imposta"
        '
        'BT_Mail2
        '
        Me.BT_Mail2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail2.Location = New System.Drawing.Point(168, 80)
        Me.BT_Mail2.Name = "BT_Mail2"
        Me.BT_Mail2.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail2.TabIndex = 23
        Me.BT_Mail2.Text = "Imposta"
        '
        'BT_Mail3
        '
        Me.BT_Mail3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail3.Location = New System.Drawing.Point(168, 104)
        Me.BT_Mail3.Name = "BT_Mail3"
        Me.BT_Mail3.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail3.TabIndex = 22
        Me.BT_Mail3.Text = "Imposta"
        '
        'BT_Mail4
        '
        Me.BT_Mail4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail4.Location = New System.Drawing.Point(168, 128)
        Me.BT_Mail4.Name = "BT_Mail4"
        Me.BT_Mail4.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail4.TabIndex = 21
        Me.BT_Mail4.Text = "Imposta"
        '
        'BT_Mail5
        '
        Me.BT_Mail5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail5.Location = New System.Drawing.Point(168, 152)
        Me.BT_Mail5.Name = "BT_Mail5"
        Me.BT_Mail5.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail5.TabIndex = 20
        Me.BT_Mail5.Text = "Imposta"
        '
        'BT_Mail6
        '
        Me.BT_Mail6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail6.Location = New System.Drawing.Point(168, 176)
        Me.BT_Mail6.Name = "BT_Mail6"
        Me.BT_Mail6.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail6.TabIndex = 19
        Me.BT_Mail6.Text = "Imposta"
        '
        'BT_Mail7
        '
        Me.BT_Mail7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail7.Location = New System.Drawing.Point(168, 200)
        Me.BT_Mail7.Name = "BT_Mail7"
        Me.BT_Mail7.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail7.TabIndex = 18
        Me.BT_Mail7.Text = "Imposta"
        '
        'BT_Mail1
        '
        Me.BT_Mail1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Mail1.Location = New System.Drawing.Point(168, 56)
        Me.BT_Mail1.Name = "BT_Mail1"
        Me.BT_Mail1.Size = New System.Drawing.Size(56, 20)
        Me.BT_Mail1.TabIndex = 17
        Me.BT_Mail1.Text = "Imposta"
        '
        'TXT_Mail5
        '
        Me.TXT_Mail5.Location = New System.Drawing.Point(56, 152)
        Me.TXT_Mail5.MaxLength = 90
        Me.TXT_Mail5.Name = "TXT_Mail5"
        Me.TXT_Mail5.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail5.TabIndex = 16
        Me.TXT_Mail5.Text = ""
        '
        'TXT_Mail6
        '
        Me.TXT_Mail6.Location = New System.Drawing.Point(56, 176)
        Me.TXT_Mail6.MaxLength = 90
        Me.TXT_Mail6.Name = "TXT_Mail6"
        Me.TXT_Mail6.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail6.TabIndex = 15
        Me.TXT_Mail6.Text = ""
        '
        'TXT_Mail7
        '
        Me.TXT_Mail7.Location = New System.Drawing.Point(56, 200)
        Me.TXT_Mail7.MaxLength = 90
        Me.TXT_Mail7.Name = "TXT_Mail7"
        Me.TXT_Mail7.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail7.TabIndex = 14
        Me.TXT_Mail7.Text = ""
        '
        'TXT_Mail8
        '
        Me.TXT_Mail8.Location = New System.Drawing.Point(56, 224)
        Me.TXT_Mail8.MaxLength = 90
        Me.TXT_Mail8.Name = "TXT_Mail8"
        Me.TXT_Mail8.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail8.TabIndex = 13
        Me.TXT_Mail8.Text = ""
        '
        'TXT_Mail4
        '
        Me.TXT_Mail4.Location = New System.Drawing.Point(56, 128)
        Me.TXT_Mail4.MaxLength = 90
        Me.TXT_Mail4.Name = "TXT_Mail4"
        Me.TXT_Mail4.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail4.TabIndex = 12
        Me.TXT_Mail4.Text = ""
        '
        'TXT_Mail3
        '
        Me.TXT_Mail3.Location = New System.Drawing.Point(56, 104)
        Me.TXT_Mail3.MaxLength = 90
        Me.TXT_Mail3.Name = "TXT_Mail3"
        Me.TXT_Mail3.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail3.TabIndex = 11
        Me.TXT_Mail3.Text = ""
        '
        'TXT_Mail2
        '
        Me.TXT_Mail2.Location = New System.Drawing.Point(56, 80)
        Me.TXT_Mail2.MaxLength = 90
        Me.TXT_Mail2.Name = "TXT_Mail2"
        Me.TXT_Mail2.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail2.TabIndex = 9
        Me.TXT_Mail2.Text = ""
        '
        'TXT_Mail1
        '
        Me.TXT_Mail1.Location = New System.Drawing.Point(56, 56)
        Me.TXT_Mail1.MaxLength = 90
        Me.TXT_Mail1.Name = "TXT_Mail1"
        Me.TXT_Mail1.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Mail1.TabIndex = 8
        Me.TXT_Mail1.Text = ""
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(8, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 20)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "e-mail 8:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label22.Location = New System.Drawing.Point(8, 200)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 20)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "e-mail 7:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(8, 176)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 20)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "e-mail 6:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label20.Location = New System.Drawing.Point(8, 152)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 20)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "e-mail 5:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label19.Location = New System.Drawing.Point(8, 128)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 20)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "e-mail 4:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(8, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 20)
        Me.Label18.TabIndex = 2
        Me.Label18.Tag = ""
        Me.Label18.Text = "e-mail 3:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label17.Location = New System.Drawing.Point(8, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 20)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "e-mail 2:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(8, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "e-mail 1:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_Autoreport
        '
        Me.Tab_Autoreport.Controls.Add(Me.TXT_AutoreportContinuo_DEC)
        Me.Tab_Autoreport.Controls.Add(Me.TXT_AutoreportMOV_DEC)
        Me.Tab_Autoreport.Controls.Add(Me.GroupBox9)
        Me.Tab_Autoreport.Controls.Add(Me.BT_AutoreportImpostaSAT)
        Me.Tab_Autoreport.Controls.Add(Me.CMB_Autoreport_SAT)
        Me.Tab_Autoreport.Controls.Add(Me.LBL_AutoreportImpostaSAT)
        Me.Tab_Autoreport.Controls.Add(Me.LBL_AutoreportCONT_hms)
        Me.Tab_Autoreport.Controls.Add(Me.TXT_AutoreportContinuo_SEC)
        Me.Tab_Autoreport.Controls.Add(Me.TXT_AutoreportContinuo_MIN)
        Me.Tab_Autoreport.Controls.Add(Me.LBL_AutoreportMOV_hms)
        Me.Tab_Autoreport.Controls.Add(Me.TXT_AutoreportMOV_SEC)
        Me.Tab_Autoreport.Controls.Add(Me.TXT_AutoreportMOV_MIN)
        Me.Tab_Autoreport.Controls.Add(Me.GroupBox1)
        Me.Tab_Autoreport.Controls.Add(Me.BT_AutoreportImpostaCONT)
        Me.Tab_Autoreport.Controls.Add(Me.BT_AutoreportImpostaMOV)
        Me.Tab_Autoreport.Controls.Add(Me.CMB_Autoreport_Continuo)
        Me.Tab_Autoreport.Controls.Add(Me.CMB_AutoreportMOV)
        Me.Tab_Autoreport.Controls.Add(Me.Label13)
        Me.Tab_Autoreport.Controls.Add(Me.Label12)
        Me.Tab_Autoreport.Controls.Add(Me.Label11)
        Me.Tab_Autoreport.Controls.Add(Me.Label10)
        Me.Tab_Autoreport.Location = New System.Drawing.Point(4, 94)
    End Sub

#End Region

End Class
