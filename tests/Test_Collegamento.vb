Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Jobs 9-13 and 15-17: the link to the tracker stand-in on COM1.
Public Class Test_Collegamento

    ' Logs in, opens COM1 and links the PC over USB (the settings read follows for an administrator).
    Public Shared Function Collega(ByVal copione As Copione, ByVal utente As String, ByVal password As String) As Copione
        ' Tool_COM opens the port, and the PC link can start only after that. The link counts as
        ' done when the status bar reads Attiva/USB, FUNZIONE_OK is set and StatusBar_Info is
        ' empty again.
        Return Accedi(copione, utente, password) _
            .Fai(Sub() Premi(FrmMenu.Tool_COM)) _
            .Aspetta("porta aperta", Function() FrmMenu.MSComm1.PortOpen) _
            .Fai(Sub() Premi(FrmMenu.Tool_COM_PC)) _
            .Aspetta("collegamento USB", Function() FrmMenu.StatusBar_PC.Text = "Connessione PC: Attiva/USB" AndAlso FUNZIONE_OK AndAlso FrmMenu.StatusBar_Info.Text = "")
    End Function

    ' Links as an administrator: the settings read follows the link.
    Public Shared Function Collega_Amministratore(ByVal copione As Copione) As Copione
        ' The administrator account must exist before the login step runs.
        Aggiungi_Account("Mario", "segreto", "AMMINISTRATORE")
        ' For an administrator, CHIEDI_VERSIONE and FUNZIONE_OK both being set marks the end of
        ' the settings read that follows the link.
        Return Collega(copione, "Mario", "segreto") _
            .Aspetta("impostazioni lette", Function() CHIEDI_VERSIONE AndAlso FUNZIONE_OK)
    End Function

    <Fact>
    Public Sub Apertura_E_Chiusura_Della_COM()
        Preparazione()
        ' The Using block stops socat and removes the COM1 link even when Esegui throws.
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            Accedi(copione, "OSPITE", "") _
                .Aspetta("porta chiusa all'avvio", Function() FrmMenu.StatusBar_COM.Text = "COM1 chiusa (38400,8,N,1)") _
                .Fai(Sub() Premi(FrmMenu.Tool_COM)) _
                .Aspetta("porta aperta", Function() FrmMenu.StatusBar_COM.Text = "COM1 aperta (38400,8,N,1)" AndAlso FrmMenu.Tool_COM_PC.Enabled) _
                .Aspetta("richiesta del localizzatore", Function() FrmMenu.TXT_LOG.Text.Contains("F?")) _
                .Fai(Sub() Premi(FrmMenu.Tool_COM)) _
                .Aspetta("porta chiusa", Function() FrmMenu.StatusBar_COM.Text = "COM1 chiusa (38400,8,N,1)" AndAlso Not FrmMenu.MSComm1.PortOpen AndAlso Not FrmMenu.Tool_COM_PC.Enabled)
            copione.Esegui()
        End Using
    End Sub

    <Fact>
    Public Sub Porta_Che_Non_Si_Apre_Da_Errore_COM()
        Preparazione()
        ' Nothing is linked as COM9, and the port is set to open at start, so the error comes
        ' during the login itself. That is why the wait also checks that FrmMenu exists.
        Leggi_Config_Di_Prova("9", "1")
        Dim copione As New Copione
        copione.Fai(Sub()
                        copione.Login.TXT_User.Text = "OSPITE"
                        copione.Login.BT_OK.PerformClick()
                    End Sub) _
            .Rispondi("Verificare che la porta COM scelta non sia già in uso o che sia valida.", DialogResult.OK) _
            .Aspetta("porta chiusa", Function() FrmMenu IsNot Nothing AndAlso FrmMenu.StatusBar_COM.Text.StartsWith("COM9 chiusa"))
        copione.Esegui()
    End Sub

    ' Writes Impostazioni.ini as Leggi_Config does on a first start, with the port and "apri all'avvio" given.
    Public Shared Sub Leggi_Config_Di_Prova(ByVal porta As String, ByVal avvio As String)
        ' PERCORSO_INI is set first because Leggi_Config and both writes use it. Leggi_Config runs
        ' before the writes, so the two keys overwrite what it stores.
        PERCORSO_INI = File_Programma("Impostazioni.ini")
        Leggi_Config()
        Scrivi_INI(PERCORSO_INI, "Seriale", "COM", porta)
        Scrivi_INI(PERCORSO_INI, "Seriale", "Avvio", avvio)
    End Sub

    <Fact>
    Public Sub Apri_All_Avvio_E_Collegamento_PC_Da_Ospite()
        Preparazione()
        ' With "apri all'avvio" set to 1, COM1 is already open after login, so no Tool_COM press
        ' is needed.
        Leggi_Config_Di_Prova("1", "1")
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            Accedi(copione, "OSPITE", "") _
                .Aspetta("porta aperta all'avvio", Function() FrmMenu.StatusBar_COM.Text = "COM1 aperta (38400,8,N,1)") _
                .Fai(Sub() Premi(FrmMenu.Tool_COM_PC)) _
                .Aspetta("collegamento USB", Function() FrmMenu.StatusBar_PC.Text = "Connessione PC: Attiva/USB" AndAlso FUNZIONE_OK) _
                .Fai(Sub() Premi(FrmMenu.Tool_COM_PC)) _
                .Aspetta("riaggancio", Function() FrmMenu.TXT_LOG.Text.Contains("RIAGGANCIO") AndAlso FrmMenu.StatusBar_PC.Text = "Connessione PC: Disattiva")
            copione.Esegui()
            ' A guest link reads no settings, so no Localizzatore.ini is written.
            Assert.False(File.Exists(File_Programma("Localizzatore.ini")))
        End Using
    End Sub

    <Fact>
    Public Sub Chiamata_Dati_Al_Numero_Scelto_E_Riaggancio()
        Preparazione()
        ' The phone book entry becomes the first and only item of Frm_Chiamata's list.
        Aggiungi_Numero("Auto", "+39333")
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            Accedi(copione, "OSPITE", "") _
                .Fai(Sub() Premi(FrmMenu.Tool_RubricaChiamare)) _
                .Aspetta("Frm_Chiamata", Function() copione.Finestra(Of Frm_Chiamata)() IsNot Nothing) _
                .Fai(Sub()
                         ' Choosing the number in Frm_Chiamata is not enough: Tool_Chiama turns
                         ' enabled only once the port is opened as well.
                         copione.Finestra(Of Frm_Chiamata)().List_Numeri.Items(0).Selected = True
                         copione.Finestra(Of Frm_Chiamata)().BT_OK.PerformClick()
                     End Sub) _
                .Fai(Sub() Premi(FrmMenu.Tool_COM)) _
                .Aspetta("chiamata possibile", Function() FrmMenu.Tool_Chiama.Enabled) _
                .Fai(Sub() Premi(FrmMenu.Tool_Chiama)) _
                .Aspetta("connesso", Function() FrmMenu.StatusBar_PC.Text = "Connessione PC: Attiva/Remoto" AndAlso FrmMenu.TXT_LOG.Text.Contains("CONNECT 9600")) _
                .Fai(Sub() Premi(FrmMenu.Tool_Chiama)) _
                .Rispondi("Si desidera interrompere la connessione dati con il localizzatore?", DialogResult.Yes) _
                .Aspetta("riagganciato", Function() FrmMenu.TXT_LOG.Text.Contains("NO CARRIER") AndAlso FrmMenu.StatusBar_PC.Text = "Connessione PC: Disattiva")
            copione.Esegui()
        End Using
    End Sub

    <Fact>
    Public Sub Chiamata_A_Numero_Occupato()
        Preparazione()
        ' The port is not opened at start here. The number is stored as the default in the
        ' settings, so Tool_Chiama dials it without a number window.
        Leggi_Config_Di_Prova("1", "0")
        Aggiungi_Numero("Auto", "+39333")
        Scrivi_INI(PERCORSO_INI, "Numero", "Numero", "+39333")
        Scrivi_INI(PERCORSO_INI, "Numero", "Predefinito", "1")
        ' A modem whose called number is busy.
        Dim modem As String = File_Programma("Modem_Occupato.sh")
        ' tr turns the modem's carriage-return line ends into newlines so that read gets one
        ' command per line. stdbuf -oL makes tr pass each line on at once. Every line that
        ' contains ATD is answered with BUSY.
        File.WriteAllText(modem, "stdbuf -oL tr '\r' '\n' | while read -r riga; do case ""$riga"" in *ATD*) printf 'BUSY\r\n' ;; esac; done" & vbLf)
        Using New Localizzatore_Su_COM1(comando:="sh " & modem)
            Dim copione As New Copione
            Accedi(copione, "OSPITE", "") _
                .Fai(Sub() Premi(FrmMenu.Tool_COM)) _
                .Aspetta("chiamata possibile", Function() FrmMenu.Tool_Chiama.Enabled) _
                .Fai(Sub() Premi(FrmMenu.Tool_Chiama)) _
                .Rispondi("Il numero chiamato è attualmente occupato.", DialogResult.OK) _
                .Aspetta("nessuna connessione", Function() Not FrmMenu.Tool_Chiama.Pushed AndAlso FrmMenu.StatusBar_PC.Text = "Connessione PC: Disattiva" AndAlso FUNZIONE_OK)
            copione.Esegui()
        End Using
    End Sub

    <Fact>
    Public Sub Prove_Di_Invio_SMS_EMail_URL()
        Preparazione()
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            ' Guest link, so no settings read follows.
            Collega(copione, "OSPITE", "")
            ' The buttons are given as functions because FrmMenu does not exist yet when this list
            ' is built. Each key is both the log text that marks the end of that send and the
            ' wait's label.
            For Each prova As KeyValuePair(Of String, Func(Of ToolBarButton)) In {
                    New KeyValuePair(Of String, Func(Of ToolBarButton))("FINE SMS", Function() FrmMenu.Tool_SMS),
                    New KeyValuePair(Of String, Func(Of ToolBarButton))("FINE EMAIL", Function() FrmMenu.Tool_MAIL),
                    New KeyValuePair(Of String, Func(Of ToolBarButton))("FINE URL", Function() FrmMenu.Tool_URL)}
                ' Value() reads the pair's function and the second () calls it, so each button is
                ' looked up only when its step runs.
                copione.Fai(Sub() Premi(prova.Value()())) _
                    .Aspetta(prova.Key, Function() FrmMenu.TXT_LOG.Text.Contains(prova.Key) AndAlso FUNZIONE_OK AndAlso FrmMenu.StatusBar_Info.Text = "")
            Next
            copione.Esegui()
            ' The coordinate line must have been logged during one of the three sends.
            Assert.Contains("COORD 4527.8520 00911.4060", FrmMenu.TXT_LOG.Text)
        End Using
    End Sub

End Class
