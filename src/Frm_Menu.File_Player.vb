Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

#Region " Importa e Esporta File (SFW-SFP-INI) "

    Private Sub Menu_PercorsoIMP_Impostazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_PercorsoIMP_Impostazioni.Click

        ' Impostazioni
        OpenFile.InitialDirectory = PERCORSO_SFW
        OpenFile.CheckFileExists = True
        OpenFile.CheckPathExists = True
        OpenFile.DefaultExt = "svm"
        OpenFile.Filter = "File di Configurazione (*.ini)|*.ini"

        Dim Stato As Boolean

        Dim NomeFile As String

        If (OpenFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            NomeFile = OpenFile.FileName
            Stato = True
        Else
            Stato = False
        End If

        If Stato Then
            ' The file is checked before anything is replaced, so an invalid choice leaves the
            ' current settings untouched.
            If INI_Impostazioni_Valido(NomeFile) Then
                ' A chosen file that already is the local copy is not copied onto itself. Deleting
                ' it first would remove the only copy, and File.Copy rejects a destination equal
                ' to its source.
                If Not PERCORSO_INI_IMP_LOC = NomeFile Then
                    If System.IO.File.Exists(PERCORSO_INI_IMP_LOC) Then
                        ' File.Copy without the overwrite flag throws if the target exists, hence
                        ' the delete first. The exports below follow the same pattern.
                        System.IO.File.Delete(PERCORSO_INI_IMP_LOC)
                    End If
                    System.IO.File.Copy(NomeFile, PERCORSO_INI_IMP_LOC)
                End If
                Aggiorna_Form_Impostazioni()
            Else
                MsgBox("Il file scelto non è un file di configurazione valido!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "File non valido")
            End If
        End If


    End Sub

    Private Sub Menu_PercorsoEXP_GPRMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_PercorsoEXP_GPRMC.Click

        Dim Stato As Boolean

        Dim NomeFile As String

        ' Impostazioni
        SaveFile.InitialDirectory = PERCORSO_SFW
        SaveFile.FileName = ""
        SaveFile.CheckPathExists = True
        SaveFile.DefaultExt = "nme"
        SaveFile.Filter = "NMEA File (*.nme)|*.nme"

        If (SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            NomeFile = SaveFile.FileName
            Stato = True
        Else
            Stato = False
        End If

        If Stato Then
            If System.IO.File.Exists(PERCORSO_FILE_GPRMC) Then
                If System.IO.File.Exists(NomeFile) Then
                    System.IO.File.Delete(NomeFile)
                End If
                System.IO.File.Copy(PERCORSO_FILE_GPRMC, NomeFile)
            Else
                MsgBox("Attualmente non è stato scaricato alcun percorso dal localizzatore. Effettuare il download e quindi eseguire nuovamente il comando di esportazione.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "File non trovato")
            End If
        End If

    End Sub

    Private Sub Menu_PercorsoEXP_SVM_Esegui()

        Dim Stato As Boolean

        Dim NomeFile As String

        ' Impostazioni
        SaveFile.InitialDirectory = PERCORSO_SFW
        SaveFile.FileName = ""
        SaveFile.CheckPathExists = True
        SaveFile.DefaultExt = "svm"
        SaveFile.Filter = "ElreZo Map (*.svm)|*.svm"

        If (SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            NomeFile = SaveFile.FileName
            Stato = True
        Else
            Stato = False
        End If

        If Stato Then
            If System.IO.File.Exists(PERCORSO_FILE_POLYLINE) Then
                If System.IO.File.Exists(NomeFile) Then
                    System.IO.File.Delete(NomeFile)
                End If
                System.IO.File.Copy(PERCORSO_FILE_POLYLINE, NomeFile)
            Else
                MsgBox("Attualmente non è stato scaricato alcun percorso dal localizzatore. Effettuare il download e quindi eseguire nuovamente il comando di esportazione.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "File non trovato")
            End If
        End If

    End Sub

    Private Sub Menu_PercorsoEXP_Impostazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_PercorsoEXP_Impostazioni.Click

        Dim NomeFile As String

        If System.IO.File.Exists(PERCORSO_INI_IMP_LOC) Then

            Dim Stato As Boolean

            ' Impostazioni
            SaveFile.InitialDirectory = Mid(PERCORSO_SFW, 1, 3)
            ' The InitialDirectory line above keeps only the first three characters of
            ' PERCORSO_SFW, the drive root: "D:\Data\SV" gives "D:\".
            SaveFile.FileName = ""
            SaveFile.CheckPathExists = False
            SaveFile.DefaultExt = "ini"
            SaveFile.Filter = "File di Configurazione  (*.ini)|*.ini"

            If (SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                NomeFile = SaveFile.FileName
                Stato = True
            Else
                Stato = False
            End If

            If Stato Then
                If System.IO.File.Exists(NomeFile) Then
                    System.IO.File.Delete(NomeFile)
                End If
                System.IO.File.Copy(PERCORSO_INI_IMP_LOC, NomeFile)
            End If

        Else
            MsgBox("Nessun file impostazioni disponibile. Scaricare le impostazioni da un localizzatore desiderato e quindi effettuare nuovamente l'esportazione.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "File non trovato")
        End If

    End Sub

    Private Sub Menu_PercorsoEXP_SVM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_PercorsoEXP_SVM.Click

        Menu_PercorsoEXP_SVM_Esegui()

    End Sub

#End Region

#Region " Rubrica "

    Private Sub Menu_RubricaModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_RubricaModifica.Click

        ' Scheda is set before the dialog opens. Aggiorna_Form runs after it closes, so changes
        ' made in the dialog show on this form.
        FormImpostazioni = New Frm_Impostazioni

        Scheda = 2

        Me.Enabled = False
        FormImpostazioni.ShowDialog()
        FormImpostazioni.Dispose()
        Me.Enabled = True

        Aggiorna_Form()

    End Sub

    Private Sub Menu_RubricaChiamare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_RubricaChiamare.Click

        FormChiamata = New Frm_Chiamata

        Me.Enabled = False
        FormChiamata.ShowDialog()
        FormChiamata.Dispose()
        Me.Enabled = True

        Aggiorna_Form()

    End Sub

#End Region

#Region " Player "

    Private Sub Carica_Pulsanti()
        ' Every image must exist under Path_Image, or Image.FromFile throws FileNotFoundException.
        ' The hover handlers below load the "_2" image on enter and restore the plain one on
        ' leave.
        Me.BT_Play.Image = Image.FromFile(Path_Image & "Play.png")
        Me.BT_Pausa.Image = Image.FromFile(Path_Image & "Pause.png")
        Me.BT_Stop.Image = Image.FromFile(Path_Image & "Stop.png")
        Me.BT_Prev.Image = Image.FromFile(Path_Image & "Prev.png")
        Me.BT_Next.Image = Image.FromFile(Path_Image & "Next.png")
    End Sub

    Private Sub BT_Play_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Play.MouseEnter
        Me.BT_Play.Image = Image.FromFile(Path_Image & "Play_2.png")
    End Sub

    Private Sub BT_Play_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Play.MouseLeave
        Me.BT_Play.Image = Image.FromFile(Path_Image & "Play.png")
    End Sub

    Private Sub BT_Pausa_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Pausa.MouseEnter
        Me.BT_Pausa.Image = Image.FromFile(Path_Image & "Pause_2.png")
    End Sub

    Private Sub BT_Pausa_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Pausa.MouseLeave
        Me.BT_Pausa.Image = Image.FromFile(Path_Image & "Pause.png")
    End Sub

    Private Sub BT_Prev_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Prev.MouseEnter
        Me.BT_Prev.Image = Image.FromFile(Path_Image & "Prev_2.png")
    End Sub

    Private Sub BT_Prev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Prev.MouseLeave
        Me.BT_Prev.Image = Image.FromFile(Path_Image & "Prev.png")
    End Sub

    Private Sub BT_Next_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Next.MouseEnter
        Me.BT_Next.Image = Image.FromFile(Path_Image & "Next_2.png")
    End Sub

    Private Sub BT_Next_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Next.MouseLeave
        Me.BT_Next.Image = Image.FromFile(Path_Image & "Next.png")
    End Sub

    Private Sub BT_Stop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Stop.MouseEnter
        Me.BT_Stop.Image = Image.FromFile(Path_Image & "Stop_2.png")
    End Sub

    Private Sub BT_Stop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Stop.MouseLeave
        Me.BT_Stop.Image = Image.FromFile(Path_Image & "Stop.png")
    End Sub

    ''' <summary>
    ''' Counts the lines of PERCORSO_FILE_PLAYER and places the player on its first record.
    ''' NUM_ATTUALE is the 1-based position of the record last shown, and is 0 only for an empty or
    ''' missing file. With 120 lines the bar range is 1..120 and the label reads "Coordinata 1/120".
    ''' </summary>
    Private Sub Importa_File_Coordinate_SVM()

        Dim COUNTER As Integer = 0

        'Conto quante coordinate ci sono

        If System.IO.File.Exists(PERCORSO_FILE_PLAYER) Then
            Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)
            ' Comparing a String with Nothing treats Nothing as an empty string, so the count
            ' stops at the first blank line as well as at end of file.
            Do While Leggi_File() <> Nothing
                COUNTER += 1 ' conta linee file
            Loop
            Chiudi_File_Stream_r()
        Else
        End If

        ' Se il file esiste verifica che contenga almeno una coordinata 
        If COUNTER = 0 Then
            ' File Vuoto: le coordinate sono 0 
            NUM_ATTUALE = 0
        Else
            ' C'è almeno 1 coordinata 
            NUM_ATTUALE = 1
        End If

        NUM_MAX = COUNTER
        'Alla lettura di un file il Player si posiziona sul primo
        'elemento.
        Me.HScrollBar1.Value = 2
        ' Attiva la BarraScorrimento 
        Me.HScrollBar_Coordinata.Minimum = NUM_ATTUALE
        Me.HScrollBar_Coordinata.Maximum = NUM_MAX
        Me.LBL_Coordinate.Text = "Coordinata " & NUM_ATTUALE & "/" & NUM_MAX ' texto display percorso attuale
        Me.StatusBar_PuntiMemoria.Text = "Punti: " & NUM_MAX

    End Sub

    ''' <summary>
    ''' The route file is read as a forward-only stream, so reaching a position means reopening it
    ''' and reading that many records. FILE_APERTO says whether that stream is open, and PULSANTE
    ''' holds the last player command.
    ''' </summary>
    Private Sub BT_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Next.Click

        Dim INDEX As Integer
        Dim STR As String

        If TXT_Percorso.Text.Length > 0 Then

            'Premuto il tasto Start
            Select Case PULSANTE
                Case ""
                    ' From the start the counter is reset to 0, so the increment below lands on
                    ' record 1. A stream the position bar left open already stands just after
                    ' record NUM_ATTUALE, so the counter is kept.
                    If Not FILE_APERTO Then
                        Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)
                        FILE_APERTO = True
                        ' Partendo dalla posizione iniziale NON rileggo la prima coordinata
                        NUM_ATTUALE = 0
                    End If ' END If
                ' After a previous Next the stream already stands just after record NUM_ATTUALE,
                ' so no skip is needed.
                Case "NEXT"
                    'Il pulsante era già stato premuto, IL FILE
                    'E' GIA' PRONTO... PROCEDO SOLO CON LA LETTURA DEL RECORD SUCCESSIVO
                Case Else
                    ' Pause and Play leave the stream open and in place. Prev closes it, so here
                    ' it is reopened and NUM_ATTUALE records are skipped to return to the same
                    ' point.
                    If Not FILE_APERTO Then
                        Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)
                        FILE_APERTO = True
                        For INDEX = 0 To NUM_ATTUALE - 1
                            STR = Leggi_File()
                        Next INDEX

                    End If 'END If
                    ' Partendo dall'intermezzo mi devo leggere anche la coordinata fino a dove sono gia giunto
            End Select

            ' Definisco questo pulsante come puslante premuto
            PULSANTE = "NEXT"

            NUM_ATTUALE += 1

            ' Past the end the counter is put back, so it never goes beyond the last position
            ' reached.
            If NUM_ATTUALE <= NUM_MAX Then
                ' Leggo il Record successivo del file Percorso
                STR = Leggi_File()
                'display coordinate
                Aggiorna_Coordinata_RealTime(STR)

            Else
                'Sono alla fine passo all'ultima
                NUM_ATTUALE -= 1

            End If ' END If

            'Solo per una questione estetica mostro il numero della coordinata che verra mostrata alla prossima attivazione di play/avanti/indietro

            Me.LBL_Coordinate.Text = "Coordinata " & NUM_ATTUALE & "/" & NUM_MAX 'testo visualizzazione percorso attuale

            Me.HScrollBar_Coordinata.Value = NUM_ATTUALE

        End If ' END If

    End Sub

    Private Sub BT_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Prev.Click

        If PERCORSO_FILE_PLAYER.Length > 0 Then
            Dim INDEX As Integer = 0
            Dim STR As String

            If FILE_APERTO Then
                ' Personalmente rileggere il file e ricominciare da capo è una pezza all'acqua sporca dell'algoritmo,
                ' Andrebbe modificato ma per ora sta bene cosi'
                Chiudi_File_Stream_r()
                Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)

                FILE_APERTO = True
            Else
                Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)

                FILE_APERTO = True
            End If

            ' Position 1 is the floor. At 1, Prev shows record 1 again.
            If NUM_ATTUALE > 1 Then
                NUM_ATTUALE -= 1
            End If

            ' Reading NUM_ATTUALE records from the top leaves STR on the record at the new
            ' position.
            For INDEX = 0 To NUM_ATTUALE - 1
                STR = Leggi_File()
            Next INDEX

            If FILE_APERTO Then
                'display coordinate
                Aggiorna_Coordinata_RealTime(STR)

                ' Prev always closes the stream afterwards, so the next Next or Play must reopen
                ' and skip from the start.
                Chiudi_File_Stream_r()
                FILE_APERTO = False
            End If

            PULSANTE = "PREV" ' definisco il pulsante come premuto
            Me.LBL_Coordinate.Text = "Coordinata " & NUM_ATTUALE & "/" & NUM_MAX ' texto display percorso attuale
            Me.HScrollBar_Coordinata.Value = NUM_ATTUALE

        End If
    End Sub

    Private Sub BT_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Stop.Click

        If PERCORSO_FILE_PLAYER.Length > 0 Then

            ' Clearing PULSANTE sends the next Next down the restart path.
            PULSANTE = "" ' definisce il pulsante come premuto
            NUM_ATTUALE = 1 ' ritorno al primo dato
            If FILE_APERTO Then

                Chiudi_File_Stream_r()
                FILE_APERTO = False
            End If
            Timer_Play.Enabled = False ' interrompe il timer di play
            Me.LBL_Coordinate.Text = "Coordinata " & NUM_ATTUALE & "/" & NUM_MAX
            Me.HScrollBar_Coordinata.Value = NUM_ATTUALE

        End If

    End Sub

    Private Sub BT_Pausa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Pausa.Click

        If PERCORSO_FILE_PLAYER.Length > 0 Then
            PULSANTE = "PAUSE" ' definisce il pulsante come premuto
            Timer_Play.Enabled = False ' interrompe il timer di play
        End If

    End Sub

    ''' <summary>
    ''' Timer_Play ticks on the UI thread, so no tick can fire before this handler finishes skipping
    ''' the first NUM_ATTUALE records. The first tick then reads record NUM_ATTUALE + 1.
    ''' </summary>
    Private Sub BT_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Play.Click

        Dim INDEX As Integer = 0
        If PERCORSO_FILE_PLAYER.Length > 0 Then
            Me.Timer_Play.Enabled = True 'attiva il timer di play
            If FILE_APERTO Then
                ' Il file è già stato aperto man mano che leggo lo chiudo
            Else
                Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)
                FILE_APERTO = True

                For INDEX = 0 To (NUM_ATTUALE - 1)
                    Leggi_File()
                Next
            End If ' file aperto
        End If
    End Sub

    Private Sub Timer_Play_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Play.Tick

        Dim STR As String
        NUM_ATTUALE += 1
        If NUM_ATTUALE <= NUM_MAX Then
            ' buon proseguimento
            PULSANTE = "PLAY"
            STR = Leggi_File()

            Aggiorna_Coordinata_RealTime(STR)

        Else
            ' Sono alla fine
            Timer_Play.Enabled = False
            ' Reaching the end rewinds to position 1 and closes the stream, the same state Stop
            ' leaves.
            If FILE_APERTO Then
                PULSANTE = ""
                NUM_ATTUALE = 1
                Chiudi_File_Stream_r()
                FILE_APERTO = False
            End If

        End If 'NUM_ATTUALE <>

        ' texto display percorso attuale
        Me.LBL_Coordinate.Text = "Coordinata " & NUM_ATTUALE & "/" & NUM_MAX
        Me.HScrollBar_Coordinata.Value = NUM_ATTUALE

    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll

        Dim decimi As String
        ' decimi is a String, so Value * 5 is stored as text and converted back for the division
        ' and the product. Value 2 gives "10", a label of 1s and an Interval of 1000 ms; each step
        ' of the bar adds 0.5 s.
        decimi = Me.HScrollBar1.Value * 5 'valore da 1 a 20 secondi
        Me.LBL_Intervallo.Text = "Intervallo: " & (decimi / 10) & "s"
        Me.Timer_Play.Interval = decimi * 100

    End Sub

    Private Sub Aggiorna_Coordinata_RealTime(ByVal stringa As String)

        ' With Resume Next, a record with fewer than eight fields or no dot in a coordinate skips
        ' each failing statement. The panels those statements set keep their previous text, and
        ' the record is still written to the coordinate file below.
        On Error Resume Next

        ' Record layout, split on "|": 0 latitude, 2 longitude, 1 and 3 shown after them as they
        ' stand, 4 date in three "/" parts, 5 time, 6 speed, 7 satellite count.
        Dim segmento As String()
        Dim segmento_LATITUDINE As String()
        Dim segmento_LONGITUDINE As String()
        Dim segmento_DATA As String()
        Dim OBJECT_LATITUDINE As String
        Dim OBJECT_LONGITUDINE As String
        Dim OBJECT_DATA As String
        Dim OBJECT_ORA As String
        Dim OBJECT_VELOCITA As Double
        Dim OBJECT_VELOCITA_STR As String

        ' divido la stringa in elementi usando il carattere "|" come segno di divisione
        segmento = Split(stringa, "|")

        'Segmento Estrapolato la divisione Anno/Mese/Giorno
        segmento_DATA = Split(segmento(4), "/")

        'divido la latitudine in 2 parti per calcolarne i primi e secondi
        segmento_LATITUDINE = Split(segmento(0), ".")

        'Primi e secondi impostati nel modo giusto per google
        OBJECT_LATITUDINE = segmento_LATITUDINE(0) & "." & Format(Val("0." & segmento_LATITUDINE(1)) * 600000, "000000")

        ' For both coordinates the fraction of a degree becomes minutes, written after the dot
        ' as two digits and four decimals. "45.4652" becomes "45.279120", "45.5" becomes
        ' "45.300000" and "45.05" becomes "45.030000".
        segmento_LONGITUDINE = Split(segmento(2), ".")
        OBJECT_LONGITUDINE = segmento_LONGITUDINE(0) & "." & Format(Val("0." & segmento_LONGITUDINE(1)) * 600000, "000000")

        StatusPanel_Latitudine.Text = "Latitudine: " & OBJECT_LATITUDINE & "/" & segmento(1)
        StatusPanel_Longitudine.Text = "Longitudine: " & OBJECT_LONGITUDINE & "/" & segmento(3)

        ' Anno/Mese/Giorno
        OBJECT_DATA = segmento_DATA(0) & "/" & segmento_DATA(1) & "/" & segmento_DATA(2)
        OBJECT_ORA = segmento(5)

        'Calcolo il Fuso Orario in relazione al Dove ci troviamo
        Calcolo_Fuso(OBJECT_DATA, OBJECT_ORA)

        StatusPanel_DataOra.Text = "Data/Ora: " & OBJECT_DATA & " - " & OBJECT_ORA

        StatusPanel_NumSat.Text = "Satelliti: " & segmento(7)

        ' CDbl parses with the current culture, so the dot is swapped for a comma. This relies on
        ' a culture whose decimal separator is a comma.
        segmento(6) = Replace(segmento(6), ".", ",")

        OBJECT_VELOCITA = CDbl(segmento(6))

        'Conversione in km/h
        OBJECT_VELOCITA *= 1.852
        ' This converts knots to km/h, for example 12.3 * 1.852 = 22.7796. The text is then cut to
        ' five characters, not rounded, giving "22,77" under a comma culture.
        OBJECT_VELOCITA_STR = CStr(OBJECT_VELOCITA)
        If OBJECT_VELOCITA_STR.Length > 5 Then
            OBJECT_VELOCITA_STR = Mid(OBJECT_VELOCITA_STR, 1, 5)
        End If

        StatusPanel_Velocità.Text = "Velocità: " & OBJECT_VELOCITA_STR & " km/h"
        StatusPanel_FIX.Text = "Segnale: FIX"

        'SALVATAGGIO IN FILE COORDINATA

        Apri_File_Stream_Scrittura(PERCORSO_FILE_COORDINATA)

        ' One record is written per call. The stream is opened and closed around it, so this
        ' method does not hold PERCORSO_FILE_COORDINATA open between points.
        Scrivi_File(stringa)

        Chiudi_File_Stream()

    End Sub

    Private Sub Aggiorna_Mappa(ByVal str As String)

        Dim CONTENT
        Dim PostData
        Dim SEGMENTO As String()

        Dim LAT As String = "Latitudine="
        Dim LON As String = "Longitudine="
        Dim DATA As String = "Data="
        Dim ORA As String = "Ora="
        Dim param As String
        Dim AND1 As String = "&"


        ' Fields go into the body unencoded, so none of them may contain "&" or "=". The ASCII
        ' encoding below turns any non-ASCII character into "?".
        SEGMENTO = Split(str, "|")

        'effettuo il browsing con metod post inviando come parametro i dati in query string (punto
        param = LAT & SEGMENTO(0) & AND1 & LON & SEGMENTO(2) & AND1 & DATA & SEGMENTO(4) & AND1 & ORA & SEGMENTO(5)

        ' post data content type x-www-form-urlencoded
        CONTENT = "Content-Type: " & "application/x-www-form-urlencoded" & vbCrLf

        'converto i parametri in byte per inviare i dati per posting
        PostData = System.Text.Encoding.ASCII.GetBytes(param)

        ' Passing PostData makes the browser send a POST to PERCORSO_FILE_PUNTO with the header in
        ' CONTENT.
        WebBrowser.Navigate2(PERCORSO_FILE_PUNTO, Nothing, Nothing, PostData, CONTENT)

    End Sub

    Private Sub HScrollBar_Coordinata_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_Coordinata.Scroll

        On Error Resume Next

        Dim INDEX As Integer
        Dim STR As String

        If PERCORSO_FILE_PLAYER.Length > 0 Then

            ' Position 0 is only meaningful for an empty file, so with points loaded the bar is
            ' pushed to 1.
            If Me.HScrollBar_Coordinata.Value = 0 And NUM_MAX > 0 Then Me.HScrollBar_Coordinata.Value = 1

            'Aggiorno il campo solo se premo in maniera manuale non quando il player è già attivato
            If PULSANTE <> "PLAY" Then

                ' Only reached when not playing. The timer reads the same stream, so it is not
                ' repositioned during playback.
                NUM_ATTUALE = Me.HScrollBar_Coordinata.Value

                If Not FILE_APERTO Then
                    Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)
                    FILE_APERTO = True
                Else
                    ' Il file viene gia' letto di seguito, cerco di portarmi all'inizio
                    Chiudi_File_Stream_r()
                    Apri_File_Stream_Lettura(PERCORSO_FILE_PLAYER)
                    FILE_APERTO = True
                End If

                ' Reads Value records from the top. This leaves STR on the chosen record and the
                ' stream just after it, where Next expects it.
                While INDEX < NUM_ATTUALE
                    STR = Leggi_File()
                    INDEX += 1
                End While

                Aggiorna_Coordinata_RealTime(STR)

                Me.LBL_Coordinate.Text = "Coordinata " & NUM_ATTUALE & "/" & NUM_MAX

            End If

        End If

    End Sub

#End Region

#Region " Pulsanti Apri - Chiudi "

    Private Sub BT_Sfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Sfoglia.Click
        If Tool_RealTime.Pushed Then
            MsgBox("E' attualmente attivata la gestione in RealTime, si prega di disattaivarla prima di effettuare un player di un tracciato (file .svm).", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Attenzione")
        Else
            ' The loaded file is dropped only on Yes. Timer, command, path and stream flag are
            ' cleared, and an open stream closed, before the import runs.
            If PERCORSO_FILE_PLAYER.Length > 0 Then
                If MsgBox("Un file è attualmente aperto, si desidera chiudere il file corrente e aprirne uno nuovo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Apri...") = MsgBoxResult.Yes Then

                    Timer_Play.Enabled = False ' interrompe il timer di play
                    PULSANTE = "" 'definisco il pulsante come premuto
                    PERCORSO_FILE_PLAYER = ""
                    TXT_Percorso.Text = ""

                    If FILE_APERTO Then Chiudi_File_Stream_r()
                    FILE_APERTO = False

                    Menu_PercorsoIMP_SVM_Click(sender, e)

                    BT_Chiudi.Enabled = True

                    Aggiorna_Cartina_Punto()

                End If 'Risposta alla scelta

            Else
                Menu_PercorsoIMP_SVM_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub BT_Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Chiudi.Click

        On Error Resume Next

        If MsgBox("Si desidera chiudere il file percorso attualmente caricato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Chiudi...") = MsgBoxResult.Yes Then

            Timer_Play.Enabled = False ' interrompe il timer di play
            PULSANTE = "" ' Il pulsante non e' piu' premuto
            PERCORSO_FILE_PLAYER = ""
            If FILE_APERTO Then
                ' Chiudo per effettuare un ulteriore lettura sul play successivo
                FILE_APERTO = False
                Chiudi_File_Stream_r()
            End If
            NUM_MAX = 0

            Me.HScrollBar_Coordinata.Minimum = 0
            Me.HScrollBar_Coordinata.Maximum = 0
            Me.LBL_Coordinate.Text = "Coordinata 0/0"
            TXT_Percorso.Text = ""

            Me.BT_Chiudi.Enabled = False

            Player_Chiudi()

            Aggiorna_Cartina_Punto()

        End If 'Chiudi File

    End Sub

#End Region

#Region " PROVA "

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        WebBrowser.Navigate(PERCORSO_FILE_PUNTO_CLICK)
    End Sub

#End Region

#Region " Timer TimeOut "

    Private Sub Timer_Timout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Timout.Tick

        'Controllo mancata risposta dell'unità di localizzazione alla richiesta delle coordinate
        'Facendo partire il relativo timer alla premuta del pulsante REALTIME

        If DATA_ORA_NOW_TIMEOUT = False Then
            ' The first tick only stamps the start time. Later ticks measure from it while
            ' DATA_ORA_NOW_TIMEOUT stays True.
            DATA_ORA_NOW_PREC = Now
            DATA_ORA_NOW_TIMEOUT = True
        Else
            Dim CONT As Long
            CONT = DateDiff(DateInterval.Second, DATA_ORA_NOW_PREC, Now())

            ' The comparison is strict and DateDiff counts whole-second boundaries. With a limit
            ' of 30, the timeout fires on the first tick that sees 31.
            If CONT > TIMEOUT_FUNZIONE_ON Then
                Tool_COM_PC.Pushed = False
                Funzione_OFF()

                MsgBox("L'unità di localizzazione non risponde ai comandi impartiti." & vbCr & "Il localizzatore potrebbe essere occupato nell'eseguire altri comandi, pertanto riprovare ad eseguire il comando in un secondo momento.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Errore Comunicazione")
            End If
        End If
    End Sub

#End Region

#Region " Geofence Pulsanti Modifica dati "

    ''' <summary>
    ''' Geofence_TipoCoordinata and Geofence_Coordinata carry the value into and out of
    ''' Frm_Geofence. The text box is overwritten after the dialog closes whatever its result, so
    ''' the form must leave Geofence_Coordinata unchanged when cancelled.
    ''' </summary>
    Private Sub BT_Modifica_GeoLat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Modifica_GeoLat1.Click
        FormGeofence = New Frm_Geofence

        Geofence_TipoCoordinata = "LAT1"
        Geofence_Coordinata = TXT_GeofenceLAT1.Text

        FormGeofence.ShowDialog()
        FormGeofence.Dispose()

        TXT_GeofenceLAT1.Text = Geofence_Coordinata
    End Sub

    Private Sub BT_Modifica_GeoLon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Modifica_GeoLon1.Click
        FormGeofence = New Frm_Geofence

        Geofence_TipoCoordinata = "LON1"
        Geofence_Coordinata = TXT_GeofenceLONG1.Text

        FormGeofence.ShowDialog()
        FormGeofence.Dispose()

        TXT_GeofenceLONG1.Text = Geofence_Coordinata
    End Sub

    Private Sub BT_Modifica_GeoLat2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Modifica_GeoLat2.Click
        FormGeofence = New Frm_Geofence

        Geofence_TipoCoordinata = "LAT2"
        Geofence_Coordinata = TXT_GeofenceLAT2.Text

        FormGeofence.ShowDialog()
        FormGeofence.Dispose()

        TXT_GeofenceLAT2.Text = Geofence_Coordinata
    End Sub

    Private Sub BT_Modifica_GeoLon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Modifica_GeoLon2.Click
        FormGeofence = New Frm_Geofence

        Geofence_TipoCoordinata = "LON2"
        Geofence_Coordinata = TXT_GeofenceLONG2.Text

        FormGeofence.ShowDialog()
        FormGeofence.Dispose()

        TXT_GeofenceLONG2.Text = Geofence_Coordinata
    End Sub

#End Region

End Class
