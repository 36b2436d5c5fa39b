''' <summary>
''' Manages the user accounts kept in the ACCESSI table: it lists them, adds new ones with an
''' encoded password and removes selected ones. Every database step uses the same order of calls:
''' Conn_CreaApri on PERCORSO_MDB, RS_Crea and RS_Apri on the shared RS and CONN, then
''' Conn_ChiudiDistruggi. After each insert or delete, Aggiorna_lista reloads the list view, so the
''' list always reflects the table. Deletion counts the AMMINISTRATORE rows so that the last
''' remaining one cannot be removed.
''' </summary>
Public Class Frm_Accesso_SET
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#End Region

    Private Sub Frm_Accesso_SET_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo box must hold at least one entry, or setting index 0 throws.
        CMB_User.SelectedIndex = 0
        Aggiorna_lista()
    End Sub

    Private Sub Aggiorna_lista()
        List_Accesso.Items.Clear()
        Conn_CreaApri(PERCORSO_MDB)
        RS_Crea(RS)
        Dim VISUALIZZA As ListViewItem
        Dim sQl As String
        sQl = ("SELECT * FROM ACCESSI")
        RS_Apri(RS, CONN, sQl)
        If RS_FineSN(RS) = False Then
            RS_Inizio(RS)
            Do Until RS_FineSN(RS)
                ' Column 0 holds admin_guest and column 1 holds Username. Elimina_Click reads both
                ' of them by these positions.
                VISUALIZZA = List_Accesso.Items.Add(RS.Fields("admin_guest").Value)
                VISUALIZZA.SubItems.Add(RS.Fields("Username").Value)
                RS_Next(RS)
            Loop
        End If
        RS_Chiudi(RS)
        Conn_ChiudiDistruggi()
    End Sub

    Private Sub BT_Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Salva.Click
        ' Both lengths are checked. For example, the user "abc" has 3 characters and is rejected
        ' even when the password is long enough.
        If TXT_Password.Text.Length < 4 Or TXT_User.Text.Length < 4 Then
            MsgBox("La lunghezza minima di username e password deve essere di 4 caratteri, pertanto provvedere ad inserire un dato valido.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Errore")
            Exit Sub
        End If
        ' This check is a separate query that runs before the insert, using its own open and close
        ' sequence.
        If Not (User_Esistente(Me.TXT_User.Text)) Then 'se non esiste procredere 
            Dim PAss_codificata As String
            PAss_codificata = Codifica_Password(Me.TXT_Password.Text)
            Dim sQl As String
            ' Every quote is doubled in the user name and in the encoded password. The role is
            ' upper-cased so it matches the literal "AMMINISTRATORE" that the delete check and
            ' Numero_Amministratori compare against.
            sQl = "INSERT INTO Accessi (username,psw,admin_guest) VALUES (" & "'" & Replace(Me.TXT_User.Text, "'", "''") & "', '" & Replace(PAss_codificata, "'", "''") & "', '" & CMB_User.Text.ToUpper & "')"
            Conn_CreaApri(PERCORSO_MDB)
            RS_Crea(RS)
            RS_Apri(RS, CONN, sQl)
            Conn_ChiudiDistruggi()
            Aggiorna_lista()
        Else
            MsgBox("L'USERNAME scelta è già attiva, pertanto creare una nuova USERNAME.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Username esistente")
        End If

    End Sub

    Private Sub BT_Pulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Pulisci.Click
        Me.TXT_User.Text = ""
        Me.TXT_Password.Text = ""
        Me.CMB_User.SelectedIndex = 0
    End Sub

    Private Sub BT_Aggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Aggiorna.Click
        Aggiorna_lista()
    End Sub

    Private Sub BT_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Annulla.Click
        Me.Close()
    End Sub
    Private Sub Elimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Elimina.Click
        If Me.List_Accesso.SelectedItems.Count > 0 Then
            Dim messaggio As String
            messaggio = "Procedere all'eliminazione dell'utente selezionato?"
            If MsgBox(messaggio, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Lista") = MsgBoxResult.Yes Then
                Dim NUMERO_AMMINISTRATORI As Integer
                ' The admin count is queried only when the selected row is an administrator. Any
                ' other role gets the value 2, which always passes the check below.
                If Me.List_Accesso.SelectedItems.Item(0).Text = ("AMMINISTRATORE") Then
                    NUMERO_AMMINISTRATORI = Me.Numero_Amministratori()

                Else : NUMERO_AMMINISTRATORI = 2
                End If
                ' Only a count of exactly 1 blocks the delete. For example, with two
                ' administrators the count is 2, so the delete runs and one administrator is left.
                If NUMERO_AMMINISTRATORI = 1 Then
                    MsgBox("Impossibile eliminare l'unico utente AMMINISTRATORE poichè questo impedirebbe di modificare e creare privilegi di accesso.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Eliminazione!")
                Else
                    Dim sQl As String
                    ' The username comes from the second column, so the row is found by Username
                    ' and not by role.
                    sQl = "DELETE * FROM Accessi WHERE Username=" & "'" & Replace(Me.List_Accesso.SelectedItems.Item(0).SubItems(1).Text, "'", "''") & "'"
                    Conn_CreaApri(PERCORSO_MDB)
                    RS_Crea(RS)
                    RS_Apri(RS, CONN, sQl)
                    Conn_ChiudiDistruggi()
                    Aggiorna_lista()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns True when the query returns any row at all, by counting rows until the end is
    ''' reached.
    ''' </summary>
    Private Function User_Esistente(ByVal user As String) As Boolean
        Dim COUNT As Integer
        Conn_CreaApri(PERCORSO_MDB)
        RS_Crea(RS)
        Dim sQl As String
        sQl = ("SELECT * FROM ACCESSI WHERE username=" & "'" & Replace(user, "'", "''") & "'")
        RS_Apri(RS, CONN, sQl)
        If RS_FineSN(RS) = False Then
            RS_Inizio(RS)
            Do Until RS_FineSN(RS) = True
                COUNT += 1
                RS_Next(RS)
            Loop
        End If
        RS_Chiudi(RS)
        Conn_ChiudiDistruggi()
        If COUNT >= 1 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' No return type is declared, so the Integer count is returned as Object and converted when it
    ''' is assigned to NUMERO_AMMINISTRATORI.
    ''' </summary>
    Private Function Numero_Amministratori()
        Dim COUNT As Integer
        Conn_CreaApri(PERCORSO_MDB)
        RS_Crea(RS)
        Dim sQl As String
        sQl = ("SELECT * FROM ACCESSI WHERE admin_guest='AMMINISTRATORE'")
        RS_Apri(RS, CONN, sQl)
        If RS_FineSN(RS) = False Then
            RS_Inizio(RS)
            Do Until RS_FineSN(RS) = True
                COUNT += 1
                RS_Next(RS)
            Loop
        End If
        RS_Chiudi(RS)
        Conn_ChiudiDistruggi()
        Return COUNT

    End Function

    Private Sub List_Accesso_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List_Accesso.MouseMove
        ' The context menu opens at the cursor when the right button is held and a row is
        ' selected.
        If e.Button = MouseButtons.Right And Me.List_Accesso.SelectedItems.Count > 0 Then
            MenuMouse.Show(List_Accesso, New System.Drawing.Point(e.X, e.Y))
        End If
    End Sub

    Private Sub List_Accesso_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List_Accesso.MouseUp
        If Me.List_Accesso.SelectedItems.Count > 0 Then
            ' Reuses the MouseMove handler, so releasing the right button over a selected row also
            ' shows the menu.
            List_Accesso_MouseMove(sender, e)
        End If
    End Sub
End Class
