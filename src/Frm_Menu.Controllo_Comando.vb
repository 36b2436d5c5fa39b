Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices


Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Takes exactly one received line per call. Every prefix test below runs independently, so one
    ''' line can trigger several blocks; for example, "MAIL:" also matches the "MAIL" test in the
    ''' same state.
    ''' </summary>
    Private Sub Controllo_Comando(ByVal stringa As String)
        ' Any runtime error, such as a missing array field in a truncated NMEA sentence or a
        ' failed implicit conversion, skips to the next statement instead of leaving the method,
        ' so later checks still run on the same line.
        On Error Resume Next
        'IL CODICE HA UNA PARTE LEGATA ALLA STRINGA CHE VIENE RICEVUTA DAL LOCALIZZATORE (A VOLTE UNA O PIU' RIGHE,ALTRE VOLTE LA STRINGA VIENE TRONCATA). 
        'LA VARIABILE FUNZIONE INDICA LO STATO DEL LOCALIZZATORE (CHE FUNZIONE STA ESEGUENDO AL MOMENTO). ALL'INTERNO DEL PRIMO CONTROLLO CI SONO LE RISPOSTE 
        'DIRETTE DEL LOCALIZZATORE ALLA FUNZIONE RICHIESTA. ALL'INTERNO DEL SOTTOSTANTE "SELECT" SONO PRESENTI TUTTE LE FUNZIONI CHE VENGONO SVOLTE A SECONDA 
        'DELLA RISPOSTA DEL LOCALIZZATORE

        Dim stringa_pulita As String
        ' A local flag, so it starts False on every call; only the function C error branch sets
        ' it.
        Dim errore_connessione As Boolean = False
        Dim descrizione_errore As String

        ' An empty line is ignored before any state is touched.
        If stringa.Length = 0 Then Exit Sub


        ' Each of these assignments starts again from the raw input, so only the last one counts:
        ' stringa_pulita is the input with leading white space removed and any trailing characters
        ' kept. The tail-window checks further down rely on that trailing character.
        stringa_pulita = stringa.Trim(Chr(10))
        stringa_pulita = stringa.Trim(Chr(13))
        stringa_pulita = stringa.TrimStart
        stringa_pulita = stringa.TrimStart

        'CONTROLLO LA RISPOSTA DEL LOCALIZZATORE DOPO UN COMANDO "CHIAMATA DATI A UN NUMERO"
        If stringa_pulita.Length >= 3 Then
            ' A line starting with AT, other than the ATD dial command, marks the call button as
            ' pushed and refreshes the connection type; ATD lines are left alone here.
            If Mid(stringa_pulita, 1, 3) <> "ATD" Then
                If Mid(stringa_pulita, 1, 2) = "AT" Then
                    Tool_Chiama.Pushed = True
                    Tipo_Connessione()
                End If
            End If
        End If

        'CONTROLLO DISCONNESSIONE INASPETTATA (DOPO "NO CARRIER") PER SEGNALARE IL PROBLEMA ALL'OPERATORE
        If stringa_pulita.Length >= 10 Then
            ' Reports a dropped call only when the status bar shows a remote connection and the
            ' current function is not F. Under F the same NO CARRIER is the expected answer to a
            ' hang-up and is handled silently further down.
            If Mid(stringa_pulita, 1, 10) = "NO CARRIER" And StatusBar_PC.Text = "Connessione PC: Attiva/Remoto" And FUNZIONE <> "F" Then
                Tool_Chiama.Pushed = False
                Tipo_Connessione()
                Funzione_OFF()
                MsgBox("La connessione è stata interrotta. Verificare che la sim inserità nell'unità modem abbia credito a sufficienza e che in entrambe le unità ci sia sufficiente copertura GSM.", MsgBoxStyle.Critical, "Connessione")
            End If
        End If

        'AGGIORNO LO STATUS BAR DA QUESTO PUNTO FINO ALLA SCRITTURA DEL FILE GPX DI UN PUNTO

        If PERCORSO_FILE_PLAYER.Length = 0 Then
            'CONTROLLO E AGGIORNO LO STATUS BAR DALLA RISPOSTA DI "GPS" CON STRINGHE IN FORMATO NMEA
            If stringa_pulita.Length > 6 Then
                ' NMEA sentences are parsed only when PERCORSO_FILE_PLAYER is empty, and only for
                ' lines longer than six characters. RMC fields, by the NMEA standard, are: 1 time
                ' hhmmss, 2 status, 3/4 latitude and hemisphere, 5/6 longitude and hemisphere, 7
                ' speed in knots, 9 date ddmmyy.
                If Mid(stringa_pulita, 1, 6) = "$GPRMC" Then
                    Dim stringhe() As String = Split(stringa_pulita, ",")
                    Dim velocita_nodi As Double
                    Dim velocita_km As String
                    StatusPanel_Latitudine.Text = "Latitudine: " & stringhe(3) & "/" & stringhe(4)
                    StatusPanel_Longitudine.Text = "Longitudine: " & stringhe(5) & "/" & stringhe(6)
                    ' The decimal point becomes a comma so that the implicit string-to-Double
                    ' conversion reads it under a comma-decimal culture. Example: "10.3" knots
                    ' becomes 10.3 × 1.852 = 19.0756, which is cut to five characters, "19,07", so
                    ' the value is truncated rather than rounded.
                    stringhe(7) = Replace(stringhe(7), ".", ",")
                    velocita_nodi = stringhe(7)
                    velocita_nodi = velocita_nodi * 1.852
                    velocita_km = velocita_nodi
                    If velocita_km.Length > 5 Then velocita_km = Mid(velocita_km, 1, 5)
                    StatusPanel_Velocità.Text = "Velocità: " & velocita_km & " km/h"
                    Dim data_corretta, ora_corretta As String
                    ' Re-slices the fixed-width fields. Date ddmmyy becomes dd/mm/yy, and time
                    ' 134502 becomes "13.45.02".
                    data_corretta = Mid(stringhe(9), 1, 2) & "/" & Mid(stringhe(9), 3, 2) & "/" & Mid(stringhe(9), 5, 2)
                    ora_corretta = Mid(stringhe(1), 1, 2) & "." & Mid(stringhe(1), 3, 2) & "." & Mid(stringhe(1), 5, 2)
                    Calcolo_Fuso(data_corretta, ora_corretta)
                    StatusPanel_DataOra.Text = "Data/Ora: " & data_corretta & " - " & ora_corretta

                    ' Status V means no fix; only fixed positions are written to the file, and only
                    ' from a line that reaches the date (field 9).
                    If stringhe(2) = "V" Then
                        StatusPanel_FIX.Text = "Segnale: NO FIX"
                    Else
                        StatusPanel_FIX.Text = "Segnale: FIX"
                        ' The date string is parsed back with CDate, so it depends on a day-first
                        ' culture. The time is rebuilt from characters 1-2, 4-5 and 7-8 of
                        ' "hh.mm.ss". Latitude and longitude go out as raw NMEA text, with the
                        ' hemisphere letters as the last two arguments.
                        If UBound(stringhe) >= 9 Then Scrivi_File_Coordinata(stringhe(3), stringhe(5), Format(CDate(data_corretta), "dd/MM/yy"), Mid(ora_corretta, 1, 2) & "." & Mid(ora_corretta, 4, 2) & "." & Mid(ora_corretta, 7, 2), stringhe(4), stringhe(6))
                    End If
                    ' Any RMC sentence, with or without a fix, marks real-time mode as active and
                    ' disables the map real-time button.
                    Tool_RealTime.Pushed = True
                    Tool_RealTime_Mappa.Enabled = False
                End If

                ' In GGA sentences the fields sit one position earlier than in RMC (2/3 latitude,
                ' 4/5 longitude), and field 7 is the satellite count. If field 7 is empty, the
                ' conversion fails, the assignment is skipped and "Satelliti: 0" is shown.
                If Mid(stringa_pulita, 1, 6) = "$GPGGA" Then
                    Dim stringhe() As String = Split(stringa_pulita, ",")
                    Dim satelliti As Integer
                    satelliti = stringhe(7)
                    StatusPanel_Latitudine.Text = "Latitudine: " & stringhe(2) & "/" & stringhe(3)
                    StatusPanel_Longitudine.Text = "Longitudine: " & stringhe(4) & "/" & stringhe(5)
                    StatusPanel_NumSat.Text = "Satelliti: " & satelliti
                End If
            End If
        End If

        If stringa_pulita.Length >= 14 Then
            ' This marker only sets the real-time button; it does not change the map button.
            If Mid(stringa_pulita, 1, 14) = "GEST_REALT USB" Then
                Tool_RealTime.Pushed = True
            End If
        End If

        'CONTROLLO LA RISPOSTA DI "TENTA_USB" PER EFFETTUARE OPERAZIONI E AGGIORNARE CORRETTAMENTE LO STATUS BAR
        If stringa_pulita.Length >= 6 Then
            Select Case Mid(stringa_pulita, 1, 6)
                ' "USB OK" marks the PC link as active, may start the firmware/settings request
                ' through Versione_Firmware, then refreshes the connection type. "USB KO" matches
                ' but has no action.
                Case "USB OK"
                    Tool_COM_PC.Pushed = True
                    Versione_Firmware()
                    Tipo_Connessione()
                Case "USB KO"
            End Select
        End If

        'CONTROLLO LA RISPOSTA DI "TENTA_USB" OGNI TANTO PER EFFETTUARE OPERAZIONI E AGGIORNARE CORRETTAMENTE LO STATUS BAR
        If stringa_pulita.Length >= 8 Then
            Select Case Mid(stringa_pulita, 1, 8)
                ' Before switching to function A, the interrupted function is parked in
                ' FUNZIONE_TMP, unless there is none or it is already A, so that a repeated probe
                ' cannot overwrite the saved function with A. The A branch below resumes it on
                ' "OK".
                Case "TENTAUSB"
                    Tool_COM_PC.Pushed = True
                    If FUNZIONE <> "" And FUNZIONE <> "A" Then
                        FUNZIONE_TMP = FUNZIONE
                    End If
                    Funzione_ON("A")
            End Select
        End If

        'VERIFICO SE C'E' UN UNITA' IN STATO DI ATTESA CHIAMATA DA PARTE DEL MASTEER
        If stringa_pulita.Length >= 14 Then
            If Mid(stringa_pulita, 1, 14) = "ASPETTO MASTER" Then
                ' Sets the state timeout to 300 and clears the concatenation buffer before the
                ' blocking message box, so waiting on the operator does not act on stale buffered
                ' text.
                TIMEOUT_FUNZIONE_ON = 300
                letto_concatena = ""
                MsgBox("Localizzatore in attesa chiamata da parte del numero Master poichè probabile primo avvio del dispositivo." & vbCr & "Effettuare una chiamata da dal numero che si desideri diventi il numero Master.", MsgBoxStyle.Information, "Attesa Master")
            End If
        End If

        'VERIFICO CHE LA RISPOSTA RELATIVA A "IMEI" SIA RICEVUTA
        If stringa_pulita.Length >= 4 Then
            If Mid(stringa_pulita, 1, 4) = "IMEI" Then
                Aggiorna_Ora_Timout()
                ' Skips "IMEI" plus one separator and drops the last character. Example:
                ' "IMEI:12345" followed by a carriage return (length 11) gives Mid(s, 6, 5) =
                ' "12345".
                TXT_INFO_IMEI.Text = Mid(stringa_pulita, 6, stringa_pulita.Length - 6)
            End If
        End If
        'VADO A CONTROLLO E IMPOSTAZIONE DELLA FUNZIONE DEL COMANDO IN ESECUZIONE
        If FUNZIONE <> "" Then

            ' The state dispatch runs only while FUNZIONE_OK is False.
            If FUNZIONE_OK = False Then

                Select Case FUNZIONE

                    Case "C"

                        If stringa_pulita.Length >= 10 Then
                            ' The guard requires at least ten characters, so a bare
                            ' seven-character "CONNECT" is not matched here. Funzione_OFF runs
                            ' before Versione_Firmware, which may start function I.
                            If Mid(stringa_pulita, 1, 7) = "CONNECT" Then
                                Tool_Chiama.Pushed = True
                                Tipo_Connessione()
                                Funzione_OFF()
                                Versione_Firmware()
                            End If
                        End If


                        If stringa_pulita.Length >= 4 Then
                            ' Only the first four characters are compared, so "NO C" covers NO
                            ' CARRIER during a call attempt, and "ERRO" covers ERROR.
                            Select Case Mid(stringa_pulita, 1, 4)
                                Case "BUSY"
                                    descrizione_errore = "Il numero chiamato è attualmente occupato. Si consiglia di provare a richiamare il numero del localizzatore in un secondo momento."
                                    errore_connessione = True
                                Case "NO C"
                                    descrizione_errore = "Il numero chiamato non è attualmente raggiungibile."
                                    errore_connessione = True
                                Case "ERRO"
                                    descrizione_errore = "Errore di connessione. Verificare che il numero sia abilitato ad una chiamata dati GSM e che il modem collegato al pc sia funzionante."
                                    errore_connessione = True
                                Case Else
                                    errore_connessione = False
                            End Select

                            ' On any failed call the function is ended, the call button is
                            ' released and the connection type is refreshed before the operator
                            ' sees the message.
                            If errore_connessione = True Then
                                Funzione_OFF()
                                Tool_Chiama.Pushed = False
                                Tipo_Connessione()
                                MsgBox(descrizione_errore, MsgBoxStyle.Exclamation, "Errore")
                            End If
                        End If

                    Case "A"
                        If stringa_pulita.Length >= 2 Then
                            ' On "OK" the function parked by TENTAUSB is restarted and
                            ' FUNZIONE_TMP is cleared so it is resumed only once; with nothing
                            ' parked, the A state simply ends.
                            If Mid(stringa_pulita, 1, 2) = "OK" Then
                                If FUNZIONE_TMP <> "" And FUNZIONE_TMP <> Nothing Then
                                    Funzione_ON(FUNZIONE_TMP)
                                    FUNZIONE_TMP = Nothing
                                Else
                                    Funzione_OFF()
                                End If
                            End If
                        End If

                    Case "D"

                        If stringa_pulita.Length >= 8 Then
                            ' Starting a download resets the point counter to 1 and opens the
                            ' output stream at Percorso_Download before any point lines arrive.
                            If Mid(stringa_pulita, 1, 8) = "DOWNLOAD" Then
                                COORDINATE_QUANTI = 1
                                Apri_File_Stream_Scrittura(Percorso_Download)
                            End If
                        End If
                        'VERIFICO IL NUMERO COMPLESSIVO DI PUNTI MEMORAZZATI
                        If Mid(stringa_pulita, 1, 17) = "PUNTI IN MEMORIA:" Then
                            Dim cont_testo As Integer
                            ' The count is read from character 18 onward and reduced by one before
                            ' it is logged and stored. Example: "PUNTI IN MEMORIA:25" gives 24. A
                            ' count of 0 ends the function instead.
                            cont_testo = Mid(stringa_pulita, 18)
                            If cont_testo <> "0" Then
                                cont_testo = cont_testo - 1
                                TXT_LOG.AppendText("DOWNLOAD " & cont_testo & " PUNTI" & vbCrLf)
                            Else
                                Funzione_OFF()
                                MsgBox("Nessun punto memorizzato.", MsgBoxStyle.Exclamation, "Download")
                            End If
                            COORDINATE_QUANTI = cont_testo
                            StatusBar_PuntiMemoria.Text = "Punti: " & COORDINATE_QUANTI
                        End If
                        ' Every line of six or more characters in state D, including the DOWNLOAD
                        ' and count lines themselves, refreshes the timeout and is handed to
                        ' Controlla_Punto.
                        If stringa_pulita.Length >= 6 Then
                            Aggiorna_Ora_Timout()
                            Controlla_Punto(stringa_pulita)
                        End If

                    Case "E"

                        If stringa_pulita.Length >= 5 Then
                            If Mid(stringa_pulita, 1, 5) = "COORD" Then
                                Aggiorna_Ora_Timout()
                            End If
                        End If

                        If stringa_pulita.Length > 15 Then
                            ' The second Mid reads the ten characters just before the last one, so
                            ' the marker is also found at the end of a longer line that ends with
                            ' one trailing character.
                            If Mid(stringa_pulita, 1, 10) = "FINE EMAIL" Or Mid(stringa_pulita, stringa_pulita.Length - 10, 10) = "FINE EMAIL" Then
                                Funzione_OFF()
                            End If
                        End If

                        ' Catches marker lines of 10 to 15 characters, which the length guard
                        ' above excludes.
                        If stringa_pulita.Length >= 10 Then
                            If Mid(stringa_pulita, 1, 10) = "FINE EMAIL" Then
                                Funzione_OFF()
                            End If
                        End If

                    Case "F"
                        ' The expected hang-up answer depends on the link: NO CARRIER for a remote
                        ' call, RIAGGANCIO for USB. Each releases its own button.
                        If stringa_pulita.Length >= 10 Then
                            'RIAGGANCIO DALLA CHIAMATA
                            If Mid(stringa_pulita, 1, 10) = "NO CARRIER" And StatusBar_PC.Text = "Connessione PC: Attiva/Remoto" Then
                                Tool_Chiama.Pushed = False
                                Tipo_Connessione()
                                Funzione_OFF()
                            ElseIf Mid(stringa_pulita, 1, 10) = "RIAGGANCIO" And StatusBar_PC.Text = "Connessione PC: Attiva/USB" Then
                                Tool_COM_PC.Pushed = False
                                Tipo_Connessione()
                                Funzione_OFF()
                            End If
                        End If

                    Case "I"

                        If stringa_pulita.Length >= 18 Then
                            If Mid(stringa_pulita, 1, 18) = "LEGGI IMPOSTAZIONI" Then
                                ' Only sets the concatenation flag and logs the step; the settings
                                ' arrive in a later line.
                                CONCATENA_IMPOSTAZIONI = True
                                TXT_LOG.AppendText("DOWNLOAD IMPOSTAZIONI" & vbCrLf)
                            End If
                        End If
                        'SCARICO NEL FORM DI GESTIONE LE IMPOSTAZIONI RICEVUTE
                        If Mid(stringa_pulita, stringa_pulita.Length - 1, 1) = "#" Then
                            CONCATENA_IMPOSTAZIONI = False
                            Dim strArray() As String
                            strArray = Split(stringa_pulita, ",")

                            Salva_Configurazione(strArray)

                            Funzione_ON("i")
                            FUNZIONE_STR_p = "A"
                        End If

                    Case "i"
                        If stringa_pulita.Length >= 4 Then
                            ' Each MAIL prompt is answered with "A"; a "MAIL:" line also matches
                            ' this test.
                            If Mid(stringa_pulita, 1, 4) = "MAIL" Then Invio_Seriale("A")
                        End If
                        If stringa_pulita.Length >= 6 Then
                            ' "POS 65" resets the mail slot counter so that the following "MAIL:"
                            ' lines are stored from slot 1 upward.
                            If Mid(stringa_pulita, 1, 6) = "POS 65" Then
                                FUNZIONE_STR_P_POS = 1
                            End If
                        End If
                        If stringa_pulita.Length >= 4 Then
                            If Mid(stringa_pulita, 1, 4) = "M OK" Then
                                Funzione_OFF()
                                Aggiorna_Form_Impostazioni()
                                CHIEDI_VERSIONE = True
                            End If
                        End If
                        If stringa_pulita.Length >= 5 Then
                            If Mid(stringa_pulita, 1, 5) = "MAIL:" Then
                                Dim stringa_successiva As String
                                ' Text after "MAIL:" is kept only when the line has at least
                                ' eleven characters. The last character is dropped, for example
                                ' "MAIL:xxxxxx" plus a carriage return gives "xxxxxx". Shorter
                                ' lines store an empty string, and each store advances the slot by
                                ' one.
                                If Mid(stringa_pulita, 6).Length >= 6 Then
                                    stringa_successiva = Mid(stringa_pulita, 6, stringa_pulita.Length - 6)
                                Else
                                    stringa_successiva = ""
                                End If
                                Salva_Configurazione_Mail(stringa_successiva, FUNZIONE_STR_P_POS)
                                FUNZIONE_STR_P_POS = FUNZIONE_STR_P_POS + 1
                            End If
                        End If

                    Case "M"
                        ' Unlike function D, this only displays the count, reduced by one unless
                        ' it is 0, and does not update COORDINATE_QUANTI.
                        If stringa_pulita.Length > 19 Then
                            'VERIFICO IL NUMERO DI PUNTI MEMORAZZATI PER AGGIORNARE LO STATUS BAR
                            If Mid(stringa_pulita, 1, 16) = "PUNTI IN MEMORIA" Then
                                Dim cont_testo As Integer
                                cont_testo = Mid(stringa_pulita, 18)
                                If cont_testo <> "0" Then cont_testo = cont_testo - 1
                                StatusBar_PuntiMemoria.Text = "Punti: " & cont_testo
                                Funzione_OFF()
                            End If
                        End If

                    Case "P"
                        If stringa_pulita.Length >= 4 Then
                            If Mid(stringa_pulita, 1, 4) = "MAIL" Then
                                Invio_Seriale(FUNZIONE_STR_p)
                            End If
                        End If
                        If stringa_pulita.Length >= 4 Then
                            If Mid(stringa_pulita, 1, 3) = "POS" Then
                                ' The slot number is a single character at position 5, so "POS 3"
                                ' gives 3 and only 0 to 9 can be expressed.
                                FUNZIONE_STR_P_POS = Mid(stringa_pulita, 5, 1)

                            End If
                        End If


                        If stringa_pulita.Length >= 5 Then
                            If Mid(stringa_pulita, 1, 5) = "MAIL:" Then
                                Dim stringa_successiva As String
                                If Mid(stringa_pulita, 6).Length >= 6 Then
                                    stringa_successiva = Mid(stringa_pulita, 6, stringa_pulita.Length - 6)
                                Else
                                    stringa_successiva = ""
                                End If
                                ' Slots 1 to 8 fill the recipient boxes and 9 the sender box; any
                                ' other slot leaves every box unchanged, but the function still
                                ' ends.
                                Select Case FUNZIONE_STR_P_POS
                                    Case 1
                                        TXT_Mail1.Text = stringa_successiva
                                    Case 2
                                        TXT_Mail2.Text = stringa_successiva
                                    Case 3
                                        TXT_Mail3.Text = stringa_successiva
                                    Case 4
                                        TXT_Mail4.Text = stringa_successiva
                                    Case 5
                                        TXT_Mail5.Text = stringa_successiva
                                    Case 6
                                        TXT_Mail6.Text = stringa_successiva
                                    Case 7
                                        TXT_Mail7.Text = stringa_successiva
                                    Case 8
                                        TXT_Mail8.Text = stringa_successiva
                                    Case 9
                                        TXT_MailMittente.Text = stringa_successiva
                                End Select
                                Funzione_OFF()
                            End If
                        End If

                    Case "p"

                        If stringa_pulita.Length >= 4 Then
                            If Mid(stringa_pulita, 1, 4) = "MAIL" Then
                                ' The character index is reset to 1 before the delayed send of
                                ' FUNZIONE_STR_p begins.
                                INVIO_NUMCHR = 1
                                Invio_Seriale_Ritardato(FUNZIONE_STR_p)
                            End If
                        End If
                        If stringa_pulita.Length >= 17 Then
                            If Mid(stringa_pulita, 1, 17) = "AGGIUNTA ESEGUITA" Then
                                Funzione_OFF()
                            End If
                        End If

                    Case "R"

                        If stringa_pulita.Length >= 14 Then

                            ' Both replies are compared on 14 characters; "REALT DISATTIV" is the
                            ' truncated form of the deactivation reply. The two buttons are set in
                            ' opposite states in each case.
                            Select Case Mid(stringa_pulita, 1, 14)
                                Case "REALT ATTIVATO"
                                    Funzione_OFF()
                                    Tool_RealTime.Pushed = True
                                    Tool_RealTime_Mappa.Enabled = False
                                Case "REALT DISATTIV"
                                    Funzione_OFF()
                                    Tool_RealTime_Mappa.Enabled = True
                                    Tool_RealTime.Pushed = False
                            End Select


                        End If

                    Case "S"
                        If stringa_pulita.Length >= 5 Then
                            If Mid(stringa_pulita, 1, 5) = "COORD" Then
                                Aggiorna_Ora_Timout()
                            End If
                        End If

                        If stringa_pulita.Length > 13 Then
                            ' Same tail-window rule as function E: the eight characters before the
                            ' last one.
                            If Mid(stringa_pulita, 1, 8) = "FINE SMS" Or Mid(stringa_pulita, stringa_pulita.Length - 8, 8) = "FINE SMS" Then
                                Funzione_OFF()
                            End If
                        End If

                        If stringa_pulita.Length >= 8 Then
                            If Mid(stringa_pulita, 1, 8) = "FINE SMS" Then
                                Funzione_OFF()
                            End If
                        End If


                    Case "U"
                        If stringa_pulita.Length >= 5 Then
                            If Mid(stringa_pulita, 1, 5) = "COORD" Then
                                Aggiorna_Ora_Timout()
                            End If

                            If stringa_pulita.Length > 8 Then
                                ' Same tail window for "FINE URL"; the check at 431 also covers
                                ' lines that start with the marker and have at least 13
                                ' characters.
                                If Mid(stringa_pulita, 1, 8) = "FINE URL" Or Mid(stringa_pulita, stringa_pulita.Length - 8, 8) = "FINE URL" Then
                                    Funzione_OFF()
                                End If
                            End If
                        End If

                        If stringa_pulita.Length >= 13 Then
                            If Mid(stringa_pulita, 1, 8) = "FINE URL" Then
                                Funzione_OFF()
                            End If
                        End If
                    Case "W"

                        If stringa_pulita.Length >= 15 Then
                            ' This reply switches the state directly to w without Funzione_ON,
                            ' resets the attempt count and sends FUNZIONE_STR_W.
                            If Mid(stringa_pulita, 1, 15) = "SCRIVI 0000,123" Then
                                FUNZIONE = "w"
                                FUNZIONE_TENTATIVI = 0
                                Invio_Seriale_W(FUNZIONE_STR_W)
                            End If
                        End If
                    Case "w"
                        If stringa_pulita.Length >= 10 Then
                            If Mid(stringa_pulita, 1, 10) = "SCRIVO POS" Then
                                ' W and w alternate for as long as FUNZIONE_STR_W_NCHR has not
                                ' passed the string length; this method itself never advances that
                                ' index.
                                If FUNZIONE_STR_W_NCHR <= FUNZIONE_STR_W.Length Then
                                    Funzione_ON("W")
                                Else
                                    Funzione_OFF()
                                End If
                            End If
                        End If


                End Select

            End If

        End If

        stringa_pulita = ""
    End Sub

    Private Sub Versione_Firmware()


        If ACCESSO <> "OSPITE" Then
            If CHIEDI_VERSIONE = True Then
                Exit Sub
            Else
                Funzione_ON("I")
            End If


        End If


    End Sub
End Class
