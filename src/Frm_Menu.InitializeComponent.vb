Imports System.Threading
Imports System.Drawing.Printing
Imports System.Web.HttpUtility
Imports System.IO
Imports System.Drawing.Image
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.IO.Path
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Text

Partial Public Class Frm_Menu
   Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container
      Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_Menu))
      Me.WebBrowser = New AxSHDocVw.AxWebBrowser
      Me.StatusBar1 = New System.Windows.Forms.StatusBar
      Me.StatusBar_COM = New System.Windows.Forms.StatusBarPanel
      Me.StatusBar_PC = New System.Windows.Forms.StatusBarPanel
      Me.StatusBar_Nominativo = New System.Windows.Forms.StatusBarPanel
      Me.StatusBar_Info = New System.Windows.Forms.StatusBarPanel
      Me.StatusBar_Versione = New System.Windows.Forms.StatusBarPanel
      Me.StatusBar_Ora = New System.Windows.Forms.StatusBarPanel
      Me.StatusBar2 = New System.Windows.Forms.StatusBar
      Me.StatusPanel_Latitudine = New System.Windows.Forms.StatusBarPanel
      Me.StatusPanel_Longitudine = New System.Windows.Forms.StatusBarPanel
      Me.StatusPanel_Velocità = New System.Windows.Forms.StatusBarPanel
      Me.StatusPanel_DataOra = New System.Windows.Forms.StatusBarPanel
      Me.StatusPanel_NumSat = New System.Windows.Forms.StatusBarPanel
      Me.StatusPanel_FIX = New System.Windows.Forms.StatusBarPanel
      Me.StatusBar_PuntiMemoria = New System.Windows.Forms.StatusBarPanel
      Me.Timer_DataOra = New System.Windows.Forms.Timer(Me.components)
      Me.MainMenu = New System.Windows.Forms.MainMenu
      Me.MenuItem1 = New System.Windows.Forms.MenuItem
      Me.Menu_File_Esci = New System.Windows.Forms.MenuItem
      Me.MenuItem6 = New System.Windows.Forms.MenuItem
      Me.MenuItem8 = New System.Windows.Forms.MenuItem
      Me.Menu_PercorsoEXP_GPRMC = New System.Windows.Forms.MenuItem
      Me.Menu_PercorsoEXP_SVM = New System.Windows.Forms.MenuItem
      Me.MenuItem9 = New System.Windows.Forms.MenuItem
      Me.Menu_PercorsoEXP_Impostazioni = New System.Windows.Forms.MenuItem
      Me.Menu_PercorsoIMP = New System.Windows.Forms.MenuItem
      Me.Menu_PercorsoIMP_SVM = New System.Windows.Forms.MenuItem
      Me.MenuItem10 = New System.Windows.Forms.MenuItem
      Me.Menu_PercorsoIMP_Impostazioni = New System.Windows.Forms.MenuItem
      Me.MenuItem2 = New System.Windows.Forms.MenuItem
      Me.Menu_RubricaModifica = New System.Windows.Forms.MenuItem
      Me.Menu_RubricaChiamare = New System.Windows.Forms.MenuItem
      Me.MenuItem5 = New System.Windows.Forms.MenuItem
      Me.Menu_Strumenti_Fuso = New System.Windows.Forms.MenuItem
      Me.MenuItem4 = New System.Windows.Forms.MenuItem
      Me.Menu_Strumenti_PortaSeriale = New System.Windows.Forms.MenuItem
      Me.MenuItem7 = New System.Windows.Forms.MenuItem
      Me.Menu_Strumenti_Impostazioni = New System.Windows.Forms.MenuItem
      Me.MenuItem3 = New System.Windows.Forms.MenuItem
      Me.Menu_Strumenti_Accesso = New System.Windows.Forms.MenuItem
      Me.Menu_Help = New System.Windows.Forms.MenuItem
      Me.Menu_Help_About = New System.Windows.Forms.MenuItem
      Me.ToolBar = New System.Windows.Forms.ToolBar
      Me.Tool_COM = New System.Windows.Forms.ToolBarButton
      Me.Tool_COM_PC = New System.Windows.Forms.ToolBarButton
      Me.Tool_Chiama = New System.Windows.Forms.ToolBarButton
      Me.Tool_RubricaChiamare = New System.Windows.Forms.ToolBarButton
      Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
      Me.Tool_DownloadQuanti = New System.Windows.Forms.ToolBarButton
      Me.Tool_Download = New System.Windows.Forms.ToolBarButton
      Me.Tool_DownloadRimuovi = New System.Windows.Forms.ToolBarButton
      Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
      Me.Tool_RealTime = New System.Windows.Forms.ToolBarButton
      Me.Tool_RealTime_Mappa = New System.Windows.Forms.ToolBarButton
      Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
      Me.Tool_URL = New System.Windows.Forms.ToolBarButton
      Me.Tool_MAIL = New System.Windows.Forms.ToolBarButton
      Me.Tool_SMS = New System.Windows.Forms.ToolBarButton
      Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
      Me.Tool_LeggiMEM = New System.Windows.Forms.ToolBarButton
      Me.Tool_Importa_InfoLOC = New System.Windows.Forms.ToolBarButton
      Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
      Me.Tool_Rubrica = New System.Windows.Forms.ToolBarButton
      Me.Tool_FusoOrario = New System.Windows.Forms.ToolBarButton
      Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
      Me.Tool_Strumenti = New System.Windows.Forms.ToolBarButton
      Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
      Me.Tool_Help = New System.Windows.Forms.ToolBarButton
      Me.Tool_Esci = New System.Windows.Forms.ToolBarButton
      Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
      Me.TabControl1 = New System.Windows.Forms.TabControl
      Me.Tab_Percorso = New System.Windows.Forms.TabPage
      Me.Button3 = New System.Windows.Forms.Button
      Me.Button2 = New System.Windows.Forms.Button
      Me.BT_Chiudi = New System.Windows.Forms.Button
      Me.BT_Sfoglia = New System.Windows.Forms.Button
      Me.TXT_Percorso = New System.Windows.Forms.TextBox
      Me.Label73 = New System.Windows.Forms.Label
      Me.GroupBox8 = New System.Windows.Forms.GroupBox
      Me.HScrollBar_Coordinata = New System.Windows.Forms.HScrollBar
      Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
      Me.LBL_Coordinate = New System.Windows.Forms.Label
      Me.BT_Pausa = New System.Windows.Forms.PictureBox
      Me.BT_Stop = New System.Windows.Forms.PictureBox
      Me.BT_Prev = New System.Windows.Forms.PictureBox
      Me.BT_Next = New System.Windows.Forms.PictureBox
      Me.BT_Play = New System.Windows.Forms.PictureBox
      Me.PictureBox6 = New System.Windows.Forms.PictureBox
      Me.LBL_Intervallo = New System.Windows.Forms.Label
      Me.Tab_GPRS = New System.Windows.Forms.TabPage
      Me.BT_GPRSImposta_SMTP = New System.Windows.Forms.Button
      Me.BT_GPRSImposta_PSW = New System.Windows.Forms.Button
      Me.BT_GPRSImposta_USER = New System.Windows.Forms.Button
      Me.BT_GPRSImposta_APN = New System.Windows.Forms.Button
      Me.CMB_GPRSGestore = New System.Windows.Forms.ComboBox
      Me.TXT_GPRSSMTP = New System.Windows.Forms.TextBox
      Me.TXT_GPRSPassword = New System.Windows.Forms.TextBox
      Me.TXT_GPRSUsername = New System.Windows.Forms.TextBox
      Me.Label9 = New System.Windows.Forms.Label
      Me.LBL_GPRS = New System.Windows.Forms.Label
      Me.Label7 = New System.Windows.Forms.Label
      Me.Label6 = New System.Windows.Forms.Label
      Me.Label5 = New System.Windows.Forms.Label
      Me.TXT_GPRSAPN = New System.Windows.Forms.TextBox
      Me.Tab_GPS = New System.Windows.Forms.TabPage
      Me.BT_GPSImposta = New System.Windows.Forms.Button
      Me.CMB_GPS = New System.Windows.Forms.ComboBox
      Me.Label4 = New System.Windows.Forms.Label
      Me.Tab_Numeri = New System.Windows.Forms.TabPage
      Me.Label72 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero8 = New System.Windows.Forms.TextBox
      Me.Label71 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero7 = New System.Windows.Forms.TextBox
      Me.Label70 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero6 = New System.Windows.Forms.TextBox
      Me.Label69 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero5 = New System.Windows.Forms.TextBox
      Me.Label68 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero4 = New System.Windows.Forms.TextBox
      Me.Label67 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero3 = New System.Windows.Forms.TextBox
      Me.Label66 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero2 = New System.Windows.Forms.TextBox
      Me.Label65 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero1 = New System.Windows.Forms.TextBox
      Me.Label64 = New System.Windows.Forms.Label
      Me.GroupBox7 = New System.Windows.Forms.GroupBox
      Me.Label61 = New System.Windows.Forms.Label
      Me.BT_5 = New System.Windows.Forms.Button
      Me.BT_4 = New System.Windows.Forms.Button
      Me.BT_3 = New System.Windows.Forms.Button
      Me.BT_2 = New System.Windows.Forms.Button
      Me.BT_1 = New System.Windows.Forms.Button
      Me.BT_6 = New System.Windows.Forms.Button
      Me.BT_7 = New System.Windows.Forms.Button
      Me.BT_8 = New System.Windows.Forms.Button
      Me.BT_9 = New System.Windows.Forms.Button
      Me.BT_p = New System.Windows.Forms.Button
      Me.BT_0 = New System.Windows.Forms.Button
      Me.BT_c = New System.Windows.Forms.Button
      Me.BT_Numeri = New System.Windows.Forms.Button
      Me.Label60 = New System.Windows.Forms.Label
      Me.TXT_Numeri_Numero = New System.Windows.Forms.TextBox
      Me.CMB_Numeri_POS = New System.Windows.Forms.ComboBox
      Me.Label56 = New System.Windows.Forms.Label
      Me.Tab_Formato = New System.Windows.Forms.TabPage
      Me.BT_FormatoReverse = New System.Windows.Forms.Button
      Me.CMB_FormatoReverse = New System.Windows.Forms.ComboBox
      Me.Label3 = New System.Windows.Forms.Label
      Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
      Me.BT_FormatoMAIL = New System.Windows.Forms.Button
      Me.BT_FormatoSMS = New System.Windows.Forms.Button
      Me.CMB_FormatoMAIL = New System.Windows.Forms.ComboBox
      Me.CMB_FormatoSMS = New System.Windows.Forms.ComboBox
      Me.Label2 = New System.Windows.Forms.Label
      Me.Label1 = New System.Windows.Forms.Label
      Me.Tab_Movimento = New System.Windows.Forms.TabPage
      Me.BT_SensAllarme = New System.Windows.Forms.Button
      Me.BT_SensFermata = New System.Windows.Forms.Button
      Me.BT_SensSensibilità = New System.Windows.Forms.Button
      Me.CMB_SensAllarme = New System.Windows.Forms.ComboBox
      Me.CMB_SensFermata = New System.Windows.Forms.ComboBox
      Me.CMB_SensSensibilità = New System.Windows.Forms.ComboBox
      Me.Label33 = New System.Windows.Forms.Label
      Me.Label32 = New System.Windows.Forms.Label
      Me.Label31 = New System.Windows.Forms.Label
      Me.Tab_Geofence = New System.Windows.Forms.TabPage
      Me.Label50 = New System.Windows.Forms.Label
      Me.TXT_GeofenceNomeArea = New System.Windows.Forms.TextBox
      Me.BT_Modifica_GeoLon2 = New System.Windows.Forms.Button
      Me.BT_Modifica_GeoLat2 = New System.Windows.Forms.Button
      Me.BT_Modifica_GeoLon1 = New System.Windows.Forms.Button
      Me.BT_Modifica_GeoLat1 = New System.Windows.Forms.Button
      Me.Button1 = New System.Windows.Forms.Button
      Me.Label8 = New System.Windows.Forms.Label
      Me.CMB_GeofenceID = New System.Windows.Forms.ComboBox
      Me.Label59 = New System.Windows.Forms.Label
      Me.Label58 = New System.Windows.Forms.Label
      Me.Label57 = New System.Windows.Forms.Label
      Me.RD_GeofenceOUT = New System.Windows.Forms.RadioButton
      Me.RD_GeofenceIN = New System.Windows.Forms.RadioButton
      Me.TXT_GeofenceLONG2 = New System.Windows.Forms.TextBox
      Me.TXT_GeofenceLAT2 = New System.Windows.Forms.TextBox
      Me.Label54 = New System.Windows.Forms.Label
      Me.Label55 = New System.Windows.Forms.Label
      Me.BT_GeofenceLATLONG = New System.Windows.Forms.Button
      Me.TXT_GeofenceLONG1 = New System.Windows.Forms.TextBox
      Me.TXT_GeofenceLAT1 = New System.Windows.Forms.TextBox
      Me.BT_GeofenceON = New System.Windows.Forms.Button
      Me.Label49 = New System.Windows.Forms.Label
      Me.Label48 = New System.Windows.Forms.Label
      Me.CMB_Geofence = New System.Windows.Forms.ComboBox
      Me.Label47 = New System.Windows.Forms.Label
      Me.Tab_Info = New System.Windows.Forms.TabPage
      Me.BT_INFO_ImpostaPIN = New System.Windows.Forms.Button
      Me.TXT_INFO_PIN = New System.Windows.Forms.TextBox
      Me.LBL_Info_PIN = New System.Windows.Forms.Label
      Me.TXT_INFO_IMEI = New System.Windows.Forms.TextBox
      Me.Label63 = New System.Windows.Forms.Label
      Me.BT_INFO_Imposta = New System.Windows.Forms.Button
      Me.TXT_INFO_Nome = New System.Windows.Forms.TextBox
      Me.Label62 = New System.Windows.Forms.Label
      Me.Tab_MailURL = New System.Windows.Forms.TabPage
      Me.BT_MailLeggi = New System.Windows.Forms.Button
      Me.BT_MailMittente = New System.Windows.Forms.Button
      Me.TXT_MailMittente = New System.Windows.Forms.TextBox
      Me.Label30 = New System.Windows.Forms.Label
      Me.BT_MailCancella = New System.Windows.Forms.Button
      Me.BT_URL = New System.Windows.Forms.Button
      Me.TXT_URLTCP = New System.Windows.Forms.TextBox
      Me.Label29 = New System.Windows.Forms.Label
      Me.TXT_URL = New System.Windows.Forms.TextBox
      Me.Label28 = New System.Windows.Forms.Label
      Me.Label27 = New System.Windows.Forms.Label
      Me.GroupBox3 = New System.Windows.Forms.GroupBox
      Me.CMB_Mail = New System.Windows.Forms.ComboBox
      Me.Label26 = New System.Windows.Forms.Label
      Me.GroupBox2 = New System.Windows.Forms.GroupBox
      Me.Label25 = New System.Windows.Forms.Label
      Me.Label24 = New System.Windows.Forms.Label
      Me.BT_Mail8 = New System.Windows.Forms.Button
      Me.BT_Mail2 = New System.Windows.Forms.Button
      Me.BT_Mail3 = New System.Windows.Forms.Button
      Me.BT_Mail4 = New System.Windows.Forms.Button
      Me.BT_Mail5 = New System.Windows.Forms.Button
      Me.BT_Mail6 = New System.Windows.Forms.Button
      Me.BT_Mail7 = New System.Windows.Forms.Button
      Me.BT_Mail1 = New System.Windows.Forms.Button
      Me.TXT_Mail5 = New System.Windows.Forms.TextBox
      Me.TXT_Mail6 = New System.Windows.Forms.TextBox
      Me.TXT_Mail7 = New System.Windows.Forms.TextBox
      Me.TXT_Mail8 = New System.Windows.Forms.TextBox
      Me.TXT_Mail4 = New System.Windows.Forms.TextBox
      Me.TXT_Mail3 = New System.Windows.Forms.TextBox
      Me.TXT_Mail2 = New System.Windows.Forms.TextBox
      Me.TXT_Mail1 = New System.Windows.Forms.TextBox
      Me.Label23 = New System.Windows.Forms.Label
      Me.Label22 = New System.Windows.Forms.Label
      Me.Label21 = New System.Windows.Forms.Label
      Me.Label20 = New System.Windows.Forms.Label
      Me.Label19 = New System.Windows.Forms.Label
      Me.Label18 = New System.Windows.Forms.Label
      Me.Label17 = New System.Windows.Forms.Label
      Me.Label16 = New System.Windows.Forms.Label
      Me.Tab_Autoreport = New System.Windows.Forms.TabPage
      Me.TXT_AutoreportContinuo_DEC = New System.Windows.Forms.TextBox
      Me.TXT_AutoreportMOV_DEC = New System.Windows.Forms.TextBox
      Me.GroupBox9 = New System.Windows.Forms.GroupBox
      Me.BT_AutoreportImpostaSAT = New System.Windows.Forms.Button
      Me.CMB_Autoreport_SAT = New System.Windows.Forms.ComboBox
      Me.LBL_AutoreportImpostaSAT = New System.Windows.Forms.Label
      Me.LBL_AutoreportCONT_hms = New System.Windows.Forms.Label
      Me.TXT_AutoreportContinuo_SEC = New System.Windows.Forms.TextBox
      Me.TXT_AutoreportContinuo_MIN = New System.Windows.Forms.TextBox
      Me.LBL_AutoreportMOV_hms = New System.Windows.Forms.Label
      Me.TXT_AutoreportMOV_SEC = New System.Windows.Forms.TextBox
      Me.TXT_AutoreportMOV_MIN = New System.Windows.Forms.TextBox
      Me.GroupBox1 = New System.Windows.Forms.GroupBox
      Me.BT_AutoreportImpostaCONT = New System.Windows.Forms.Button
      Me.BT_AutoreportImpostaMOV = New System.Windows.Forms.Button
      Me.CMB_Autoreport_Continuo = New System.Windows.Forms.ComboBox
      Me.CMB_AutoreportMOV = New System.Windows.Forms.ComboBox
      Me.Label13 = New System.Windows.Forms.Label
      Me.Label12 = New System.Windows.Forms.Label
      Me.Label11 = New System.Windows.Forms.Label
      Me.Label10 = New System.Windows.Forms.Label
      Me.Tab_Modalità = New System.Windows.Forms.TabPage
      Me.BT_DestinatariSquillo = New System.Windows.Forms.Button
      Me.BT_DestinatariAutoreport = New System.Windows.Forms.Button
      Me.BT_DestinatariGeofence = New System.Windows.Forms.Button
      Me.BT_DestinatariMOVFERM = New System.Windows.Forms.Button
      Me.CMB_DestinatariAutoreport = New System.Windows.Forms.ComboBox
      Me.CMB_DestinatariGeofence = New System.Windows.Forms.ComboBox
      Me.CMB_DestinatariSquilli = New System.Windows.Forms.ComboBox
      Me.CMB_DestinatariMOVFERM = New System.Windows.Forms.ComboBox
      Me.Label40 = New System.Windows.Forms.Label
      Me.Label39 = New System.Windows.Forms.Label
      Me.Label38 = New System.Windows.Forms.Label
      Me.Label37 = New System.Windows.Forms.Label
      Me.Label36 = New System.Windows.Forms.Label
      Me.GroupBox5 = New System.Windows.Forms.GroupBox
      Me.BT_DestinatariMAIL = New System.Windows.Forms.Button
      Me.CHK_DestinatariMAIL8 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariMAIL7 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariMAIL6 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariMAIL5 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariMAIL4 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariMAIL3 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariMAIL2 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariMAIL1 = New System.Windows.Forms.CheckBox
      Me.Label35 = New System.Windows.Forms.Label
      Me.GroupBox4 = New System.Windows.Forms.GroupBox
      Me.BT_DestinatariSMS = New System.Windows.Forms.Button
      Me.CHK_DestinatariSMS8 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariSMS7 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariSMS6 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariSMS5 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariSMS4 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariSMS3 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariSMS2 = New System.Windows.Forms.CheckBox
      Me.CHK_DestinatariSMS1 = New System.Windows.Forms.CheckBox
      Me.Label34 = New System.Windows.Forms.Label
      Me.Tab_LOG = New System.Windows.Forms.TabPage
      Me.Label46 = New System.Windows.Forms.Label
      Me.Label45 = New System.Windows.Forms.Label
      Me.GroupBox6 = New System.Windows.Forms.GroupBox
      Me.TXT_LogCON_SEC = New System.Windows.Forms.TextBox
      Me.TXT_LogCON_MIN = New System.Windows.Forms.TextBox
      Me.TXT_LogMOV_SEC = New System.Windows.Forms.TextBox
      Me.TXT_LogMOV_MIN = New System.Windows.Forms.TextBox
      Me.BT_LOGMovFrequenza = New System.Windows.Forms.Button
      Me.Label44 = New System.Windows.Forms.Label
      Me.BT_LOGContinuoFrequenza = New System.Windows.Forms.Button
      Me.Label43 = New System.Windows.Forms.Label
      Me.BT_LOGContinuoON = New System.Windows.Forms.Button
      Me.CMB_LOGContinua = New System.Windows.Forms.ComboBox
      Me.Label42 = New System.Windows.Forms.Label
      Me.BT_LOGMovON = New System.Windows.Forms.Button
      Me.CMB_LOGMov = New System.Windows.Forms.ComboBox
      Me.Label41 = New System.Windows.Forms.Label
      Me.PictureBox1 = New System.Windows.Forms.PictureBox
      Me.TXT_LOG = New System.Windows.Forms.TextBox
      Me.Timer_InvioSeriale = New System.Windows.Forms.Timer(Me.components)
      Me.Timer_Tentativi = New System.Windows.Forms.Timer(Me.components)
      Me.ProgressBar = New System.Windows.Forms.ProgressBar
      Me.Timer_Progressbar = New System.Windows.Forms.Timer(Me.components)
      Me.OpenFile = New System.Windows.Forms.OpenFileDialog
      Me.SaveFile = New System.Windows.Forms.SaveFileDialog
      Me.Timer_Play = New System.Windows.Forms.Timer(Me.components)
      Me.Timer_Cookie = New System.Windows.Forms.Timer(Me.components)
      Me.Timer_Timout = New System.Windows.Forms.Timer(Me.components)
      Me.MSComm1 = New AxMSCommLib.AxMSComm
      CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusBar_COM, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusBar_PC, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusBar_Nominativo, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusBar_Info, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusBar_Versione, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusBar_Ora, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusPanel_Latitudine, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusPanel_Longitudine, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusPanel_Velocità, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusPanel_DataOra, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusPanel_NumSat, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusPanel_FIX, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.StatusBar_PuntiMemoria, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.TabControl1.SuspendLayout()
      Me.Tab_Percorso.SuspendLayout()
      Me.Tab_GPRS.SuspendLayout()
      Me.Tab_GPS.SuspendLayout()
      Me.Tab_Numeri.SuspendLayout()
      Me.Tab_Formato.SuspendLayout()
      Me.Tab_Movimento.SuspendLayout()
      Me.Tab_Geofence.SuspendLayout()
      Me.Tab_Info.SuspendLayout()
      Me.Tab_MailURL.SuspendLayout()
      Me.Tab_Autoreport.SuspendLayout()
      Me.Tab_Modalità.SuspendLayout()
      Me.Tab_LOG.SuspendLayout()
      CType(Me.MSComm1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      'WebBrowser
      Me.WebBrowser.Enabled = True
      Me.WebBrowser.Location = New System.Drawing.Point(240, 48)
      Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
      Me.WebBrowser.Size = New System.Drawing.Size(770, 592)
      Me.WebBrowser.TabIndex = 0
      'StatusBar1
      Me.StatusBar1.Location = New System.Drawing.Point(0, 671)
      Me.StatusBar1.Name = "StatusBar1"
      Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBar_COM, Me.StatusBar_PC, Me.StatusBar_Nominativo, Me.StatusBar_Info, Me.StatusBar_Versione, Me.StatusBar_Ora})
      Me.StatusBar1.ShowPanels = True
      Me.StatusBar1.Size = New System.Drawing.Size(1016, 16)
      Me.StatusBar1.SizingGrip = False
      Me.StatusBar1.TabIndex = 1
      Me.StatusBar1.Text = "StatusBar1"
      'StatusBar_COM
      Me.StatusBar_COM.Text = "COM:"
      Me.StatusBar_COM.Width = 160
      'StatusBar_PC
      Me.StatusBar_PC.Text = "Connessione PC: Disattiva"
      Me.StatusBar_PC.Width = 200
      'StatusBar_Nominativo
      Me.StatusBar_Nominativo.Text = "Nominativo:"
      Me.StatusBar_Nominativo.Width = 230
      'StatusBar_Info
      Me.StatusBar_Info.Width = 240
      'StatusBar_Versione
      Me.StatusBar_Versione.Text = "Fw: -"
      Me.StatusBar_Versione.Width = 50
      'StatusBar_Ora
      Me.StatusBar_Ora.Alignment = System.Windows.Forms.HorizontalAlignment.Center
      Me.StatusBar_Ora.Width = 200
      'StatusBar2
      Me.StatusBar2.Location = New System.Drawing.Point(0, 655)
      Me.StatusBar2.Name = "StatusBar2"
      Me.StatusBar2.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusPanel_Latitudine, Me.StatusPanel_Longitudine, Me.StatusPanel_Velocità, Me.StatusPanel_DataOra, Me.StatusPanel_NumSat, Me.StatusPanel_FIX, Me.StatusBar_PuntiMemoria})
      Me.StatusBar2.ShowPanels = True
      Me.StatusBar2.Size = New System.Drawing.Size(1016, 16)
      Me.StatusBar2.SizingGrip = False
      Me.StatusBar2.TabIndex = 2
      Me.StatusBar2.Text = "StatusBar2"
      'StatusPanel_Latitudine
      Me.StatusPanel_Latitudine.Text = "Latitudine: n.d."
      Me.StatusPanel_Latitudine.Width = 145
      'StatusPanel_Longitudine
      Me.StatusPanel_Longitudine.Text = "Longitudine: n.d."
      Me.StatusPanel_Longitudine.Width = 145
      'StatusPanel_Velocità
      Me.StatusPanel_Velocità.Text = "Velocità: n.d."
      Me.StatusPanel_Velocità.Width = 130
      'StatusPanel_DataOra
      Me.StatusPanel_DataOra.Text = "Data/Ora: n.d."
      Me.StatusPanel_DataOra.Width = 170
      'StatusPanel_NumSat
      Me.StatusPanel_NumSat.Text = "Satelliti: n.d."
      'StatusPanel_FIX
      Me.StatusPanel_FIX.Text = "Segnale: nd"
      Me.StatusPanel_FIX.Width = 150
      'StatusBar_PuntiMemoria
      Me.StatusBar_PuntiMemoria.Text = "Punti: nd"
      Me.StatusBar_PuntiMemoria.Width = 200
      'Timer_DataOra
      Me.Timer_DataOra.Enabled = True
      Me.Timer_DataOra.Interval = 250
      'MainMenu
      Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem6, Me.MenuItem2, Me.MenuItem5, Me.Menu_Help})
      'MenuItem1
      Me.MenuItem1.Index = 0
      Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_File_Esci})
      Me.MenuItem1.Text = "&File"
      'Menu_File_Esci
      Me.Menu_File_Esci.Index = 0
      Me.Menu_File_Esci.Text = "&Esci"
      'MenuItem6
      Me.MenuItem6.Index = 1
      Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.Menu_PercorsoIMP})
      Me.MenuItem6.Text = "&Importa/Esporta"
      'MenuItem8
      Me.MenuItem8.Index = 0
      Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_PercorsoEXP_GPRMC, Me.Menu_PercorsoEXP_SVM, Me.MenuItem9, Me.Menu_PercorsoEXP_Impostazioni})
      Me.MenuItem8.Text = "&Esporta"
      'Menu_PercorsoEXP_GPRMC
      Me.Menu_PercorsoEXP_GPRMC.Index = 0
      Me.Menu_PercorsoEXP_GPRMC.Text = "Formato &GPRMC"
      'Menu_PercorsoEXP_SVM
      Me.Menu_PercorsoEXP_SVM.Index = 1
      Me.Menu_PercorsoEXP_SVM.Text = "Formato &ElreZo Map"
      'MenuItem9
      Me.MenuItem9.Index = 2
      Me.MenuItem9.Text = "-"
      'Menu_PercorsoEXP_Impostazioni
      Me.Menu_PercorsoEXP_Impostazioni.Index = 3
      Me.Menu_PercorsoEXP_Impostazioni.Text = "&Impostazioni Localizzatore"
      'Menu_PercorsoIMP
      Me.Menu_PercorsoIMP.Index = 1
      Me.Menu_PercorsoIMP.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_PercorsoIMP_SVM, Me.MenuItem10, Me.Menu_PercorsoIMP_Impostazioni})
      Me.Menu_PercorsoIMP.Text = "&Importa"
      'Menu_PercorsoIMP_SVM
      Me.Menu_PercorsoIMP_SVM.Index = 0
      Me.Menu_PercorsoIMP_SVM.Text = "Percorso &ElreZo Map"
      'MenuItem10
      Me.MenuItem10.Index = 1
      Me.MenuItem10.Text = "-"
      'Menu_PercorsoIMP_Impostazioni
      Me.Menu_PercorsoIMP_Impostazioni.Index = 2
      Me.Menu_PercorsoIMP_Impostazioni.Text = "&Impostazioni Localizzatore"
      'MenuItem2
      Me.MenuItem2.Index = 2
      Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_RubricaModifica, Me.Menu_RubricaChiamare})
      Me.MenuItem2.Text = "&Rubrica"
      'Menu_RubricaModifica
      Me.Menu_RubricaModifica.Index = 0
      Me.Menu_RubricaModifica.Text = "Modifica"
      'Menu_RubricaChiamare
      Me.Menu_RubricaChiamare.Index = 1
      Me.Menu_RubricaChiamare.Text = "&Numero da chiamare"
      'MenuItem5
      Me.MenuItem5.Index = 3
      Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Strumenti_Fuso, Me.MenuItem4, Me.Menu_Strumenti_PortaSeriale, Me.MenuItem7, Me.Menu_Strumenti_Impostazioni, Me.MenuItem3, Me.Menu_Strumenti_Accesso})
      Me.MenuItem5.Text = "&Strumenti"
      'Menu_Strumenti_Fuso
      Me.Menu_Strumenti_Fuso.Index = 0
      Me.Menu_Strumenti_Fuso.Text = "&Fuso Orario"
      'MenuItem4
      Me.MenuItem4.Index = 1
      Me.MenuItem4.Text = "-"
      'Menu_Strumenti_PortaSeriale
      Me.Menu_Strumenti_PortaSeriale.Index = 2
      Me.Menu_Strumenti_PortaSeriale.Text = "Porta &Seriale"
      'MenuItem7
      Me.MenuItem7.Index = 3
      Me.MenuItem7.Text = "-"
      'Menu_Strumenti_Impostazioni
      Me.Menu_Strumenti_Impostazioni.Index = 4
      Me.Menu_Strumenti_Impostazioni.Text = "&Impostazioni"
      'MenuItem3
      Me.MenuItem3.Index = 5
      Me.MenuItem3.Text = "-"
      'Menu_Strumenti_Accesso
      Me.Menu_Strumenti_Accesso.Enabled = False
      Me.Menu_Strumenti_Accesso.Index = 6
      Me.Menu_Strumenti_Accesso.Text = "&User/Passwrd Accesso"
      'Menu_Help
      Me.Menu_Help.Index = 4
      Me.Menu_Help.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Help_About})
      Me.Menu_Help.Text = "&?"
      'Menu_Help_About
      Me.Menu_Help_About.Index = 0
      Me.Menu_Help_About.Text = "&Informazioni"
      'ToolBar
      Me.ToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
      Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Tool_COM, Me.Tool_COM_PC, Me.Tool_Chiama, Me.Tool_RubricaChiamare, Me.ToolBarButton5, Me.Tool_DownloadQuanti, Me.Tool_Download, Me.Tool_DownloadRimuovi, Me.ToolBarButton1, Me.Tool_RealTime, Me.Tool_RealTime_Mappa, Me.ToolBarButton8, Me.Tool_URL, Me.Tool_MAIL, Me.Tool_SMS, Me.ToolBarButton6, Me.Tool_LeggiMEM, Me.Tool_Importa_InfoLOC, Me.ToolBarButton7, Me.Tool_Rubrica, Me.Tool_FusoOrario, Me.ToolBarButton3, Me.Tool_Strumenti, Me.ToolBarButton2, Me.Tool_Help, Me.Tool_Esci})
      Me.ToolBar.ButtonSize = New System.Drawing.Size(32, 32)
      Me.ToolBar.Dock = System.Windows.Forms.DockStyle.None
      Me.ToolBar.DropDownArrows = True
      Me.ToolBar.ImageList = Me.ImageList1
      Me.ToolBar.Location = New System.Drawing.Point(0, 0)
      Me.ToolBar.Name = "ToolBar"
      Me.ToolBar.ShowToolTips = True
      Me.ToolBar.Size = New System.Drawing.Size(1017, 44)
      Me.ToolBar.TabIndex = 5
      'Tool_COM
      Me.Tool_COM.ImageIndex = 12
      Me.Tool_COM.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
      Me.Tool_COM.ToolTipText = "Apri/Chiudi COM"
      'Tool_COM_PC
      Me.Tool_COM_PC.ImageIndex = 26
      Me.Tool_COM_PC.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
      Me.Tool_COM_PC.ToolTipText = "Connessione PC"
      'Tool_Chiama
      Me.Tool_Chiama.ImageIndex = 11
      Me.Tool_Chiama.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
      Me.Tool_Chiama.ToolTipText = "Effettua/Interrompi Chiamata"
      'Tool_RubricaChiamare
      Me.Tool_RubricaChiamare.ImageIndex = 16
      Me.Tool_RubricaChiamare.ToolTipText = "Numero da chiamare"
      'ToolBarButton5
      Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
      'Tool_DownloadQuanti
      Me.Tool_DownloadQuanti.ImageIndex = 17
      Me.Tool_DownloadQuanti.ToolTipText = "Numeri punti in memoria"
      'Tool_Download
      Me.Tool_Download.ImageIndex = 18
      Me.Tool_Download.ToolTipText = "Download Memoria Coordinate"
      'Tool_DownloadRimuovi
      Me.Tool_DownloadRimuovi.ImageIndex = 25
      Me.Tool_DownloadRimuovi.ToolTipText = "Cancella memoria punti"
      'ToolBarButton1
      Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
      'Tool_RealTime
      Me.Tool_RealTime.ImageIndex = 24
      Me.Tool_RealTime.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
      Me.Tool_RealTime.ToolTipText = "Attiva/Disattiva Real Time"
      'Tool_RealTime_Mappa
      Me.Tool_RealTime_Mappa.ImageIndex = 28
      Me.Tool_RealTime_Mappa.ToolTipText = "Visualizza Mappa"
      'ToolBarButton8
      Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
      'Tool_URL
      Me.Tool_URL.ImageIndex = 20
      Me.Tool_URL.ToolTipText = "Test URL"
      'Tool_MAIL
      Me.Tool_MAIL.ImageIndex = 21
      Me.Tool_MAIL.ToolTipText = "Test Mail"
      'Tool_SMS
      Me.Tool_SMS.ImageIndex = 19
      Me.Tool_SMS.ToolTipText = "Test SMS"
      'ToolBarButton6
      Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
      'Tool_LeggiMEM
      Me.Tool_LeggiMEM.ImageIndex = 22
      Me.Tool_LeggiMEM.ToolTipText = "Lettura Impostazioni Localizzatore"
      'Tool_Importa_InfoLOC
      Me.Tool_Importa_InfoLOC.ImageIndex = 0
      Me.Tool_Importa_InfoLOC.ToolTipText = "Importa file configurazione Localizzatore"
      'ToolBarButton7
      Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
      'Tool_Rubrica
      Me.Tool_Rubrica.ImageIndex = 1
      Me.Tool_Rubrica.ToolTipText = "Rubrica"
      'Tool_FusoOrario
      Me.Tool_FusoOrario.ImageIndex = 7
      Me.Tool_FusoOrario.ToolTipText = "Fuso Orario"
      'ToolBarButton3
      Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
      'Tool_Strumenti
      Me.Tool_Strumenti.ImageIndex = 13
      Me.Tool_Strumenti.ToolTipText = "Impostazioni"
      'ToolBarButton2
      Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
      'Tool_Help
      Me.Tool_Help.ImageIndex = 23
      Me.Tool_Help.ToolTipText = "About"
      'Tool_Esci
      Me.Tool_Esci.ImageIndex = 14
      Me.Tool_Esci.ToolTipText = "Esci"
      'ImageList1
      Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
      Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
      Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
      'TabControl1
      Me.TabControl1.Controls.Add(Me.Tab_Percorso)
      Me.TabControl1.Controls.Add(Me.Tab_GPRS)
      Me.TabControl1.Controls.Add(Me.Tab_GPS)
      Me.TabControl1.Controls.Add(Me.Tab_Numeri)
      Me.TabControl1.Controls.Add(Me.Tab_Formato)
      Me.TabControl1.Controls.Add(Me.Tab_Movimento)
      Me.TabControl1.Controls.Add(Me.Tab_Geofence)
      Me.TabControl1.Controls.Add(Me.Tab_Info)
      Me.TabControl1.Controls.Add(Me.Tab_MailURL)
      Me.TabControl1.Controls.Add(Me.Tab_Autoreport)
      Me.TabControl1.Controls.Add(Me.Tab_Modalità)
      Me.TabControl1.Controls.Add(Me.Tab_LOG)
      Me.TabControl1.Location = New System.Drawing.Point(0, 48)
      Me.TabControl1.Multiline = True
      Me.TabControl1.Name = "TabControl1"
      Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.TabControl1.SelectedIndex = 0
      Me.TabControl1.Size = New System.Drawing.Size(240, 540)
      Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
      Me.TabControl1.TabIndex = 6
      'Tab_Percorso
      Me.Tab_Percorso.Controls.Add(Me.Button3)
      Me.Tab_Percorso.Controls.Add(Me.Button2)
      Me.Tab_Percorso.Controls.Add(Me.BT_Chiudi)
      Me.Tab_Percorso.Controls.Add(Me.BT_Sfoglia)
      Me.Tab_Percorso.Controls.Add(Me.TXT_Percorso)
      Me.Tab_Percorso.Controls.Add(Me.Label73)
      Me.Tab_Percorso.Controls.Add(Me.GroupBox8)
      Me.Tab_Percorso.Controls.Add(Me.HScrollBar_Coordinata)
      Me.Tab_Percorso.Controls.Add(Me.HScrollBar1)
      Me.Tab_Percorso.Controls.Add(Me.LBL_Coordinate)
      Me.Tab_Percorso.Controls.Add(Me.BT_Pausa)
      Me.Tab_Percorso.Controls.Add(Me.BT_Stop)
      Me.Tab_Percorso.Controls.Add(Me.BT_Prev)
      Me.Tab_Percorso.Controls.Add(Me.BT_Next)
      Me.Tab_Percorso.Controls.Add(Me.BT_Play)
      Me.Tab_Percorso.Controls.Add(Me.PictureBox6)
      Me.Tab_Percorso.Controls.Add(Me.LBL_Intervallo)
      Me.Tab_Percorso.Location = New System.Drawing.Point(4, 94)
      Me.Tab_Percorso.Name = "Tab_Percorso"
      Me.Tab_Percorso.Size = New System.Drawing.Size(232, 442)
      Me.Tab_Percorso.TabIndex = 12
      Me.Tab_Percorso.Text = "Visualizzazione Percorso in Memoria"
      'Button3
      Me.Button3.Location = New System.Drawing.Point(40, 248)
      Me.Button3.Name = "Button3"
      Me.Button3.Size = New System.Drawing.Size(144, 32)
      Me.Button3.TabIndex = 26
      Me.Button3.Text = "Prova Conversione RealTime"
      Me.Button3.Visible = False
      'Button2
      Me.Button2.Location = New System.Drawing.Point(40, 280)
      Me.Button2.Name = "Button2"
      Me.Button2.Size = New System.Drawing.Size(144, 32)
      Me.Button2.TabIndex = 25
      Me.Button2.Text = "Prova Conversione Player"
      Me.Button2.Visible = False
      'BT_Chiudi
      Me.BT_Chiudi.Enabled = False
      Me.BT_Chiudi.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.BT_Chiudi.Location = New System.Drawing.Point(80, 96)
      Me.BT_Chiudi.Name = "BT_Chiudi"
      Me.BT_Chiudi.Size = New System.Drawing.Size(72, 24)
      Me.BT_Chiudi.TabIndex = 24
      Me.BT_Chiudi.Text = "Chiudi"
      'BT_Sfoglia
      Me.BT_Sfoglia.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.BT_Sfoglia.Location = New System.Drawing.Point(152, 96)
      Me.BT_Sfoglia.Name = "BT_Sfoglia"
      Me.BT_Sfoglia.Size = New System.Drawing.Size(72, 24)
      Me.BT_Sfoglia.TabIndex = 23
      Me.BT_Sfoglia.Text = "Sfoglia"
      'TXT_Percorso
      Me.TXT_Percorso.BackColor = System.Drawing.Color.White
      Me.TXT_Percorso.Location = New System.Drawing.Point(8, 40)
      Me.TXT_Percorso.Multiline = True
      Me.TXT_Percorso.Name = "TXT_Percorso"
      Me.TXT_Percorso.ReadOnly = True
      Me.TXT_Percorso.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
      Me.TXT_Percorso.Size = New System.Drawing.Size(216, 48)
      Me.TXT_Percorso.TabIndex = 22
      Me.TXT_Percorso.Text = ""
      'Label73
      Me.Label73.ForeColor = System.Drawing.Color.RoyalBlue
      Me.Label73.Location = New System.Drawing.Point(8, 8)
      Me.Label73.Name = "Label73"
      Me.Label73.Size = New System.Drawing.Size(216, 32)
      Me.Label73.TabIndex = 21
      Me.Label73.Text = "Selezionare il file (.svm) di cui si desidera visualizzare il percorso."
      'GroupBox8
      Me.GroupBox8.Location = New System.Drawing.Point(0, 334)
      Me.GroupBox8.Name = "GroupBox8"
      Me.GroupBox8.Size = New System.Drawing.Size(248, 8)
      Me.GroupBox8.TabIndex = 20
      Me.GroupBox8.TabStop = False
      'HScrollBar_Coordinata
      Me.HScrollBar_Coordinata.LargeChange = 1
      Me.HScrollBar_Coordinata.Location = New System.Drawing.Point(0, 402)
      Me.HScrollBar_Coordinata.Maximum = 0
      Me.HScrollBar_Coordinata.Name = "HScrollBar_Coordinata"
      Me.HScrollBar_Coordinata.Size = New System.Drawing.Size(232, 16)
      Me.HScrollBar_Coordinata.TabIndex = 19
      'HScrollBar1
      Me.HScrollBar1.LargeChange = 1
      Me.HScrollBar1.Location = New System.Drawing.Point(0, 344)
      Me.HScrollBar1.Maximum = 20
      Me.HScrollBar1.Minimum = 1
      Me.HScrollBar1.Name = "HScrollBar1"
      Me.HScrollBar1.Size = New System.Drawing.Size(144, 16)
      Me.HScrollBar1.TabIndex = 17
      Me.HScrollBar1.Value = 2
      'LBL_Coordinate
      Me.LBL_Coordinate.BackColor = System.Drawing.Color.Transparent
      Me.LBL_Coordinate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LBL_Coordinate.Location = New System.Drawing.Point(8, 422)
      Me.LBL_Coordinate.Name = "LBL_Coordinate"
      Me.LBL_Coordinate.Size = New System.Drawing.Size(216, 16)
      Me.LBL_Coordinate.TabIndex = 16
      Me.LBL_Coordinate.Text = "Coordinata 0/0"
      Me.LBL_Coordinate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      'BT_Pausa
      Me.BT_Pausa.Image = CType(resources.GetObject("BT_Pausa.Image"), System.Drawing.Image)
      Me.BT_Pausa.Location = New System.Drawing.Point(56, 360)
      Me.BT_Pausa.Name = "BT_Pausa"
      Me.BT_Pausa.Size = New System.Drawing.Size(36, 43)
      Me.BT_Pausa.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.BT_Pausa.TabIndex = 11
      Me.BT_Pausa.TabStop = False
      'BT_Stop
      Me.BT_Stop.Image = CType(resources.GetObject("BT_Stop.Image"), System.Drawing.Image)
      Me.BT_Stop.Location = New System.Drawing.Point(96, 360)
      Me.BT_Stop.Name = "BT_Stop"
      Me.BT_Stop.Size = New System.Drawing.Size(36, 43)
      Me.BT_Stop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.BT_Stop.TabIndex = 14
      Me.BT_Stop.TabStop = False
      'BT_Prev
      Me.BT_Prev.Image = CType(resources.GetObject("BT_Prev.Image"), System.Drawing.Image)
      Me.BT_Prev.Location = New System.Drawing.Point(136, 360)
      Me.BT_Prev.Name = "BT_Prev"
      Me.BT_Prev.Size = New System.Drawing.Size(35, 43)
      Me.BT_Prev.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.BT_Prev.TabIndex = 13
      Me.BT_Prev.TabStop = False
      'BT_Next
      Me.BT_Next.Image = CType(resources.GetObject("BT_Next.Image"), System.Drawing.Image)
      Me.BT_Next.Location = New System.Drawing.Point(176, 360)
      Me.BT_Next.Name = "BT_Next"
      Me.BT_Next.Size = New System.Drawing.Size(35, 43)
      Me.BT_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.BT_Next.TabIndex = 12
      Me.BT_Next.TabStop = False
      'BT_Play
      Me.BT_Play.Image = CType(resources.GetObject("BT_Play.Image"), System.Drawing.Image)
      Me.BT_Play.Location = New System.Drawing.Point(16, 360)
      Me.BT_Play.Name = "BT_Play"
      Me.BT_Play.Size = New System.Drawing.Size(36, 43)
      Me.BT_Play.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
      Me.BT_Play.TabIndex = 10
      Me.BT_Play.TabStop = False
      'PictureBox6
      Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
      Me.PictureBox6.Location = New System.Drawing.Point(-56, 360)
      Me.PictureBox6.Name = "PictureBox6"
      Me.PictureBox6.Size = New System.Drawing.Size(432, 43)
      Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.PictureBox6.TabIndex = 15
      Me.PictureBox6.TabStop = False
      'LBL_Intervallo
      Me.LBL_Intervallo.BackColor = System.Drawing.Color.Transparent
      Me.LBL_Intervallo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LBL_Intervallo.Location = New System.Drawing.Point(144, 345)
      Me.LBL_Intervallo.Name = "LBL_Intervallo"
      Me.LBL_Intervallo.Size = New System.Drawing.Size(80, 16)
      Me.LBL_Intervallo.TabIndex = 18
      Me.LBL_Intervallo.Text = "Intervallo: 1s"
      'Tab_GPRS
      Me.Tab_GPRS.Controls.Add(Me.BT_GPRSImposta_SMTP)
      Me.Tab_GPRS.Controls.Add(Me.BT_GPRSImposta_PSW)
      Me.Tab_GPRS.Controls.Add(Me.BT_GPRSImposta_USER)
      Me.Tab_GPRS.Controls.Add(Me.BT_GPRSImposta_APN)
      Me.Tab_GPRS.Controls.Add(Me.CMB_GPRSGestore)
      Me.Tab_GPRS.Controls.Add(Me.TXT_GPRSSMTP)
      Me.Tab_GPRS.Controls.Add(Me.TXT_GPRSPassword)
      Me.Tab_GPRS.Controls.Add(Me.TXT_GPRSUsername)
      Me.Tab_GPRS.Controls.Add(Me.Label9)
      Me.Tab_GPRS.Controls.Add(Me.LBL_GPRS)
      Me.Tab_GPRS.Controls.Add(Me.Label7)
      Me.Tab_GPRS.Controls.Add(Me.Label6)
      Me.Tab_GPRS.Controls.Add(Me.Label5)
      Me.Tab_GPRS.Controls.Add(Me.TXT_GPRSAPN)
      Me.Tab_GPRS.Location = New System.Drawing.Point(4, 94)
      Me.Tab_GPRS.Name = "Tab_GPRS"
      Me.Tab_GPRS.Size = New System.Drawing.Size(232, 442)
      Me.Tab_GPRS.TabIndex = 1
      Me.Tab_GPRS.Text = "GPRS"
      'BT_GPRSImposta_SMTP
      Me.BT_GPRSImposta_SMTP.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.BT_GPRSImposta_SMTP.Location = New System.Drawing.Point(68, 200)
      Me.BT_GPRSImposta_SMTP.Name = "BT_GPRSImposta_SMTP"
      Me.BT_GPRSImposta_SMTP.Size = New System.Drawing.Size(96, 20)
      Me.BT_GPRSImposta_SMTP.TabIndex = 13
      Me.BT_GPRSImposta_SMTP.Text = "Imposta SMTP"
      'BT_GPRSImposta_PSW
      Me.BT_GPRSImposta_PSW.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.BT_GPRSImposta_PSW.Location = New System.Drawing.Point(68, 136)
      Me.BT_GPRSImposta_PSW.Name = "BT_GPRSImposta_PSW"
      Me.BT_GPRSImposta_PSW.Size = New System.Drawing.Size(96, 20)
      Me.BT_GPRSImposta_PSW.TabIndex = 12
      Me.BT_GPRSImposta_PSW.Text = "Imposta Password"
      'BT_GPRSImposta_USER
      Me.BT_GPRSImposta_USER.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.BT_GPRSImposta_USER.Location = New System.Drawing.Point(128, 112)
      Me.BT_GPRSImposta_USER.Name = "BT_GPRSImposta_USER"
      Me.BT_GPRSImposta_USER.Size = New System.Drawing.Size(96, 20)
      Me.BT_GPRSImposta_USER.TabIndex = 11
      Me.BT_GPRSImposta_USER.Text = "Imposta User"
      'BT_GPRSImposta_APN
      Me.BT_GPRSImposta_APN.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.BT_GPRSImposta_APN.Location = New System.Drawing.Point(8, 112)
      Me.BT_GPRSImposta_APN.Name = "BT_GPRSImposta_APN"
      Me.BT_GPRSImposta_APN.Size = New System.Drawing.Size(96, 20)
      Me.BT_GPRSImposta_APN.TabIndex = 10
      Me.BT_GPRSImposta_APN.Text = "Imposta APN"
      'CMB_GPRSGestore
      Me.CMB_GPRSGestore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CMB_GPRSGestore.Items.AddRange(New Object() {"TIM", "VODAFONE", "WIND", "Personalizzato"})
      Me.CMB_GPRSGestore.Location = New System.Drawing.Point(96, 8)
      Me.CMB_GPRSGestore.Name = "CMB_GPRSGestore"
      Me.CMB_GPRSGestore.Size = New System.Drawing.Size(128, 21)
      Me.CMB_GPRSGestore.TabIndex = 9
      'TXT_GPRSSMTP
      Me.TXT_GPRSSMTP.Location = New System.Drawing.Point(80, 168)
      Me.TXT_GPRSSMTP.MaxLength = 90
      Me.TXT_GPRSSMTP.Name = "TXT_GPRSSMTP"
      Me.TXT_GPRSSMTP.Size = New System.Drawing.Size(144, 20)
      Me.TXT_GPRSSMTP.TabIndex = 8
      Me.TXT_GPRSSMTP.Text = ""
      InitializeComponentPart2()
      InitializeComponentPart3()
      InitializeComponentPart4()
      InitializeComponentPart5()
    End Sub

#End Region

End Class
