' Handles the connection mode and the command exchange with a localizer device over a serial
' object, and decodes the points it downloads. Tipo_Connessione sets the toolbar and settings
' buttons from the PC and remote toggle buttons and the ACCESSO level. Funzione_ON arms a
' one-letter command by setting FUNZIONE, FUNZIONE_STR, the timeout timer and the progress bar.
' Each later call to Invio_Comando resends that command until its retry limit is reached, and
' Funzione_OFF clears it. Controlla_Punto turns each downloaded line into ten tab-separated
' fields, counts COORDINATE_QUANTI down, and at zero closes the file and runs the conversions. The
' settings click handlers fill FUNZIONE_STR_W and its location and count in shared fields, pad the
' value with Chr(255), then arm "W".
Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form


    'Gestione tipo di connessione gps
    'Tool_COM_PC.Pushed -> Connessione PC
    'Tool_Chiama.Pushed -> Connessione remota
    Private Sub Tipo_Connessione()
        '**************************************************
        '******** CONNESSIONE TIPO = PC ***** *************
        '**************************************************
        If Tool_COM_PC.Pushed = True Then
            ' The three mode checks are separate Ifs, not ElseIf, so each one sees the button
            ' states the previous one left. If both buttons are pushed on entry, this block
            ' unpushes Tool_Chiama, the remote block is skipped, and the OFF block is skipped as
            ' well.
            StatusBar_PC.Text = "Connessione PC: Attiva/USB"

            ' Unpushing the remote button keeps the two modes exclusive. It also stops the remote
            ' block below from running in this same call.
            Tool_Chiama.Enabled = False
            Tool_Chiama.Pushed = False

            ' The SMS, mail and URL tests are enabled only in PC mode; the remote block disables
            ' them.
            Tool_SMS.Enabled = True
            Tool_MAIL.Enabled = True
            Tool_URL.Enabled = True

            Tool_RealTime.Enabled = True


            ' For any other access level, this call leaves the download and settings controls as
            ' they were. A new button added here must also go into the remote list and the OFF
            ' list, or it will stay enabled or disabled after a mode change.
            If ACCESSO = "AMMINISTRATORE" Or ACCESSO = "FUTURA" Then
                'Abilita Download
                Tool_Download.Enabled = True
                Tool_DownloadQuanti.Enabled = True
                Tool_DownloadRimuovi.Enabled = True

                'Abilita Leggi Memoria (Mem. Imp.)
                Tool_LeggiMEM.Enabled = True

                'Abilita/Disabilita controlli nELLa scheda impostazioni
                BT_INFO_Imposta.Enabled = True
                BT_INFO_ImpostaPIN.Enabled = True

                BT_DestinatariSMS.Enabled = True
                BT_DestinatariMAIL.Enabled = True
                BT_DestinatariMOVFERM.Enabled = True
                BT_DestinatariGeofence.Enabled = True
                BT_DestinatariAutoreport.Enabled = True
                BT_DestinatariSquillo.Enabled = True


                BT_LOGContinuoFrequenza.Enabled = True
                BT_LOGContinuoON.Enabled = True
                BT_LOGMovFrequenza.Enabled = True
                BT_LOGMovON.Enabled = True

                BT_GPRSImposta_APN.Enabled = True
                BT_GPRSImposta_PSW.Enabled = True
                BT_GPRSImposta_SMTP.Enabled = True
                BT_GPRSImposta_USER.Enabled = True


                BT_GPSImposta.Enabled = True

                BT_AutoreportImpostaCONT.Enabled = True
                BT_AutoreportImpostaSAT.Enabled = True
                BT_AutoreportImpostaMOV.Enabled = True

                BT_AutoreportImpostaMOV.Enabled = True

                BT_SensAllarme.Enabled = True
                BT_SensFermata.Enabled = True
                BT_SensSensibilità.Enabled = True

                BT_Numeri.Enabled = True
                BT_Mail1.Enabled = True
                BT_Mail2.Enabled = True
                BT_Mail3.Enabled = True
                BT_Mail4.Enabled = True
                BT_Mail5.Enabled = True
                BT_Mail6.Enabled = True
                BT_Mail7.Enabled = True
                BT_Mail8.Enabled = True

                BT_MailMittente.Enabled = True
                BT_MailCancella.Enabled = True
                BT_MailLeggi.Enabled = True
                BT_URL.Enabled = True
                BT_GeofenceON.Enabled = True
                BT_GeofenceLATLONG.Enabled = True
                BT_FormatoMAIL.Enabled = True
                BT_FormatoSMS.Enabled = True
                BT_FormatoReverse.Enabled = True
            End If
        End If
        '**************************************************
        '******** CONNESSIOE TIPO = DIGI *** *************
        '**************************************************
        If Tool_Chiama.Pushed = True Then
            ' Remote mode matches PC mode, except that the SMS, mail and URL tests are turned off.
            StatusBar_PC.Text = "Connessione PC: Attiva/Remoto"

            ' The PC button is both unpushed and disabled. It is re-enabled only when the OFF
            ' block runs.
            Tool_COM_PC.Enabled = False
            Tool_COM_PC.Pushed = False

            Tool_SMS.Enabled = False
            Tool_MAIL.Enabled = False
            Tool_URL.Enabled = False

            Tool_RealTime.Enabled = True


            ' This is the same access check and the same list of controls as in the PC block.
            If ACCESSO = "AMMINISTRATORE" Or ACCESSO = "FUTURA" Then
                'Abilita Download
                Tool_Download.Enabled = True
                Tool_DownloadQuanti.Enabled = True
                Tool_DownloadRimuovi.Enabled = True

                'Abilita Leggi Memoria (Mem. Imp.)
                Tool_LeggiMEM.Enabled = True

                'Abilita/Disabilita controlli nELLa scheda impostazioni
                BT_INFO_Imposta.Enabled = True
                BT_INFO_ImpostaPIN.Enabled = True

                BT_DestinatariSMS.Enabled = True
                BT_DestinatariMAIL.Enabled = True
                BT_DestinatariMOVFERM.Enabled = True
                BT_DestinatariGeofence.Enabled = True
                BT_DestinatariAutoreport.Enabled = True
                BT_DestinatariSquillo.Enabled = True


                BT_LOGContinuoFrequenza.Enabled = True
                BT_LOGContinuoON.Enabled = True
                BT_LOGMovFrequenza.Enabled = True
                BT_LOGMovON.Enabled = True

                BT_GPRSImposta_APN.Enabled = True
                BT_GPRSImposta_PSW.Enabled = True
                BT_GPRSImposta_SMTP.Enabled = True
                BT_GPRSImposta_USER.Enabled = True


                BT_GPSImposta.Enabled = True

                BT_AutoreportImpostaCONT.Enabled = True
                BT_AutoreportImpostaSAT.Enabled = True
                BT_AutoreportImpostaMOV.Enabled = True

                BT_SensAllarme.Enabled = True
                BT_SensFermata.Enabled = True
                BT_SensSensibilità.Enabled = True

                BT_Numeri.Enabled = True
                BT_Mail1.Enabled = True
                BT_Mail2.Enabled = True
                BT_Mail3.Enabled = True
                BT_Mail4.Enabled = True
                BT_Mail5.Enabled = True
                BT_Mail6.Enabled = True
                BT_Mail7.Enabled = True
                BT_Mail8.Enabled = True

                BT_MailMittente.Enabled = True
                BT_MailCancella.Enabled = True
                BT_MailLeggi.Enabled = True
                BT_URL.Enabled = True
                BT_GeofenceON.Enabled = True
                BT_GeofenceLATLONG.Enabled = True
                BT_FormatoMAIL.Enabled = True
                BT_FormatoSMS.Enabled = True
                BT_FormatoReverse.Enabled = True
            End If
        End If
        '**************************************************
        '******** CONNESSIONE TIPO = OFF *** *************
        '**************************************************
        If Tool_COM_PC.Pushed = False And Tool_Chiama.Pushed = False Then
            ' With neither mode pushed, both mode buttons become selectable again. Every command
            ' and settings control is disabled, and Real Time is also unpushed.
            StatusBar_PC.Text = "Connessione PC: Disattiva"

            Tool_COM_PC.Enabled = True
            Tool_Chiama.Enabled = True

            Tool_Download.Enabled = False
            Tool_DownloadQuanti.Enabled = False
            Tool_DownloadRimuovi.Enabled = False
            Tool_RealTime.Enabled = False
            Tool_RealTime.Pushed = False
            Tool_MAIL.Enabled = False
            Tool_SMS.Enabled = False
            Tool_URL.Enabled = False

            'Disabilita Leggi Memoria (Mem. Imp.)
            Tool_LeggiMEM.Enabled = False

            'Abilita/Disabilita controlli nELLa scheda impostazioni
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

            BT_MailMittente.Enabled = False
            BT_MailCancella.Enabled = False
            BT_MailLeggi.Enabled = False
            BT_URL.Enabled = False
            BT_GeofenceON.Enabled = False
            BT_GeofenceLATLONG.Enabled = False
            BT_FormatoMAIL.Enabled = False
            BT_FormatoSMS.Enabled = False
            BT_FormatoReverse.Enabled = False

            ' Clearing the pending command means Invio_Comando sends nothing after disconnecting.
            Funzione_OFF()

            'Reset chiedi versione lura dopo elimina localizzatore...
            CHIEDI_VERSIONE = False
        End If

    End Sub

    'Controlla se un punto è successtivo (funzione_D)
    Private Sub Controlla_Punto(ByVal stringa As String)
        '0001 001-204 N 007-06-108 E 0     NORD  EST
        '0002 001-205 N 007-05-110 E 0     NORD  Est

        '0001 001-216 N 007-06-130 E 240   NORD  EST	
        '0002 001-252 N 007-06-124 E 242   NORD  EST	
        '0003 001-307 N 007-06-125 E 010 1 NORD  Est

        ' 0                    0
        '18 02 13 06 33 073,656 014704156 SMT_POS: 00455

        Dim campi_m() As String
        ' A record is accepted when it has "-" at position 6 and is longer than 21 characters.
        ' Characters 1-5 and 8-12 are two five-character codes, and from position 14 the fields
        ' are separated by "A". campi is declared with indices 0 to 15, but the absolute branches
        ' replace it with the array that Split returns.
        Dim campi_a() As String
        Dim campi(15) As String
        Dim num_car As Integer
        Dim idx_car As Integer
        Dim idx As Integer
        Dim strN As String
        Dim punto As String
        Dim cordA As Integer
        Dim cordR As Integer

        If Mid$(stringa, 6, 1) = "-" And stringa.Length > 21 Then

            'Descrive la sequenza di operazioni per determinare le cordinate reali
            'della spedizione memorizzata

            'Punto succesibo uguale al precedente (punto 4 e 5)
            If Mid$(stringa, 1, 5) = Mid$(stringa, 8, 5) Then
                '- Salto
                COORDINATA_PREC = Mid$(stringa, 14)
                ' When the two codes match, the record is absolute. Its payload becomes the new
                ' base in COORDINATA_PREC and its fields are used as they are.
                campi = Split(COORDINATA_PREC, "A")
            Else
                ' Code "00000" is also handled as an absolute record, in the same way as matching
                ' codes.
                If Mid$(stringa, 1, 5) = "00000" Then
                    COORDINATA_PREC = Mid$(stringa, 14)
                    campi = Split(COORDINATA_PREC, "A")
                Else
                    ''Punto succesibo differente (punto 6 e 7)
                    ''Memorizza le cordinate precedenti
                    campi_m = Split(COORDINATA_PREC, "A")
                    ''Preleva le coordinate relative della spedizione attuale (punto 2 e 3)
                    campi_a = Split(Mid(stringa, 14), "A")
                    ' A lone "0" in field 7 stood for the state "0A", as for the absolute records
                    ' below: it becomes 10 and fields 9 and 10 move back into 8 and 9, so that
                    ' the deltas below meet the fields they belong to.
                    For Each campi_r As String() In {campi_m, campi_a}
                        ' Arrays are reference types, so this change goes into campi_m and campi_a
                        ' themselves, not into a copy.
                        If campi_r(7) = "0" Then
                            campi_r(7) = "10"
                            campi_r(8) = campi_r(9)
                            campi_r(9) = campi_r(10)
                        End If
                    Next
                    ' Field 9 is cut at the first "F", and its last character, the CR that ends
                    ' the line, is left out. An empty result becomes "0", so CInt below always
                    ' gets a number.
                    strN = ""
                    ' For example, "045F" followed by the final character is cut to "045". A value
                    ' that starts with "F" gives an empty result, so it becomes "0".
                    If campi_m(9).Length > 0 Then
                        For idx_car = 1 To campi_m(9).Length - 1
                            If Mid$(campi_m(9), idx_car, 1) = "F" Then Exit For
                            strN = strN & Mid$(campi_m(9), idx_car, 1)
                        Next
                        If strN.Length = 0 Then
                            campi_m(9) = "0"
                        Else
                            campi_m(9) = strN
                        End If
                    End If
                    strN = ""
                    ' The current record's field 9 goes through the same cut, so both sides of the
                    ' field 9 sum are numeric.
                    If campi_a(9).Length > 0 Then
                        For idx_car = 1 To campi_a(9).Length - 1
                            If Mid$(campi_a(9), idx_car, 1) = "F" Then Exit For
                            strN = strN & Mid$(campi_a(9), idx_car, 1)
                        Next
                        If strN.Length = 0 Then
                            campi_a(9) = "0"
                        Else
                            campi_a(9) = strN
                        End If
                    End If
                    ' Each field uses a rule based on the current record. An empty field copies
                    ' the base value. A value starting with "B" is subtracted and any other value
                    ' is added: a base "204" with "B3" gives 201, and with "5" gives 209.
                    ' COORDINATA_PREC is not updated here, so each delta record is applied to the
                    ' last absolute record, not to the previous delta result.
                    For idx = 0 To 9
                        'Se il campo non è vuoto
                        If campi_a(idx).Length > 0 Then
                            Select Case idx
                                ' The status field 7 is always taken from the current record and
                                ' is never summed.
                                Case 7
                                    campi(idx) = campi_a(idx)
                                ' After its "F" cut, field 9 uses the same "B" subtract rule as
                                ' the other fields.
                                Case 9
                                    If Mid$(campi_a(idx), 1, 1) = "B" Then
                                        ' CInt raises an InvalidCastException if a field is not
                                        ' numeric.
                                        cordA = CInt(campi_m(idx))
                                        cordR = CInt(Mid$(campi_a(idx), 2))
                                        campi(idx) = CStr(cordA - cordR)
                                    Else
                                        cordA = CInt(campi_m(idx))
                                        cordR = CInt(campi_a(idx))
                                        campi(idx) = CStr(cordA + cordR)
                                    End If
                                Case Else
                                    ''Il campo attuale è relativo, lo somma con quello della spedizione precedente
                                    If Mid$(campi_a(idx), 1, 1) = "B" Then
                                        cordA = CInt(campi_m(idx))
                                        cordR = CInt(Mid$(campi_a(idx), 2))
                                        campi(idx) = CStr(cordA - cordR)
                                    Else
                                        cordA = CInt(campi_m(idx))
                                        cordR = CInt(campi_a(idx))
                                        campi(idx) = CStr(cordA + cordR)
                                    End If
                            End Select

                            ' Fields 0, 1, 3 and 6 remember the width of the base value so the
                            ' result can be zero-padded back to it. For example, base "007" with
                            ' delta "B1" gives "6", which is padded to "006". A longer result is
                            ' not trimmed.
                            Select Case idx
                                Case 0
                                    num_car = campi_m(idx).Length
                                Case 1
                                    num_car = campi_m(idx).Length
                                Case 3
                                    num_car = campi_m(idx).Length
                                Case 6
                                    num_car = campi_m(idx).Length
                            End Select

                            If idx = 0 Or idx = 1 Or idx = 3 Or idx = 6 Then
                                For idx_car = campi(idx).Length To num_car - 1
                                    campi(idx) = "0" & campi(idx)
                                Next
                            End If
                        Else
                            ''Il campo attuale non ha una modifica quindi ricopia il campo precedente
                            campi(idx) = campi_m(idx)
                        End If
                    Next
                End If
            End If

            ' Every accepted record lowers the remaining count, whether it is absolute or a delta.
            COORDINATE_QUANTI -= 1

            ' Fields 2 and 4 are hemisphere flags. "0" becomes N or E, and any other value becomes
            ' S or W.
            If campi(2) = "0" Then
                campi(2) = "N"
            Else
                campi(2) = "S"
            End If
            If campi(4) = "0" Then
                campi(4) = "E"
            Else
                campi(4) = "W"
            End If

            ' Appending "A" makes a lone "0" read as "0A". The second character A to F maps to 10
            ' to 15, so "0C" becomes "12". Only the A case shifts fields 9 and 10 back into 8 and
            ' 9. A digit in the second position matches no case and leaves field 7 unchanged.
            If Mid$(campi(7), 1, 1) = "0" Then
                punto = campi(7)
                punto = punto & "A"
                'Converte lo stato recupe. bat(punto 8-9)
                Select Case Mid$(punto, 2, 1)
                    Case "A"
                        campi(7) = "10"
                        campi(8) = campi(9)
                        campi(9) = campi(10)
                    Case "B"
                        campi(7) = "11"
                    Case "C"
                        campi(7) = "12"
                    Case "D"
                        campi(7) = "13"
                    Case "E"
                        campi(7) = "14"
                    Case "F"
                        campi(7) = "15"
                End Select
            End If

            ' This cut scans the whole string, with no character left out. An empty result stays
            ' empty here instead of becoming "0".
            strN = ""
            If campi(9).Length > 0 Then
                For idx_car = 1 To campi(9).Length
                    If Mid$(campi(9), idx_car, 1) = "F" Then Exit For
                    strN = strN & Mid$(campi(9), idx_car, 1)
                Next
                campi(9) = strN 'Converte lo stato recupe. bat(punto 8-9)
            End If

            ' The output line is the ten fields joined by tabs.
            Dim val_da_scrivere As String = campi(0) & vbTab & campi(1) & vbTab & campi(2) & vbTab & campi(3) & vbTab & _
                campi(4) & vbTab & campi(5) & vbTab & campi(6) & vbTab & campi(7) & vbTab & campi(8) & vbTab & campi(9)

            Scrivi_File(val_da_scrivere)

            'Fine primo controllo
        Else
            ' A short line with "-" at position 6 sets the remaining count to zero. The completion
            ' block below then runs in this same call.
            If Mid$(stringa, 6, 1) = "-" Then
                COORDINATE_QUANTI = 0
            End If
        End If


        Dim quale As Integer

        ' The total is read with Val from the status bar text starting at character 8. Val stops
        ' at the first non-numeric character and returns 0 if there is none. For example, a total
        ' of 120 with 115 remaining shows "Download punto 5/120".
        quale = Val(Mid$(StatusBar_PuntiMemoria.Text, 8)) - COORDINATE_QUANTI

        StatusBar_Info.Text = "Download punto " & quale & "/" & Val(Mid$(StatusBar_PuntiMemoria.Text, 8))

        ' This check runs on every call, whatever line was passed in.
        If COORDINATE_QUANTI = 0 Then
            ' The stream is closed before the two conversions, which take the download path as
            ' their input.
            Chiudi_File_Stream()

            ' Ending the "D" command stops Invio_Comando from asking for more points.
            Funzione_OFF()
            Converti_GPRMC(PERCORSO_FILE_DOWNLOAD, PERCORSO_FILE_GPRMC)
            Converti_Polyline(PERCORSO_FILE_DOWNLOAD, PERCORSO_FILE_POLYLINE)

            MsgBox("Download completato", MsgBoxStyle.Exclamation, "Download")
            Menu_PercorsoEXP_SVM_Esegui()
        End If
    End Sub

    ''' <summary>
    ''' After this runs, Invio_Comando does nothing, because FUNZIONE is empty and FUNZIONE_OK is
    ''' True. PROGRESSBAR_ENABLE is not cleared here, so a later call will reset the bar again.
    ''' Timer_Timout and the date/time timeout flag are also cleared.
    ''' </summary>
    Private Sub Funzione_OFF()
        FUNZIONE = ""
        FUNZIONE_OK = True
        FUNZIONE_TENTATIVI = 0
        If PROGRESSBAR_ENABLE = True Then
            ProgressBar.Value = 0
            Timer_Progressbar.Enabled = False
        End If

        StatusBar_Info.Text = ""

        DATA_ORA_NOW_TIMEOUT = False ' timeout data ora
        Timer_Timout.Enabled = False
    End Sub

    Private Sub Funzione_ON(ByVal fun As String)
        TIMEOUT_FUNZIONE_ON = TIMOUT 'Durata attivita
        Timer_Timout.Enabled = True

        FUNZIONE = fun
        FUNZIONE_OK = False
        FUNZIONE_TENTATIVI = 0
        If Not fun = "C" Then
            FUNZIONE_STR = "*/" & fun
        End If
        'ProgressBar reimposta al suo massimo
        PROGRESSBAR_ENABLE = True
        Timer_Progressbar.Enabled = True
        ' This only sets the status text. A letter not listed here leaves StatusBar_Info
        ' unchanged.
        Select Case fun
            Case "A"
                StatusBar_Info.Text = "Connessione PC in corso..."
            Case "C"
                StatusBar_Info.Text = "Connessione remota in corso..."
            Case "D"
                StatusBar_Info.Text = "Download punti in corso..."
            Case "E"
                StatusBar_Info.Text = "Prova invio e-mail..."
            Case "F"
                StatusBar_Info.Text = "Termina connessione..."
            Case "I"
                StatusBar_Info.Text = "Download memoria impostazioni..."
            Case "i"
                StatusBar_Info.Text = "Download memoria impostazioni..."
            Case "M"
                StatusBar_Info.Text = "Richiesta punti memorizzati..."
            Case "P"
                StatusBar_Info.Text = "Lettura indirizzo e-mail..."
            Case "p"
                StatusBar_Info.Text = "Memorizzazione indirizzo e-mail..."
            Case "R"
                StatusBar_Info.Text = "Attivazione/Disattivazione Real Time..."
            Case "S"
                StatusBar_Info.Text = "Prova invio SMS..."
            Case "U"
                StatusBar_Info.Text = "Connessione URL..."
            Case "W"
                StatusBar_Info.Text = "Scrittura Impostazione..."
            Case "w"
                StatusBar_Info.Text = "Scrittura Impostazione..."
        End Select
    End Sub

    ''' <summary>
    ''' Each call sends the pending command once and counts the attempt. With NUM_TENTATIVI_MAX set
    ''' to 3, calls 1 to 3 send and call 4 gives up. The command keeps being resent until something
    ''' sets FUNZIONE_OK or clears FUNZIONE.
    ''' </summary>
    Private Sub Invio_Comando()

        '*************************************************************
        '**********GESTIONE INVIO COMANDI A DISPOSTITIVO**************
        '*************************************************************

        If FUNZIONE <> "" Then
            If FUNZIONE_OK = False Then
                Dim tipo_invio As Integer

                ' Functions not listed here, such as "C", "P" and "U", keep tipo_invio at 0 and
                ' send FUNZIONE_STR.
                Select Case FUNZIONE
                    Case "A"
                        'Formato impostazione: serial='0'
                        tipo_invio = 0
                    Case "D"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "E"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "F"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "I"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "i"
                        'Formato impostazione: 'serial='2'
                        tipo_invio = 2
                    Case "M"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "p"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "R"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "S"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "W"
                        'Formato impostazione: 'serial='0'
                        tipo_invio = 0
                    Case "w"
                        'Formato impostazione: 'serial='w'
                        tipo_invio = 1
                End Select

                'Se scaduto il numero di tentativi mandata comando ON
                If FUNZIONE_TENTATIVI >= NUM_TENTATIVI_MAX Then
                    ' The command is cleared before the modal message box opens. Any call to
                    ' Invio_Comando while the box is open then finds FUNZIONE empty and returns at
                    ' once.
                    Funzione_OFF()
                    Dispositivo_Non_Disponibile()
                Else
                    'ProgressBar reimposta al suo massimo
                    PROGRESSBAR_ENABLE = True

                    Select Case tipo_invio
                        Case 0
                            Invio_Seriale(FUNZIONE_STR)
                        Case 1
                            Invio_Seriale_W(FUNZIONE_STR_W)
                        Case 2
                            Invio_Seriale("*/P")
                    End Select

                    ' The attempt counter only increases after a send.
                    FUNZIONE_TENTATIVI += 1
                End If
            End If
        End If

    End Sub
    Private Sub Dispositivo_Non_Disponibile()
        MsgBox("Unità Localizzatore non disponibile! Verificare che il dispositivo sia acceso e funzionante.", MsgBoxStyle.Critical, "Errore comunicazione...")
    End Sub

    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tasto As String
        '*************************************************************
        '****************** DEBUG manuale 2000 ***********************
        '*************************************************************
        'Invia i caratteri del TextBox nell'oggetto seriale per il debug
        tasto = e.KeyChar
        ' KeyChar is a Char and converts implicitly to a one-character String, so each key goes to
        ' MSComm1.Output on its own.
        MSComm1.Output = tasto
    End Sub

    ''' <summary>
    ''' Pads the value in place with Chr(255) up to num_caratteri and never truncates. For example,
    ''' "abc" with 30 gets 27 padding characters, and an empty string becomes 30 of them.
    ''' </summary>
    Private Sub Completa_Stringa_W(ByRef stringa As String, ByVal num_caratteri As Integer)
        For idx As Integer = stringa.Length + 1 To num_caratteri
            stringa &= Chr(255)
        Next
    End Sub

    ''' <summary>
    ''' Impostazioni GPRS
    ''' </summary>
    Private Sub BT_GPRSImposta_APN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_GPRSImposta_APN.Click
        ' The location values are 30 apart: APN 500, user 530, password 560 and SMTP 590. This
        ' matches the 30-character padding of the first three.
        FUNZIONE_STR_W_LOC = 500
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Me.TXT_GPRSAPN.Text
        Completa_Stringa_W(FUNZIONE_STR_W, 30)
        Funzione_ON("W")
    End Sub

    Private Sub BT_GPRSImposta_SMTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_GPRSImposta_SMTP.Click
        FUNZIONE_STR_W_LOC = 590
        FUNZIONE_STR_W_NCHR = 1
        ' ">80" is appended before padding, so it counts toward the 39 characters. A 20-character
        ' server name becomes 23 characters plus 16 of Chr(255).
        FUNZIONE_STR_W = Me.TXT_GPRSSMTP.Text & ">80"
        Completa_Stringa_W(FUNZIONE_STR_W, 39)
        Funzione_ON("W")
    End Sub

    Private Sub BT_GPRSImposta_USER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_GPRSImposta_USER.Click
        FUNZIONE_STR_W_LOC = 530
        FUNZIONE_STR_W_NCHR = 1
        ' The username gets the same 30-character padding as the APN and password, and the same
        ' "W" command.
        FUNZIONE_STR_W = Me.TXT_GPRSUsername.Text

        Completa_Stringa_W(FUNZIONE_STR_W, 30)

        Funzione_ON("W")
    End Sub

    Private Sub BT_GPRSImposta_PSW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_GPRSImposta_PSW.Click
        FUNZIONE_STR_W_LOC = 560
        FUNZIONE_STR_W_NCHR = 1
        ' The password is sent as typed, padded to 30 characters like the other GPRS fields.
        FUNZIONE_STR_W = Me.TXT_GPRSPassword.Text
        Completa_Stringa_W(FUNZIONE_STR_W, 30)
        Funzione_ON("W")
    End Sub

End Class
