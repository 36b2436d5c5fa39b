Option Strict Off
Option Explicit On

Partial Public Class Frm_Accesso

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    Private Sub Frm_Accesso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gli orari sono scritti e convertiti con CDate come hh.mm.ss (Calcolo_Fuso): separatore
        ' delle ore "." come nel formato italiano di Windows, che la cultura it-IT di Mono non ha.
        Dim cultura As Globalization.CultureInfo = CType(Globalization.CultureInfo.CurrentCulture.Clone(), Globalization.CultureInfo)
        ' CurrentCulture may be read-only, so a cloned copy is changed and then assigned to the
        ' thread, letting later CDate calls parse hh.mm.ss times.
        cultura.DateTimeFormat.TimeSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture = cultura
        ' Ricerca_User_Accesso opens the database at PERCORSO_MDB, so the path must be set here
        ' before any login attempt.
        PERCORSO_MDB = Percorso_Database()
        LBL_Versione.Text = "Versione: " & SOFTWARE_VERSIONE
        LBL_Nome.Text = "ElreZo Map"
    End Sub

    ''' <summary>
    ''' End stops the whole process, so closing this form, including through BT_Esci, quits the
    ''' application.
    ''' </summary>
    Private Sub Frm_Accesso_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        End
    End Sub

    Private Sub BT_Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Esci.Click
        Me.Close()
    End Sub

    Private Sub BT_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_OK.Click
        ' ACCESSO holds the group of the matching account, or "ERRORE" when no row matched.
        ACCESSO = Ricerca_User_Accesso(TXT_User.Text, TXT_Password.Text)
        'Verifica per l'Accesso dell'Amministratore dell'Applicazione (utenza non visibile agli utenti)
        If ACCESSO = "ERRORE" Then
            ' These fixed checks run only after the database lookup returned "ERRORE", so a
            ' matching database row takes precedence.
            If TXT_User.Text = "ADMIN_USER_PLACEHOLDER" And TXT_Password.Text = "ADMIN_PASSWORD_PLACEHOLDER" Then ACCESSO = "FUTURA"
            If TXT_User.Text = "OSPITE" And TXT_Password.Text = "" Then ACCESSO = "OSPITE"
        End If
        If ACCESSO = "ERRORE" Then
            MsgBox("I dati di accesso inseriti non sono validi, pertanto verificare di averli inseriti correttamente." & vbCr & "Se il problema persiste contattare l'amministratore del software.", MsgBoxStyle.Critical, "Errore Accesso")
        Else
            ' The form is hidden rather than closed because closing it would end the program;
            ' ShowDialog blocks until the menu closes.
            Me.Visible = False
            FrmMenu = New Frm_Menu
            FrmMenu.ShowDialog()
        End If
    End Sub

    Private Function Ricerca_User_Accesso(ByVal user As String, ByVal psw As String) As String
        Dim gruppo As String
        ' Psw is compared against the encoded password, not the plain text.
        Dim psw_codificata As String = Codifica_Password(psw)
        Call Conn_CreaApri(PERCORSO_MDB)
        Call RS_Crea(RS)
        Dim strsql As String
        ' Doubling single quotes keeps a quote in either value from ending the SQL literal early.
        strsql = "SELECT * FROM accessi WHERE Username='" & Replace(user, "'", "''") & "' AND Psw='" & Replace(psw_codificata, "'", "''") & "'"
        Call RS_Apri(RS, CONN, strsql)
        If RS_FineSN(RS) = False Then
            Call RS_Inizio(RS)
            ' When several rows match, only the first row's admin_guest value is used.
            gruppo = RS.Fields("admin_guest").Value
        End If
        Call RS_Chiudi(RS)
        Call Conn_ChiudiDistruggi()
        ' With no match, gruppo is still Nothing; an empty admin_guest string also equals Nothing
        ' in this comparison, so it too gives "ERRORE".
        If gruppo = Nothing Then gruppo = "ERRORE"
        Return gruppo
    End Function

End Class
