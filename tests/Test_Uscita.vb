Imports System.Windows.Forms
Imports Xunit

' Job 8 (exit) and the Esci of job 1: the process ends, so they run in a child process.
Public Class Test_Uscita

    <Fact>
    Public Sub Esci_Dal_Menu_Chiede_Conferma_E_Chiude()
        Dim uscita As String = Nothing
        Assert.Equal(0, Esegui_Figlio("menu_esci", uscita))
        ' Split yields one more piece than there are matches, so length minus 1 counts the
        ' confirmation message, which must appear exactly twice.
        Assert.Equal(2, Split(uscita, "MESSAGGIO Uscita: Sicuro di volere chiudere il software?").Length - 1)
        Assert.DoesNotContain("ANCORA APERTO", uscita)
    End Sub

    <Fact>
    Public Sub Esci_Della_Barra_E_Del_Login_Chiudono()
        Dim uscita As String = Nothing
        Assert.Equal(0, Esegui_Figlio("barra_esci", uscita))
        Assert.DoesNotContain("ANCORA APERTO", uscita)
        ' uscita is reused, so this check sees only the login scenario's output.
        Assert.Equal(0, Esegui_Figlio("accesso_esci", uscita))
        Assert.DoesNotContain("ANCORA APERTO", uscita)
    End Sub

    <Fact>
    Public Sub Esci_Con_Collegamento_Attivo_Avvisa()
        Preparazione()
        ' The Using block keeps the simulated device in place for the whole scenario and disposes
        ' it afterwards.
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            Test_Collegamento.Collega(copione, "OSPITE", "") _
                .Fai(Sub() FrmMenu.Menu_File_Esci.PerformClick()) _
                .Rispondi("E' attualmente attiva una connessione tra Localizzatore e PC", DialogResult.No) _
                .Aspetta("ancora aperto", Function() FrmMenu.Visible)
            copione.Esegui()
        End Using
    End Sub

End Class
