Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The folder beside the program (Application.StartupPath: the runner is copied there) and a
''' clean start for each test: no settings files, an empty Utenti.mdb, the module variables as
''' the program starts them.
''' </summary>
Public Module Ambiente

    Public ReadOnly Property Cartella As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Function File_Programma(ByVal nome As String) As String
        Return Path.Combine(Cartella, nome)
    End Function

    Public Sub Preparazione()
        For Each nome As String In {"Impostazioni.ini", "Localizzatore.ini", "Coordinata.txt", "Download.txt", "GPRMC.nme", "Polyline.txt", "Utente.txt"}
            File.Delete(File_Programma(nome))
        Next
        File.Copy(File_Programma("Utenti.vuoto"), File_Programma("Utenti.mdb"), True)
        ACCESSO = ""
        FUNZIONE = ""
        FUNZIONE_TMP = ""
        FUNZIONE_OK = False
        FUNZIONE_STR = ""
        FUNZIONE_TENTATIVI = 0
        TIMEOUT_FUNZIONE_ON = TIMOUT
        DATA_ORA_NOW_TIMEOUT = False
        CONCATENA_IMPOSTAZIONI = False
        CHIEDI_VERSIONE = False
        INVIO_NUMCHR = 1
        letto_concatena = ""
        FIRMWARE_VERSIONE = "0"
        PULSANTE = ""
        PERCORSO_FILE_PLAYER = ""
        FILE_APERTO = False
        COORDINATE_QUANTI = 0
        FrmMenu = Nothing
        Environment.CurrentDirectory = Cartella
    End Sub

    ''' <summary>Runs SQL on Utenti.mdb through the program's own ADO stand-in.</summary>
    Public Sub Esegui_SQL(ByVal sql As String)
        Conn_CreaApri(File_Programma("Utenti.mdb"))
        RS_Crea(RS)
        RS_Apri(RS, CONN, sql)
        Conn_ChiudiDistruggi()
    End Sub

    Public Function Conta_Righe(ByVal sql As String) As Integer
        Conn_CreaApri(File_Programma("Utenti.mdb"))
        RS_Crea(RS)
        RS_Apri(RS, CONN, sql)
        Do Until RS_FineSN(RS)
            Conta_Righe += 1
            RS_Next(RS)
        Loop
        RS_Chiudi(RS)
        Conn_ChiudiDistruggi()
    End Function

    ''' <summary>Steps that type the user and password on Frm_Accesso, log in and wait for Frm_Menu.</summary>
    Public Function Accedi(ByVal copione As Copione, ByVal utente As String, ByVal password As String) As Copione
        Return copione.Fai(Sub()
                               Digita(copione.Login.TXT_User, utente)
                               Digita(copione.Login.TXT_Password, password)
                               copione.Login.BT_OK.PerformClick()
                           End Sub) _
            .Aspetta("Frm_Menu aperto", Function() FrmMenu IsNot Nothing AndAlso FrmMenu.Visible)
    End Function

End Module

Public Module Azioni

    ''' <summary>Clicks a toolbar button of Frm_Menu as the mouse does: a toggle flips first.</summary>
    Public Sub Premi(ByVal pulsante As ToolBarButton)
        If Not pulsante.Enabled Then Throw New InvalidOperationException("Pulsante disattivato: " & pulsante.ToolTipText)
        If pulsante.Style = ToolBarButtonStyle.ToggleButton Then pulsante.Pushed = Not pulsante.Pushed
        Dim evento As New ToolBarButtonClickEventArgs(pulsante)
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pulsante.Parent, {evento})
    End Sub

    ''' <summary>Raises a protected On... method of a control, as the mouse or the user would.</summary>
    Public Sub Evento(ByVal controllo As Object, ByVal metodo As String, ByVal argomento As EventArgs)
        controllo.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {argomento.GetType()}, Nothing).Invoke(controllo, {argomento})
    End Sub

    ''' <summary>Types the text into the box a key at a time (WM_CHAR), so that its MaxLength applies.</summary>
    Public Sub Digita(ByVal casella As TextBox, ByVal testo As String)
        Dim procedura As Reflection.MethodInfo = GetType(TextBox).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each carattere As Char In testo
            procedura.Invoke(casella, {Message.Create(casella.Handle, &H102, New IntPtr(AscW(carattere)), IntPtr.Zero)})
        Next
    End Sub

    ''' <summary>Shows the tab that holds the button, as the user would, and clicks it.</summary>
    Public Sub Clic(ByVal bottone As Button)
        Dim contenitore As Control = bottone.Parent
        While contenitore IsNot Nothing AndAlso Not TypeOf contenitore Is TabPage
            contenitore = contenitore.Parent
        End While
        If contenitore IsNot Nothing Then CType(contenitore.Parent, TabControl).SelectedTab = CType(contenitore, TabPage)
        Assert_Attivo(bottone)
        bottone.PerformClick()
    End Sub

    Private Sub Assert_Attivo(ByVal bottone As Button)
        If Not bottone.Enabled OrElse Not bottone.Visible Then Throw New InvalidOperationException("Pulsante non disponibile: " & bottone.Name)
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as the player's picture buttons.</summary>
    Public Sub Clicca(ByVal controllo As Control)
        Evento(controllo, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Selects the rows of a list whose second column holds the text given.</summary>
    Public Sub Seleziona(ByVal lista As ListView, ByVal testo As String)
        For Each riga As ListViewItem In lista.Items
            riga.Selected = (riga.SubItems(1).Text = testo)
        Next
    End Sub

    Public Function Aggiungi_Account(ByVal utente As String, ByVal password As String, ByVal gruppo As String) As String
        Esegui_SQL("INSERT INTO accessi (Username, Psw, admin_guest) VALUES ('" & utente & "', '" & Codifica_Password(password) & "', '" & gruppo & "')")
        Return utente
    End Function

    Public Sub Aggiungi_Numero(ByVal nome As String, ByVal numero As String)
        Esegui_SQL("INSERT INTO Utente (Nominativo, Numero) VALUES ('" & nome & "', '" & numero & "')")
    End Sub

End Module

Public Module Dialoghi_File

    Private Function Campo(Of T)(ByVal dialogo As FileDialog, ByVal nome As String) As T
        Return CType(GetType(FileDialog).GetField(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialogo), T)
    End Function

    ''' <summary>True while Mono's window of the file dialog is shown.</summary>
    Public Function Aperto(ByVal dialogo As FileDialog) As Boolean
        Dim finestra As Form = Campo(Of Form)(dialogo, "form")
        Return finestra IsNot Nothing AndAlso finestra.Visible
    End Function

    ''' <summary>Types the file name into the dialog and presses its Open/Save button.</summary>
    Public Sub Scegli(ByVal dialogo As FileDialog, ByVal percorso As String)
        Campo(Of ComboBox)(dialogo, "fileNameComboBox").Text = percorso
        Campo(Of Button)(dialogo, "openSaveButton").PerformClick()
    End Sub

End Module
