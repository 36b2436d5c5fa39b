Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Job 14 (settings read), job 18 (settings writes, one test per tab) and job 19 (e-mail
' addresses), against the stand-in's settings memory; each write is read back by a settings read.
Public Class Test_Impostazioni

    ' Runs the steps given after an administrator's link (and its first settings read).
    Private Shared Sub Con_Localizzatore(ByVal passi As Action(Of Copione), Optional ByVal firmware As Integer = 6, Optional ByVal prima As Action = Nothing)
        ' Preparazione runs first and the optional prima action after it, so anything prima writes
        ' is already in place when Localizzatore_Su_COM1 starts and the administrator links.
        Preparazione()
        If prima IsNot Nothing Then prima()
        ' The tracker lives only inside this Using block, so every step, including the reread at
        ' the end of passi, has to finish within Esegui; the assertions a test makes after
        ' Con_Localizzatore read the form state left behind once the tracker is gone.
        Using New Localizzatore_Su_COM1(firmware)
            Dim copione As New Copione
            ' Collega_Amministratore adds the link and its first settings read to the script, so
            ' passi always starts from tabs already filled from the tracker's memory.
            Test_Collegamento.Collega_Amministratore(copione)
            ' passi only appends Fai, Aspetta and Rispondi steps to the same script; nothing
            ' touches the form until Esegui runs them in order.
            passi(copione)
            copione.Esegui()
        End Using
    End Sub

    ' Clicks a write button and waits for the tracker's answer to the last location written.
    Private Shared Function Scrivi(ByVal copione As Copione, ByVal bottone As Func(Of Button), ByVal ultima As String) As Copione
        ' The button is passed as a Func and resolved inside the step, so the control is looked up
        ' when the step runs, not when the script is built. The wait ends only when the log names
        ' the last location given and FUNZIONE_OK is set: for the SMS format the test passes
        ' "0370,003" and waits for "SCRIVO POS 0370,003".
        Return copione.Fai(Sub()
                               ' The log is emptied before the click so the wait can only match
                               ' text produced by this write; an identical earlier line would end
                               ' the wait before the tracker answered.
                               FrmMenu.TXT_LOG.Text = ""
                               Clic(bottone())
                           End Sub) _
            .Aspetta("scritto fino a " & ultima, Function() FrmMenu.TXT_LOG.Text.Contains("SCRIVO POS " & ultima) AndAlso FUNZIONE_OK)
    End Function

    ' Reads the settings again (Leggi Memoria) and waits for the tabs to be filled.
    Private Shared Function Rileggi(ByVal copione As Copione) As Copione
        Return copione.Fai(Sub()
                               ' The IMEI box is emptied first because the wait treats any
                               ' non-empty IMEI as the end of the new read; without clearing it
                               ' the wait would pass at once on the previous read's values.
                               FrmMenu.TXT_INFO_IMEI.Text = ""
                               Premi(FrmMenu.Tool_LeggiMEM)
                           End Sub) _
            .Aspetta("impostazioni rilette", Function() FrmMenu.TXT_INFO_IMEI.Text <> "" AndAlso FUNZIONE_OK)
    End Function

    ''' <summary>
    ''' Reads a key from the IMPOSTAZIONI section of Localizzatore.ini in the program folder; the
    ''' tests compare it with what they wrote or expect the read to have stored.
    ''' </summary>
    Private Shared Function Valore(ByVal chiave As String) As String
        Return Leggi_INI(File_Programma("Localizzatore.ini"), "IMPOSTAZIONI", chiave)
    End Function

    <Fact>
    Public Sub Lettura_Impostazioni_Riempie_File_E_Schede()
        Con_Localizzatore(Sub(c)
                              ' The first settings read from Con_Localizzatore fills the tabs;
                              ' this waits for the tracker's IMEI before checking the other
                              ' fields.
                              c.Aspetta("schede riempite", Function() FrmMenu.TXT_INFO_IMEI.Text = "356938035643809") _
                               .Fai(Sub()
                                        ' With the default firmware 6 the read shows "Fw: 6", the
                                        ' three-field time label hh/mm/ss and gestore index 3.
                                        Assert.Equal("Localizzatore", FrmMenu.TXT_INFO_Nome.Text)
                                        Assert.Equal("Fw: 6", FrmMenu.StatusBar_Versione.Text)
                                        Assert.Equal("hh/mm/ss", FrmMenu.LBL_AutoreportCONT_hms.Text)
                                        Assert.Equal(3, FrmMenu.CMB_GPRSGestore.SelectedIndex)
                                        ' Mail3 is written with its own button; the wait after
                                        ' this step accepts the log line "AGGIUNTA ESEGUITA" as
                                        ' the answer to an address write.
                                        FrmMenu.TXT_Mail3.Text = "anna@example.com"
                                        Clic(FrmMenu.BT_Mail3)
                                    End Sub) _
                               .Aspetta("indirizzo scritto", Function() FrmMenu.TXT_LOG.Text.Contains("AGGIUNTA ESEGUITA") AndAlso FUNZIONE_OK) _
                               .Fai(Sub()
                                        ' Clearing the box and deleting Localizzatore.ini before
                                        ' the reread means the assertions below can pass only if
                                        ' Rileggi refills both the file and Mail3, not if they are
                                        ' left over from the first read or the write.
                                        FrmMenu.TXT_Mail3.Text = ""
                                        File.Delete(File_Programma("Localizzatore.ini"))
                                    End Sub)
                              Rileggi(c)
                          End Sub)
        ' After the reread the INI holds the identity and firmware values, firmware 6 stored as
        ' "006", plus the Mail3 address just written and an empty MAIL1.
        Assert.Equal("356938035643809", Valore("Localizzatore_IMEI"))
        Assert.Equal("Localizzatore", Valore("Localizzatore_Nome"))
        Assert.Equal("006", Valore("Versione_Firmware"))
        Assert.Equal("255", Valore("GPS_ON/OFF"))
        Assert.Equal("anna@example.com", Valore("MAIL3"))
        Assert.Equal("", Valore("MAIL1"))
        ' Mail3 is back in its box from the reread even though it was emptied just before it.
        Assert.Equal("anna@example.com", FrmMenu.TXT_Mail3.Text)
    End Sub

    <Fact>
    Public Sub Numeri_Di_Telefono_Con_Tastierino_E_Cancellazione()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' Index 1 of the position combo targets position 2, as the
                                        ' confirmation prompt answered below shows.
                                        FrmMenu.TabControl1.SelectedTab = FrmMenu.Tab_Numeri
                                        FrmMenu.CMB_Numeri_POS.SelectedIndex = 1
                                        ' Before any key is pressed BT_1 is disabled.
                                        Assert.False(FrmMenu.BT_1.Enabled)
                                        ' Keys are pressed in order p, 3, 9, 3, 3, 3, 7, c: p
                                        ' gives the leading plus, the digits make "+393337", and c
                                        ' removes the last digit, leaving "+39333" as asserted
                                        ' below.
                                        For Each tasto As Button In {FrmMenu.BT_p, FrmMenu.BT_3, FrmMenu.BT_9, FrmMenu.BT_3, FrmMenu.BT_3, FrmMenu.BT_3, FrmMenu.BT_7, FrmMenu.BT_c}
                                            Clic(tasto)
                                        Next
                                        ' Once a plus is in the box BT_p is disabled, so only one
                                        ' plus can be entered.
                                        Assert.False(FrmMenu.BT_p.Enabled)
                                        Assert.Equal("+39333", FrmMenu.TXT_Numeri_Numero.Text)
                                        ' Cleared so the wait for the write's log line cannot
                                        ' match older output.
                                        FrmMenu.TXT_LOG.Text = ""
                                        ' With a number in the box BT_Numeri asks to store it;
                                        ' Rispondi answers Yes to that exact prompt, and the
                                        ' number is then copied into TXT_Numeri_Numero2 for
                                        ' position 2.
                                        Clic(FrmMenu.BT_Numeri)
                                    End Sub) _
                               .Rispondi("Memorizzare il numero di telefono +39333 nella posizione 2?", DialogResult.Yes) _
                               .Aspetta("scritto", Function() FrmMenu.TXT_LOG.Text.Contains("SCRIVO POS 0039,255") AndAlso FUNZIONE_OK) _
                               .Fai(Sub() Assert.Equal("+39333", FrmMenu.TXT_Numeri_Numero2.Text))
                              Rileggi(c) _
                               .Fai(Sub()
                                        ' After the reread the number is both in the position-2
                                        ' box and under Numero2 in the INI, so it came from the
                                        ' tracker's memory.
                                        Assert.Equal("+39333", FrmMenu.TXT_Numeri_Numero2.Text)
                                        Assert.Equal("+39333", Valore("Numero2"))
                                        ' With the number box empty the same button asks to delete
                                        ' position 2 instead, and the expected log line is the
                                        ' same one as for the store.
                                        FrmMenu.TXT_Numeri_Numero.Text = ""
                                        FrmMenu.TXT_LOG.Text = ""
                                        Clic(FrmMenu.BT_Numeri)
                                    End Sub) _
                               .Rispondi("Eliminare il numero di telefono presente nella locazione 2?", DialogResult.Yes) _
                               .Aspetta("cancellato", Function() FrmMenu.TXT_LOG.Text.Contains("SCRIVO POS 0039,255") AndAlso FUNZIONE_OK)
                              ' This final reread is what empties TXT_Numeri_Numero2 and Numero2,
                              ' checked after the tracker has closed.
                              Rileggi(c)
                          End Sub)
        Assert.Equal("", FrmMenu.TXT_Numeri_Numero2.Text)
        Assert.Equal("", Valore("Numero2"))
    End Sub

    <Fact>
    Public Sub Formati_SMS_EMail_E_Reverse()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' The three formats are set to non-default indexes,
                                        ' written, then reset to 0 before the reread, so the
                                        ' asserted indexes can only come from memory.
                                        FrmMenu.CMB_FormatoSMS.SelectedIndex = 2
                                        FrmMenu.CMB_FormatoMAIL.SelectedIndex = 4
                                        FrmMenu.CMB_FormatoReverse.SelectedIndex = 1
                                    End Sub)
                              ' Each write waits for its own expected string: "0370,003" for SMS
                              ' index 2, "0371,005" for MAIL index 4, "1007,001" for reverse index
                              ' 1.
                              Scrivi(c, Function() FrmMenu.BT_FormatoSMS, "0370,003")
                              Scrivi(c, Function() FrmMenu.BT_FormatoMAIL, "0371,005")
                              Scrivi(c, Function() FrmMenu.BT_FormatoReverse, "1007,001")
                              c.Fai(Sub()
                                        FrmMenu.CMB_FormatoSMS.SelectedIndex = 0
                                        FrmMenu.CMB_FormatoMAIL.SelectedIndex = 0
                                        FrmMenu.CMB_FormatoReverse.SelectedIndex = 0
                                    End Sub)
                              Rileggi(c)
                          End Sub)
        Assert.Equal(2, FrmMenu.CMB_FormatoSMS.SelectedIndex)
        Assert.Equal(4, FrmMenu.CMB_FormatoMAIL.SelectedIndex)
        Assert.Equal(1, FrmMenu.CMB_FormatoReverse.SelectedIndex)
    End Sub

    <Fact>
    Public Sub GPRS_Con_Gestore_Predefinito_O_APN_Personalizzato()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' Choosing gestore 2 fills the APN box with
                                        ' "internet.wind" by itself; index 3 leaves the box free
                                        ' for a custom APN, user and password.
                                        FrmMenu.CMB_GPRSGestore.SelectedIndex = 2
                                        Assert.Equal("internet.wind", FrmMenu.TXT_GPRSAPN.Text)
                                        FrmMenu.CMB_GPRSGestore.SelectedIndex = 3
                                        FrmMenu.TXT_GPRSAPN.Text = "web.example.it"
                                        FrmMenu.TXT_GPRSUsername.Text = "utente"
                                        FrmMenu.TXT_GPRSPassword.Text = "segreta"
                                    End Sub)
                              ' APN, user and password are three separate writes, each waiting for
                              ' its own last location.
                              Scrivi(c, Function() FrmMenu.BT_GPRSImposta_APN, "0529,255")
                              Scrivi(c, Function() FrmMenu.BT_GPRSImposta_USER, "0559,255")
                              Scrivi(c, Function() FrmMenu.BT_GPRSImposta_PSW, "0589,255")
                              ' Switching to gestore 1 before the reread changes what the tab
                              ' shows, so the reread must restore both the custom APN and gestore
                              ' index 3 from memory.
                              c.Fai(Sub() FrmMenu.CMB_GPRSGestore.SelectedIndex = 1)
                              Rileggi(c)
                          End Sub)
        Assert.Equal("web.example.it", FrmMenu.TXT_GPRSAPN.Text)
        Assert.Equal(3, FrmMenu.CMB_GPRSGestore.SelectedIndex)
        Assert.Equal("utente", FrmMenu.TXT_GPRSUsername.Text)
        Assert.Equal("segreta", FrmMenu.TXT_GPRSPassword.Text)
    End Sub

    <Fact>
    Public Sub GPS_Acceso()
        Con_Localizzatore(Sub(c)
                              ' GPS on is index 1; it is written, reset to 0 and reread as in the
                              ' other tabs.
                              c.Fai(Sub() FrmMenu.CMB_GPS.SelectedIndex = 1)
                              Scrivi(c, Function() FrmMenu.BT_GPSImposta, "0711,001")
                              c.Fai(Sub() FrmMenu.CMB_GPS.SelectedIndex = 0)
                              Rileggi(c)
                          End Sub)
        Assert.Equal(1, FrmMenu.CMB_GPS.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Autoreport_Con_Firmware_6_In_Secondi()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' Valid values first: continuous report 01/30/05 and
                                        ' movement 00/02/00 as minutes, seconds and a third field,
                                        ' and satellites at index 2.
                                        FrmMenu.CMB_Autoreport_Continuo.SelectedIndex = 1
                                        FrmMenu.TXT_AutoreportContinuo_MIN.Text = "01"
                                        FrmMenu.TXT_AutoreportContinuo_SEC.Text = "30"
                                        FrmMenu.TXT_AutoreportContinuo_DEC.Text = "05"
                                        FrmMenu.CMB_AutoreportMOV.SelectedIndex = 1
                                        FrmMenu.TXT_AutoreportMOV_MIN.Text = "00"
                                        FrmMenu.TXT_AutoreportMOV_SEC.Text = "02"
                                        FrmMenu.TXT_AutoreportMOV_DEC.Text = "00"
                                        FrmMenu.CMB_Autoreport_SAT.SelectedIndex = 2
                                    End Sub)
                              ' Over 65535 s, or a third field that is not a number, nothing is written.
                              c.Fai(Sub()
                                        ' Each click in this step must be refused with a dialog
                                        ' and no write; the four Rispondi after the step match the
                                        ' clicks in order: minutes 19 on movement, minutes 19 on
                                        ' continuous, an empty third field on movement, then "x"
                                        ' in the continuous third field.
                                        FrmMenu.TXT_AutoreportMOV_MIN.Text = "19"
                                        Clic(FrmMenu.BT_AutoreportImpostaMOV)
                                        FrmMenu.TXT_AutoreportContinuo_MIN.Text = "19"
                                        Clic(FrmMenu.BT_AutoreportImpostaCONT)
                                        FrmMenu.TXT_AutoreportMOV_MIN.Text = "00"
                                        FrmMenu.TXT_AutoreportMOV_DEC.Text = ""
                                        Clic(FrmMenu.BT_AutoreportImpostaMOV)
                                        FrmMenu.TXT_AutoreportContinuo_MIN.Text = "01"
                                        FrmMenu.TXT_AutoreportContinuo_DEC.Text = "x"
                                        Clic(FrmMenu.BT_AutoreportImpostaCONT)
                                        ' Third fields are restored to their valid values before
                                        ' the real writes.
                                        FrmMenu.TXT_AutoreportMOV_DEC.Text = "00"
                                        FrmMenu.TXT_AutoreportContinuo_DEC.Text = "05"
                                    End Sub) _
                               .Rispondi("Il tempo impostato non può superare 18/12/15", DialogResult.OK) _
                               .Rispondi("Il tempo impostato non può superare 18/12/15", DialogResult.OK) _
                               .Rispondi("Il tempo impostato contiene caratteri non validi.", DialogResult.OK) _
                               .Rispondi("Il tempo impostato contiene caratteri non validi.", DialogResult.OK)
                              ' Expected answers for the valid writes: "0705,029" for continuous,
                              ' "0714,120" for movement and "0635,005" for satellites index 2.
                              Scrivi(c, Function() FrmMenu.BT_AutoreportImpostaCONT, "0705,029")
                              Scrivi(c, Function() FrmMenu.BT_AutoreportImpostaMOV, "0714,120")
                              Scrivi(c, Function() FrmMenu.BT_AutoreportImpostaSAT, "0635,005")
                              ' Some fields are cleared and satellites reset so the reread has to
                              ' fill each of them again.
                              c.Fai(Sub()
                                        FrmMenu.TXT_AutoreportContinuo_MIN.Text = ""
                                        FrmMenu.TXT_AutoreportMOV_SEC.Text = ""
                                        FrmMenu.CMB_Autoreport_SAT.SelectedIndex = 0
                                    End Sub)
                              Rileggi(c)
                          End Sub)
        ' Each time comes back as its three two-digit fields, zero padding included.
        Assert.Equal({"01", "30", "05"}, {FrmMenu.TXT_AutoreportContinuo_MIN.Text, FrmMenu.TXT_AutoreportContinuo_SEC.Text, FrmMenu.TXT_AutoreportContinuo_DEC.Text})
        Assert.Equal({"00", "02", "00"}, {FrmMenu.TXT_AutoreportMOV_MIN.Text, FrmMenu.TXT_AutoreportMOV_SEC.Text, FrmMenu.TXT_AutoreportMOV_DEC.Text})
        Assert.Equal(1, FrmMenu.CMB_Autoreport_Continuo.SelectedIndex)
        Assert.Equal(1, FrmMenu.CMB_AutoreportMOV.SelectedIndex)
        Assert.Equal(2, FrmMenu.CMB_Autoreport_SAT.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Autoreport_Con_Firmware_Precedente_In_Ore_E_Minuti()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' The tracker is started with firmware 5 (the argument at
                                        ' the end of the call), and the form then holds
                                        ' FIRMWARE_VERSIONE as "1" with the two-field label hh/mm.
                                        Assert.Equal("1", CStr(FIRMWARE_VERSIONE))
                                        Assert.Equal("hh/mm", FrmMenu.LBL_AutoreportCONT_hms.Text)
                                        FrmMenu.CMB_Autoreport_Continuo.SelectedIndex = 1
                                        FrmMenu.TXT_AutoreportContinuo_MIN.Text = "02"
                                        FrmMenu.TXT_AutoreportContinuo_SEC.Text = "15"
                                    End Sub)
                              ' With this firmware only minutes and seconds are entered; 02/15 is
                              ' expected to end at "0705,015".
                              Scrivi(c, Function() FrmMenu.BT_AutoreportImpostaCONT, "0705,015")
                              c.Fai(Sub() FrmMenu.TXT_AutoreportContinuo_SEC.Text = "")
                              Rileggi(c)
                          End Sub, firmware:=5)
        Assert.Equal("02", FrmMenu.TXT_AutoreportContinuo_MIN.Text)
        Assert.Equal("15", FrmMenu.TXT_AutoreportContinuo_SEC.Text)
        ' The third field stays hidden after the reread with this firmware.
        Assert.False(FrmMenu.TXT_AutoreportContinuo_DEC.Visible)
    End Sub

    <Fact>
    Public Sub Sensore_Di_Movimento()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' Alarm index 1, sensitivity index 11 and stop index 6 are
                                        ' expected to be written as "0700,001", "0706,012" and
                                        ' "0707,007".
                                        FrmMenu.CMB_SensAllarme.SelectedIndex = 1
                                        FrmMenu.CMB_SensSensibilità.SelectedIndex = 11
                                        FrmMenu.CMB_SensFermata.SelectedIndex = 6
                                    End Sub)
                              Scrivi(c, Function() FrmMenu.BT_SensAllarme, "0700,001")
                              Scrivi(c, Function() FrmMenu.BT_SensSensibilità, "0706,012")
                              Scrivi(c, Function() FrmMenu.BT_SensFermata, "0707,007")
                              c.Fai(Sub()
                                        FrmMenu.CMB_SensAllarme.SelectedIndex = 0
                                        FrmMenu.CMB_SensSensibilità.SelectedIndex = 0
                                        FrmMenu.CMB_SensFermata.SelectedIndex = 0
                                    End Sub)
                              Rileggi(c)
                          End Sub)
        Assert.Equal(1, FrmMenu.CMB_SensAllarme.SelectedIndex)
        ' Sensitivity and stop are checked by text after the reread: index 11 shows "12" and index
        ' 6 shows "07".
        Assert.Equal("12", FrmMenu.CMB_SensSensibilità.Text)
        Assert.Equal("07", FrmMenu.CMB_SensFermata.Text)
    End Sub

    <Fact>
    Public Sub Destinatari_SMS_EMail_E_Instradamenti()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' An empty memory (255) reads back as every box checked.
                                        For n As Integer = 1 To 8
                                            ' Controls.Find with True searches nested containers
                                            ' for the numbered boxes; only SMS 1 and 3 and e-mail
                                            ' 2 are left checked, and a missing box would fail at
                                            ' (0).
                                            CType(FrmMenu.Tab_Modalità.Controls.Find("CHK_DestinatariSMS" & n, True)(0), CheckBox).Checked = (n = 1 OrElse n = 3)
                                            CType(FrmMenu.Tab_Modalità.Controls.Find("CHK_DestinatariMAIL" & n, True)(0), CheckBox).Checked = (n = 2)
                                        Next
                                        ' The four routing combos get non-zero indexes so the
                                        ' reread has something to restore.
                                        FrmMenu.CMB_DestinatariMOVFERM.SelectedIndex = 3
                                        FrmMenu.CMB_DestinatariAutoreport.SelectedIndex = 1
                                        FrmMenu.CMB_DestinatariSquilli.SelectedIndex = 6
                                        FrmMenu.CMB_DestinatariGeofence.SelectedIndex = 1
                                    End Sub)
                              ' SMS recipients are expected at "1021,005" and e-mail at
                              ' "1022,002", then one value per routing combo.
                              Scrivi(c, Function() FrmMenu.BT_DestinatariSMS, "1021,005")
                              Scrivi(c, Function() FrmMenu.BT_DestinatariMAIL, "1022,002")
                              Scrivi(c, Function() FrmMenu.BT_DestinatariMOVFERM, "0708,051")
                              Scrivi(c, Function() FrmMenu.BT_DestinatariAutoreport, "0709,069")
                              Scrivi(c, Function() FrmMenu.BT_DestinatariSquillo, "0710,057")
                              Scrivi(c, Function() FrmMenu.BT_DestinatariGeofence, "0769,069")
                              c.Fai(Sub()
                                        ' Unchecking SMS1 and MAIL2 and zeroing the combos makes
                                        ' the reread responsible for setting them again.
                                        FrmMenu.CHK_DestinatariSMS1.Checked = False
                                        FrmMenu.CHK_DestinatariMAIL2.Checked = False
                                        FrmMenu.CMB_DestinatariMOVFERM.SelectedIndex = 0
                                        FrmMenu.CMB_DestinatariAutoreport.SelectedIndex = 0
                                        FrmMenu.CMB_DestinatariSquilli.SelectedIndex = 0
                                        FrmMenu.CMB_DestinatariGeofence.SelectedIndex = 0
                                    End Sub)
                              Rileggi(c)
                          End Sub)
        ' After the reread SMS1 and SMS3 are checked and SMS2 and SMS4 unchecked, matching what
        ' was written rather than the all-checked empty memory.
        Assert.Equal({True, False, True, False}, {FrmMenu.CHK_DestinatariSMS1.Checked, FrmMenu.CHK_DestinatariSMS2.Checked, FrmMenu.CHK_DestinatariSMS3.Checked, FrmMenu.CHK_DestinatariSMS4.Checked})
        Assert.Equal({False, True, False}, {FrmMenu.CHK_DestinatariMAIL1.Checked, FrmMenu.CHK_DestinatariMAIL2.Checked, FrmMenu.CHK_DestinatariMAIL3.Checked})
        Assert.Equal(3, FrmMenu.CMB_DestinatariMOVFERM.SelectedIndex)
        Assert.Equal(1, FrmMenu.CMB_DestinatariAutoreport.SelectedIndex)
        Assert.Equal(6, FrmMenu.CMB_DestinatariSquilli.SelectedIndex)
        Assert.Equal(1, FrmMenu.CMB_DestinatariGeofence.SelectedIndex)
    End Sub

    <Fact>
    Public Sub LOG_Con_Controlli_Dei_Tempi()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' With no selection both ON buttons are refused with the
                                        ' same dialog, answered twice in click order.
                                        FrmMenu.CMB_LOGMov.SelectedIndex = -1
                                        FrmMenu.CMB_LOGContinua.SelectedIndex = -1
                                        Clic(FrmMenu.BT_LOGMovON)
                                        Clic(FrmMenu.BT_LOGContinuoON)
                                    End Sub) _
                               .Rispondi("Selezionare un valore dalla lista.", DialogResult.OK) _
                               .Rispondi("Selezionare un valore dalla lista.", DialogResult.OK) _
                               .Fai(Sub()
                                        ' 00/00 is refused as an invalid time, then a
                                        ' one-character "2" as not two characters, then "a1" as
                                        ' containing invalid characters; each Fai holds one
                                        ' refused click followed by its dialog.
                                        FrmMenu.TXT_LogMOV_MIN.Text = "00"
                                        FrmMenu.TXT_LogMOV_SEC.Text = "00"
                                        Clic(FrmMenu.BT_LOGMovFrequenza)
                                    End Sub) _
                               .Rispondi("Il tempo 00.00 impostato non è valido.", DialogResult.OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_LogMOV_MIN.Text = "2"
                                        Clic(FrmMenu.BT_LOGMovFrequenza)
                                    End Sub) _
                               .Rispondi("Il tempo di memorizzazione deve essere composto da 2 caratteri.", DialogResult.OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_LogCON_MIN.Text = "a1"
                                        Clic(FrmMenu.BT_LOGContinuoFrequenza)
                                    End Sub) _
                               .Rispondi("Il tempo impostato contiene caratteri non validi.", DialogResult.OK) _
                               .Fai(Sub()
                                        ' Valid times 02/30 for movement and 10/05 for continuous,
                                        ' and index 1 in both combos, before the four real writes.
                                        FrmMenu.TXT_LogMOV_MIN.Text = "02"
                                        FrmMenu.TXT_LogMOV_SEC.Text = "30"
                                        FrmMenu.TXT_LogCON_MIN.Text = "10"
                                        FrmMenu.TXT_LogCON_SEC.Text = "05"
                                        FrmMenu.CMB_LOGMov.SelectedIndex = 1
                                        FrmMenu.CMB_LOGContinua.SelectedIndex = 1
                                    End Sub)
                              ' Frequencies are written before the ON switches; each write waits
                              ' for its expected value.
                              Scrivi(c, Function() FrmMenu.BT_LOGMovFrequenza, "0718,030")
                              Scrivi(c, Function() FrmMenu.BT_LOGContinuoFrequenza, "0720,005")
                              Scrivi(c, Function() FrmMenu.BT_LOGMovON, "0715,001")
                              Scrivi(c, Function() FrmMenu.BT_LOGContinuoON, "0716,001")
                              c.Fai(Sub()
                                        ' Half of each time is cleared and both combos reset so
                                        ' the reread must refill them.
                                        FrmMenu.TXT_LogMOV_MIN.Text = ""
                                        FrmMenu.TXT_LogCON_SEC.Text = ""
                                        FrmMenu.CMB_LOGMov.SelectedIndex = 0
                                        FrmMenu.CMB_LOGContinua.SelectedIndex = 0
                                    End Sub)
                              Rileggi(c)
                          End Sub)
        Assert.Equal({"02", "30", "10", "05"}, {FrmMenu.TXT_LogMOV_MIN.Text, FrmMenu.TXT_LogMOV_SEC.Text, FrmMenu.TXT_LogCON_MIN.Text, FrmMenu.TXT_LogCON_SEC.Text})
        Assert.Equal(1, FrmMenu.CMB_LOGMov.SelectedIndex)
        Assert.Equal(1, FrmMenu.CMB_LOGContinua.SelectedIndex)
    End Sub

    <Fact>
    Public Sub URL_E_Porta_TCP_Numerica()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        FrmMenu.TXT_URL.Text = "www.example.com/pos"
                                        ' A port with a letter is refused with a dialog; "8080" is
                                        ' then accepted and written with the URL in one write
                                        ' ending at "0498,255".
                                        FrmMenu.TXT_URLTCP.Text = "80a"
                                        Clic(FrmMenu.BT_URL)
                                    End Sub) _
                               .Rispondi("Il valore della porta TCP deve essere un valore numerico.", DialogResult.OK) _
                               .Fai(Sub() FrmMenu.TXT_URLTCP.Text = "8080")
                              Scrivi(c, Function() FrmMenu.BT_URL, "0498,255")
                              c.Fai(Sub()
                                        ' URL and port are both cleared so both must come back
                                        ' from the reread.
                                        FrmMenu.TXT_URL.Text = ""
                                        FrmMenu.TXT_URLTCP.Text = ""
                                    End Sub)
                              Rileggi(c)
                          End Sub)
        Assert.Equal("www.example.com/pos", FrmMenu.TXT_URL.Text)
        Assert.Equal("8080", FrmMenu.TXT_URLTCP.Text)
    End Sub

    <Fact>
    Public Sub Nome_E_PIN_Di_Quattro_Cifre()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        ' PIN "12a4", with a letter, and "123", with three digits,
                                        ' are each refused with the same dialog; only "1234" is
                                        ' written.
                                        FrmMenu.TXT_INFO_Nome.Text = "Furgone"
                                        FrmMenu.TXT_INFO_PIN.Text = "12a4"
                                        Clic(FrmMenu.BT_INFO_ImpostaPIN)
                                    End Sub) _
                               .Rispondi("Il codice PIN inserito non è valido.", DialogResult.OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_INFO_PIN.Text = "123"
                                        Clic(FrmMenu.BT_INFO_ImpostaPIN)
                                    End Sub) _
                               .Rispondi("Il codice PIN inserito non è valido.", DialogResult.OK) _
                               .Fai(Sub() FrmMenu.TXT_INFO_PIN.Text = "1234")
                              ' The name is written by BT_INFO_Imposta and the PIN separately by
                              ' BT_INFO_ImpostaPIN, each with its own expected value.
                              Scrivi(c, Function() FrmMenu.BT_INFO_Imposta, "0767,255")
                              Scrivi(c, Function() FrmMenu.BT_INFO_ImpostaPIN, "0633,052")
                              c.Fai(Sub()
                                        ' Both boxes are cleared so the assertions after the
                                        ' reread show the name and PIN came from memory.
                                        FrmMenu.TXT_INFO_Nome.Text = ""
                                        FrmMenu.TXT_INFO_PIN.Text = ""
                                    End Sub)
                              Rileggi(c)
                          End Sub, prima:=Sub() File.WriteAllText(File_Programma("Utente.txt"), ""))
        Assert.Equal("Furgone", FrmMenu.TXT_INFO_Nome.Text)
        Assert.Equal("1234", FrmMenu.TXT_INFO_PIN.Text)
    End Sub

    ' Types a corner on Frm_Geofence's keypad and confirms it.
    Private Shared Function Angolo(ByVal c As Copione, ByVal bottone As Func(Of Button), ByVal coordinata As String) As Copione
        ' Clicking the corner's button opens Frm_Geofence; the script waits until Finestra finds
        ' it before typing.
        Return c.Fai(Sub() Clic(bottone())) _
            .Aspetta("Frm_Geofence", Function() c.Finestra(Of Frm_Geofence)() IsNot Nothing) _
            .Fai(Sub()
                     Dim tastiera As Frm_Geofence = c.Finestra(Of Frm_Geofence)()
                     ' Nine presses of C empty the keypad's box whatever the corner held before,
                     ' as the assertion checks.
                     For i As Integer = 1 To 9
                         tastiera.BT_C.PerformClick()
                     Next
                     Assert.Equal("", tastiera.TXT_Coordinata.Text)
                     For Each carattere As Char In coordinata
                         ' The characters '+', '-' and '.' map to named keys; any other character,
                         ' a digit here, is found by the control name BT_ followed by that
                         ' character.
                         Dim tasto As Button = If(carattere = "+"c, tastiera.BT_Piu, If(carattere = "-"c, tastiera.BT_Meno, If(carattere = "."c, tastiera.BT_Punto, CType(tastiera.Controls("BT_" & carattere), Button))))
                         ' The keypad enables keys according to what is already typed; each key
                         ' must be enabled before it is pressed, and a failure names the key and
                         ' the text so far.
                         Assert.True(tasto.Enabled, "tasto " & carattere & " dopo " & tastiera.TXT_Coordinata.Text)
                         tasto.PerformClick()
                     Next
                     ' OK closes the keypad, and the step waits until no Frm_Geofence is open, so
                     ' the next corner starts from a fresh keypad.
                     tastiera.BT_OK.PerformClick()
                 End Sub) _
            .Aspetta("angolo " & coordinata, Function() c.Finestra(Of Frm_Geofence)() Is Nothing)
    End Function

    <Fact>
    Public Sub Geofence_Attiva_E_Area_Dal_Tastierino()
        Con_Localizzatore(Sub(c)
                              ' Geofence index 1 is written first with its own button, then area 1
                              ' is set up with IN, the name Casa and four corners typed on the
                              ' keypad.
                              c.Fai(Sub() FrmMenu.CMB_Geofence.SelectedIndex = 1)
                              Scrivi(c, Function() FrmMenu.BT_GeofenceON, "0768,001")
                              c.Fai(Sub()
                                        FrmMenu.CMB_GeofenceID.SelectedIndex = 0
                                        FrmMenu.RD_GeofenceIN.Checked = True
                                        FrmMenu.TXT_GeofenceNomeArea.Text = "Casa"
                                    End Sub)
                              Angolo(c, Function() FrmMenu.BT_Modifica_GeoLat1, "+45.4642")
                              Angolo(c, Function() FrmMenu.BT_Modifica_GeoLon1, "+009.1901")
                              Angolo(c, Function() FrmMenu.BT_Modifica_GeoLat2, "+45.4700")
                              Angolo(c, Function() FrmMenu.BT_Modifica_GeoLon2, "+009.2000")
                              ' The browser is sent to an empty address before the area write, so
                              ' the later check that its text ends in Punto.htm shows the write
                              ' loaded that page.
                              c.Fai(Sub() FrmMenu.WebBrowser.Navigate(""))
                              Scrivi(c, Function() FrmMenu.BT_GeofenceLATLONG, "0806,035")
                              c.Fai(Sub()
                                        Assert.EndsWith("Punto.htm", FrmMenu.WebBrowser.Text)
                                        FrmMenu.CMB_Geofence.SelectedIndex = 0
                                    End Sub)
                              Rileggi(c) _
                               .Fai(Sub()
                                        ' After the reread area 2 shows the name "Area 2";
                                        ' switching back to index 0 reloads area 1 for the final
                                        ' assertions.
                                        FrmMenu.CMB_GeofenceID.SelectedIndex = 1
                                        Assert.Equal("Area 2", FrmMenu.TXT_GeofenceNomeArea.Text)
                                        FrmMenu.CMB_GeofenceID.SelectedIndex = 0
                                    End Sub)
                          End Sub)
        Assert.Equal(1, FrmMenu.CMB_Geofence.SelectedIndex)
        ' The INI keeps area 1 as the letter I, the name and the four corners with their dots
        ' removed, joined by slashes.
        Assert.Equal("I/Casa/+454642/+0091901/+454700/+0092000", Valore("Geofence_Coordinate1"))
        Assert.True(FrmMenu.RD_GeofenceIN.Checked)
        Assert.Equal({"Casa", "+45.4642", "+009.1901", "+45.4700", "+009.2000"},
                     {FrmMenu.TXT_GeofenceNomeArea.Text, FrmMenu.TXT_GeofenceLAT1.Text, FrmMenu.TXT_GeofenceLONG1.Text, FrmMenu.TXT_GeofenceLAT2.Text, FrmMenu.TXT_GeofenceLONG2.Text})
    End Sub

    <Fact>
    Public Sub Indirizzi_EMail_Scrittura_Lettura_E_Cancellazione()
        Con_Localizzatore(Sub(c)
                              c.Fai(Sub()
                                        FrmMenu.TXT_Mail1.Text = "a@b.c"
                                        Clic(FrmMenu.BT_Mail1)
                                    End Sub) _
                               .Rispondi("L'indirizzo mail del destinatario è troppo corta", DialogResult.OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_Mail1.Text = "mario.example.com"
                                        Clic(FrmMenu.BT_Mail1)
                                    End Sub) _
                               .Rispondi("L'indirizzo mail inserito non è valido.", DialogResult.OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_MailMittente.Text = "abc"
                                        Clic(FrmMenu.BT_MailMittente)
                                    End Sub) _
                               .Rispondi("La lunghezza della stringa relativa al 'Mittente' è troppo corta.", DialogResult.OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_Mail1.Text = "mario@example.com"
                                        ' The log is cleared before each address write because
                                        ' every such write answers with the same "AGGIUNTA
                                        ' ESEGUITA" line.
                                        FrmMenu.TXT_LOG.Text = ""
                                        Clic(FrmMenu.BT_Mail1)
                                    End Sub) _
                               .Aspetta("destinatario scritto", Function() FrmMenu.TXT_LOG.Text.Contains("AGGIUNTA ESEGUITA") AndAlso FUNZIONE_OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_MailMittente.Text = "Mio Furgone"
                                        FrmMenu.TXT_LOG.Text = ""
                                        ' The space in the sender is replaced with an underscore
                                        ' in the box during the click, before the write's answer
                                        ' arrives.
                                        Clic(FrmMenu.BT_MailMittente)
                                        Assert.Equal("Mio_Furgone", FrmMenu.TXT_MailMittente.Text)
                                    End Sub) _
                               .Aspetta("mittente scritto", Function() FrmMenu.TXT_LOG.Text.Contains("AGGIUNTA ESEGUITA") AndAlso FUNZIONE_OK) _
                               .Fai(Sub()
                                        ' Mail1 is emptied and read back alone through CMB_Mail
                                        ' index 1; the wait needs the address to reappear in the
                                        ' box.
                                        FrmMenu.TXT_Mail1.Text = ""
                                        FrmMenu.CMB_Mail.SelectedIndex = 1
                                        Clic(FrmMenu.BT_MailLeggi)
                                    End Sub) _
                               .Aspetta("destinatario letto", Function() FrmMenu.TXT_Mail1.Text = "mario@example.com" AndAlso FUNZIONE_OK) _
                               .Fai(Sub()
                                        FrmMenu.TXT_LOG.Text = ""
                                        ' CMB_Mail index 0 selects the sender; its deletion is
                                        ' answered with the same AGGIUNTA ESEGUITA line.
                                        FrmMenu.CMB_Mail.SelectedIndex = 0
                                        Clic(FrmMenu.BT_MailCancella)
                                    End Sub) _
                               .Aspetta("mittente cancellato", Function() FrmMenu.TXT_LOG.Text.Contains("AGGIUNTA ESEGUITA") AndAlso FUNZIONE_OK)
                              Rileggi(c)
                          End Sub)
        ' After the reread MAIL1 keeps the address, while the deleted sender appears as twenty #
        ' marks both under MAIL9 and in its box.
        Assert.Equal("mario@example.com", Valore("MAIL1"))
        Assert.Equal("####################", Valore("MAIL9"))
        Assert.Equal("####################", FrmMenu.TXT_MailMittente.Text)
    End Sub

End Class
