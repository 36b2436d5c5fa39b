' Reads the device settings file at PERCORSO_INI_IMP_LOC and loads each value into the settings
' controls of Frm_Menu. It also handles the menu command that picks a .svm coordinate file. The
' firmware version is read first and stored in the shared FIRMWARE_VERSIONE. That version chooses
' the layout of the autoreport time boxes, and later it chooses how the stored autoreport times
' are decoded. Several values are stored in a packed form (character codes, bit masks, two-byte
' counts, coordinates without a decimal point), and the loader unpacks each one into a combo
' index, check box or text. Completa_Dato adds a leading zero to the decoded time parts.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data.OleDb

Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every value comes from Leggi_INI, section IMPOSTAZIONI, of the same file. The steps run in
    ''' order because the firmware test near the top also decides the branch taken for the
    ''' autoreport times further down.
    ''' </summary>
    Private Sub Aggiorna_Form_Impostazioni()
        ' When the file is absent, no control is changed and only the message in the Else branch
        ' appears.
        If IO.File.Exists(PERCORSO_INI_IMP_LOC) = True Then
            'recupero i valori dal file INI e inserisco i valori nei vari controlli

            Dim AppoggioStringhe() As String
            Dim AppoggioElemento As String
            Dim AppoggioNumero As Integer
            ' Declared Integer despite its name, because it holds values such as ORA*256+MIN,
            ' which go past 255.
            Dim AppoggioByte As Integer
            Dim AppoggioORA As Integer
            Dim AppoggioMIN As Integer
            Dim AppoggioSEC As Integer
            Dim AppoggioDouble As Double

            ' From here on, a failing read or conversion skips only its own statement. The control
            ' it targets keeps its old content, and a scratch variable keeps whatever it held
            ' before.
            On Error Resume Next
            'CHECK VERSIONE FIRMWARE
            AppoggioNumero = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Versione_Firmware"))
            ' If the CInt above fails, AppoggioNumero is still 0, so the version becomes "0" and
            ' is then reset to "1" below.
            FIRMWARE_VERSIONE = CStr(AppoggioNumero)
            StatusBar_Versione.Text = "Fw: " & FIRMWARE_VERSIONE

            ' Firmware 6 to 254 shows the extra DEC box and uses hh/mm/ss labels. The labels move
            ' right to x=168 to match; the older layout puts them back at x=144.
            If (CDbl(FIRMWARE_VERSIONE) >= 6) And (CDbl(FIRMWARE_VERSIONE) <= 254) Then
                '05 Versione 6 e successive
                LBL_AutoreportMOV_hms.Location = New System.Drawing.Point(168, 40)
                LBL_AutoreportCONT_hms.Location = New System.Drawing.Point(168, 152)
                TXT_AutoreportMOV_DEC.Visible = True
                LBL_AutoreportMOV_hms.Text = "hh/mm/ss"
                TXT_AutoreportContinuo_DEC.Visible = True
                LBL_AutoreportCONT_hms.Text = "hh/mm/ss"
            Else
                ' Values under 6 and 255 become "1", so the firmware test before the autoreport
                ' times also takes the older branch. For example, a stored 255 gives "1" and the
                ' hh/mm layout.
                If (CDbl(FIRMWARE_VERSIONE) < 6) Or (CDbl(FIRMWARE_VERSIONE) = 255) Then
                    FIRMWARE_VERSIONE = "1"
                End If
                '05 Versione pre-versione 6
                LBL_AutoreportMOV_hms.Location = New System.Drawing.Point(144, 40)
                LBL_AutoreportCONT_hms.Location = New System.Drawing.Point(144, 152)
                TXT_AutoreportMOV_DEC.Visible = False
                LBL_AutoreportMOV_hms.Text = "hh/mm"
                TXT_AutoreportContinuo_DEC.Visible = False
                LBL_AutoreportCONT_hms.Text = "hh/mm"
            End If

            '$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$
            '       NUMERI TELEFONICI
            '$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$
            'MAIL--------------------------------------------------------------------------
            TXT_MailMittente.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL9")
            ' The sender box was filled from key MAIL9. MAIL1 to MAIL8 fill the eight recipient
            ' boxes, and the eight bits of Numeri_EMAIL decoded at the end select among these same
            ' eight.
            TXT_Mail1.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL1")
            TXT_Mail2.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL2")
            TXT_Mail3.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL3")
            TXT_Mail4.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL4")
            TXT_Mail5.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL5")
            TXT_Mail6.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL6")
            TXT_Mail7.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL7")
            TXT_Mail8.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL8")
            'SMS--------------------------------------------------------------------------
            TXT_Numeri_Numero1.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero1")
            TXT_Numeri_Numero2.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero2")
            TXT_Numeri_Numero3.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero3")
            TXT_Numeri_Numero4.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero4")
            TXT_Numeri_Numero5.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero5")
            TXT_Numeri_Numero6.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero6")
            TXT_Numeri_Numero7.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero7")
            TXT_Numeri_Numero8.Text = Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero8")

            '$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$
            '                   MAIL -  SMS -  GPRS
            '$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$
            AppoggioNumero = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "FormatoSMS"))
            ' The SMS format is stored 1-based and the combo is 0-based, so a stored 2 selects
            ' index 1.
            CMB_FormatoSMS.SelectedIndex = AppoggioNumero - 1          'bene
            ' Read in the same statement, so a missing value leaves the combo as it was instead of
            ' taking the SMS format left in AppoggioNumero.
            CMB_FormatoMAIL.SelectedIndex = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "FormatoEMAIL")) - 1         'bene
            AppoggioNumero = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "FormatoReverse_ONOFF"))
            ' The reverse setting is already stored 0-based and is used as the index directly.
            CMB_FormatoReverse.SelectedIndex = AppoggioNumero          'bene

            ' The value holds the web URL and the TCP address joined by ">". If there is no ">",
            ' index 1 does not exist, that assignment is skipped, and TXT_URLTCP keeps its old
            ' text.
            AppoggioStringhe = Split(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "URL"), ">")                '0-WEB
            TXT_URL.Text = AppoggioStringhe(0)
            TXT_URLTCP.Text = AppoggioStringhe(1)

            ' The APN is lowercased before the Select below, so the operator match ignores the
            ' case used in the file.
            TXT_GPRSAPN.Text = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_APN")).ToLower
            '*********************************************************************************************
            'GESTORE?
            '*********************************************************************************************
            Select Case (TXT_GPRSAPN.Text)
                Case ("ibox.tim.it")                    'TIM
                    CMB_GPRSGestore.SelectedIndex = 0
                Case ("web.omnitel.it")                 'VODAFONE
                    CMB_GPRSGestore.SelectedIndex = 1
                Case ("internet.wind")                  'WIND
                    CMB_GPRSGestore.SelectedIndex = 2
                Case Else                               'ALTRO
                    ' Choosing index 3 clears the APN box, so the APN that was read is put back.
                    AppoggioElemento = TXT_GPRSAPN.Text
                    CMB_GPRSGestore.SelectedIndex = 3
                    TXT_GPRSAPN.Text = AppoggioElemento
            End Select

            TXT_GPRSUsername.Text = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_USER"))
            TXT_GPRSPassword.Text = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_PWD"))
            ' Only the part before the first ">" is shown. Any further parts of GPRS_SMTP are
            ' ignored.
            AppoggioStringhe = Split(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_SMTP"), ">")             '0-WEB
            TXT_GPRSSMTP.Text = AppoggioStringhe(0)
            'ANTIFURTO---------------------------------------------------------------------------------------------
            CMB_SensAllarme.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Allarme_Mov_ON/OFF"))          'bene
            ' These ON/OFF keys store the combo index itself. With Option Strict Off, the string
            ' from Leggi_INI converts to Integer implicitly, and a non-numeric value is skipped by
            ' the error handler.
            CMB_AutoreportMOV.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_MOV_ON/OFF"))     'bene

            CMB_Autoreport_Continuo.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_ON/OFF"))   'bene
            ' The satellite count is offset by 3, so a stored 3 selects index 0 and a stored 5
            ' selects index 2.
            CMB_Autoreport_SAT.SelectedIndex = CDbl(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_NumSAT")) - 3        'bene
            'AUTOREPORT - MOVIMENTO *****************************
            If (CDbl(FIRMWARE_VERSIONE) >= 6) And (CDbl(FIRMWARE_VERSIONE) <= 254) Then
                AppoggioORA = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_MOV_ORE"))
                AppoggioMIN = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_MOV_MIN"))
                ' ORE is the high byte and MIN the low byte of one count of seconds, which is then
                ' split into hours, minutes and seconds. For example, ORE=14 and MIN=16 give 3600,
                ' which is 01/00/00; ORE=0 and MIN=90 give 00/01/30.
                AppoggioByte = AppoggioORA * 256 + AppoggioMIN
                ' The two integer divisions by 60 give whole hours, the same as one division by
                ' 3600.
                AppoggioORA = AppoggioByte \ 60 \ 60
                AppoggioDouble = Int(AppoggioByte - (3600 * AppoggioORA))
                AppoggioDouble = AppoggioDouble / 60
                AppoggioMIN = Int(AppoggioDouble)
                ' Whatever is left after the hours and minutes are removed is the seconds, shown
                ' in the DEC box.
                AppoggioDouble = AppoggioByte - (60 * AppoggioMIN) - (3600 * AppoggioORA)
                AppoggioByte = Int(AppoggioDouble)
                ' The boxes are shifted by one unit against their names: hours go into the _MIN
                ' box, minutes into _SEC and seconds into _DEC, which matches the hh/mm/ss label.
                TXT_AutoreportMOV_MIN.Text = Completa_Dato(CStr(AppoggioORA), "0", 2)
                TXT_AutoreportMOV_SEC.Text = Completa_Dato(CStr(AppoggioMIN), "0", 2)
                TXT_AutoreportMOV_DEC.Text = Completa_Dato(CStr(AppoggioByte), "0", 2)

                'AUTOREPORT - CONTINUO
                AppoggioORA = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_ORE"))
                AppoggioMIN = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_MIN"))
                ' Same two-byte decode as the movement autoreport, applied to the continuous
                ' autoreport keys.
                AppoggioByte = AppoggioORA * 256 + AppoggioMIN
                AppoggioORA = AppoggioByte \ 60 \ 60
                AppoggioDouble = Int(AppoggioByte - (3600 * AppoggioORA))
                AppoggioDouble = AppoggioDouble / 60
                AppoggioMIN = Int(AppoggioDouble)
                AppoggioDouble = AppoggioByte - (60 * AppoggioMIN) - (3600 * AppoggioORA)
                AppoggioByte = Int(AppoggioDouble)
                TXT_AutoreportContinuo_MIN.Text = Completa_Dato(CStr(AppoggioORA), "0", 2)    'bene
                TXT_AutoreportContinuo_SEC.Text = Completa_Dato(CStr(AppoggioMIN), "0", 2)    'bene
                TXT_AutoreportContinuo_DEC.Text = Completa_Dato(CStr(AppoggioByte), "0", 2)
            Else           'firware retrocompatibilità
                ' Older firmware stores these values as text. Mid from position 2 drops the first
                ' character, so "014" is shown as "14".
                TXT_AutoreportMOV_MIN.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_MOV_ORE"), 2)
                TXT_AutoreportMOV_SEC.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_MOV_MIN"), 2)
                TXT_AutoreportContinuo_MIN.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_ORE"), 2)
                TXT_AutoreportContinuo_SEC.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_MIN"), 2)
            End If

            AppoggioNumero = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "SensMov_Sensibilità"))
            ' Sensitivity and stop time are stored 1-based, so a stored 1 selects the first entry.
            CMB_SensSensibilità.SelectedIndex = AppoggioNumero - 1        'bene
            AppoggioNumero = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Tempo_Fermo"))
            CMB_SensFermata.SelectedIndex = AppoggioNumero - 1            'bene
            '************************************************************************

            'ROUTE +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            ' Each route is cleared first, so a missing value matches no case and leaves its combo
            ' as it was instead of taking the route read before it.
            AppoggioElemento = ""
            ' The route is stored as a numeric character code. A stored 83, the code of "S",
            ' selects index 0. Codes outside the seven listed characters leave the combo
            ' unchanged.
            AppoggioElemento = Chr(CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Avviso_Fermata_Route")))
            Select Case (AppoggioElemento)
                Case ("S")
                    CMB_DestinatariMOVFERM.SelectedIndex = 0
                Case ("E")
                    CMB_DestinatariMOVFERM.SelectedIndex = 1
                Case ("U")
                    CMB_DestinatariMOVFERM.SelectedIndex = 2
                Case ("3")
                    CMB_DestinatariMOVFERM.SelectedIndex = 3
                Case ("4")
                    CMB_DestinatariMOVFERM.SelectedIndex = 4
                Case ("5")
                    CMB_DestinatariMOVFERM.SelectedIndex = 5
                Case ("9")
                    CMB_DestinatariMOVFERM.SelectedIndex = 6
            End Select
            AppoggioElemento = ""
            AppoggioElemento = Chr(CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Avviso_Autoreport_Route")))
            Select Case (AppoggioElemento)
                Case ("S")
                    CMB_DestinatariAutoreport.SelectedIndex = 0
                Case ("E")
                    CMB_DestinatariAutoreport.SelectedIndex = 1
                Case ("U")
                    CMB_DestinatariAutoreport.SelectedIndex = 2
                Case ("3")
                    CMB_DestinatariAutoreport.SelectedIndex = 3
                Case ("4")
                    CMB_DestinatariAutoreport.SelectedIndex = 4
                Case ("5")
                    CMB_DestinatariAutoreport.SelectedIndex = 5
                Case ("9")
                    CMB_DestinatariAutoreport.SelectedIndex = 6
            End Select
            AppoggioElemento = ""
            AppoggioElemento = Chr(CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Avviso_Squillo_Route")))
            Select Case (AppoggioElemento)
                Case ("S")
                    CMB_DestinatariSquilli.SelectedIndex = 0
                Case ("E")
                    CMB_DestinatariSquilli.SelectedIndex = 1
                Case ("U")
                    CMB_DestinatariSquilli.SelectedIndex = 2
                Case ("3")
                    CMB_DestinatariSquilli.SelectedIndex = 3
                Case ("4")
                    CMB_DestinatariSquilli.SelectedIndex = 4
                Case ("5")
                    CMB_DestinatariSquilli.SelectedIndex = 5
                Case ("9")
                    CMB_DestinatariSquilli.SelectedIndex = 6
            End Select
            '****************************************************************************
            'GPS
            CMB_GPS.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPS_ON/OFF"))        'bene
            'LOG------------------------------------------------------------------------------------------
            CMB_AutoreportMOV.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Mov_ON/OFF"))                      'bene
            ' The log ON/OFF keys are combo indexes, as for the other switches. The log times that
            ' follow drop their first character with Mid, as the older autoreport times do.
            CMB_LOGMov.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Mov_ON/OFF"))                                'bene
            CMB_LOGContinua.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Continuo_ON/OFF"))                      'bene
            TXT_LogMOV_MIN.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Mov_MIN"), 2)                                      'bene
            TXT_LogMOV_SEC.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Mov_SEC"), 2)                                      'bene
            TXT_LogCON_MIN.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Continuo_MIN"), 2)                                  'bene
            TXT_LogCON_SEC.Text = Mid(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Continuo_SEC"), 2)                                  'bene

            'INFO------------------------------------------------------------------------------------------
            TXT_INFO_IMEI.Text = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Localizzatore_IMEI"))                      'bene
            TXT_INFO_Nome.Text = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Localizzatore_Nome"))                      'bene
            TXT_INFO_PIN.Text = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Localizzatore_PIN"))                        'bene

            '******************************************************************************************
            'GEOFENCE (prime 2 ZONE)
            '******************************************************************************************

            CMB_Geofence.SelectedIndex = (Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_ON/OFF"))                                  'bene

            ' For index 1, the geofence route uses "E", as the stop, autoreport and ring routes do.
            Select Case Chr(CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_Route")))                                       'bene
                Case ("S"c)              'SMS
                    CMB_DestinatariGeofence.SelectedIndex = 0
                Case ("E"c)              'E-MAIL
                    CMB_DestinatariGeofence.SelectedIndex = 1
                Case ("U"c)              'GPRS
                    CMB_DestinatariGeofence.SelectedIndex = 2
                Case ("3"c)              'SMS, MAIL
                    CMB_DestinatariGeofence.SelectedIndex = 3
                Case ("4"c)              'SMS, GPRS
                    CMB_DestinatariGeofence.SelectedIndex = 4
                Case ("5"c)              'MAIL, GPRS
                    CMB_DestinatariGeofence.SelectedIndex = 5
                Case ("9"c)              'SMS, EMAIL, GPRS
                    CMB_DestinatariGeofence.SelectedIndex = 6
            End Select
            'GEOFENCE - RICERCA ZONE
            AppoggioStringhe = Split(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_Coordinate1"), "/")           'bene
            'controllo la prima coordinata (ID).
            If AppoggioStringhe(0).Length > 0 Then
                ' Only the first zone, Geofence_Coordinate1, is loaded, so the zone selector is
                ' set to its first entry. An empty value splits into one empty field, so this
                ' block is skipped and the geofence controls keep their values.
                CMB_GeofenceID.SelectedIndex = 0
                ' Field 0 is a direction flag: "O" selects the exit radio button, and any other
                ' non-empty value selects entry.
                If AppoggioStringhe(0) = "O" Then
                    RD_GeofenceOUT.Checked = True 'uscita
                Else
                    RD_GeofenceIN.Checked = True 'entrata
                End If
                TXT_GeofenceNomeArea.Text = AppoggioStringhe(1)
                ' Latitudes are stored without a point, and one is inserted after three
                ' characters. For example, "0451234" becomes "045.1234".
                TXT_GeofenceLAT1.Text = Mid(AppoggioStringhe(2), 1, 3) & "." & Mid(AppoggioStringhe(2), 4)
                ' Longitudes get the point after four characters. For example, "00912345" becomes
                ' "0091.2345".
                TXT_GeofenceLONG1.Text = Mid(AppoggioStringhe(3), 1, 4) & "." & Mid(AppoggioStringhe(3), 5)
                TXT_GeofenceLAT2.Text = Mid(AppoggioStringhe(4), 1, 3) & "." & Mid(AppoggioStringhe(4), 4)
                TXT_GeofenceLONG2.Text = Mid(AppoggioStringhe(5), 1, 4) & "." & Mid(AppoggioStringhe(5), 5)
            End If

            ' Numeri_SMS is a bit mask: bit 0 is recipient 1 and bit 7 is recipient 8. For
            ' example, 5 (1+4) checks boxes 1 and 3 and clears the other six. Bits above 128 are
            ' ignored.
            AppoggioNumero = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numeri_SMS"))
            AppoggioByte = AppoggioNumero And 1
            If AppoggioByte = 1 Then
                CHK_DestinatariSMS1.Checked = True
            Else
                CHK_DestinatariSMS1.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 2
            If AppoggioByte = 2 Then
                CHK_DestinatariSMS2.Checked = True
            Else
                CHK_DestinatariSMS2.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 4
            If AppoggioByte = 4 Then
                CHK_DestinatariSMS3.Checked = True
            Else
                CHK_DestinatariSMS3.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 8
            If AppoggioByte = 8 Then
                CHK_DestinatariSMS4.Checked = True
            Else
                CHK_DestinatariSMS4.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 16
            If AppoggioByte = 16 Then
                CHK_DestinatariSMS5.Checked = True
            Else
                CHK_DestinatariSMS5.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 32
            If AppoggioByte = 32 Then
                CHK_DestinatariSMS6.Checked = True
            Else
                CHK_DestinatariSMS6.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 64
            If AppoggioByte = 64 Then
                CHK_DestinatariSMS7.Checked = True
            Else
                CHK_DestinatariSMS7.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 128
            If AppoggioByte = 128 Then
                CHK_DestinatariSMS8.Checked = True
            Else
                CHK_DestinatariSMS8.Checked = False
            End If

            ' Same bit-mask decode for the eight mail recipients. For example, 130 (2+128) checks
            ' boxes 2 and 8.
            AppoggioNumero = CInt(Leggi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numeri_EMAIL"))
            AppoggioByte = AppoggioNumero And 1
            If AppoggioByte = 1 Then
                CHK_DestinatariMAIL1.Checked = True
            Else
                CHK_DestinatariMAIL1.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 2
            If AppoggioByte = 2 Then
                CHK_DestinatariMAIL2.Checked = True
            Else
                CHK_DestinatariMAIL2.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 4
            If AppoggioByte = 4 Then
                CHK_DestinatariMAIL3.Checked = True
            Else
                CHK_DestinatariMAIL3.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 8
            If AppoggioByte = 8 Then
                CHK_DestinatariMAIL4.Checked = True
            Else
                CHK_DestinatariMAIL4.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 16
            If AppoggioByte = 16 Then
                CHK_DestinatariMAIL5.Checked = True
            Else
                CHK_DestinatariMAIL5.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 32
            If AppoggioByte = 32 Then
                CHK_DestinatariMAIL6.Checked = True
            Else
                CHK_DestinatariMAIL6.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 64
            If AppoggioByte = 64 Then
                CHK_DestinatariMAIL7.Checked = True
            Else
                CHK_DestinatariMAIL7.Checked = False
            End If
            AppoggioByte = AppoggioNumero And 128
            If AppoggioByte = 128 Then
                CHK_DestinatariMAIL8.Checked = True
            Else
                CHK_DestinatariMAIL8.Checked = False
            End If

        Else
            ' Nothing is loaded; the message asks the user to download the configuration from a
            ' device first.
            MsgBox("Nessun file di configurazione trovato. Effettuare il download della configurazione da un localizzatore.", MsgBoxStyle.Critical, "File non trovato")
        End If
    End Sub
    ''' <summary>
    ''' Puts the fill character in front of the value while the value is shorter than
    ''' Numero_Caratteri. Each pass builds from the original ValoreINI, not from the running result.
    ''' </summary>
    Private Function Completa_Dato(ByVal ValoreINI As String, ByVal Carattere_Da_Completare As String, ByVal Numero_Caratteri As Integer) As String
        Dim I As Integer
        Dim RitornoValore As String

        RitornoValore = ValoreINI
        ' "5" with width 2 runs once and returns "05". "12" skips the loop and is returned
        ' unchanged. Here the time parts are at most two digits, because minutes and seconds stay
        ' below 60.
        For I = ValoreINI.Length To Numero_Caratteri - 1
            RitornoValore = Carattere_Da_Completare & ValoreINI
        Next I

        Completa_Dato = RitornoValore
    End Function

    ''' <summary>
    ''' Lets the user choose a .svm file, starting in PERCORSO_SFW, then records its path and
    ''' imports its coordinates.
    ''' </summary>
    Private Sub Menu_PercorsoIMP_SVM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_PercorsoIMP_SVM.Click
        Dim apriFile As Boolean = False
        Dim PercorsoFile As String
        'visualizza la finestra di dialogo "Apri file".
        OpenFile.InitialDirectory = PERCORSO_SFW
        OpenFile.CheckFileExists = True
        OpenFile.CheckPathExists = True
        OpenFile.DefaultExt = "svm"
        OpenFile.Filter = "ElreZo Map (*.svm)|*.svm"

        ' Cancelling the dialog leaves PERCORSO_FILE_PLAYER, the path box and BT_Chiudi as they
        ' were.
        If OpenFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PercorsoFile = OpenFile.FileName
            apriFile = True
        Else
            apriFile = False
        End If
        If apriFile = True Then
            ' The shared path and the text box are set before Importa_File_Coordinate_SVM is
            ' called, so anything that reads PERCORSO_FILE_PLAYER during the import sees the new
            ' file.
            PERCORSO_FILE_PLAYER = PercorsoFile
            TXT_Percorso.Text = PERCORSO_FILE_PLAYER

            Importa_File_Coordinate_SVM()
            ' BT_Chiudi is enabled only after a file has been chosen and the import call has
            ' returned.
            BT_Chiudi.Enabled = True
        End If
    End Sub

End Class
