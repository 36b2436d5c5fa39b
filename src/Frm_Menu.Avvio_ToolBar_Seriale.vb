' Drives the main menu form of a serial-port locator client: on load it resolves all file paths,
' reads the configuration, shows the map page, fills the status bar, may open the port and sets
' controls by access role. The serial link goes through MSComm1, and COM_Aperta is the single test
' of whether it is open; every open or close is followed by Aggiorna_Pulsanti_COM so the toolbar
' matches the port state. Toolbar clicks are dispatched by button position, mostly into
' Funzione_ON with a one-letter code. Commands reach the device either directly through
' MSComm1.Output or through timers: Timer_Tentativi resends FUNZIONE_STR until FUNZIONE_OK is set,
' and Invio_Seriale_W writes FUNZIONE_STR_W one character per call. Shared state lives in
' module-level variables such as FUNZIONE_STR, FUNZIONE_OK, Numero_Chiamare and the Seriale_
' settings.
Imports System.IO

Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

#Region "Form_Menu (Load/Close)"
    Private Sub Frm_Menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Impostazione percorsi
        PERCORSO_SFW = Percorso_Software()
        ' All paths are set before anything else, because the steps below read them:
        ' Aggiorna_Cartina_Punto navigates to PERCORSO_FILE_PUNTO, and Aggiorna_Form uses
        ' PERCORSO_SFW and PERCORSO_INI.
        PERCORSO_FILE_PUNTO = Percorso_FilePuntoHTML()
        PERCORSO_FILE_PUNTO2 = Percorso_FilePunto2HTML()
        PERCORSO_FILE_PUNTO_CLICK = Percorso_FilePuntoClickHTML()
        PERCORSO_FILE_POLYLINE_HTML = Percorso_FilePolylineHTML()
        PERCORSO_FILE_POLYLINE = Percorso_FilePolyline()
        PERCORSO_INI = Percorso_File_INI()
        PERCORSO_INI_IMP_LOC = Percorso_File_INI_IMP_LOC()
        PERCORSO_MDB = Percorso_Database()
        PERCORSO_FILE_COORDINATA = Percorso_FileCoordinata()
        PERCORSO_FILE_DOWNLOAD = Percorso_Download()
        PERCORSO_FILE_GPRMC = Percorso_GPRMC()
        PERCORSO_FILE_UTENTE = Percorso_FileUtente()
        Path_Image = Percorso_Pulsanti()

        'Lettura impostazioni generali
        Leggi_Config()

        'Aggiornamento cartine
        Aggiorna_Cartina_Punto()

        'Aggiorna form menu con le impostazioni generali
        Aggiorna_Form()
        'Aggiorna schede impostazioni
        Aggiorna_Schede()

        ' Called after Aggiorna_Form, which may already have opened the port and enabled buttons,
        ' so the form starts with no function running.
        Funzione_OFF()

        'Controllo primoCHR
        Controlla_PrimoCHR()

        'Controllo accesso
        Select Case ACCESSO
            ' Each role sets the same seven controls; an ACCESSO value matching none of the three
            ' cases leaves them as the designer set them.
            Case "AMMINISTRATORE"
                TXT_LOG.Visible = False
                LBL_GPRS.Visible = False
                TXT_GPRSSMTP.Visible = False
                BT_GPRSImposta_SMTP.Visible = False
                'Verifica esistenza file "info utente"
                If Not File.Exists(PERCORSO_FILE_UTENTE) Then
                    ' For AMMINISTRATORE the PIN controls are shown only when the user info file
                    ' exists, so they have nothing to act on without it.
                    BT_INFO_ImpostaPIN.Visible = False
                    LBL_Info_PIN.Visible = False
                    TXT_INFO_PIN.Visible = False
                Else
                    BT_INFO_ImpostaPIN.Visible = True
                    LBL_Info_PIN.Visible = True
                    TXT_INFO_PIN.Visible = True
                End If
            Case "OSPITE"
                TXT_LOG.Visible = False
                LBL_GPRS.Visible = False
                TXT_GPRSSMTP.Visible = False
                BT_GPRSImposta_SMTP.Visible = False
                BT_INFO_ImpostaPIN.Visible = False
                LBL_Info_PIN.Visible = False
                TXT_INFO_PIN.Visible = False
            Case "FUTURA"
                TXT_LOG.Visible = True
                LBL_GPRS.Visible = True
                TXT_GPRSSMTP.Visible = True
                BT_GPRSImposta_SMTP.Visible = True
                BT_INFO_ImpostaPIN.Visible = True
                LBL_Info_PIN.Visible = True

                TXT_INFO_PIN.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Stops both timers and resets the function state before closing, so Timer_Tentativi cannot
    ''' resend FUNZIONE_STR while the form is going away.
    ''' </summary>
    Private Sub Frm_Menu_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Chiusura lettura realtime
        Timer_Play.Enabled = False

        'Chiusura funzioni con tentativi
        FUNZIONE_OK = True
        ' FUNZIONE_OK is set to True before this, so that a Timer_Tentativi tick already queued
        ' takes its stop branch instead of writing to the port.
        FUNZIONE_STR = ""
        FUNZIONE = Nothing
        Timer_Tentativi.Enabled = False
        Funzione_OFF()
        PULSANTE = ""

        'Se un file è in uso per il player lo chiudo
        If FILE_APERTO Then
            ' The flag is cleared before the stream is closed, so a second pass through Closing
            ' will not close the same stream again.
            FILE_APERTO = False
            Chiudi_File_Stream_r()
        End If

        End
    End Sub
#End Region
#Region "Aggiorna FORM Menu e le varie azioni"
    ''' <summary>
    ''' Refreshes the logo, the called-number panel and the COM panel from the current settings,
    ''' then the toolbar; it runs at load and after every settings dialog.
    ''' </summary>
    Private Sub Aggiorna_Form()
        If File_Esiste(PERCORSO_SFW & "Immagini\Logo.jpg") Then
            ' Image.FromFile keeps the file locked while the image is in use, so the image loaded
            ' by the previous call is released first.
            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            ' The previous image is disposed first because Image.FromFile keeps the file locked
            ' for as long as the image is alive.
            PictureBox1.Image = Image.FromFile(PERCORSO_SFW & "Immagini\Logo.jpg")
        End If

        '---------------------------------------------------------------------
        'Numero di Telefono
        '---------------------------------------------------------------------
        If Numero_Predefinito = "0" Then
            'No numero predefinito
            If Numero_Chiamare = "" Then
                ' With Numero_Predefinito "0" the number is shown as it stands and never checked
                ' against the database.
                StatusBar_Nominativo.Text = "Nominativo: -"
            Else
                StatusBar_Nominativo.Text = "Nominativo: " & Numero_Chiamare
            End If
        Else
            'Verifica esistenza Numero nel Database MDB
            If Numero_Esiste_MDB(Numero_Chiamare) Then
                StatusBar_Nominativo.Text = "Nominativo: " & Numero_Chiamare
            Else
                ' A default number that is no longer in the MDB is cleared both in memory and in
                ' the INI file, so the next start does not look it up again.
                Numero_Chiamare = ""
                Numero_Predefinito = "0"
                FileINI.Ini.Write(PERCORSO_INI, "Numero", "Numero", Numero_Chiamare)
                FileINI.Ini.Write(PERCORSO_INI, "Numero", "Predefinito", Numero_Predefinito)
                StatusBar_Nominativo.Text = "Nominativo: -"
            End If
        End If
        '---------------------------------------------------------------------

        '---------------------------------------------------------------------
        'Porta Seriale
        '---------------------------------------------------------------------
        If Not COM_Aperta() Then
            ' Only runs while the port is closed; an already open port keeps its status text.
            ' Seriale_Avvio "0" means the port is not opened automatically, so only the closed
            ' state is shown.
            If Seriale_Avvio = "0" Then
                StatusBar_COM.Text = "COM" & Seriale_COM & " chiusa (" & Seriale_Velocità & "," & Seriale_Dati & "," & _
                Seriale_Parità & "," & Seriale_Stop & ")"
            Else
                ' Apri_COM also refreshes the toolbar itself, so only the status text and the
                ' error box are handled here.
                If Apri_COM() Then
                    StatusBar_COM.Text = "COM" & Seriale_COM & " aperta (" & Seriale_Velocità & "," & Seriale_Dati & "," & _
                Seriale_Parità & "," & Seriale_Stop & ")"
                Else
                    'COM occupata o non accessibile (porta inesistente)
                    StatusBar_COM.Text = "COM" & Seriale_COM & " chiusa (" & Seriale_Velocità & "," & Seriale_Dati & "," & _
               Seriale_Parità & "," & Seriale_Stop & ")"
                    ' Apri_COM swallows every error, so this message is the only sign that opening
                    ' failed.
                    MsgBox("Verificare che la porta COM scelta non sia già in uso o che sia valida.", MsgBoxStyle.Critical, "Errore COM")
                End If
            End If
        End If
        '---------------------------------------------------------------------

        '---------------------------------------------------------------------
        'Configurazione pulsanti pannello comandi - Modalità disponibili
        '---------------------------------------------------------------------
        Aggiorna_Pulsanti_COM()
        '---------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Brings the toolbar and settings buttons into line with the port state. It only ever enables
    ''' Menu_Strumenti_Accesso and never disables it.
    ''' </summary>
    Private Sub Aggiorna_Pulsanti_COM()
        '---------------------------------------------------------------------
        'Aggiorna accesso
        '---------------------------------------------------------------------
        If ACCESSO = "AMMINISTRATORE" Or ACCESSO = "FUTURA" Then
            Menu_Strumenti_Accesso.Enabled = True
        End If

        ' With the port open only Tool_COM_PC and, when a number is set, Tool_Chiama are enabled
        ' here; the other device buttons are left as they are.
        If COM_Aperta() Then
            'Tool bar
            Tool_COM.Pushed = True
            Tool_COM_PC.Enabled = True
            If Numero_Chiamare = "" Then
            Else
                ' Tool_Chiama is left disabled while Numero_Chiamare is empty, because Case 2 of
                ' the toolbar handler cannot dial without a number.
                Tool_Chiama.Enabled = True
                Tool_Chiama.Pushed = False
            End If
        Else
            'Tool bar
            Tool_COM.Pushed = False
            Tool_COM_PC.Pushed = False
            ' With the port closed every command that talks to the device is disabled, covering
            ' both the toolbar and the buttons on the settings tabs.
            Tool_Chiama.Enabled = False
            Tool_Chiama.Pushed = False
            Tool_COM_PC.Enabled = False
            Tool_Download.Enabled = False
            Tool_DownloadQuanti.Enabled = False
            Tool_DownloadRimuovi.Enabled = False
            Tool_RealTime.Enabled = False
            Tool_RealTime.Pushed = False
            Tool_MAIL.Enabled = False
            Tool_SMS.Enabled = False
            Tool_URL.Enabled = False
            Tool_LeggiMEM.Enabled = False
            'Disabilita ToolBar
            BT_INFO_Imposta.Enabled = False
            BT_INFO_ImpostaPIN.Enabled = False
            BT_DestinatariSMS.Enabled = False
            BT_DestinatariMAIL.Enabled = False
            BT_DestinatariMOVFERM.Enabled = False
            BT_DestinatariGeofence.Enabled = False
            BT_DestinatariAutoreport.Enabled = False
            BT_DestinatariSquillo.Enabled = False
            BT_LOGContinuoFrequenza.Enabled = False
            BT_LOGContinuoON.Enabled = False
            BT_LOGMovFrequenza.Enabled = False
            BT_LOGMovON.Enabled = False
            BT_GPRSImposta_APN.Enabled = False
            BT_GPRSImposta_PSW.Enabled = False
            BT_GPRSImposta_SMTP.Enabled = False
            BT_GPRSImposta_USER.Enabled = False
            BT_GPSImposta.Enabled = False
            BT_AutoreportImpostaCONT.Enabled = False
            BT_AutoreportImpostaSAT.Enabled = False
            BT_AutoreportImpostaMOV.Enabled = False
            BT_SensAllarme.Enabled = False
            BT_SensFermata.Enabled = False
            BT_SensSensibilità.Enabled = False
            BT_Numeri.Enabled = False
            BT_Mail1.Enabled = False
            BT_Mail2.Enabled = False
            BT_Mail3.Enabled = False
            BT_Mail4.Enabled = False
            BT_Mail5.Enabled = False
            BT_Mail6.Enabled = False
            BT_Mail7.Enabled = False
            BT_Mail8.Enabled = False
            'Tool bar scheda imp mail
            BT_MailMittente.Enabled = False
            BT_MailCancella.Enabled = False
            BT_MailLeggi.Enabled = False
            BT_URL.Enabled = False
            'Tool bar scheda imp_geofence
            BT_GeofenceON.Enabled = False
            BT_GeofenceLATLONG.Enabled = False
            'Tool bar scheda imp_sms
            BT_FormatoMAIL.Enabled = False
            BT_FormatoSMS.Enabled = False
            BT_FormatoReverse.Enabled = False

            ' Ends any running function, because it could no longer reach the device.
            Funzione_OFF()
        End If
    End Sub
    ''' <summary>
    ''' Resets the live GPS, memory, PC-link and firmware panels to "nd" or "-", but only when the
    ''' port is really closed.
    ''' </summary>
    Private Sub Aggiorna_Form_COM()
        If COM_Aperta() Then
            Exit Sub
        End If
        StatusPanel_DataOra.Text = "Data/Ora: nd"
        StatusPanel_Latitudine.Text = "Latitudine: nd"
        StatusPanel_Longitudine.Text = "Longitudine: nd"
        StatusPanel_NumSat.Text = "Satelliti: nd"
        StatusPanel_Velocità.Text = "Velocità: nd"
        StatusPanel_FIX.Text = "Segnale: nd"
        StatusBar_PuntiMemoria.Text = "Punti: nd"
        StatusBar_PC.Text = "Connessione PC: Disattiva"
        StatusBar_Versione.Text = "Fw: -"
        ' Cleared together with the firmware panel, so the version is requested again only once a
        ' port is open.
        CHIEDI_VERSIONE = False
        Funzione_OFF()
    End Sub
    ''' <summary>
    ''' Clears only the position and memory panels. Unlike Aggiorna_Form_COM it leaves the PC
    ''' connection, the firmware version and the running function alone.
    ''' </summary>
    Public Sub Player_Chiudi()
        StatusPanel_DataOra.Text = "Data/Ora: nd"
        StatusPanel_Latitudine.Text = "Latitudine: nd"
        StatusPanel_Longitudine.Text = "Longitudine: nd"
        StatusPanel_NumSat.Text = "Satelliti: nd"
        StatusPanel_Velocità.Text = "Velocità: nd"
        StatusPanel_FIX.Text = "Segnale: nd"
        StatusBar_PuntiMemoria.Text = "Punti: nd"
    End Sub
#End Region
#Region "Porta seriale (Apri/Chiudi)"
    ''' <summary>
    ''' The result is taken from COM_Aperta after the attempt, not from whether any step raised an
    ''' error.
    ''' </summary>
    Private Function Apri_COM() As Boolean
        ' Every error is ignored, for example an invalid or busy port number, so execution always
        ' reaches the PortOpen check below.
        On Error Resume Next
        MSComm1.CommPort = CShort(Seriale_COM)
        ' MSComm Settings takes the form "baud,parity,data,stop", so parity comes before the data
        ' bits here, even though the status texts show data bits first.
        MSComm1.Settings = Seriale_Velocità & "," & Seriale_Parità & "," & Seriale_Dati & "," & Seriale_Stop
        ' RThreshold 1 and InputLen 1 make the control raise a receive event for each incoming
        ' character and return one character per Input read.
        MSComm1.RThreshold = 1
        MSComm1.InputLen = 1
        MSComm1.PortOpen = True
        If COM_Aperta() Then
            Apri_COM = True
        Else
            Apri_COM = False
        End If
        ' Refreshing the toolbar here means every caller of Apri_COM gets the buttons updated
        ' without doing it itself.
        Aggiorna_Pulsanti_COM()
    End Function
    ''' <summary>
    ''' Returns whether the port is still open after the close attempt, so True means the port did
    ''' not close.
    ''' </summary>
    Private Function Chiudi_COM() As Boolean
        If MSComm1.PortOpen Then
            MSComm1.PortOpen = False
        End If
        If COM_Aperta() Then
            Chiudi_COM = True
        Else
            Chiudi_COM = False
        End If
        ' Resets the status panels first and then the buttons, the same pair of steps used
        ' whenever the port state changes.
        Aggiorna_Form_COM()
        Aggiorna_Pulsanti_COM()
    End Function
    ''' <summary>
    ''' The single test of the port state used throughout the form.
    ''' </summary>
    Private Function COM_Aperta() As Boolean
        If MSComm1.PortOpen Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region
#Region "Cartine"
    Private Sub Aggiorna_Cartina_Punto()
        WebBrowser.Navigate(PERCORSO_FILE_PUNTO)
    End Sub
    Private Sub Aggiorna_Cartina_Punto2()
        WebBrowser.Navigate(PERCORSO_FILE_PUNTO2)
    End Sub
    Private Sub Aggiorna_Cartina_Polyline()
        ' And checks both files even when the first is missing; the map is shown only if the
        ' polyline data and its HTML page both exist.
        If File.Exists(PERCORSO_FILE_POLYLINE) And File.Exists(PERCORSO_FILE_POLYLINE_HTML) Then
            WebBrowser.Navigate(PERCORSO_FILE_POLYLINE_HTML)
        Else
            MsgBox("Non è stato rilevato alcun percorso valido da mostrare.", MsgBoxStyle.Critical, "File non trovato")
        End If
    End Sub
#End Region
#Region "Menù e ToolBar"
    ''' <summary>
    ''' Dispatches on the clicked button's position in ToolBar.Buttons, so adding, removing or
    ''' moving a button shifts every Case below. Positions with no Case do nothing.
    ''' </summary>
    Private Sub ToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        Dim index As Integer = ToolBar.Buttons.IndexOf(e.Button)
        Select Case index
            Case 0
                ' Tool_COM.Pushed decides the action: pushed opens the port unless it is already
                ' open, released closes it and ends any running function.
                If Tool_COM.Pushed Then 'COM aperta
                    If COM_Aperta() Then
                        'COM già aperta, nessuna azione
                    Else
                        If Apri_COM() Then
                            'apro la COM
                            StatusBar_COM.Text = "COM" & Seriale_COM & " aperta (" & Seriale_Velocità & "," & Seriale_Dati & "," & _
                            Seriale_Parità & "," & Seriale_Stop & ")"
                        Else
                            StatusBar_COM.Text = "COM" & Seriale_COM & " chiusa (" & Seriale_Velocità & "," & Seriale_Dati & "," & _
                            Seriale_Parità & "," & Seriale_Stop & ")"
                        End If
                    End If

                Else 'COM chiusa
                    Chiudi_COM()
                    Funzione_OFF()

                    'Visualizzazione COM chiusa nello stato
                    StatusBar_COM.Text = "COM" & Seriale_COM & " chiusa (" & Seriale_Velocità & "," & Seriale_Dati & "," & _
                         Seriale_Parità & "," & Seriale_Stop & ")"
                End If
            Case 1
                If COM_Aperta() Then
                    ' Tool_COM_PC.Pushed chooses between Funzione_ON("A") and Funzione_ON("F").
                    If Tool_COM_PC.Pushed = True Then
                        Funzione_ON("A")
                    Else
                        Funzione_ON("F")
                    End If
                End If
            Case 2
                If COM_Aperta() Then
                    'Impostare funzione di chiamata
                    If Numero_Chiamare = "" Then
                        'Nessun numero da chiamare
                    Else
                        ' Pushed means no call is active yet: the Hayes dial command "ATD
                        ' <number>" ends with a carriage return. For example, number 3331234567
                        ' sends "ATD 3331234567" followed by CR.
                        If Tool_Chiama.Pushed Then
                            'Non chiamato
                            MSComm1.Output = "ATD " & Numero_Chiamare & vbCr
                            Tool_Chiama.Pushed = True
                            Funzione_ON("C")
                        Else
                            'Chiamato
                            If MsgBox("Si desidera interrompere la connessione dati con il localizzatore?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Chiamata...") = MsgBoxResult.Yes Then
                                ' If the PC link is inactive, a space plus CR is sent and the
                                ' function ends; otherwise Funzione_ON("F") runs instead.
                                If StatusBar_PC.Text = "Connessione PC: Disattiva" Then
                                    MSComm1.Output = " " & vbCr
                                    Funzione_OFF()
                                Else
                                    Funzione_ON("F")
                                End If
                            Else

                                ' Answering No keeps the call: the button is pushed again, and
                                ' only the running function is stopped.
                                Funzione_OFF()
                                Tool_Chiama.Pushed = True
                            End If
                        End If
                    End If
                End If
            Case 3
                Menu_RubricaChiamare_Click(sender, e)
            Case 5
                Funzione_ON("M")
            Case 6
                'Player...
                If PERCORSO_FILE_PLAYER.Length > 0 Then
                    ' A download is refused while a player file path is set, so the download and
                    ' the player are never active at the same time.
                    MsgBox("Si prega di chiudere il file utilizzato per il Player prima di procedere al download del percorso memorizzato nell'unità di localizzazione.", MsgBoxStyle.Information, "Download...")
                Else
                    ' COORDINATE_QUANTI is reset to 1 before each download starts.
                    COORDINATE_QUANTI = 1
                    Funzione_ON("D")
                End If
            Case 7
                If MsgBox("Sicuro di voler eliminare tutti i punti presenti nella memoria del localizzatore?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Eliminazione") = MsgBoxResult.Yes Then
                    ' Prepares a write of six characters starting at location 721. Invio_Seriale_W
                    ' then sends one character per call, advancing through locations 721 to 726.
                    FUNZIONE_STR_W_LOC = 721
                    FUNZIONE_STR_W_NCHR = 1
                    FUNZIONE_STR_W = ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(0)
                    ' Completa_Stringa_W is given the same length of 6 as the string built just
                    ' above.
                    Completa_Stringa_W(FUNZIONE_STR_W, 6)
                    Funzione_ON("W")
                End If
            Case 9
                ' Funzione_ON("R") runs on every click, and the button's pushed state is then
                ' flipped by hand.
                Funzione_ON("R")
                If Tool_RealTime.Pushed = False Then
                    'non premuto
                    Tool_RealTime.Pushed = True
                Else
                    'Premuto
                    Tool_RealTime.Pushed = False
                End If
            Case 10
                'Aggiornamento cartina
                Aggiorna_Cartina_Punto()
            Case 12
                Funzione_ON("U")
            Case 13
                Funzione_ON("E")
            Case 14
                Funzione_ON("S")
            Case 16
                Funzione_ON("I")
            Case 17
                Menu_PercorsoIMP_Impostazioni_Click(sender, e)
            Case 19
                ' Same dialog as the settings menu, but opened with Scheda = 2. The menu form
                ' stays disabled while it is open, and Aggiorna_Form applies any changed settings
                ' afterwards.
                FormImpostazioni = New Frm_Impostazioni
                Scheda = 2
                Enabled = False
                FormImpostazioni.ShowDialog()
                FormImpostazioni.Dispose()
                Enabled = True
                Aggiorna_Form()
            Case 20
                Menu_Strumenti_Fuso_Click(sender, e)
            Case 22
                Menu_Strumenti_Impostazioni_Click(sender, e)
            Case 24
                Menu_Help_About_Click(sender, e)
            Case 25
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Settings in an INI file count as valid only when the Localizzatore_IMEI key under
    ''' IMPOSTAZIONI is not empty.
    ''' </summary>
    Private Function INI_Impostazioni_Valido(ByVal percorso As String) As Boolean
        Dim imei As String = Leggi_INI(percorso, "IMPOSTAZIONI", "Localizzatore_IMEI")
        If imei.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
#Region "Sottomenu File"
#Region "Sottomenu Fuso"
    ''' <summary>
    ''' Each dialog handler follows the same order: disable this form, show the dialog modally,
    ''' dispose it, then enable this form again.
    ''' </summary>
    Private Sub Menu_Strumenti_Fuso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Fuso.Click
        FormImpostazioniFuso = New Frm_Impostazioni_Fuso
        Enabled = False
        FormImpostazioniFuso.ShowDialog()
        FormImpostazioniFuso.Dispose()
        Enabled = True
    End Sub
#End Region
    Private Sub Menu_Help_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Help_About.Click
        FrmAbout = New Frm_About
        Enabled = False
        FrmAbout.ShowDialog()
        FrmAbout.Dispose()
        Enabled = True
    End Sub
#Region "Sottomenu Strumenti"

    ''' <summary>
    ''' Aggiorna_Form runs after the dialog so that changes to the number or the serial port take
    ''' effect at once.
    ''' </summary>
    Private Sub Menu_Strumenti_Impostazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Impostazioni.Click
        FormImpostazioni = New Frm_Impostazioni
        Scheda = 1
        Enabled = False
        FormImpostazioni.ShowDialog()
        FormImpostazioni.Dispose()
        Enabled = True
        Aggiorna_Form()
    End Sub
    Private Sub Menu_Strumenti_Accesso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_Accesso.Click
        FormAccessoSET = New Frm_Accesso_SET
        Enabled = False
        FormAccessoSET.ShowDialog()
        FormAccessoSET.Dispose()
        Enabled = True
    End Sub
#End Region
    ''' <summary>
    ''' Builds a status-bar clock in the form dd/MM/yyyy - HH.mm.ss; for example 5 March 2024 at
    ''' 9:07:03 becomes "05/03/2024 - 09.07.03".
    ''' </summary>
    Private Sub Timer_DataOra_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_DataOra.Tick
        Dim Giorno, Mese, Anno, Ora, Minuti, Secondi As String
        ' Every part comes from the same instant.
        Dim Adesso As Date = Now
        ' Assigning an Integer to a String turns it into its decimal text, which is why the length
        ' tests below work.
        Giorno = Adesso.Day
        Mese = Adesso.Month
        Anno = Adesso.Year
        Ora = Adesso.Hour
        Minuti = Adesso.Minute
        Secondi = Adesso.Second

        ' Each part shorter than two characters gets one leading zero; the four-digit year is
        ' never padded.
        If Giorno.Length < 2 Then
            Giorno = "0" & Giorno
        End If
        If Mese.Length < 2 Then
            Mese = "0" & Mese
        End If
        If Anno.Length < 2 Then
            Anno = "0" & Anno
        End If
        If Ora.Length < 2 Then
            Ora = "0" & Ora
        End If
        If Minuti.Length < 2 Then
            Minuti = "0" & Minuti
        End If
        If Secondi.Length < 2 Then
            Secondi = "0" & Secondi
        End If

        StatusBar_Ora.Text = Giorno & "/" & Mese & "/" & Anno & " - " & Ora & "." & Minuti & "." & Secondi
    End Sub
    ''' <summary>
    ''' Opens the same settings dialog on the same tab as Menu_Strumenti_Impostazioni_Click.
    ''' </summary>
    Private Sub Menu_Strumenti_PortaSeriale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Strumenti_PortaSeriale.Click
        FormImpostazioni = New Frm_Impostazioni
        Scheda = 1
        Enabled = False
        FormImpostazioni.ShowDialog()
        FormImpostazioni.Dispose()
        Enabled = True
        Aggiorna_Form()
    End Sub
#End Region
#End Region
#Region "Invio dati e funzioni Seriale"
    ''' <summary>
    ''' Writes only while the port is open; with the port closed the string is dropped without any
    ''' notice.
    ''' </summary>
    Private Sub Invio_Seriale(ByVal stringa As String)
        If COM_Aperta() Then
            MSComm1.Output = stringa
        End If
    End Sub
    ''' <summary>
    ''' Nothing is written here: the string is stored in STRINGA_SERIALE and Timer_InvioSeriale is
    ''' started. A second call before the timer fires replaces the waiting string.
    ''' </summary>
    Private Sub Invio_Seriale_Ritardato(ByVal stringa As String)
        If COM_Aperta() Then
            STRINGA_SERIALE = stringa
            Timer_InvioSeriale.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Each call writes one "LLLL,CCC" pair for the character at FUNZIONE_STR_W_NCHR and then
    ''' advances both counters, so it must be called again for every character.
    ''' </summary>
    Private Sub Invio_Seriale_W(ByVal stringa As String)
        'Funzione speciale in WRITE per invio sequenze di caratteri in stringhe
        'ritardate da 0,5 secondi l'una dalla successiva
        Dim CARATTERE As String
        Dim CODICE As Integer
        Dim i As Integer
        Dim LOCAZIONE As String

        ' The end test uses the length of FUNZIONE_STR_W, while the character itself is read from
        ' the stringa argument, so both should hold the same text.
        If COM_Aperta() Then
            If FUNZIONE_STR_W_NCHR > FUNZIONE_STR_W.Length Then
                ' Once the index passes the last character the sequence is complete and the
                ' function is switched off.
                Funzione_OFF()
            Else

                ' The location is padded with zeros to four digits, for example 721 becomes
                ' "0721".
                LOCAZIONE = FUNZIONE_STR_W_LOC
                'Completa stringa locazione
                i = LOCAZIONE.Length + 1
                Do Until i > 4
                    LOCAZIONE = "0" & LOCAZIONE
                    i = i + 1
                Loop
                'Completa stringa carattere
                CARATTERE = Mid(stringa, FUNZIONE_STR_W_NCHR, 1)
                ' The character is sent as its decimal code padded to three digits, for example
                ' "A" has code 65 and becomes "065", so the full output is "0721,065".
                CODICE = Asc(CARATTERE)
                CARATTERE = CODICE
                i = CARATTERE.Length + 1
                Do Until i > 3
                    CARATTERE = "0" & CARATTERE
                    i = i + 1
                Loop

                MSComm1.Output = LOCAZIONE & "," & CARATTERE

                ' Mirrors the written character into the number text boxes on the form as it is
                ' sent.
                Aggiorna_Form_Numeri(FUNZIONE_STR_W_LOC, CARATTERE)

                FUNZIONE_STR_W_NCHR += 1
                FUNZIONE_STR_W_LOC += 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends the written character to one of eight number boxes, chosen by location in bands of
    ''' 20: 0-19 goes to Numero1, 20-39 to Numero2, and so on up to 140-160 for Numero8.
    ''' </summary>
    Private Sub Aggiorna_Form_Numeri(ByVal locazione As String, ByVal carattere As String)
        'Serve a visualizzare i dati di tipo carattere scritti sulla s/w durante la scrittura
        Dim Loc As Integer
        Loc = CType(locazione, Integer)
        ' A code of 255 is not shown at all.
        If CType(carattere, Double) = 255 Then
        Else
            ' The three-digit code text is turned back into the character, for example "065"
            ' becomes "A".
            carattere = Chr(carattere)
            Select Case Loc
                ' Locations above 160, or below 0 in the innermost test, match no box and change
                ' nothing.
                Case Is <= 160
                    Select Case Loc
                        Case Else
                            If Loc >= 140 Then
                                TXT_Numeri_Numero8.Text = TXT_Numeri_Numero8.Text & carattere
                            Else
                                If Loc >= 120 Then
                                    TXT_Numeri_Numero7.Text = TXT_Numeri_Numero7.Text & carattere
                                Else
                                    If Loc >= 100 Then
                                        TXT_Numeri_Numero6.Text = TXT_Numeri_Numero6.Text & carattere
                                    Else
                                        If Loc >= 80 Then
                                            TXT_Numeri_Numero5.Text = TXT_Numeri_Numero5.Text & carattere
                                        Else
                                            If Loc >= 60 Then
                                                TXT_Numeri_Numero4.Text = TXT_Numeri_Numero4.Text & carattere
                                            Else
                                                If Loc >= 40 Then
                                                    TXT_Numeri_Numero3.Text = TXT_Numeri_Numero3.Text & carattere
                                                Else
                                                    If Loc >= 20 Then
                                                        TXT_Numeri_Numero2.Text = TXT_Numeri_Numero2.Text & carattere
                                                    Else
                                                        If Loc >= 0 Then
                                                            TXT_Numeri_Numero1.Text = TXT_Numeri_Numero1.Text & carattere
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                    End Select
            End Select
        End If
    End Sub
#End Region
#Region "Timer"
    ''' <summary>
    ''' Resends FUNZIONE_STR on every tick while FUNZIONE_OK is False; once it becomes True the
    ''' command is cleared and the timer stops itself.
    ''' </summary>
    Private Sub Timer_Tentativi_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Tentativi.Tick
        If FUNZIONE_OK = False Then
            If COM_Aperta() Then
                ' While the port is closed the tick sends nothing, but the timer keeps running
                ' until FUNZIONE_OK is set.
                MSComm1.Output = FUNZIONE_STR
            End If
        Else
            'No Tentativo
            FUNZIONE_STR = ""
            FUNZIONE = Nothing
            Timer_Tentativi.Enabled = False
        End If
    End Sub
#End Region
End Class
