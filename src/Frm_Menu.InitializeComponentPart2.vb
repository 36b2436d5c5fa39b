Option Strict Off
Option Explicit On


Partial Public Class Frm_Menu
	Inherits System.Windows.Forms.Form
	
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.TXT_GPRSPassword.Location = New System.Drawing.Point(80, 80)
        Me.TXT_GPRSPassword.MaxLength = 30
        Me.TXT_GPRSPassword.Name = "TXT_GPRSPassword"
        Me.TXT_GPRSPassword.Size = New System.Drawing.Size(144, 20)
        Me.TXT_GPRSPassword.TabIndex = 7
        Me.TXT_GPRSPassword.Text = ""
        '
        'TXT_GPRSUsername
        '
        Me.TXT_GPRSUsername.Location = New System.Drawing.Point(80, 56)
        Me.TXT_GPRSUsername.MaxLength = 30
        Me.TXT_GPRSUsername.Name = "TXT_GPRSUsername"
        Me.TXT_GPRSUsername.Size = New System.Drawing.Size(144, 20)
        Me.TXT_GPRSUsername.TabIndex = 6
        Me.TXT_GPRSUsername.Text = ""
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 20)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Gestore Mobile:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBL_GPRS
        '
        Me.LBL_GPRS.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LBL_GPRS.Location = New System.Drawing.Point(8, 168)
        Me.LBL_GPRS.Name = "LBL_GPRS"
        Me.LBL_GPRS.Size = New System.Drawing.Size(72, 20)
        Me.LBL_GPRS.TabIndex = 4
        Me.LBL_GPRS.Text = "SMTP:"
        Me.LBL_GPRS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Location = New System.Drawing.Point(8, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Password:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Username:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 20)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "APN:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_GPRSAPN
        '
        Me.TXT_GPRSAPN.Location = New System.Drawing.Point(80, 32)
        Me.TXT_GPRSAPN.MaxLength = 30
        Me.TXT_GPRSAPN.Name = "TXT_GPRSAPN"
        Me.TXT_GPRSAPN.Size = New System.Drawing.Size(144, 20)
        Me.TXT_GPRSAPN.TabIndex = 0
        Me.TXT_GPRSAPN.Text = ""
        '
        'Tab_GPS
        '
        Me.Tab_GPS.Controls.Add(Me.BT_GPSImposta)
        Me.Tab_GPS.Controls.Add(Me.CMB_GPS)
        Me.Tab_GPS.Controls.Add(Me.Label4)
        Me.Tab_GPS.Location = New System.Drawing.Point(4, 94)
        Me.Tab_GPS.Name = "Tab_GPS"
        Me.Tab_GPS.Size = New System.Drawing.Size(232, 442)
        Me.Tab_GPS.TabIndex = 3
        Me.Tab_GPS.Text = "GPS"
        '
        'BT_GPSImposta
        '
        Me.BT_GPSImposta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_GPSImposta.Location = New System.Drawing.Point(168, 16)
        Me.BT_GPSImposta.Name = "BT_GPSImposta"
        Me.BT_GPSImposta.Size = New System.Drawing.Size(56, 20)
        Me.BT_GPSImposta.TabIndex = 2
        Me.BT_GPSImposta.Text = "Imposta"
        '
        'CMB_GPS
        '
        Me.CMB_GPS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_GPS.Items.AddRange(New Object() {"OFF", "ON"})
        Me.CMB_GPS.Location = New System.Drawing.Point(104, 16)
        Me.CMB_GPS.Name = "CMB_GPS"
        Me.CMB_GPS.Size = New System.Drawing.Size(56, 21)
        Me.CMB_GPS.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Accensione GPS:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tab_Numeri
        '
        Me.Tab_Numeri.Controls.Add(Me.Label72)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero8)
        Me.Tab_Numeri.Controls.Add(Me.Label71)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero7)
        Me.Tab_Numeri.Controls.Add(Me.Label70)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero6)
        Me.Tab_Numeri.Controls.Add(Me.Label69)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero5)
        Me.Tab_Numeri.Controls.Add(Me.Label68)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero4)
        Me.Tab_Numeri.Controls.Add(Me.Label67)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero3)
        Me.Tab_Numeri.Controls.Add(Me.Label66)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero2)
        Me.Tab_Numeri.Controls.Add(Me.Label65)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero1)
        Me.Tab_Numeri.Controls.Add(Me.Label64)
        Me.Tab_Numeri.Controls.Add(Me.GroupBox7)
        Me.Tab_Numeri.Controls.Add(Me.Label61)
        Me.Tab_Numeri.Controls.Add(Me.BT_5)
        Me.Tab_Numeri.Controls.Add(Me.BT_4)
        Me.Tab_Numeri.Controls.Add(Me.BT_3)
        Me.Tab_Numeri.Controls.Add(Me.BT_2)
        Me.Tab_Numeri.Controls.Add(Me.BT_1)
        Me.Tab_Numeri.Controls.Add(Me.BT_6)
        Me.Tab_Numeri.Controls.Add(Me.BT_7)
        Me.Tab_Numeri.Controls.Add(Me.BT_8)
        Me.Tab_Numeri.Controls.Add(Me.BT_9)
        Me.Tab_Numeri.Controls.Add(Me.BT_p)
        Me.Tab_Numeri.Controls.Add(Me.BT_0)
        Me.Tab_Numeri.Controls.Add(Me.BT_c)
        Me.Tab_Numeri.Controls.Add(Me.BT_Numeri)
        Me.Tab_Numeri.Controls.Add(Me.Label60)
        Me.Tab_Numeri.Controls.Add(Me.TXT_Numeri_Numero)
        Me.Tab_Numeri.Controls.Add(Me.CMB_Numeri_POS)
        Me.Tab_Numeri.Controls.Add(Me.Label56)
        Me.Tab_Numeri.Location = New System.Drawing.Point(4, 94)
        Me.Tab_Numeri.Name = "Tab_Numeri"
        Me.Tab_Numeri.Size = New System.Drawing.Size(232, 442)
        Me.Tab_Numeri.TabIndex = 10
        Me.Tab_Numeri.Text = "Numeri di Telefono"
        '
        'Label72
        '
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label72.Location = New System.Drawing.Point(8, 208)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(216, 20)
        Me.Label72.TabIndex = 63
        Me.Label72.Text = "Numeri di telefono in memoria"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TXT_Numeri_Numero8
        '
        Me.TXT_Numeri_Numero8.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero8.Location = New System.Drawing.Point(80, 408)
        Me.TXT_Numeri_Numero8.Name = "TXT_Numeri_Numero8"
        Me.TXT_Numeri_Numero8.ReadOnly = True
        Me.TXT_Numeri_Numero8.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero8.TabIndex = 62
        Me.TXT_Numeri_Numero8.Text = ""
        '
        'Label71
        '
        Me.Label71.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label71.Location = New System.Drawing.Point(8, 408)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(72, 20)
        Me.Label71.TabIndex = 61
        Me.Label71.Text = "Numero 8:"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero7
        '
        Me.TXT_Numeri_Numero7.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero7.Location = New System.Drawing.Point(80, 384)
        Me.TXT_Numeri_Numero7.Name = "TXT_Numeri_Numero7"
        Me.TXT_Numeri_Numero7.ReadOnly = True
        Me.TXT_Numeri_Numero7.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero7.TabIndex = 60
        Me.TXT_Numeri_Numero7.Text = ""
        '
        'Label70
        '
        Me.Label70.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label70.Location = New System.Drawing.Point(8, 384)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(72, 20)
        Me.Label70.TabIndex = 59
        Me.Label70.Text = "Numero 7:"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero6
        '
        Me.TXT_Numeri_Numero6.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero6.Location = New System.Drawing.Point(80, 360)
        Me.TXT_Numeri_Numero6.Name = "TXT_Numeri_Numero6"
        Me.TXT_Numeri_Numero6.ReadOnly = True
        Me.TXT_Numeri_Numero6.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero6.TabIndex = 58
        Me.TXT_Numeri_Numero6.Text = ""
        '
        'Label69
        '
        Me.Label69.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label69.Location = New System.Drawing.Point(8, 360)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(72, 20)
        Me.Label69.TabIndex = 57
        Me.Label69.Text = "Numero 6:"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero5
        '
        Me.TXT_Numeri_Numero5.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero5.Location = New System.Drawing.Point(80, 336)
        Me.TXT_Numeri_Numero5.Name = "TXT_Numeri_Numero5"
        Me.TXT_Numeri_Numero5.ReadOnly = True
        Me.TXT_Numeri_Numero5.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero5.TabIndex = 56
        Me.TXT_Numeri_Numero5.Text = ""
        '
        'Label68
        '
        Me.Label68.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label68.Location = New System.Drawing.Point(8, 336)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(72, 20)
        Me.Label68.TabIndex = 55
        Me.Label68.Text = "Numero 5:"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero4
        '
        Me.TXT_Numeri_Numero4.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero4.Location = New System.Drawing.Point(80, 312)
        Me.TXT_Numeri_Numero4.Name = "TXT_Numeri_Numero4"
        Me.TXT_Numeri_Numero4.ReadOnly = True
        Me.TXT_Numeri_Numero4.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero4.TabIndex = 54
        Me.TXT_Numeri_Numero4.Text = ""
        '
        'Label67
        '
        Me.Label67.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label67.Location = New System.Drawing.Point(8, 312)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(72, 20)
        Me.Label67.TabIndex = 53
        Me.Label67.Text = "Numero 4:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero3
        '
        Me.TXT_Numeri_Numero3.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero3.Location = New System.Drawing.Point(80, 288)
        Me.TXT_Numeri_Numero3.Name = "TXT_Numeri_Numero3"
        Me.TXT_Numeri_Numero3.ReadOnly = True
        Me.TXT_Numeri_Numero3.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero3.TabIndex = 52
        Me.TXT_Numeri_Numero3.Text = ""
        '
        'Label66
        '
        Me.Label66.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label66.Location = New System.Drawing.Point(8, 288)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(72, 20)
        Me.Label66.TabIndex = 51
        Me.Label66.Text = "Numero 3:"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero2
        '
        Me.TXT_Numeri_Numero2.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero2.Location = New System.Drawing.Point(80, 264)
        Me.TXT_Numeri_Numero2.Name = "TXT_Numeri_Numero2"
        Me.TXT_Numeri_Numero2.ReadOnly = True
        Me.TXT_Numeri_Numero2.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero2.TabIndex = 50
        Me.TXT_Numeri_Numero2.Text = ""
        '
        'Label65
        '
        Me.Label65.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label65.Location = New System.Drawing.Point(8, 264)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(72, 20)
        Me.Label65.TabIndex = 49
        Me.Label65.Text = "Numero 2:"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero1
        '
        Me.TXT_Numeri_Numero1.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero1.Location = New System.Drawing.Point(80, 240)
        Me.TXT_Numeri_Numero1.Name = "TXT_Numeri_Numero1"
        Me.TXT_Numeri_Numero1.ReadOnly = True
        Me.TXT_Numeri_Numero1.Size = New System.Drawing.Size(144, 20)
        Me.TXT_Numeri_Numero1.TabIndex = 48
        Me.TXT_Numeri_Numero1.Text = ""
        '
        'Label64
        '
        Me.Label64.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label64.Location = New System.Drawing.Point(8, 240)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(72, 20)
        Me.Label64.TabIndex = 47
        Me.Label64.Text = "Numero 1:"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(-8, 200)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(256, 7)
        Me.GroupBox7.TabIndex = 46
        Me.GroupBox7.TabStop = False
        '
        'Label61
        '
        Me.Label61.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label61.Location = New System.Drawing.Point(8, 144)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(216, 48)
        Me.Label61.TabIndex = 45
        Me.Label61.Text = "Inserire il numero di telefono completo di prefisso internazionale, ad esempio ins" & _
        "erire +393331234567"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BT_5
        '
        Me.BT_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_5.Location = New System.Drawing.Point(32, 32)
        Me.BT_5.Name = "BT_5"
        Me.BT_5.Size = New System.Drawing.Size(24, 24)
        Me.BT_5.TabIndex = 39
        Me.BT_5.Text = "5"
        '
        'BT_4
        '
        Me.BT_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_4.Location = New System.Drawing.Point(8, 32)
        Me.BT_4.Name = "BT_4"
        Me.BT_4.Size = New System.Drawing.Size(24, 24)
        Me.BT_4.TabIndex = 37
        Me.BT_4.Text = "4"
        '
        'BT_3
        '
        Me.BT_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_3.Location = New System.Drawing.Point(56, 8)
        Me.BT_3.Name = "BT_3"
        Me.BT_3.Size = New System.Drawing.Size(24, 24)
        Me.BT_3.TabIndex = 35
        Me.BT_3.Text = "3"
        '
        'BT_2
        '
        Me.BT_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_2.Location = New System.Drawing.Point(32, 8)
        Me.BT_2.Name = "BT_2"
        Me.BT_2.Size = New System.Drawing.Size(24, 24)
        Me.BT_2.TabIndex = 34
        Me.BT_2.Text = "2"
        '
        'BT_1
        '
        Me.BT_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_1.Location = New System.Drawing.Point(8, 8)
        Me.BT_1.Name = "BT_1"
        Me.BT_1.Size = New System.Drawing.Size(24, 24)
        Me.BT_1.TabIndex = 33
        Me.BT_1.Text = "1"
        '
        'BT_6
        '
        Me.BT_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_6.Location = New System.Drawing.Point(56, 32)
        Me.BT_6.Name = "BT_6"
        Me.BT_6.Size = New System.Drawing.Size(24, 24)
        Me.BT_6.TabIndex = 36
        Me.BT_6.Text = "6"
        '
        'BT_7
        '
        Me.BT_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_7.Location = New System.Drawing.Point(8, 56)
        Me.BT_7.Name = "BT_7"
        Me.BT_7.Size = New System.Drawing.Size(24, 24)
        Me.BT_7.TabIndex = 38
        Me.BT_7.Text = "7"
        '
        'BT_8
        '
        Me.BT_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_8.Location = New System.Drawing.Point(32, 56)
        Me.BT_8.Name = "BT_8"
        Me.BT_8.Size = New System.Drawing.Size(24, 24)
        Me.BT_8.TabIndex = 40
        Me.BT_8.Text = "8"
        '
        'BT_9
        '
        Me.BT_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_9.Location = New System.Drawing.Point(56, 56)
        Me.BT_9.Name = "BT_9"
        Me.BT_9.Size = New System.Drawing.Size(24, 24)
        Me.BT_9.TabIndex = 41
        Me.BT_9.Text = "9"
        '
        'BT_p
        '
        Me.BT_p.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_p.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_p.Location = New System.Drawing.Point(8, 80)
        Me.BT_p.Name = "BT_p"
        Me.BT_p.Size = New System.Drawing.Size(24, 24)
        Me.BT_p.TabIndex = 42
        Me.BT_p.Text = "+"
        '
        'BT_0
        '
        Me.BT_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_0.Location = New System.Drawing.Point(32, 80)
        Me.BT_0.Name = "BT_0"
        Me.BT_0.Size = New System.Drawing.Size(24, 24)
        Me.BT_0.TabIndex = 43
        Me.BT_0.Text = "0"
        '
        'BT_c
        '
        Me.BT_c.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_c.Location = New System.Drawing.Point(56, 80)
        Me.BT_c.Name = "BT_c"
        Me.BT_c.Size = New System.Drawing.Size(24, 24)
        Me.BT_c.TabIndex = 44
        Me.BT_c.Text = "C"
        '
        'BT_Numeri
        '
        Me.BT_Numeri.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_Numeri.Location = New System.Drawing.Point(168, 112)
        Me.BT_Numeri.Name = "BT_Numeri"
        Me.BT_Numeri.Size = New System.Drawing.Size(56, 20)
        Me.BT_Numeri.TabIndex = 4
        Me.BT_Numeri.Text = "Imposta"
        '
        'Label60
        '
        Me.Label60.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label60.Location = New System.Drawing.Point(88, 56)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(128, 20)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "Numero:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Numeri_Numero
        '
        Me.TXT_Numeri_Numero.BackColor = System.Drawing.Color.White
        Me.TXT_Numeri_Numero.Location = New System.Drawing.Point(88, 80)
        Me.TXT_Numeri_Numero.MaxLength = 20
        Me.TXT_Numeri_Numero.Name = "TXT_Numeri_Numero"
        Me.TXT_Numeri_Numero.ReadOnly = True
        Me.TXT_Numeri_Numero.Size = New System.Drawing.Size(136, 20)
        Me.TXT_Numeri_Numero.TabIndex = 2
        Me.TXT_Numeri_Numero.Text = ""
        '
        'CMB_Numeri_POS
        '
        Me.CMB_Numeri_POS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_Numeri_POS.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.CMB_Numeri_POS.Location = New System.Drawing.Point(88, 32)
        Me.CMB_Numeri_POS.Name = "CMB_Numeri_POS"
        Me.CMB_Numeri_POS.Size = New System.Drawing.Size(56, 21)
        Me.CMB_Numeri_POS.TabIndex = 1
        '
        'Label56
        '
        Me.Label56.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label56.Location = New System.Drawing.Point(88, 8)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 20)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "Posizione:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tab_Formato
        '
        Me.Tab_Formato.Controls.Add(Me.BT_FormatoReverse)
        Me.Tab_Formato.Controls.Add(Me.CMB_FormatoReverse)
        Me.Tab_Formato.Controls.Add(Me.Label3)
        Me.Tab_Formato.Controls.Add(Me.LinkLabel1)
        Me.Tab_Formato.Controls.Add(Me.BT_FormatoMAIL)
        Me.Tab_Formato.Controls.Add(Me.BT_FormatoSMS)
        Me.Tab_Formato.Controls.Add(Me.CMB_FormatoMAIL)
        Me.Tab_Formato.Controls.Add(Me.CMB_FormatoSMS)
        Me.Tab_Formato.Controls.Add(Me.Label2)
        Me.Tab_Formato.Controls.Add(Me.Label1)
        Me.Tab_Formato.Location = New System.Drawing.Point(4, 94)
        Me.Tab_Formato.Name = "Tab_Formato"
        Me.Tab_Formato.Size = New System.Drawing.Size(232, 442)
        Me.Tab_Formato.TabIndex = 2
        Me.Tab_Formato.Text = "Formato Coordinate"
        '
        'BT_FormatoReverse
        '
        Me.BT_FormatoReverse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_FormatoReverse.Location = New System.Drawing.Point(168, 64)
        Me.BT_FormatoReverse.Name = "BT_FormatoReverse"
        Me.BT_FormatoReverse.Size = New System.Drawing.Size(56, 20)
        Me.BT_FormatoReverse.TabIndex = 12
        Me.BT_FormatoReverse.Text = "Imposta"
        '
        'CMB_FormatoReverse
        '
        Me.CMB_FormatoReverse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_FormatoReverse.Items.AddRange(New Object() {"OFF", "ON"})
        Me.CMB_FormatoReverse.Location = New System.Drawing.Point(96, 64)
        Me.CMB_FormatoReverse.Name = "CMB_FormatoReverse"
        Me.CMB_FormatoReverse.Size = New System.Drawing.Size(64, 21)
        Me.CMB_FormatoReverse.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Reverse Geocoding:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 104)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(216, 32)
        Me.LinkLabel1.TabIndex = 9
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Clicca qui per visionare un esempio dei vari formati"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BT_FormatoMAIL
        '
        Me.BT_FormatoMAIL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_FormatoMAIL.Location = New System.Drawing.Point(168, 40)
        Me.BT_FormatoMAIL.Name = "BT_FormatoMAIL"
        Me.BT_FormatoMAIL.Size = New System.Drawing.Size(56, 20)
        Me.BT_FormatoMAIL.TabIndex = 7
        Me.BT_FormatoMAIL.Text = "Imposta"
        '
        'BT_FormatoSMS
        '
        Me.BT_FormatoSMS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_FormatoSMS.Location = New System.Drawing.Point(168, 16)
        Me.BT_FormatoSMS.Name = "BT_FormatoSMS"
        Me.BT_FormatoSMS.Size = New System.Drawing.Size(56, 20)
        Me.BT_FormatoSMS.TabIndex = 6
        Me.BT_FormatoSMS.Text = "Imposta"
        '
        'CMB_FormatoMAIL
        '
        Me.CMB_FormatoMAIL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_FormatoMAIL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.CMB_FormatoMAIL.Location = New System.Drawing.Point(96, 40)
        Me.CMB_FormatoMAIL.Name = "CMB_FormatoMAIL"
        Me.CMB_FormatoMAIL.Size = New System.Drawing.Size(64, 21)
        Me.CMB_FormatoMAIL.TabIndex = 5
        '
        'CMB_FormatoSMS
        '
        Me.CMB_FormatoSMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_FormatoSMS.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7"})
        Me.CMB_FormatoSMS.Location = New System.Drawing.Point(96, 16)
        Me.CMB_FormatoSMS.Name = "CMB_FormatoSMS"
        Me.CMB_FormatoSMS.Size = New System.Drawing.Size(64, 21)
        Me.CMB_FormatoSMS.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Formato e-mail:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Formato SMS:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tab_Movimento
        '
        Me.Tab_Movimento.Controls.Add(Me.BT_SensAllarme)
        Me.Tab_Movimento.Controls.Add(Me.BT_SensFermata)
        Me.Tab_Movimento.Controls.Add(Me.BT_SensSensibilità)
        Me.Tab_Movimento.Controls.Add(Me.CMB_SensAllarme)
        Me.Tab_Movimento.Controls.Add(Me.CMB_SensFermata)
        Me.Tab_Movimento.Controls.Add(Me.CMB_SensSensibilità)
        Me.Tab_Movimento.Controls.Add(Me.Label33)
        Me.Tab_Movimento.Controls.Add(Me.Label32)
        Me.Tab_Movimento.Controls.Add(Me.Label31)
        Me.Tab_Movimento.Location = New System.Drawing.Point(4, 94)
        Me.Tab_Movimento.Name = "Tab_Movimento"
        Me.Tab_Movimento.Size = New System.Drawing.Size(232, 442)
        Me.Tab_Movimento.TabIndex = 7
        Me.Tab_Movimento.Text = "Sens. Mov."
        '
        'BT_SensAllarme
        '
        Me.BT_SensAllarme.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_SensAllarme.Location = New System.Drawing.Point(168, 40)
        Me.BT_SensAllarme.Name = "BT_SensAllarme"
        Me.BT_SensAllarme.Size = New System.Drawing.Size(56, 20)
        Me.BT_SensAllarme.TabIndex = 8
        Me.BT_SensAllarme.Text = "Imposta"
        '
        'BT_SensFermata
        '
        Me.BT_SensFermata.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_SensFermata.Location = New System.Drawing.Point(168, 80)
        Me.BT_SensFermata.Name = "BT_SensFermata"
        Me.BT_SensFermata.Size = New System.Drawing.Size(56, 20)
        Me.BT_SensFermata.TabIndex = 7
        Me.BT_SensFermata.Text = "Imposta"
        '
        'BT_SensSensibilità
        '
        Me.BT_SensSensibilità.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BT_SensSensibilità.Location = New System.Drawing.Point(168, 16)
        Me.BT_SensSensibilità.Name = "BT_SensSensibilità"
        Me.BT_SensSensibilità.Size = New System.Drawing.Size(56, 20)
        Me.BT_SensSensibilità.TabIndex = 6
        Me.BT_SensSensibilità.Text = "Imposta"
        '
        'CMB_SensAllarme
        '
        Me.CMB_SensAllarme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_SensAllarme.Items.AddRange(New Object() {"OFF", "ON"})
        Me.CMB_SensAllarme.Location = New System.Drawing.Point(112, 40)
        Me.CMB_SensAllarme.Name = "CMB_SensAllarme"
        Me.CMB_SensAllarme.Size = New System.Drawing.Size(48, 21)
        Me.CMB_SensAllarme.TabIndex = 5
        '
        'CMB_SensFermata
        '
        Me.CMB_SensFermata.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_SensFermata.Location = New System.Drawing.Point(112, 80)
        Me.CMB_SensFermata.Name = "CMB_SensFermata"
        Me.CMB_SensFermata.Size = New System.Drawing.Size(48, 21)
        Me.CMB_SensFermata.TabIndex = 4
        '
        'CMB_SensSensibilità
        '
        Me.CMB_SensSensibilità.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_SensSensibilità.Location = New System.Drawing.Point(112, 16)
        Me.CMB_SensSensibilità.Name = "CMB_SensSensibilità"
        Me.CMB_SensSensibilità.Size = New System.Drawing.Size(48, 21)
        Me.CMB_SensSensibilità.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label33.Location = New System.Drawing.Point(8, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 40)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Veicolo fermo dopo inattività sensore di minuti:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label32.Location = New System.Drawing.Point(8, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 24)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "Segnalazione Allarme movimento:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label31.Location = New System.Drawing.Point(8, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(112, 20)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Sensibilità sensore:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tab_Geofence
        '
        Me.Tab_Geofence.Controls.Add(Me.Label50)
        Me.Tab_Geofence.Controls.Add(Me.TXT_GeofenceNomeArea)
        Me.Tab_Geofence.Controls.Add(Me.BT_Modifica_GeoLon2)
        Me.Tab_Geofence.Controls.Add(Me.BT_Modifica_GeoLat2)
        Me.Tab_Geofence.Controls.Add(Me.BT_Modifica_GeoLon1)
        Me.Tab_Geofence.Controls.Add(Me.BT_Modifica_GeoLat1)
        Me.Tab_Geofence.Controls.Add(Me.Button1)
        Me.Tab_Geofence.Controls.Add(Me.Label8)
        Me.Tab_Geofence.Controls.Add(Me.CMB_GeofenceID)
        Me.Tab_Geofence.Controls.Add(Me.Label59)
        Me.Tab_Geofence.Controls.Add(Me.Label58)
        Me.Tab_Geofence.Controls.Add(Me.Label57)
        Me.Tab_Geofence.Controls.Add(Me.RD_GeofenceOUT)
        Me.Tab_Geofence.Controls.Add(Me.RD_GeofenceIN)
        Me.Tab_Geofence.Controls.Add(Me.TXT_GeofenceLONG2)
        Me.Tab_Geofence.Controls.Add(Me.TXT_GeofenceLAT2)
        Me.Tab_Geofence.Controls.Add(Me.Label54)
        Me.Tab_Geofence.Controls.Add(Me.Label55)
        Me.Tab_Geofence.Controls.Add(Me.BT_GeofenceLATLONG)
        Me.Tab_Geofence.Controls.Add(Me.TXT_GeofenceLONG1)
        Me.Tab_Geofence.Controls.Add(Me.TXT_GeofenceLAT1)
        Me.Tab_Geofence.Controls.Add(Me.BT_GeofenceON)
        Me.Tab_Geofence.Controls.Add(Me.Label49)
        Me.Tab_Geofence.Controls.Add(Me.Label48)
        Me.Tab_Geofence.Controls.Add(Me.CMB_Geofence)
        Me.Tab_Geofence.Controls.Add(Me.Label47)
        Me.Tab_Geofence.Location = New System.Drawing.Point(4, 94)
        Me.Tab_Geofence.Name = "Tab_Geofence"
        Me.Tab_Geofence.Size = New System.Drawing.Size(232, 442)
        Me.Tab_Geofence.TabIndex = 9
        Me.Tab_Geofence.Text = "Geofence"
        '
        'Label50
        '
        Me.Label50.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label50.Location = New System.Drawing.Point(8, 80)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(72, 20)
        Me.Label50.TabIndex = 31
        Me.Label50.Text = "Nome Area:"
    End Sub
	
End Class
