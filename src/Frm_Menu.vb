' Declares, as instance fields of each Frm_Menu form, the objects the form works with: labels,
' text boxes, combo boxes, buttons, group boxes, tab pages and a TabControl, a classic MainMenu
' with menu items, a ToolBar with its buttons and ImageList, status bars with panels, Windows
' Forms timers, open and save dialogs, scroll bars, and ActiveX wrappers for a web browser and a
' serial communications control. The fields are only declared, so each is Nothing until assigned.
' Because every field except components is WithEvents, any method of the class with a Handles
' clause on it is attached to whatever object the field holds at that moment.
Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

#Region " Dichiarazione Variabili GLOBALI "
    ''' <summary>
    ''' Friend makes each field reachable from any code in the assembly, not just this form, and
    ''' WithEvents means that assigning a new object to a field detaches Handles-bound methods from
    ''' the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BT_AutoreportImpostaCONT As System.Windows.Forms.Button
    Friend WithEvents BT_AutoreportImpostaMOV As System.Windows.Forms.Button
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 when nothing is selected, so code that reads this or any
    ''' other combo here must treat -1 as no choice rather than as an index into Items.
    ''' </summary>
    Friend WithEvents CMB_Autoreport_Continuo As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CMB_GPRSGestore As System.Windows.Forms.ComboBox
    Friend WithEvents TXT_GPRSSMTP As System.Windows.Forms.TextBox
    Friend WithEvents TXT_GPRSPassword As System.Windows.Forms.TextBox
    Friend WithEvents TXT_GPRSUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TXT_GPRSAPN As System.Windows.Forms.TextBox
    Friend WithEvents BT_GPSImposta As System.Windows.Forms.Button
    Friend WithEvents CMB_GPS As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BT_FormatoMAIL As System.Windows.Forms.Button
    Friend WithEvents BT_FormatoSMS As System.Windows.Forms.Button
    Friend WithEvents CMB_FormatoMAIL As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_FormatoSMS As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolBarButton raises no click of its own. Clicks reach the ToolBar's ButtonClick event
    ''' with the pressed button in e.Button, so these fields serve as identities to compare against.
    ''' </summary>
    Friend WithEvents Tool_Download As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Strumenti_PortaSeriale As System.Windows.Forms.MenuItem
    Friend WithEvents Tool_RubricaChiamare As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread through the message loop, so its
    ''' handlers can touch these controls directly, but a Tick is delayed while another handler is
    ''' still running.
    ''' </summary>
    Friend WithEvents Timer_DataOra As System.Windows.Forms.Timer
    ''' <summary>
    ''' A StatusBarPanel's Text is only visible when its owning StatusBar has ShowPanels set to
    ''' True. Otherwise the bar shows its own Text instead.
    ''' </summary>
    Friend WithEvents StatusBar_Nominativo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Menu_Strumenti_Impostazioni As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Help_About As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Help As System.Windows.Forms.MenuItem
    Friend WithEvents Tool_Chiama As System.Windows.Forms.ToolBarButton
    Friend WithEvents Menu_Strumenti_Fuso As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBar_Ora As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBar_COM As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusPanel_NumSat As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusPanel_DataOra As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusPanel_Velocità As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusPanel_Longitudine As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusPanel_Latitudine As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Tab_MailURL As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Movimento As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Autoreport As System.Windows.Forms.TabPage
    Friend WithEvents Tab_GPS As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Formato As System.Windows.Forms.TabPage
    Friend WithEvents Tab_GPRS As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tool_FusoOrario As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tool_Esci As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tool_Strumenti As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tool_Rubrica As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents StatusBar2 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' AxWebBrowser wraps the ActiveX browser. Navigate returns before the page loads, and the
    ''' loaded document is only ready when DocumentComplete is raised.
    ''' </summary>
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents StatusBar_Versione As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TXT_AutoreportContinuo_DEC As System.Windows.Forms.TextBox
    Friend WithEvents TXT_AutoreportMOV_DEC As System.Windows.Forms.TextBox
    Friend WithEvents LBL_AutoreportMOV_hms As System.Windows.Forms.Label
    Friend WithEvents LBL_AutoreportCONT_hms As System.Windows.Forms.Label
    Friend WithEvents LBL_Info_PIN As System.Windows.Forms.Label
    Friend WithEvents BT_INFO_ImpostaPIN As System.Windows.Forms.Button
    Friend WithEvents TXT_INFO_PIN As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents LBL_AutoreportImpostaSAT As System.Windows.Forms.Label
    Friend WithEvents CMB_Autoreport_SAT As System.Windows.Forms.ComboBox
    Friend WithEvents BT_AutoreportImpostaSAT As System.Windows.Forms.Button
    ''' <summary>
    ''' AxMSComm wraps the MSComm ActiveX serial control. Incoming data and line changes are
    ''' signalled through its OnComm event with the reason in CommEvent, and reading Input removes
    ''' those bytes from the receive buffer, so only one place should read it.
    ''' </summary>
    Friend WithEvents MSComm1 As AxMSCommLib.AxMSComm
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TXT_GeofenceNomeArea As System.Windows.Forms.TextBox
    Friend WithEvents BT_Modifica_GeoLon2 As System.Windows.Forms.Button
    Friend WithEvents BT_Modifica_GeoLat2 As System.Windows.Forms.Button
    Friend WithEvents BT_Modifica_GeoLon1 As System.Windows.Forms.Button
    Friend WithEvents BT_Modifica_GeoLat1 As System.Windows.Forms.Button
    Friend WithEvents Timer_Timout As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Timer_Cookie As System.Windows.Forms.Timer
    Friend WithEvents Menu_PercorsoIMP_SVM As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_PercorsoIMP_Impostazioni As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_PercorsoEXP_Impostazioni As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_GPRS As System.Windows.Forms.Label
    Friend WithEvents Menu_Strumenti_Accesso As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents BT_Chiudi As System.Windows.Forms.Button
    Friend WithEvents TXT_Percorso As System.Windows.Forms.TextBox
    Friend WithEvents BT_Sfoglia As System.Windows.Forms.Button
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Timer_Play As System.Windows.Forms.Timer
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These playback controls are PictureBoxes rather than Buttons. They respond through Click but
    ''' cannot take keyboard focus, are skipped by Tab, and cannot be an AcceptButton or
    ''' CancelButton.
    ''' </summary>
    Friend WithEvents BT_Play As System.Windows.Forms.PictureBox
    Friend WithEvents BT_Next As System.Windows.Forms.PictureBox
    Friend WithEvents BT_Prev As System.Windows.Forms.PictureBox
    Friend WithEvents BT_Stop As System.Windows.Forms.PictureBox
    Friend WithEvents BT_Pausa As System.Windows.Forms.PictureBox
    Friend WithEvents LBL_Coordinate As System.Windows.Forms.Label
    ''' <summary>
    ''' An HScrollBar's user-reachable maximum is Maximum - LargeChange + 1. For example, with
    ''' Minimum 0, Maximum 100 and LargeChange 10, dragging stops at 91, though code can still set
    ''' Value up to 100.
    ''' </summary>
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents LBL_Intervallo As System.Windows.Forms.Label
    ''' <summary>
    ''' The same Maximum - LargeChange + 1 limit applies here. A Maximum meant to equal the last
    ''' index of a list is only reachable by dragging if LargeChange is 1.
    ''' </summary>
    Friend WithEvents HScrollBar_Coordinata As System.Windows.Forms.HScrollBar
    Friend WithEvents Tab_Percorso As System.Windows.Forms.TabPage
    Friend WithEvents BT_FormatoReverse As System.Windows.Forms.Button
    Friend WithEvents CMB_FormatoReverse As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusBar_Info As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Tool_RealTime_Mappa As System.Windows.Forms.ToolBarButton
    Friend WithEvents Menu_RubricaChiamare As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_RubricaModifica As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' On both file dialogs, ShowDialog returns DialogResult.OK only when the user confirms.
    ''' FileName should be trusted only after that, because on Cancel it keeps its previous value.
    ''' </summary>
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Menu_PercorsoIMP As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_PercorsoEXP_SVM As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Unlike the other fields, components is Private and not WithEvents. It is a container that
    ''' disposes every component added to it when it is disposed, so objects registered there are
    ''' released with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

End Class
