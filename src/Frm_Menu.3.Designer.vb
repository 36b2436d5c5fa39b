Partial Class Frm_Menu
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Friend WithEvents BT_GPRSImposta_SMTP As System.Windows.Forms.Button
    Friend WithEvents TXT_GeofenceLONG1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_GeofenceLAT1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_GeofenceLONG2 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_GeofenceLAT2 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents BT_GeofenceLATLONG As System.Windows.Forms.Button
    Friend WithEvents RD_GeofenceIN As System.Windows.Forms.RadioButton
    Friend WithEvents RD_GeofenceOUT As System.Windows.Forms.RadioButton
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents CMB_GeofenceID As System.Windows.Forms.ComboBox
    Friend WithEvents Tab_Numeri As System.Windows.Forms.TabPage
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents CMB_Numeri_POS As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_Numeri_Numero As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents BT_Numeri As System.Windows.Forms.Button
    Friend WithEvents BT_5 As System.Windows.Forms.Button
    Friend WithEvents BT_4 As System.Windows.Forms.Button
    Friend WithEvents BT_3 As System.Windows.Forms.Button
    Friend WithEvents BT_2 As System.Windows.Forms.Button
    Friend WithEvents BT_1 As System.Windows.Forms.Button
    Friend WithEvents BT_6 As System.Windows.Forms.Button
    Friend WithEvents BT_7 As System.Windows.Forms.Button
    Friend WithEvents BT_8 As System.Windows.Forms.Button
    Friend WithEvents BT_9 As System.Windows.Forms.Button
    Friend WithEvents BT_p As System.Windows.Forms.Button
    Friend WithEvents BT_0 As System.Windows.Forms.Button
    Friend WithEvents BT_c As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents BT_MailLeggi As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer_Progressbar As System.Windows.Forms.Timer
    Friend WithEvents Tab_Info As System.Windows.Forms.TabPage
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TXT_INFO_Nome As System.Windows.Forms.TextBox
    Friend WithEvents BT_INFO_Imposta As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TXT_INFO_IMEI As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TXT_Numeri_Numero1 As System.Windows.Forms.TextBox
    Friend WithEvents TXT_Numeri_Numero2 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TXT_Numeri_Numero3 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TXT_Numeri_Numero4 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TXT_Numeri_Numero5 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TXT_Numeri_Numero6 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents TXT_Numeri_Numero7 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents TXT_Numeri_Numero8 As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Tool_Importa_InfoLOC As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tool_DownloadRimuovi As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusPanel_FIX As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Tool_COM_PC As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tool_COM As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_PercorsoEXP_GPRMC As System.Windows.Forms.MenuItem
#End Region

End Class
