Imports System.math
Imports System.IO.Ports


Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "


    'The Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_Menu))
        Me.TXT_LogMOV_SEC.Location = New System.Drawing.Point(104, 40)
        Me.TXT_LogMOV_SEC.MaxLength = 2
        Me.TXT_LogMOV_SEC.Name = "TXT_LogMOV_SEC"
        Me.TXT_LogMOV_SEC.Size = New System.Drawing.Size(24, 20)
        Me.TXT_LogMOV_SEC.TabIndex = 12
        Me.TXT_LogMOV_SEC.Text = "01"
        Me.TXT_LogMOV_SEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TXT_LogMOV_MIN.Location = New System.Drawing.Point(80, 40)
        Me.TXT_LogMOV_MIN.MaxLength = 2
        Me.TXT_LogMOV_MIN.Name = "TXT_LogMOV_MIN"
        Me.TXT_LogMOV_MIN.Size = New System.Drawing.Size(24, 20)
        Me.TXT_LogMOV_MIN.TabIndex = 11
        Me.TXT_LogMOV_MIN.Text = "00"
        Me.TXT_LogMOV_MIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.BT_LOGMovFrequenza.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_LOGMovFrequenza.Location = New System.Drawing.Point(168, 40)
        Me.BT_LOGMovFrequenza.Name = "BT_LOGMovFrequenza"
        Me.BT_LOGMovFrequenza.Size = New System.Drawing.Size(56, 20)
        Me.BT_LOGMovFrequenza.TabIndex = 10
        Me.BT_LOGMovFrequenza.Text = "Imposta"
        Me.Label44.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label44.Location = New System.Drawing.Point(8, 120)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(96, 24)
        Me.Label44.TabIndex = 9
        Me.Label44.Text = "Frequenza Continuo:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BT_LOGContinuoFrequenza.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_LOGContinuoFrequenza.Location = New System.Drawing.Point(168, 120)
        Me.BT_LOGContinuoFrequenza.Name = "BT_LOGContinuoFrequenza"
        Me.BT_LOGContinuoFrequenza.Size = New System.Drawing.Size(56, 20)
        Me.BT_LOGContinuoFrequenza.TabIndex = 8
        Me.BT_LOGContinuoFrequenza.Text = "Imposta"
        Me.Label43.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label43.Location = New System.Drawing.Point(8, 40)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(96, 24)
        Me.Label43.TabIndex = 6
        Me.Label43.Text = "Frequenza Movimento:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BT_LOGContinuoON.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_LOGContinuoON.Location = New System.Drawing.Point(168, 88)
        Me.BT_LOGContinuoON.Name = "BT_LOGContinuoON"
        Me.BT_LOGContinuoON.Size = New System.Drawing.Size(56, 20)
        Me.BT_LOGContinuoON.TabIndex = 5
        Me.BT_LOGContinuoON.Text = "Imposta"
        Me.CMB_LOGContinua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_LOGContinua.Items.AddRange(New Object() {"OFF", "ON"})
        Me.CMB_LOGContinua.Location = New System.Drawing.Point(96, 88)
        Me.CMB_LOGContinua.Name = "CMB_LOGContinua"
        Me.CMB_LOGContinua.Size = New System.Drawing.Size(64, 21)
        Me.CMB_LOGContinua.TabIndex = 4
        Me.Label42.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label42.Location = New System.Drawing.Point(8, 88)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 24)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Registrazione Continua:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BT_LOGMovON.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_LOGMovON.Location = New System.Drawing.Point(168, 8)
        Me.BT_LOGMovON.Name = "BT_LOGMovON"
        Me.BT_LOGMovON.Size = New System.Drawing.Size(56, 20)
        Me.BT_LOGMovON.TabIndex = 2
        Me.BT_LOGMovON.Text = "Imposta"
        Me.CMB_LOGMov.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMB_LOGMov.Items.AddRange(New Object() {"OFF", "ON"})
        Me.CMB_LOGMov.Location = New System.Drawing.Point(96, 8)
        Me.CMB_LOGMov.Name = "CMB_LOGMov"
        Me.CMB_LOGMov.Size = New System.Drawing.Size(64, 21)
        Me.CMB_LOGMov.TabIndex = 1
        Me.Label41.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label41.Location = New System.Drawing.Point(8, 8)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(96, 24)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Registrazione su Movimento:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(0, 587)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 54)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.TXT_LOG.Location = New System.Drawing.Point(245, 408)
        Me.TXT_LOG.Multiline = True
        Me.TXT_LOG.Name = "TXT_LOG"
        Me.TXT_LOG.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXT_LOG.Size = New System.Drawing.Size(760, 225)
        Me.TXT_LOG.TabIndex = 9
        Me.TXT_LOG.Text = ""
        Me.Timer_InvioSeriale.Interval = 50
        Me.Timer_Tentativi.Interval = 500
        Me.ProgressBar.Location = New System.Drawing.Point(-2, 644)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(1027, 13)
        Me.ProgressBar.TabIndex = 11
        Me.Timer_Progressbar.Interval = 300
        Me.Timer_Play.Interval = 1000
        Me.Timer_Timout.Interval = 5000
        Me.MSComm1.Enabled = True
        Me.MSComm1.Location = New System.Drawing.Point(168, 608)
        Me.MSComm1.Name = "MSComm1"
        Me.MSComm1.OcxState = CType(resources.GetObject("MSComm1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSComm1.Size = New System.Drawing.Size(38, 38)
        Me.MSComm1.TabIndex = 12
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 687)
        Me.Controls.Add(Me.MSComm1)
        Me.Controls.Add(Me.TXT_LOG)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.StatusBar2)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.WebBrowser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 740)
        Me.Menu = Me.MainMenu
        Me.Name = "Frm_Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElreZo Map"
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar_COM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar_PC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar_Nominativo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar_Versione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar_Ora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPanel_Latitudine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPanel_Longitudine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPanel_Velocità, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPanel_DataOra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPanel_NumSat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPanel_FIX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBar_PuntiMemoria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_Percorso.ResumeLayout(False)
        Me.Tab_GPRS.ResumeLayout(False)
        Me.Tab_GPS.ResumeLayout(False)
        Me.Tab_Numeri.ResumeLayout(False)
        Me.Tab_Formato.ResumeLayout(False)
        Me.Tab_Movimento.ResumeLayout(False)
        Me.Tab_Geofence.ResumeLayout(False)
        Me.Tab_Info.ResumeLayout(False)
        Me.Tab_MailURL.ResumeLayout(False)
        Me.Tab_Autoreport.ResumeLayout(False)
        Me.Tab_Modalità.ResumeLayout(False)
        Me.Tab_LOG.ResumeLayout(False)
        CType(Me.MSComm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
