Public Class Frm_Impostazioni
    Inherits System.Windows.Forms.Form

    '
    ' Width=384
    ' Height=272
    '
    ' - Designer Windows Form -
    '

    Private NOME_LISTA As String ' Variabile che conterrà il nome contenuto nella casella selezionata
    Private NUMERO_LISTA As String ' Variabile che conterrà il numero contenuto nella casella selezionata
    Private FUNZIONE As String ' Verrà assegnata al salvataggio dei dati per capire cosa fare con i valori

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub BT_Annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Annulla.Click
        ' Closes without writing the INI file, so the serial settings stay as loaded.
        Close()
    End Sub

    Private Sub Frm_Impostazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the database file is missing, the form closes before any list or control is filled.
        If Not System.IO.File.Exists(PERCORSO_MDB) Then
            ' Se il file database viene cancellato, ingloba anche il caso in cui venga spostato
            ' in un'altra posizione. Non dovrebbe capitare che succeda però.
            MsgBox("Il file database è stato cancellato. Installare nuovamente il programma o ripristinare il file.", MsgBoxStyle.Exclamation, "File non trovato")
            Close()
        Else
            Aggiorna_COM() ' Completa le lista
            Seleziona_Scheda() ' Posiziona il cursore sulla scheda finale alla variabile Scheda
            Aggiorna_lista() ' Svuota e completa la listbox con i numeri in ordine A-Z
            Controlla_PrimoCHR()
            Aggiorna_Form() ' Seleziona in base al file ini
        End If
    End Sub

    Private Sub Seleziona_Scheda()
        Select Case Scheda ' Seleziona la scheda contenuta nella variabile Scheda
            Case 1
                TabControl.SelectedTab = Tab_COM
            Case 2
                TabControl.SelectedTab = Tab_Rubrica
            ' Any value other than 2 falls back to the serial port tab.
            Case Else
                TabControl.SelectedTab = Tab_COM
        End Select
    End Sub

    Private Sub Aggiorna_COM()
        CMB_COM.Items.Clear()
        ' The list is a fixed range COM1..COM16, not the ports actually present.
        For i As Integer = 1 To 16
            CMB_COM.Items.Add("COM" & i)
        Next

    End Sub

    ''' <summary>
    ''' Loads the serial settings into the controls. Aggiorna_COM must run first so that "COM" &amp;
    ''' Seriale_COM can match one of the COM1..COM16 items.
    ''' </summary>
    Private Sub Aggiorna_Form()
        CMB_COM.Text = "COM" & Seriale_COM
        CMB_Dati.Text = Seriale_Dati
        CMB_Stop.Text = Seriale_Stop
        CMB_Velocità.Text = Seriale_Velocità
        ' Indices follow the item order in CMB_Parità. This table must stay the exact inverse of
        ' the one in BT_OK_Click, or the parity saved with OK reloads as a different entry. An
        ' unknown letter leaves the selection unchanged.
        Select Case Seriale_Parità
            Case "N"
                CMB_Parità.SelectedIndex = 2
            Case "M"
                CMB_Parità.SelectedIndex = 3
            Case "E"
                CMB_Parità.SelectedIndex = 0
            Case "O"
                CMB_Parità.SelectedIndex = 1
            Case "S"
                CMB_Parità.SelectedIndex = 4
        End Select
        If Seriale_Avvio = "1" Then
            CHK_AperturaCOM.Checked = True
        Else
            CHK_AperturaCOM.Checked = False
        End If
    End Sub

    Private Sub Aggiorna_lista()
        ' Svuota la listbox e inserisce ordinati tutti i numeri presenti nel database
        ' Dichiaro le variabili e le preparo

        List_Numeri.Items.Clear()
        Conn_CreaApri(PERCORSO_MDB)
        RS_Crea(RS)
        Dim Riga As ListViewItem

        ' Inserisco tutti i dati nel database in una lista
        Dim SQL_APRI As String = "SELECT * FROM UTENTE"
        RS_Apri(RS, CONN, SQL_APRI)

        If RS_FineSN(RS) = False Then ' Se il database non è vuoto
            ' Vai all'inizio della lista e carica i dati fino alla fine della lista
            RS_Inizio(RS)
            Do Until RS_FineSN(RS) ' Finchè non è fine lista
                ' Order comes from the ListView's ascending sort, not from the query.
                Riga = List_Numeri.Items.Add(RS.Fields("Nominativo").Value)
                Riga.SubItems.Add(RS.Fields("Numero").Value)
                RS_Next(RS)
            Loop
        End If

        RS_Chiudi(RS)
        Conn_ChiudiDistruggi()

        ' With no entries left, the number to call and the default index are reset in the INI
        ' file, so no deleted number stays selected.
        If List_Numeri.Items.Count = 0 Then
            ' Se il database non contiene alcun numero, preimposta il numero come non assegnato
            ' e lo preseleziona.
            Numero_Predefinito = "0"
            Numero_Chiamare = ""
            FileINI.Ini.Write(PERCORSO_INI, "Numero", "Numero", Numero_Chiamare)
            FileINI.Ini.Write(PERCORSO_INI, "Numero", "Predefinito", Numero_Predefinito)
        End If

    End Sub

    Private Sub BT_Salva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Salva.Click
        Dim Stringa As String
        Dim Errore As Boolean = False
        Dim Messaggio As String
        ' Verifica se il numero non sia già presente nel DB sia in fase di modifica che di
        ' inserimento. Il numero dovrà per forza essere diverso da quelli già inseriti.
        ' Fa eccezione per il nome, e in modifica il numero rimasto uguale a quello selezionato.
        If FUNZIONE = "Inserisci" Or FUNZIONE = "" Or (FUNZIONE = "Modifica" And TXT_Numero.Text <> NUMERO_LISTA) Then
            If Numero_Esiste_MDB(TXT_Numero.Text) Then
                Errore = True
                Messaggio = "Il numero di telefono inserito è già presente in lista."
            End If
        End If
        If Errore = False Then
            Select Case FUNZIONE
                Case "Modifica"
                    ' Single quotes are doubled so that a name containing an apostrophe stays
                    ' inside the SQL string literal.
                    Stringa = "UPDATE Utente SET Nominativo='" & Replace(TXT_Nome.Text, "'", "''") & "',Numero='" & Replace(TXT_Numero.Text, "'", "''") & "'" & _
                    "WHERE Numero='" & Replace(NUMERO_LISTA, "'", "''") & "'"
                    Messaggio = "Modificare i dati relativi al nominativo selezionato con quelli appena inseriti?"
                Case "Inserisci", ""
                    Stringa = "INSERT INTO Utente (Nominativo, Numero) values ('" & Replace(TXT_Nome.Text, "'", "''") & "','" & Replace(TXT_Numero.Text, "'", "''") & "')"
                    Messaggio = "Sicuro di voler inserire il nuovo nominativo in lista?"
                Case "Elimina"
                    Stringa = "DELETE * FROM Utente WHERE Numero='" & Replace(NUMERO_LISTA, "'", "''") & "'"
                    Messaggio = "Procedere all'eliminazione del nominativo selezionato?"
            End Select
            ' Elimina skips the field check because Preleva_Lista does not copy the selected row
            ' into the text boxes for that mode. Otherwise the number needs at least 4 characters
            ' (for example "+391") and the name must not be empty.
            If FUNZIONE = "Elimina" Or (TXT_Numero.Text.Length > 3 And TXT_Nome.Text.Length > 0) Then
                If MsgBox(Messaggio, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Lista") = MsgBoxResult.Yes Then
                    Conn_CreaApri(PERCORSO_MDB)
                    RS_Crea(RS)
                    RS_Apri(RS, CONN, Stringa)
                    Conn_ChiudiDistruggi()
                    Aggiorna_lista()
                    ' Back to the default mode, so the next save is an insert unless a menu entry
                    ' is chosen again.
                    FUNZIONE = ""
                    TXT_Numero.Text = ""
                    TXT_Nome.Text = ""
                    Controlla_PrimoCHR()
                End If
            Else
                MsgBox("I campi Nominativo oppure Numero di Telefono non devono essere vuoti", MsgBoxStyle.Exclamation, "Attenzione")
            End If
        Else
            ' Reached only when the number already exists. Nothing is written.
            MsgBox(Messaggio, MsgBoxStyle.Question, "Lista")
        End If
    End Sub

    Private Sub BT_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_c.Click
        If TXT_Numero.Text.Length > 0 Then
            Dim lunghezza As Object = TXT_Numero.Text.Length
            ' Drops the last character, for example "+390" becomes "+39". The length check above
            ' keeps lunghezza - 1 from reaching -1.
            Dim testo As String = Mid(TXT_Numero.Text, 1, lunghezza - 1)
            TXT_Numero.Text = testo
        End If
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_p_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_p.Click
        TXT_Numero.AppendText("+")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_1.Click
        TXT_Numero.AppendText("1")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_2.Click
        TXT_Numero.AppendText("2")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_3.Click
        TXT_Numero.AppendText("3")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_4.Click
        TXT_Numero.AppendText("4")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_5.Click
        TXT_Numero.AppendText("5")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_6.Click
        TXT_Numero.AppendText("6")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_7.Click
        TXT_Numero.AppendText("7")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_8.Click
        TXT_Numero.AppendText("8")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_9.Click
        TXT_Numero.AppendText("9")
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_0.Click
        TXT_Numero.AppendText("0")
        Controlla_PrimoCHR()
    End Sub

    ''' <summary>
    ''' Keeps the keypad consistent with the number field. When it is empty, only "+" works, so
    ''' every keyed number starts with "+" and "+" can never appear again later. C and the digits
    ''' work only once the field has text.
    ''' </summary>
    Private Sub Controlla_PrimoCHR()
        If TXT_Numero.Text.Length = 0 Then
            BT_p.Enabled = True
            BT_c.Enabled = False
            BT_0.Enabled = False
            BT_1.Enabled = False
            BT_2.Enabled = False
            BT_3.Enabled = False
            BT_4.Enabled = False
            BT_5.Enabled = False
            BT_6.Enabled = False
            BT_7.Enabled = False
            BT_8.Enabled = False
            BT_9.Enabled = False
        Else
            BT_p.Enabled = False
            BT_c.Enabled = True
            BT_0.Enabled = True
            BT_1.Enabled = True
            BT_2.Enabled = True
            BT_3.Enabled = True
            BT_4.Enabled = True
            BT_5.Enabled = True
            BT_6.Enabled = True
            BT_7.Enabled = True
            BT_8.Enabled = True
            BT_9.Enabled = True
        End If
    End Sub

    Private Sub List_Numeri_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List_Numeri.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Right And List_Numeri.SelectedItems.Count > 0 Then
            ' Click col tasto destro
            MenuMouse.Show(List_Numeri, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' On MouseUp, e.Button is the released button, so releasing the right button over a selection
    ''' opens the menu.
    ''' </summary>
    Private Sub List_Numeri_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List_Numeri.MouseUp
        If List_Numeri.SelectedItems.Count > 0 Then
            List_Numeri_MouseMove(sender, e)
        End If
    End Sub

    Private Sub Modifica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Modifica.Click
        FUNZIONE = "Modifica"
        Preleva_Lista()
    End Sub

    Private Sub Elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Elimina.Click
        FUNZIONE = "Elimina"
        Preleva_Lista()
        ' Runs the save at once, so deleting asks for confirmation without pressing Salva.
        BT_Salva_Click(sender, e)
    End Sub

    Private Sub Inserisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inserisci.Click
        ' Only sets the mode. The text boxes keep whatever they already hold.
        FUNZIONE = "Inserisci"
    End Sub

    Private Sub Preleva_Lista()
        ' Cerca le informazioni all'interno della listbox in base a ciò che è stato selezionato
        ' in precedenza.
        If List_Numeri.SelectedItems.Count > 0 Then
            NOME_LISTA = List_Numeri.SelectedItems.Item(0).Text
            ' SubItems(0) is the item text itself, so index 1 is the Numero column.
            NUMERO_LISTA = List_Numeri.SelectedItems.Item(0).SubItems(1).Text

            ' Quando utilizzato in funzione Inserisci il testo al passaggio del mouse 
            ' viene cambiato
            Select Case FUNZIONE
                Case "Modifica"
                    TXT_Nome.Text = NOME_LISTA
                    TXT_Numero.Text = NUMERO_LISTA
            End Select

            Controlla_PrimoCHR()

        End If

    End Sub

    Private Sub BT_Pulisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Pulisci.Click
        TXT_Nome.Text = ""
        TXT_Numero.Text = ""
        FUNZIONE = ""
        Controlla_PrimoCHR()
    End Sub

    Private Sub BT_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_OK.Click
        ' Strips the "COM" prefix (Mid is 1-based), so "COM12" is stored as "12".
        Seriale_COM = Mid(CMB_COM.Text, 4)
        Seriale_Velocità = CMB_Velocità.Text
        Seriale_Dati = CMB_Dati.Text
        Seriale_Stop = CMB_Stop.Text
        ' Mirror of the table in Aggiorna_Form. With no parity selected (-1), no case matches and
        ' the previous Seriale_Parità is written back unchanged.
        Select Case CMB_Parità.SelectedIndex
            Case 2
                Seriale_Parità = "N"
            Case 3
                Seriale_Parità = "M"
            Case 0
                Seriale_Parità = "E"
            Case 1
                Seriale_Parità = "O"
            Case 4
                Seriale_Parità = "S"
        End Select
        If CHK_AperturaCOM.Checked Then
            ' Stored as 1 or 0, while Aggiorna_Form reads it back by comparing with "1".
            Seriale_Avvio = 1
        Else
            Seriale_Avvio = 0
        End If
        FileINI.Ini.Write(PERCORSO_INI, "Seriale", "COM", Seriale_COM)
        FileINI.Ini.Write(PERCORSO_INI, "Seriale", "Velocità", Seriale_Velocità)
        FileINI.Ini.Write(PERCORSO_INI, "Seriale", "Dati", Seriale_Dati)
        FileINI.Ini.Write(PERCORSO_INI, "Seriale", "Stop", Seriale_Stop)
        FileINI.Ini.Write(PERCORSO_INI, "Seriale", "parità", Seriale_Parità)
        FileINI.Ini.Write(PERCORSO_INI, "Seriale", "avvio", Seriale_Avvio)
        Close()
    End Sub

    Private Sub BT_Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Aggiorna.Click
        Aggiorna_lista()
    End Sub
End Class
