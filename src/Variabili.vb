''' <summary>
''' Module members have one copy for the whole process with no locking, so every form reads and
''' writes the same command, retry and timeout state.
''' </summary>
Module Variabili

    Public SOFTWARE_VERSIONE As String = "3.8.1612"
    Public SOFTWARE_PRODUTTORE As String

    Public FUNZIONE As Char = ""

    Public FUNZIONE_TMP As Char = ""

    Public FUNZIONE_OK As Boolean = False ' Boolean che stabilisce se è arrivata una risposta al comando inviato, ovvero se la Funzione è andata a buon fine

    Public FUNZIONE_STR As String = "" ' Stringa per il ripristino automatico dell'invio funzione
    Public FUNZIONE_STR_p As String = "" ' Nome della Variabile contentente la Stringa leggi se xmit funzione concatena
    Public FUNZIONE_STR_W As String = "" ' Parametro da inserire nella Scrittura del Comando del Funzione
    Public FUNZIONE_STR_W_NCHR As Integer = 0 '  Numero di Caratteri da cancellare nella Scrittura del Comando del Funzione

    Public FUNZIONE_STR_P_POS As Integer 'Posizione di Partenza del set della Stringa Leggi

    Public FUNZIONE_STR_W_LOC As Integer ' Posizione di Partenza del set della Scrittura Locazione

    Public FUNZIONE_MAIL_i As Integer
    '                                                     //     bit0 = attesa UVWZ
    '                                                     //     bit1 = attesa TOW (registro 0x60 (line 0xBCBD))
    '                                                     //     bit2 = attesa Geofence forme
    '                                                     //     bit3 = attesa Geofence coordinate
    '                                                     //     bit4 = attesa Geofence identificativo
    Public FUNZIONE_TENTATIVI As Integer = 0 '  Indica il numero di tentativi dell'invio della funzione, che avvenuto senza risposta
    Public NUM_TENTATIVI_MAX As Integer = 5
    Public NUM_MAX As Integer
    Public NUM_ATTUALE As Integer
    Public TIMOUT As Long = 60
    ''' <summary>
    ''' Until first assigned this holds DateTime.MinValue, so an elapsed-time check against it gives
    ''' a very large span.
    ''' </summary>
    Public DATA_ORA_NOW_PREC As DateTime
    Public DATA_ORA_NOW_TIMEOUT As Boolean = False
    ''' <summary>
    ''' Initializers run in declaration order, so this starts at 60, copied from TIMOUT once; later
    ''' changes to TIMOUT do not reach it.
    ''' </summary>
    Public TIMEOUT_FUNZIONE_ON As Long = TIMOUT
    Public Geofence_Coordinata As String ' stringa delle coordinate del geofence
    Public Geofence_TipoCoordinata As String '  D/m

    Public COORDINATA_PREC As String

    Public CONCATENA_IMPOSTAZIONI As Boolean = False '    //			  controlla se nell'elenco dei comandi da inviare ci sono impostazioni da concatenare

    ''' <summary>
    ''' Holds "D" for decreasing or "I" for increasing.
    ''' </summary>
    Public PROGRESSBAR_SENSO As Char = "D" '  D/I       //	  controlla il senso della progreesbar, se disattiva, se decrescente o incrementale
    Public PROGRESSBAR_ENABLE As Boolean = False

    Public INVIO_NUMCHR As Integer = 1

    Public Path_Image As String

    Public PERCORSO_SFW As String
    Public PERCORSO_FILE_PLAYER As String = ""

    Public NOME_FILE_PUNTO As String = "Punto.htm"
    Public NOME_FILE_PUNTO2 As String = "Punto2.htm"
    Public NOME_FILE_PUNTO_CLICK As String = "Punto_Click.htm"
    Public NOME_FILE_POLYLINE As String = "Polyline.htm"
    Public NOME_FILE_COORDINATA As String = "Coordinata.txt"
    Public NOME_FILE_UTENTE As String = "Utente.txt"
    ''' <summary>
    ''' These full paths have no initializer and stay Nothing until assigned, unlike the NOME_FILE_
    ''' names above, which hold only a file name.
    ''' </summary>
    Public PERCORSO_FILE_PUNTO As String
    Public PERCORSO_FILE_PUNTO2 As String
    Public PERCORSO_FILE_PUNTO_CLICK As String
    Public PERCORSO_FILE_POLYLINE_HTML As String
    Public PERCORSO_FILE_POLYLINE As String
    Public PERCORSO_INI As String
    Public PERCORSO_INI_IMP_LOC As String
    Public PERCORSO_MDB As Object
    Public PERCORSO_FILE_COORDINATA As String
    Public PERCORSO_FILE_DOWNLOAD As String
    Public PERCORSO_FILE_GPRMC As String
    Public PERCORSO_FILE_UTENTE As String

    Public COORDINATE_QUANTI As Integer = 0

    Public CHIEDI_VERSIONE As Boolean = False

    Public SOFTWARE_ASSISTENZA As String

    ' //	Seriale
    Public Scheda As Integer
    Public Seriale_Stringa As String
    Public Seriale_COM As String
    Public Seriale_Velocità As String
    Public Seriale_Dati As String
    Public Seriale_Stop As String
    Public Seriale_Parità As String
    Public Seriale_Avvio As String
    Public STRINGA_SERIALE As String

    ' //	Variabili per il file di testo
    Public txt As System.IO.StreamWriter
    Public txt_r As System.IO.StreamReader

    Public fs As System.IO.FileStream
    Public fs_r As System.IO.FileStream

    ' //	Impostazione chiamata
    Public Numero_Chiamare As String
    Public Numero_Predefinito As String

    ' //	Impostazioni Fuso Orario
    Public Fuso_Orario As String
    Public Fuso_Solare As Integer
    Public Fuso_Utilizza As Integer

    Public letto_concatena As String = ""

    Public FIRMWARE_VERSIONE As String = 0

    Public PULSANTE As String = ""

    Public FILE_APERTO As Boolean = False
    Public FILE_POS_CHANGE As Boolean = False

    Public ACCESSO As String = ""
    ' // Richiamo altri Form in ogni parte del Programma
    Public FrmMenu As Frm_Menu
    Public FormImpostazioniFuso As Frm_Impostazioni_Fuso
    Public FrmAbout As Frm_About
    Public FormImpostazioni As Frm_Impostazioni
    Public FormChiamata As Frm_Chiamata
    Public FormAccesso As Frm_Accesso
    Public FormAccessoSET As Frm_Accesso_SET
    Public FormGeofence As Frm_Geofence

End Module
