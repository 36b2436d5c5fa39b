Imports System.Windows.Forms
Imports Xunit

' Job 1 (log in) and job 2 (access accounts).
Public Class Test_Accesso

    <Fact>
    Public Sub Ospite_Senza_Password_Apre_Il_Menu()
        Preparazione()
        Dim copione As New Copione
        ' OSPITE with an empty password is the guest login; the chain only queues the steps on
        ' copione and Esegui runs them, so ACCESSO can be checked only after Esegui returns.
        Accedi(copione, "OSPITE", "")
        copione.Esegui()
        Assert.Equal("OSPITE", CStr(ACCESSO))
    End Sub

    <Fact>
    Public Sub Account_Della_Tabella_Accessi_Entra_Col_Suo_Gruppo()
        Preparazione()
        ' The account is written into the accessi table before the login window is driven, so the
        ' login finds it with its group already stored.
        Aggiungi_Account("Mario", "segreto", "AMMINISTRATORE")
        Dim copione As New Copione
        ' The account menu item turning enabled is the sign that the menu opened with the
        ' administrator's rights, not just that the login ended.
        Accedi(copione, "Mario", "segreto") _
            .Aspetta("menu account attivo", Function() FrmMenu.Menu_Strumenti_Accesso.Enabled)
        copione.Esegui()
        Assert.Equal("AMMINISTRATORE", CStr(ACCESSO))
    End Sub

    <Fact>
    Public Sub Dati_Errati_Danno_Il_Messaggio_E_Nessun_Menu()
        Preparazione()
        Aggiungi_Account("Mario", "segreto", "AMMINISTRATORE")
        Dim copione As New Copione
        ' Two refusals are expected: a known user with a wrong password, and then OSPITE with a
        ' non-empty password. Each message is answered with OK so the login window is left for the
        ' next try.
        copione.Fai(Sub()
                        copione.Login.TXT_User.Text = "Mario"
                        copione.Login.TXT_Password.Text = "sbagliata"
                        copione.Login.BT_OK.PerformClick()
                    End Sub) _
            .Rispondi("I dati di accesso inseriti non sono validi", DialogResult.OK) _
            .Fai(Sub()
                     copione.Login.TXT_User.Text = "OSPITE"
                     copione.Login.TXT_Password.Text = "x"
                     copione.Login.BT_OK.PerformClick()
                 End Sub) _
            .Rispondi("I dati di accesso inseriti non sono validi", DialogResult.OK)
        copione.Esegui()
        ' No menu form is ever created, and ACCESSO keeps the failure value left by the last try.
        Assert.Null(FrmMenu)
        Assert.Equal("ERRORE", CStr(ACCESSO))
    End Sub

    ' Opens Strumenti > User/Passwrd Accesso as an administrator and runs the steps given.
    Private Shared Function Account(ByVal passi As Action(Of Copione, Func(Of Frm_Accesso_SET))) As Copione
        Preparazione()
        Aggiungi_Account("Mario", "segreto", "AMMINISTRATORE")
        Dim copione As New Copione
        Accedi(copione, "Mario", "segreto") _
            .Fai(Sub() FrmMenu.Menu_Strumenti_Accesso.PerformClick()) _
            .Aspetta("Frm_Accesso_SET", Function() copione.Finestra(Of Frm_Accesso_SET)() IsNot Nothing)
        ' passi gets a function, not the form, because Frm_Accesso_SET exists only once the queued
        ' steps are running; each call looks the window up again.
        passi(copione, Function() copione.Finestra(Of Frm_Accesso_SET)())
        ' Esegui runs the whole chain here, so callers can check the database as soon as Account
        ' returns.
        copione.Esegui()
        Return copione
    End Function

    <Fact>
    Public Sub Aggiunta_Di_Un_Account_Con_Controlli()
        Account(Sub(copione, finestra)
                    ' A 3-letter username with the 4-letter password "abcd" is refused for length.
                    ' The same password is accepted later with a 5-letter username, so here the
                    ' check trips on the username.
                    copione.Fai(Sub()
                                    finestra().TXT_User.Text = "Ugo"
                                    finestra().TXT_Password.Text = "abcd"
                                    finestra().BT_Salva.PerformClick()
                                End Sub) _
                        .Rispondi("La lunghezza minima di username e password", DialogResult.OK) _
                        .Fai(Sub()
                                 ' Only the username changes; the password stays from the step
                                 ' before. A lowercase copy of the existing administrator is
                                 ' refused as a duplicate, so that check ignores case.
                                 finestra().TXT_User.Text = "mario"
                                 finestra().BT_Salva.PerformClick()
                             End Sub) _
                        .Rispondi("L'USERNAME scelta è già attiva", DialogResult.OK) _
                        .Fai(Sub()
                                 finestra().TXT_User.Text = "Luigi"
                                 ' Index 1 of CMB_User saves the group OSPITE, as the first
                                 ' assertion below shows.
                                 finestra().CMB_User.SelectedIndex = 1
                                 finestra().BT_Salva.PerformClick()
                             End Sub) _
                        .Aspetta("Luigi in lista", Function() finestra().List_Accesso.Items.Count = 2)
                End Sub)
        ' The password is stored as Codifica_Password("abcd"), not as typed.
        Assert.Equal(1, Conta_Righe("SELECT * FROM accessi WHERE Username='Luigi' AND admin_guest='OSPITE' AND Psw='" & Codifica_Password("abcd") & "'"))
        ' Two rows means the refused tries left nothing behind: only the administrator and the one
        ' new account.
        Assert.Equal(2, Conta_Righe("SELECT * FROM accessi"))
    End Sub

    <Fact>
    Public Sub Eliminazione_Tiene_L_Ultimo_Amministratore()
        Account(Sub(copione, finestra)
                    copione.Fai(Sub()
                                    ' The second account goes straight into the table, so
                                    ' BT_Aggiorna must reload the list before it can be selected.
                                    Aggiungi_Account("Luigi", "abcd", "OSPITE")
                                    finestra().BT_Aggiorna.PerformClick()
                                    Seleziona(finestra().List_Accesso, "Mario")
                                    ' Even after the deletion is confirmed, the only
                                    ' AMMINISTRATORE is kept; only the OSPITE account can then be
                                    ' removed.
                                    finestra().Elimina.PerformClick()
                                End Sub) _
                        .Rispondi("Procedere all'eliminazione dell'utente selezionato?", DialogResult.Yes) _
                        .Rispondi("Impossibile eliminare l'unico utente AMMINISTRATORE", DialogResult.OK) _
                        .Fai(Sub()
                                 Seleziona(finestra().List_Accesso, "Luigi")
                                 finestra().Elimina.PerformClick()
                             End Sub) _
                        .Rispondi("Procedere all'eliminazione dell'utente selezionato?", DialogResult.Yes) _
                        .Aspetta("Luigi tolto", Function() finestra().List_Accesso.Items.Count = 1)
                End Sub)
        Assert.Equal(0, Conta_Righe("SELECT * FROM accessi WHERE Username='Luigi'"))
        Assert.Equal(1, Conta_Righe("SELECT * FROM accessi WHERE Username='Mario'"))
    End Sub

End Class
