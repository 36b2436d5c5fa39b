Option Explicit On
Imports System
Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Strings
''' <summary>
''' Module of helpers used across the program: path builders rooted at the startup folder,
''' INI-backed settings that load into and save from global variables, a pair of module-wide file
''' streams, converters from a tab-separated track file to $GPRMC sentences or pipe-separated rows,
''' and a time-zone shift for dot-separated times.
''' </summary>
Module Funzioni

    ''' <summary>
    ''' Busy-waits instead of sleeping. The loop keeps calling Application.DoEvents, so the UI
    ''' thread goes on processing messages while it waits. Other event handlers can therefore run
    ''' before the delay ends.
    ''' </summary>
    Public Sub Delay(ByVal dblSecs As Double)

        Const OneSec As Double = 1.1574074074074073E-05
        Dim dblWaitTil As Date
        Now.AddSeconds(OneSec)
        dblWaitTil = Now.AddSeconds(OneSec).AddSeconds(dblSecs)
        ' The loop compares against the wall clock, so changing the system clock during the wait
        ' shortens or lengthens it.
        Do Until Now > dblWaitTil
            Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' The folder name is appended directly, so PERCORSO_SFW must already end with a separator for
    ''' the result to point inside it.
    ''' </summary>
    Public Function Percorso_Pulsanti() As String

        Dim stringa As String
        ' Con "/" il percorso vale sia in Windows sia in Mono, dove Image.FromFile non accetta "\".
        stringa = Replace(PERCORSO_SFW, "\", "/") & "Immagini/"
        Return stringa

    End Function
    ''' <summary>
    ''' Returns the startup folder with exactly one trailing backslash, so callers such as
    ''' Percorso_File_INI can append a bare file name. Mid with a start equal to the length yields
    ''' just the last character.
    ''' </summary>
    Public Function Percorso_Software() As String

        Dim stringa As String
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        Return stringa

    End Function
    ''' <summary>
    ''' Follows the same folder rule as Percorso_Software and adds the name held in NOME_FILE_PUNTO.
    ''' Nothing is checked or created here. The next three HTML path builders work the same way,
    ''' each with its own name constant.
    ''' </summary>
    Public Function Percorso_FilePuntoHTML()

        Dim stringa As String
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        stringa = stringa & NOME_FILE_PUNTO

        Return stringa

    End Function
    Public Function Percorso_FilePunto2HTML()

        Dim stringa As String
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        stringa = stringa & NOME_FILE_PUNTO2

        Return stringa

    End Function
    Public Function Percorso_FilePuntoClickHTML()

        Dim stringa As String
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        stringa = stringa & NOME_FILE_PUNTO_CLICK

        Return stringa

    End Function
    Public Function Percorso_FilePolylineHTML()

        Dim stringa As String
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        stringa = stringa & NOME_FILE_POLYLINE

        Return stringa

    End Function
    ''' <summary>
    ''' Returns the path of Polyline.txt in the startup folder. If the file is absent it is created
    ''' with a single pipe-separated sample row, so readers always find at least one line. An
    ''' existing file is left untouched.
    ''' </summary>
    Public Function Percorso_FilePolyline()

        Dim stringa As String
        Dim file_scrivi As StreamWriter, fs As FileStream
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        stringa = stringa & "Polyline.txt"

        If Not File.Exists(stringa) Then

            fs = New FileStream(stringa, FileMode.Create, FileAccess.Write)
            file_scrivi = New StreamWriter(fs)
            file_scrivi.WriteLine("45.0000|N|009.0000|E|27/06/09|16.33.58|Coordinata")
            file_scrivi.Close()
            file_scrivi = Nothing
            fs = Nothing

        End If

        Return stringa

    End Function
    ''' <summary>
    ''' Uses the same create-if-missing rule and the same seed row as Percorso_FilePolyline, for the
    ''' file named by NOME_FILE_COORDINATA.
    ''' </summary>
    Public Function Percorso_FileCoordinata()

        Dim stringa As String
        Dim file_scrivi As StreamWriter, fs As FileStream
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        stringa = stringa & NOME_FILE_COORDINATA

        If Not File.Exists(stringa) Then

            fs = New FileStream(stringa, FileMode.Create, FileAccess.Write)
            file_scrivi = New StreamWriter(fs)
            file_scrivi.WriteLine("45.0000|N|009.0000|E|27/06/09|16.33.58|Coordinata")
            file_scrivi.Close()
            file_scrivi = Nothing
            fs = Nothing

        End If

        Return stringa

    End Function
    ''' <summary>
    ''' Returns a path only; this builder does not check that the file exists.
    ''' </summary>
    Public Function Percorso_FileUtente()

        Dim stringa As String
        stringa = Application.StartupPath
        If (Mid(stringa, stringa.Length)) <> "\" Then stringa = stringa & "\"
        stringa = stringa & NOME_FILE_UTENTE

        Return stringa

    End Function

    ''' <summary>
    ''' Thin wrapper over File.Exists. A null, empty or invalid path gives False rather than an
    ''' exception.
    ''' </summary>
    Public Function File_Esiste(ByVal stringa As String) As Boolean

        If File.Exists(stringa) Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Both INI path builders are relative to Percorso_Software, so they inherit its
    ''' trailing-backslash rule.
    ''' </summary>
    Public Function Percorso_File_INI_IMP_LOC() As String

        Dim stringa As String

        stringa = Percorso_Software()
        stringa = stringa & "Localizzatore.ini"

        Return stringa

    End Function
    Public Function Percorso_File_INI() As String

        Dim stringa As String

        stringa = Percorso_Software()
        stringa = stringa & "Impostazioni.ini"

        Return stringa

    End Function
    ''' <summary>
    ''' Unlike the other path builders, this one returns the literal "ERRORE" instead of a path when
    ''' Utenti.mdb is missing. Callers must test for that value before using the result as a file
    ''' name.
    ''' </summary>
    Public Function Percorso_Database() As String

        Dim stringa As String
        stringa = Application.StartupPath & "\Utenti.mdb"
        If (Not File.Exists(stringa)) Then stringa = "ERRORE"

        Return stringa

    End Function
    Public Function Percorso_Download() As String

        Dim stringa As String

        stringa = Percorso_Software()
        stringa = stringa & "Download.txt"

        Return stringa

    End Function
    Public Function Percorso_GPRMC() As String

        Dim stringa As String

        stringa = Percorso_Software()
        stringa = stringa & "GPRMC.nme"

        Return stringa

    End Function
    ''' <summary>
    ''' Pass-through to FileINI.Ini. The arguments are file path, section, key and value.
    ''' </summary>
    Public Sub Scrivi_INI(ByVal percorso As String, ByVal categoria As String, ByVal sotto_categoria As String, ByVal dato As String)
        FileINI.Ini.Write(percorso, categoria, sotto_categoria, dato)
    End Sub
    ''' <summary>
    ''' Pass-through read with the same argument order as Scrivi_INI, minus the value.
    ''' </summary>
    Public Function Leggi_INI(ByVal percorso As String, ByVal categoria As String, ByVal sotto_categoria As String) As String
        Return FileINI.Ini.Read(percorso, categoria, sotto_categoria)
    End Function
    ''' <summary>
    ''' Writes the three keys of the [Fuso] section in PERCORSO_INI. The Integer arguments become
    ''' text through implicit conversion to the String parameter. The globals Fuso_Solare,
    ''' Fuso_Orario and Fuso_Utilizza are left unchanged here.
    ''' </summary>
    Public Sub Scrivi_Config(ByVal Fuso As String, ByVal SolareLegale As Integer, ByVal FusoUtilizza As Integer)
        Scrivi_INI(PERCORSO_INI, "Fuso", "SolareLegale", SolareLegale)
        Scrivi_INI(PERCORSO_INI, "Fuso", "Fuso", Fuso)
        Scrivi_INI(PERCORSO_INI, "Fuso", "FusoUsa", FusoUtilizza)
    End Sub
    ''' <summary>
    ''' Loads settings from PERCORSO_INI into module-wide globals. When the file is missing, it
    ''' assigns defaults and writes each of them, plus SOFTWARE_VERSIONE, so later runs take the
    ''' read branch. The defaults Fuso_Orario "13", Fuso_Solare 1 and Fuso_Utilizza 1 make
    ''' Calcolo_Fuso shift times by +2 hours.
    ''' </summary>
    Public Function Leggi_Config()

        If Not File.Exists(PERCORSO_INI) Then

            Fuso_Solare = 1
            Fuso_Orario = "13"
            Fuso_Utilizza = 1

            Seriale_COM = "1"
            Seriale_Velocità = "38400"
            Seriale_Dati = "8"
            Seriale_Stop = "1"
            Seriale_Parità = "N"
            Seriale_Avvio = "0"
            Numero_Chiamare = ""
            Numero_Predefinito = "0"

            SOFTWARE_ASSISTENZA = "Example Devices"
            SOFTWARE_PRODUTTORE = "Example Devices"

            Scrivi_INI(PERCORSO_INI, "Fuso", "SolareLegale", Fuso_Solare)
            Scrivi_INI(PERCORSO_INI, "Fuso", "Fuso", Fuso_Orario)
            Scrivi_INI(PERCORSO_INI, "Fuso", "FusoUsa", Fuso_Utilizza)

            Scrivi_INI(PERCORSO_INI, "Seriale", "COM", Seriale_COM)
            Scrivi_INI(PERCORSO_INI, "Seriale", "Velocità", Seriale_Velocità)
            Scrivi_INI(PERCORSO_INI, "Seriale", "Dati", Seriale_Dati)
            Scrivi_INI(PERCORSO_INI, "Seriale", "Stop", Seriale_Stop)
            Scrivi_INI(PERCORSO_INI, "Seriale", "Parità", Seriale_Parità)
            Scrivi_INI(PERCORSO_INI, "Seriale", "Avvio", Seriale_Avvio)

            Scrivi_INI(PERCORSO_INI, "Numero", "Numero", Numero_Chiamare)
            Scrivi_INI(PERCORSO_INI, "Numero", "Predefinito", Numero_Predefinito)

            Scrivi_INI(PERCORSO_INI, "Software", "Produttore", SOFTWARE_PRODUTTORE)
            Scrivi_INI(PERCORSO_INI, "Software", "Assistenza", SOFTWARE_ASSISTENZA)
            Scrivi_INI(PERCORSO_INI, "Software", "Versione", SOFTWARE_VERSIONE)

        Else

            ' The read branch does not load Versione back, so SOFTWARE_VERSIONE keeps whatever
            ' value it already had. CInt needs integer text, so a non-numeric value typed into the
            ' file raises an exception here.
            Fuso_Solare = CInt(Leggi_INI(PERCORSO_INI, "Fuso", "SolareLegale"))
            Fuso_Orario = Leggi_INI(PERCORSO_INI, "Fuso", "Fuso")
            Fuso_Utilizza = CInt(Leggi_INI(PERCORSO_INI, "Fuso", "FusoUsa"))

            Seriale_COM = Leggi_INI(PERCORSO_INI, "Seriale", "COM")
            Seriale_Velocità = Leggi_INI(PERCORSO_INI, "Seriale", "Velocità")
            Seriale_Dati = Leggi_INI(PERCORSO_INI, "Seriale", "Dati")
            Seriale_Stop = Leggi_INI(PERCORSO_INI, "Seriale", "Stop")
            Seriale_Parità = Leggi_INI(PERCORSO_INI, "Seriale", "Parità")
            Seriale_Avvio = Leggi_INI(PERCORSO_INI, "Seriale", "Avvio")

            Numero_Chiamare = Leggi_INI(PERCORSO_INI, "Numero", "Numero")
            Numero_Predefinito = Leggi_INI(PERCORSO_INI, "Numero", "Predefinito")

            SOFTWARE_PRODUTTORE = Leggi_INI(PERCORSO_INI, "Software", "Produttore")
            SOFTWARE_ASSISTENZA = Leggi_INI(PERCORSO_INI, "Software", "Assistenza")

        End If

    End Function
    ''' <summary>
    ''' Reports whether the UTENTE table has a row whose Numero equals the argument. It opens the
    ''' module-wide CONN and RS against PERCORSO_MDB and closes both before returning, so it shares
    ''' those globals with any other code that uses them.
    ''' </summary>
    Public Function Numero_Esiste_MDB(ByVal numero As String) As Boolean

        Conn_CreaApri(PERCORSO_MDB)
        RS_Crea(RS)
        ' Doubling each single quote keeps a number containing ' inside the SQL literal: O'1
        ' becomes 'O''1'.
        Dim sql As String = "SELECT * FROM UTENTE WHERE Numero='" & Replace(numero, "'", "''") & "'"
        RS_Apri(RS, CONN, sql)

        ' A recordset that is not at its end right after opening means at least one row matched.
        If Not (RS_FineSN(RS)) Then
            Numero_Esiste_MDB = True
        Else
            Numero_Esiste_MDB = False
        End If

        RS_Chiudi(RS)
        Conn_ChiudiDistruggi()

    End Function
    ''' <summary>
    ''' Unpacks a configuration dump into the [IMPOSTAZIONI] section of PERCORSO_INI_IMP_LOC. Each
    ''' element carries its value from the sixth character on, since Mid is 1-based. Text settings
    ''' span fixed index ranges, one decimal character code per element, and are rebuilt with Chr.
    ''' Scalar settings are copied as raw text from one element. The array must reach index 1017,
    ''' and each element inside a character range must hold a number there; otherwise indexing or
    ''' CInt raises an exception.
    ''' </summary>
    Public Sub Salva_Configurazione(ByVal array() As String)

        Dim stringa_temp As String
        Dim v255 As String, i As Integer
        Dim esci As Boolean

        ' v255 is a String, so the comparisons below are textual. An element whose value is
        ' exactly "255" marks an unused slot and is skipped, and so is the code for "#". And does
        ' not short-circuit, so Chr(CInt(...)) is still evaluated for skipped slots.
        v255 = 255
        i = 0
        Do
            ' Example: elements ending in "43", "51", "57", "255" and "255" give "+39"; the 255
            ' padding adds nothing.
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 19)
        ' Numero1 to Numero8 come from eight consecutive blocks of 20 elements, 0-19 up to
        ' 140-159. stringa_temp is emptied after each write so blocks do not run together.
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero1", stringa_temp)
        stringa_temp = ""

        i = 20
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 39)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero2", stringa_temp)
        stringa_temp = ""

        i = 40
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 59)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero3", stringa_temp)
        stringa_temp = ""

        i = 60
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 79)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero4", stringa_temp)
        stringa_temp = ""

        i = 80
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 99)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero5", stringa_temp)
        stringa_temp = ""

        i = 100
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 119)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero6", stringa_temp)
        stringa_temp = ""

        i = 120
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 139)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero7", stringa_temp)
        stringa_temp = ""

        i = 140
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 159)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numero8", stringa_temp)
        stringa_temp = ""

        ' Scalar settings store the text after the fifth character unchanged, with no Chr
        ' conversion, so a "255" value is written as "255". The indices are not visited in order,
        ' but only the key name decides where each value lands.
        i = 370
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "FormatoSMS", stringa_temp)
        stringa_temp = ""

        i = 371
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "FormatoEMAIL", stringa_temp)
        stringa_temp = ""

        i = 1002
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "FormatoReverse_ONOFF", stringa_temp)
        stringa_temp = ""

        i = 372
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "FormatoURL", stringa_temp)
        stringa_temp = ""

        ' URL takes 99 codes (401-499). APN, user and password take 30 each. SMTP takes 40
        ' (590-629).
        i = 401
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 499)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "URL", stringa_temp)
        stringa_temp = ""

        i = 500
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 529)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_APN", stringa_temp)
        stringa_temp = ""

        i = 530
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 559)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_USER", stringa_temp)
        stringa_temp = ""

        i = 560
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 589)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_PWD", stringa_temp)
        stringa_temp = ""

        i = 590
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 629)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPRS_SMTP", stringa_temp)
        stringa_temp = ""

        i = 700
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Allarme_Mov_ON/OFF", stringa_temp)
        stringa_temp = ""

        i = 703
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_ON/OFF", stringa_temp)
        stringa_temp = ""

        i = 704
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_ORE", stringa_temp)
        stringa_temp = ""

        i = 705
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_MIN", stringa_temp)
        stringa_temp = ""

        ' Index 635 lies outside the 700-720 run but is handled like the other scalars.
        i = 635
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Continuo_NumSAT", stringa_temp)
        stringa_temp = ""

        i = 706
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "SensMov_Sensibilità", stringa_temp)
        stringa_temp = ""

        i = 707
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Tempo_Fermo", stringa_temp)
        stringa_temp = ""

        i = 708
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Avviso_Fermata_Route", stringa_temp)
        stringa_temp = ""

        i = 709
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Avviso_Autoreport_Route", stringa_temp)
        stringa_temp = ""

        i = 710
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Avviso_Squillo_Route", stringa_temp)
        stringa_temp = ""

        i = 711
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "GPS_ON/OFF", stringa_temp)
        stringa_temp = ""

        i = 712
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_Mov_ON/OFF", stringa_temp)
        stringa_temp = ""

        i = 713
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_MOV_ORE", stringa_temp)
        stringa_temp = ""

        i = 714
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Autoreport_MOV_MIN", stringa_temp)
        stringa_temp = ""

        i = 715
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Mov_ON/OFF", stringa_temp)
        stringa_temp = ""

        i = 716
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Continuo_ON/OFF", stringa_temp)
        stringa_temp = ""

        i = 717
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Mov_MIN", stringa_temp)
        stringa_temp = ""

        i = 718
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Mov_SEC", stringa_temp)
        stringa_temp = ""

        i = 719
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Continuo_MIN", stringa_temp)
        stringa_temp = ""

        i = 720
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "LOG_Continuo_SEC", stringa_temp)
        stringa_temp = ""

        ' IMEI uses 21 elements (730-750), the name 17 (751-767), and the PIN the four elements
        ' 630-633, read after the blocks that follow it in the array.
        i = 730
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 750)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Localizzatore_IMEI", stringa_temp)
        stringa_temp = ""

        i = 751
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 767)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Localizzatore_Nome", stringa_temp)
        stringa_temp = ""

        i = 630
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
            i = i + 1
        Loop While (i <= 633)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Localizzatore_PIN", stringa_temp)
        stringa_temp = ""

        i = 768
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_ON/OFF", stringa_temp)
        stringa_temp = ""

        i = 769
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_Route", stringa_temp)

        ' inizio geofence1 
        ' Punto 1 
        esci = False
        stringa_temp = ""
        i = 770
        Do
            ' Each geofence point spans 43 elements and is rebuilt with separators. A "/" goes
            ' before each "+" or "-" after the first sign; esci records that a sign has already
            ' been seen. Example: codes spelling "1", "+45.1" and "-9.2" give "1/+45.1/-9.2".
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then
                If (Chr(CInt(Mid(array(i), 6))) = "+") Or (Chr(CInt(Mid(array(i), 6))) = "-") Then
                    If esci = True Then
                        stringa_temp = stringa_temp & "/"
                    Else
                        esci = True
                    End If
                End If
                stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
                ' The "/" after the first character is added only when the element at the block's
                ' start index is kept. If that element is padding or "#", the stored text begins
                ' directly with the next kept character.
                If (i = 770) Then stringa_temp = stringa_temp & "/"
            End If
            i = i + 1
        Loop While (i <= 812)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_Coordinate1", stringa_temp)

        ' Punto 2 
        esci = False
        ' Points 2 (813-855) and 3 (856-898) are rebuilt the same way. esci and stringa_temp are
        ' reset first, so a sign seen in the previous point does not add a leading "/".
        stringa_temp = ""
        i = 813
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then
                If (Chr(CInt(Mid(array(i), 6))) = "+") Or (Chr(CInt(Mid(array(i), 6))) = "-") Then
                    If esci = True Then
                        stringa_temp = stringa_temp & "/"
                    Else
                        esci = True
                    End If
                End If
                stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
                If (i = 813) Then stringa_temp = stringa_temp & "/"
            End If
            i = i + 1
        Loop While (i <= 855)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_Coordinate2", stringa_temp)

        ' Punto 3 
        esci = False
        stringa_temp = ""
        i = 856
        Do
            If (Mid(array(i), 6) <> v255) And (Chr(CInt(Mid(array(i), 6))) <> "#") Then
                If (Chr(CInt(Mid(array(i), 6))) = "+") Or (Chr(CInt(Mid(array(i), 6))) = "-") Then
                    If esci = True Then
                        stringa_temp = stringa_temp & "/"
                    Else
                        esci = True
                    End If
                End If
                stringa_temp = stringa_temp & Chr(CInt(Mid(array(i), 6)))
                If (i = 856) Then stringa_temp = stringa_temp & "/"
            End If
            i = i + 1
        Loop While (i <= 898)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Geofence_Coordinate3", stringa_temp)

        stringa_temp = ""
        i = 1016
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numeri_SMS", stringa_temp)

        stringa_temp = ""
        i = 1017
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Numeri_EMAIL", stringa_temp)

        stringa_temp = ""
        i = 1014
        stringa_temp = Mid(array(i), 6)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "Versione_Firmware", stringa_temp)

        ' Set only after every key above has been written. An exception earlier in the method
        ' leaves the flag unchanged.
        CHIEDI_VERSIONE = True

    End Sub
    ''' <summary>
    ''' Stores one mail entry under a numbered key: mail = 3 writes the key MAIL3 in [IMPOSTAZIONI].
    ''' </summary>
    Public Sub Salva_Configurazione_Mail(ByVal stringa As String, ByVal mail As Integer)
        Scrivi_INI(PERCORSO_INI_IMP_LOC, "IMPOSTAZIONI", "MAIL" & mail, stringa)
    End Sub
    ''' <summary>
    ''' Opens the module-wide writer pair fs/txt; FileMode.Create truncates an existing file. Only
    ''' one writer is tracked at a time, so pair each call with Chiudi_File_Stream and call
    ''' Scrivi_File only in between.
    ''' </summary>
    Public Sub Apri_File_Stream_Scrittura(ByVal file_leggere As String)

        fs = New FileStream(file_leggere, FileMode.Create, FileAccess.Write)
        txt = New StreamWriter(fs)

    End Sub
    ''' <summary>
    ''' Reader counterpart using fs_r/txt_r. FileMode.Open raises FileNotFoundException when the
    ''' file is missing. Use Leggi_File between this call and Chiudi_File_Stream_r.
    ''' </summary>
    Public Sub Apri_File_Stream_Lettura(ByVal file_leggere As String)

        fs_r = New FileStream(file_leggere, FileMode.Open, FileAccess.Read)
        txt_r = New StreamReader(fs_r)

    End Sub
    ''' <summary>
    ''' Closing the StreamWriter flushes buffered lines and closes fs beneath it. The references are
    ''' then cleared, so Scrivi_File fails until the stream is reopened.
    ''' </summary>
    Public Sub Chiudi_File_Stream()

        txt.Close()
        fs = Nothing
        txt = Nothing

    End Sub
    ''' <summary>
    ''' Same as Chiudi_File_Stream for the reader pair. Leggi_File fails after this until
    ''' Apri_File_Stream_Lettura runs again.
    ''' </summary>
    Public Sub Chiudi_File_Stream_r()

        txt_r.Close()
        fs_r = Nothing
        txt_r = Nothing

    End Sub
    Public Sub Scrivi_File(ByVal stringa As String)

        txt.WriteLine(stringa)

    End Sub
    ''' <summary>
    ''' Returns Nothing once the end of the file is reached, which is how callers can tell the last
    ''' line was read.
    ''' </summary>
    Public Function Leggi_File() As String

        Dim stringa As String
        stringa = txt_r.ReadLine()
        Return stringa

    End Function
    ''' <summary>
    ''' Converts a non-negative integer to upper-case hexadecimal by repeated division by 16,
    ''' prepending each remainder digit, then left-pads with "0" to at least two characters.
    ''' Example: 77 = 4*16 + 13 gives "D", then 4 gives "4D". Zero or a negative number skips the
    ''' loop and becomes "00". Values of 256 or more give three or more digits.
    ''' </summary>
    Public Function ConvertiDec_HEX(ByVal chk As Integer) As String

        Dim resto1 As Integer, resto2 As Integer
        Dim risultato As String
        Dim temp As Integer

        temp = chk

        While (temp > 0)

            resto1 = temp
            ' Fix truncates the floating result of /, so temp becomes the integer quotient and
            ' resto2 the remainder 0-15.
            temp = Fix((temp / 16))
            resto2 = (resto1 - (temp * 16))

            Select Case (resto2)
                Case (10)
                    risultato = "A" & risultato
                Case (11)
                    risultato = "B" & risultato
                Case (12)
                    risultato = "C" & risultato
                Case (13)
                    risultato = "D" & risultato
                Case (14)
                    risultato = "E" & risultato
                Case (15)
                    risultato = "F" & risultato
                Case Else
                    risultato = resto2 & risultato

            End Select

        End While

        While Len(risultato) < 2

            risultato = "0" & risultato

        End While

        Return risultato

    End Function
    ''' <summary>
    ''' Reads a tab-separated track file line by line and writes one NMEA $GPRMC sentence per line
    ''' to destinazione, which is created or truncated. Columns used: 0 time, 1 and 3 the
    ''' coordinates, 2 and 4 the fields placed after each, 5 the field after speed, 6 a
    ''' six-character date, 8 speed in km/h. The files are opened before On Error Resume Next, so a
    ''' missing source raises. After that, a failing statement is skipped and the sentence is still
    ''' written with whatever was built.
    ''' </summary>
    Public Sub Converti_GPRMC(ByVal originale As String, ByVal destinazione As String)

        'Declarations 
        Dim lista() As String
        Dim checksum As String
        Dim chk As Integer
        Dim fs_locale As FileStream
        Dim file_scrivi As StreamWriter
        Dim file_leggi As StreamReader
        Dim i As Integer
        Dim fs_originale As FileStream
        Dim riga_originale As String

        ' Apertura dei file 
        fs_originale = New FileStream(originale, FileMode.Open, FileAccess.Read)
        file_leggi = New StreamReader(fs_originale)

        fs_locale = New FileStream(destinazione, FileMode.Create, FileAccess.Write)
        file_scrivi = New StreamWriter(fs_locale)

        ' Commands section 
        Dim temp As String
        Dim riga As String

        temp = ""
        On Error Resume Next

        Do While file_leggi.Peek >= 0

            riga_originale = file_leggi.ReadLine
            lista = Split(riga_originale, vbTab)

            ' converto la velocità da kmh a nodi 
            lista(8) = lista(8) / 1.852

            lista(8) = Mid(lista(8), 1, 5)

            ' converto la virgola in "." 
            For i = 1 To Len(lista(8))

                If Mid(lista(8), i, 1) = "," Then temp = temp & "." Else temp = temp & Mid(lista(8), i, 1)

            Next

            lista(8) = temp
            temp = ""

            ' Composizione della nuova stringa GPRMC 
            riga = "$GPRMC," & lista(0) & ".000" ' ora 
            riga = riga & ",A" & ","
            ' Inserts the decimal point after the fourth character, so "45301234" becomes
            ' "4530.1234". Longitude below gets it after the fifth.
            riga = riga & Mid(lista(1), 1, 4) & "." & Mid(lista(1), 5) & ","
            riga = riga & lista(2) & ","
            riga = riga & Mid(lista(3), 1, 5) & "." & Mid(lista(3), 6) & ","
            riga = riga & lista(4) & ","
            riga = riga & lista(8) & ","
            riga = riga & lista(5) & ","
            ' Reverses the three two-character pairs of column 6: "AABBCC" becomes "CCBBAA".
            riga = riga & Mid(lista(6), 5, 2) & Mid(lista(6), 3, 2) & Mid(lista(6), 1, 2) & ","
            riga = riga & "," 'Variazione magnetica 
            riga = riga & ",A" & "*"

            ' Calcola del CheckSum ed aggiunta dello stesso 
            For i = 1 To Len(riga)
                ' XORs the character codes between "$" and "*", both excluded. At "*", which is
                ' the last character at this point, the value becomes two hex digits through
                ' ConvertiDec_HEX and chk is reset to 0 for the next sentence. An XOR of 77 ends
                ' the sentence with "*4D".
                If Mid(riga, i, 1) <> "$" And Mid(riga, i, 1) <> "*" Then chk = chk Xor Asc(Mid(riga, i, 1))
                If Mid(riga, i, 1) = "*" Then

                    checksum = ConvertiDec_HEX(chk)
                    chk = 0

                End If

            Next i
            riga = riga & checksum

            file_scrivi.WriteLine(riga)
        Loop

        ' Chiusura dei file 
        file_leggi.Close()
        file_scrivi.Close()

        fs_locale = Nothing
        fs_originale = Nothing

        file_scrivi = Nothing
        file_leggi = Nothing

    End Sub
    ''' <summary>
    ''' Reads the same tab-separated format and writes pipe-separated rows of nine fields. The
    ''' fields are: latitude, column 2, longitude, column 4, column 6 with its pairs reversed and
    ''' joined by "/", column 0 as dot-separated pairs, speed in knots, column 7, and the literal
    ''' "Coordinata". Coordinates go from degrees plus minutes to decimal degrees. File opening and
    ''' error handling work as in Converti_GPRMC.
    ''' </summary>
    Public Sub Converti_Polyline(ByVal originale As String, ByVal destinazione As String)

        'Declarations 
        Dim lista() As String
        Dim data_reverse As String
        Dim fs_locale As FileStream
        Dim file_scrivi As StreamWriter
        Dim file_leggi As StreamReader
        Dim i As Integer
        Dim fs_originale As FileStream
        Dim riga_originale As String
        Dim lista_latitudine() As String
        Dim velocita As String
        Dim velocita_mph As Double
        Dim satelliti As String
        Dim latitudine As String, latitudine_gradi As String, latitudine_d As Double
        Dim longitudine As String, longitudine_gradi As String, longitudine_d As Double
        Dim data As String
        Dim ora As String
        Dim heading As String

        ' Apertura dei file 
        fs_originale = New FileStream(originale, FileMode.Open, FileAccess.Read)
        file_leggi = New StreamReader(fs_originale)

        fs_locale = New FileStream(destinazione, FileMode.Create, FileAccess.Write)
        file_scrivi = New StreamWriter(fs_locale)

        ' Commands section 
        Dim temp As String
        Dim riga As String

        On Error Resume Next

        Do While file_leggi.Peek >= 0

            riga_originale = file_leggi.ReadLine
            lista = Split(riga_originale, vbTab)

            'LATITUDINE 
            'Estraggo la lititudine della stringa originale per trasformare i gradi in minuti 
            temp = Mid(lista(1), 1, 4) & "." & Mid(lista(1), 5)
            lista_latitudine = Split(temp, ".")
            latitudine = Mid(lista_latitudine(0), 1, 2) & "." & Mid(lista_latitudine(0), 3) & lista_latitudine(1)

            lista_latitudine = Split(latitudine, ".")
            lista_latitudine(1) = "0," & lista_latitudine(1)
            latitudine_d = CDbl(lista_latitudine(1)) * 1000

            latitudine_d = latitudine_d / 60

            ' Compongo la stringa delle latitudine definitiva con "."

            lista_latitudine(1) = latitudine_d

            temp = lista_latitudine(1)
            latitudine = lista_latitudine(0) & "."

            ' Reading only five characters, one of them the comma, keeps four decimal digits of
            ' the degree fraction.
            For i = 1 To temp.Length

                ' accorcio la stringa a 5 caratteri 
                If i > 5 Then Exit For
                If Mid(temp, i, 1) <> "," Then latitudine = latitudine & Mid(temp, i, 1)

            Next

            'LONGITUDINE 
            'Estraggo la longitudine della stringa originale per trasformare i gradi in minuti 
            temp = Mid(lista(3), 1, 5) & "." & Mid(lista(3), 6)
            lista_latitudine = Split(temp, ".")
            longitudine = Mid(lista_latitudine(0), 1, 3) & "." & Mid(lista_latitudine(0), 4) & lista_latitudine(1)

            lista_latitudine = Split(longitudine, ".")
            lista_latitudine(1) = "0," & lista_latitudine(1)
            longitudine_d = CDbl(lista_latitudine(1)) * 1000

            longitudine_d = longitudine_d / 60

            lista_latitudine(1) = longitudine_d

            temp = lista_latitudine(1)
            longitudine = lista_latitudine(0) & "."

            For i = 1 To temp.Length

                ' accorcio la stringa a 5 caratteri 
                If i > 5 Then Exit For
                If Mid(temp, i, 1) <> "," Then longitudine = longitudine & Mid(temp, i, 1)

            Next

            ' Column 6 "AABBCC" becomes "CC/BB/AA". Column 0 "AABBCC" becomes "AA.BB.CC", the
            ' dot-separated time form that Calcolo_Fuso splits on ".".
            data_reverse = Mid(lista(6), 5, 2) & "/" & Mid(lista(6), 3, 2) & "/" & Mid(lista(6), 1, 2)
            data = Mid(lista(0), 1, 2) & "." & Mid(lista(0), 3, 2) & "." & Mid(lista(0), 5, 2)

            heading = lista(2)
            satelliti = lista(4)

            ' converto la velocità da kmh a nodi 
            temp = ""
            ' Uses the same km/h-to-knots division as Converti_GPRMC, but cuts only results longer
            ' than five characters. 36 km/h gives 19.438..., stored as "19.43".
            velocita_mph = lista(8) / 1.852
            velocita = velocita_mph
            If velocita.Length < 5 Then

                velocita = Mid(velocita, 1)

            Else

                velocita = Mid(velocita, 1, 5)

            End If

            ' converto la virgola in "." 
            For i = 1 To velocita.Length

                If Mid(velocita, i, 1) = "," Then temp = temp & "." Else temp = temp & Mid(velocita, i, 1)

            Next
            velocita = temp

            ora = lista(7)
            ' Composizione della nuova stringa next points 
            file_scrivi.WriteLine(latitudine & "|" & heading & "|" & longitudine & "|" & satelliti & "|" & data_reverse & "|" & data & "|" & velocita & "|" & ora & "|" & "Coordinata")

        Loop

        ' Chiusura dei file 
        file_leggi.Close()
        file_scrivi.Close()

        fs_locale = Nothing
        fs_originale = Nothing

        file_scrivi = Nothing
        file_leggi = Nothing

    End Sub
    ''' <summary>
    ''' Shifts the dot-separated time ora and the date data in place through ByRef; there is no
    ''' Return, so results come only through the parameters. Fuso_Orario is an index where 12 means
    ''' no shift. Values from 12 up add Fuso_Orario - 12 hours, and values up to 11 subtract 12 -
    ''' Fuso_Orario. Fuso_Solare = 1 moves the result one hour later in both cases. Both strings
    ''' must be parseable by CDate under the current culture.
    ''' </summary>
    Public Function Calcolo_Fuso(ByRef data As String, ByRef ora As String)

        Dim temp_g As Integer, temp_m As Integer, temp_a As Integer
        Dim temp2 As String, ora_aggiunta, ora_totale As String
        Dim ora_ins As Integer, ora_uscita, lista() As String
        Dim i As Integer, data_finale As String
        Dim divisione As Integer, data_temp As Date

        ' fuso orario non utilizzato: data e ora restano come sono 
        If Fuso_Utilizza = 0 Then Exit Function

        'solare legale convenevole a +12, togliamo 12 e sommiamo un ora !!! 
        data_finale = data

        ' ora_aggiunta is a String because As String applies to every name on its Dim. Hour(...) +
        ' ora_aggiunta still adds numerically, since the string is converted to a number. Example:
        ' Fuso_Orario "14" with Fuso_Solare 1 gives "3", and ora "22.15.40" becomes ora_totale
        ' "25.15.40". That is reduced to "01.15.40" below, and the date moves forward one day.
        If (CDbl(Fuso_Orario) >= 12) Then

            If Int(Fuso_Solare) = 1 Then

                ora_aggiunta = CDbl(Fuso_Orario) - 12 + 1

            Else

                ora_aggiunta = CDbl(Fuso_Orario) - 12

            End If

            ora_totale = Hour(CDate(ora)) + ora_aggiunta & "." & Minute(CDate(ora)) & "." & Second(CDate(ora))

        Else

            If CDbl(Fuso_Orario) <= 11 Then

                ' calcolo il numero da sottrarre all ora e metto il segno negativo 
                If Int(Fuso_Solare) = 1 Then

                    ora_aggiunta = 12 - CDbl(Fuso_Orario) - 1

                Else

                    ora_aggiunta = 12 - CDbl(Fuso_Orario)

                End If

                ' Example: Fuso_Orario "10" with Fuso_Solare 0 gives "-2". ora "01.05.00" gives -1
                ' and ora_totale "-1.5.0", which the sign check turns into 24 - 1 = "23.5.0". The
                ' date goes back one day.
                ora_aggiunta = "-" & ora_aggiunta

                ora_totale = Hour(ora) + ora_aggiunta & "." & Minute(CDate(ora)) & "." & Second(CDate(ora))

                ' verifico il segno e converto l ora 
                If Mid(ora_totale, 1, 1) = "-" Then

                    ora_ins = 24 - Hour(Mid(ora_totale, 2))
                    ora_totale = ora_ins & "." & Minute(CDate(ora)) & "." & Second(CDate(ora))

                End If

            Else

                ' A Fuso_Orario strictly between 11 and 12 leaves ora_totale equal to the original
                ' ora.
                ora_totale = ora

            End If

        End If

        ' se l ora risultante è negativa torno al giorno precedente 
        If (Hour(CDate(ora)) + ora_aggiunta) < 0 Then

            data_temp = CDate(data)
            temp_g = data_temp.Day - 1

            ' primo giorno del mese: passo al mese precedente 
            If temp_g = 0 Then

                temp_m = data_temp.Month - 1

                ' 1 gennaio: passo all anno precedente 
                If temp_m = 0 Then

                    temp_a = data_temp.Year - 1
                    data_finale = "31/12/" & temp_a

                Else

                    'mesi di 30 giorni 
                    If temp_m = 4 Or temp_m = 6 Or temp_m = 9 Or temp_m = 11 Then

                        data_finale = "30/" & temp_m & "/" & data_temp.Year

                    End If

                    'mesi di 31 giorni 
                    If temp_m = 1 Or temp_m = 3 Or temp_m = 5 Or temp_m = 7 Or temp_m = 8 Or temp_m = 10 Then

                        data_finale = "31/" & temp_m & "/" & data_temp.Year

                    End If

                    'febbraio, anno bisestile o meno 
                    If temp_m = 2 Then

                        temp_a = data_temp.Year
                        ' Fix(temp_a / 4) * 4 equals the year only when it divides evenly. 2024
                        ' gives 506*4 = 2024, so February gets 29 days; 2023 gives 505*4 = 2020,
                        ' so it gets 28.
                        divisione = Fix(temp_a / 4)

                        If (divisione * 4) = temp_a Then

                            data_finale = "29/2/" & data_temp.Year

                        Else

                            data_finale = "28/2/" & data_temp.Year

                        End If

                    End If

                End If


            Else

                data_finale = temp_g & "/" & data_temp.Month & "/" & data_temp.Year

            End If

            ' se l ora risultante supera 23 passo al giorno successivo 
        ElseIf (Hour(CDate(ora)) + Val(ora_aggiunta)) > 23 Then

            data_temp = CDate(data)
            temp_g = data_temp.Day + 1

            'Controllo tra i giorni con maschera 30 
            If (data_temp.Month = 4 Or data_temp.Month = 6 Or data_temp.Month = 9 Or data_temp.Month = 11) Then

                'se il giorno rientra nella maschera 
                If temp_g <= 30 Then

                    data_finale = temp_g & "/" & data_temp.Month & "/" & data_temp.Year

                    'se il giorno esce dalla maschera 
                Else

                    temp_m = data_temp.Month + 1

                    'se il mese successivo è nello stesso anno 
                    If temp_m <= 12 Then

                        data_finale = "1/" & temp_m & "/" & data_temp.Year

                        'se abbiamo passato tutto l intervallo 
                    Else

                        temp_a = data_temp.Year + 1
                        data_finale = "1/1/" & temp_a

                    End If

                End If

            End If

            'controllo se tra i giorni con maschera 31 
            If (data_temp.Month = 1 Or data_temp.Month = 3 Or data_temp.Month = 5 Or data_temp.Month = 7 Or data_temp.Month = 8 Or data_temp.Month = 10 Or data_temp.Month = 12) Then

                'se il giorno rientra nella maschera 
                If temp_g <= 31 Then

                    data_finale = temp_g & "/" & data_temp.Month & "/" & data_temp.Year

                    'se il giorno esce dalla maschera 
                Else

                    temp_m = data_temp.Month + 1

                    'se il mese successivo è nello stesso anno 
                    If temp_m <= 12 Then

                        data_finale = "1/" & temp_m & "/" & data_temp.Year

                        'se abbiamo passato tutto l intervallo 
                    Else

                        temp_a = data_temp.Year + 1
                        data_finale = "1/1/" & temp_a

                    End If

                End If

            End If

            'Caso speciale febbraio 
            If (data_temp.Month = 2) Then

                'controllo se e un anno bisestile o meno 
                'verifico se il giorno rientra nella maschera 
                temp_a = data_temp.Year
                divisione = Fix(temp_a / 4)
                If (divisione * 4) = temp_a Then

                    If (temp_g <= 29) Then

                        data_finale = temp_g & "/" & data_temp.Month & "/" & data_temp.Year

                    Else

                        'se il giorno esce dalla maschera 
                        temp_m = data_temp.Month + 1

                        'se il mese successivo è nello stesso anno 
                        If temp_m <= 12 Then

                            data_finale = "1/" & temp_m & "/" & data_temp.Year

                            'se abbiamo passato tutto l intervallo 
                        Else

                            temp_a = data_temp.Year + 1
                            data_finale = "1/1/" & temp_a

                        End If

                    End If

                Else

                    'verifico se il giorno rientra nella maschera 
                    If (temp_g <= 28) Then

                        data_finale = temp_g & "/" & data_temp.Month & "/" & data_temp.Year

                    Else

                        'se il giorno esce dalla maschera 
                        temp_m = data_temp.Month + 1

                        'se il mese successivo è nello stesso anno 
                        If temp_m <= 12 Then

                            data_finale = "1/" & temp_m & "/" & data_temp.Year

                            'se abbiamo passato tutto l intervallo 
                        Else

                            temp_a = data_temp.Year + 1
                            data_finale = "1/1/" & temp_a

                        End If

                    End If

                End If

            End If

        End If

        ' estraggo le ore dall ora calcolata 
        For i = 1 To Len(ora_totale)

            ' Collects the hour digits of ora_totale up to the position of the first "." in the
            ' original ora; with two-digit hours both dots are at position 3. Hours above 23 then
            ' wrap by subtracting 24, so "25" becomes "1".
            If Mid(ora, i, 1) = "." Then Exit For
            temp2 = temp2 & Mid(ora_totale, i, 1)

        Next

        ' se le ore superano 23 tolgo 24 
        If Val(temp2) > 23 Then

            temp2 = Val(temp2) - 24
            ora_uscita = temp2 & "." & Minute(CDate(ora)) & "." & Second(CDate(ora))

        Else

            ora_uscita = ora_totale

        End If

        ' restituisco i risultati nei parametri 
        data = data_finale
        ora = ora_uscita

        ' formatto l ora con due cifre 
        lista = Split(ora, ".")

        If lista(0).Length < 2 Then

            ora = "0" & lista(0)

        Else

            ora = lista(0)

        End If

        If lista(1).Length < 2 Then

            ora = ora & ".0" & lista(1)

        Else

            ora = ora & "." & lista(1)

        End If

        If lista(2).Length < 2 Then

            ora = ora & ".0" & lista(2)

        Else

            ora = ora & "." & lista(2)

        End If

    End Function
    ''' <summary>
    ''' Reversible character scramble: each character code is XORed with 5, so applying the function
    ''' twice returns the input. "a" (97) becomes "d" (100). An empty input leaves codificata
    ''' unassigned, so the result is Nothing rather than "".
    ''' </summary>
    Public Function Codifica_Password(ByVal psw As String) As String

        Dim i As Integer, temp As String
        Dim codificata As String

        For i = 1 To psw.Length

            temp = ""
            temp = Chr(Asc(Mid(psw, i, 1)) Xor 5)
            codificata = codificata & temp

        Next

        Return codificata

    End Function
    Public Sub Aggiorna_Ora_Timout()

        ' Overwrites DATA_ORA_NOW_PREC with the current time, so any elapsed-time comparison
        ' against that global counts from the most recent call.
        DATA_ORA_NOW_PREC = Now

    End Sub

End Module
