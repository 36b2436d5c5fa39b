Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Job 20 (import settings), job 21 (exports) and job 24 (format examples).
Public Class Test_File

    <Fact>
    Public Sub Importa_Impostazioni_Valide_E_Rifiuta_Quelle_Senza_IMEI()
        Preparazione()
        ' Both files are deleted first, so Scrivi_INI builds them fresh and no key from an earlier
        ' run is left in them.
        Dim valido As String = File_Programma("Importa_Test.ini"), senza_imei As String = File_Programma("Senza_IMEI.ini")
        File.Delete(valido)
        File.Delete(senza_imei)
        For Each voce As String() In {({"Localizzatore_IMEI", "356938035643809"}), ({"Localizzatore_Nome", "Furgone"}), ({"Versione_Firmware", "006"}),
                                      ({"GPRS_APN", "IBOX.TIM.IT"}), ({"Numero1", "+39111"}), ({"URL", "www.example.com>8080"}),
                                      ({"Autoreport_Continuo_ORE", "014"}), ({"Autoreport_Continuo_MIN", "016"}), ({"LOG_Mov_MIN", "005"}), ({"Numeri_SMS", "005"})}
            Scrivi_INI(valido, "IMPOSTAZIONI", voce(0), voce(1))
        Next
        ' This file has only a name and no Localizzatore_IMEI key.
        Scrivi_INI(senza_imei, "IMPOSTAZIONI", "Localizzatore_Nome", "Altro")
        Dim copione As New Copione
        Accedi(copione, "OSPITE", "") _
            .Fai(Sub() Premi(FrmMenu.Tool_Importa_InfoLOC)) _
            .Aspetta("apri .ini", Function() Aperto(FrmMenu.OpenFile)) _
            .Fai(Sub() Scegli(FrmMenu.OpenFile, senza_imei)) _
            .Rispondi("Il file scelto non è un file di configurazione valido!", DialogResult.OK) _
            .Fai(Sub() FrmMenu.Menu_PercorsoIMP_Impostazioni.PerformClick()) _
            .Aspetta("apri .ini", Function() Aperto(FrmMenu.OpenFile)) _
            .Fai(Sub() Scegli(FrmMenu.OpenFile, valido)) _
            .Aspetta("schede riempite", Function() FrmMenu.TXT_INFO_IMEI.Text = "356938035643809")
        copione.Esegui()
        ' Traces of the import: firmware "006" shows as "Fw: 6", the APN is lowercased and selects
        ' provider index 0, and the URL is split at ">" into host and TCP port. "005" for movement
        ' logging becomes "05", and Numeri_SMS "005" ticks recipients 1 and 3 but not 2.
        Assert.Equal("Furgone", FrmMenu.TXT_INFO_Nome.Text)
        Assert.Equal("Fw: 6", FrmMenu.StatusBar_Versione.Text)
        Assert.Equal("ibox.tim.it", FrmMenu.TXT_GPRSAPN.Text)
        Assert.Equal(0, FrmMenu.CMB_GPRSGestore.SelectedIndex)
        Assert.Equal("+39111", FrmMenu.TXT_Numeri_Numero1.Text)
        Assert.Equal("www.example.com", FrmMenu.TXT_URL.Text)
        Assert.Equal("8080", FrmMenu.TXT_URLTCP.Text)
        Assert.Equal({"01", "00", "00"}, {FrmMenu.TXT_AutoreportContinuo_MIN.Text, FrmMenu.TXT_AutoreportContinuo_SEC.Text, FrmMenu.TXT_AutoreportContinuo_DEC.Text})
        Assert.Equal("05", FrmMenu.TXT_LogMOV_MIN.Text)
        Assert.True(FrmMenu.CHK_DestinatariSMS1.Checked AndAlso Not FrmMenu.CHK_DestinatariSMS2.Checked AndAlso FrmMenu.CHK_DestinatariSMS3.Checked)
        ' The imported file is kept as Localizzatore.ini with the same text.
        Assert.Equal(File.ReadAllText(valido), File.ReadAllText(File_Programma("Localizzatore.ini")))
    End Sub

    <Fact>
    Public Sub Esportazioni_E_Messaggi_Senza_Download()
        Preparazione()
        ' The three targets are deleted so that each File.Exists wait can only be met by a new
        ' export.
        Dim esportati As String() = {File_Programma("Esporta_Test.nme"), File_Programma("Esporta_Test.ini"), File_Programma("Esporta_Test.svm")}
        For Each nome As String In esportati
            File.Delete(nome)
        Next
        Dim copione As New Copione
        Accedi(copione, "OSPITE", "") _
            .Fai(Sub() FrmMenu.Menu_PercorsoEXP_Impostazioni.PerformClick()) _
            .Rispondi("Nessun file impostazioni disponibile.", DialogResult.OK) _
            .Fai(Sub() FrmMenu.Menu_PercorsoEXP_GPRMC.PerformClick()) _
            .Aspetta("salva .nme", Function() Aperto(FrmMenu.SaveFile)) _
            .Fai(Sub() Scegli(FrmMenu.SaveFile, esportati(0))) _
            .Rispondi("Attualmente non è stato scaricato alcun percorso dal localizzatore.", DialogResult.OK) _
            .Fai(Sub()
                     ' One GPRMC sentence stands for the downloaded track, and an IMEI in
                     ' Localizzatore.ini gives the settings export a file to copy.
                     File.WriteAllText(File_Programma("GPRMC.nme"), "$GPRMC,163358.000,A,4527.8520,N,00911.4060,E,0.00,0,270609,,,A*40" & vbCrLf)
                     Scrivi_INI(File_Programma("Localizzatore.ini"), "IMPOSTAZIONI", "Localizzatore_IMEI", "356938035643809")
                     FrmMenu.Menu_PercorsoEXP_GPRMC.PerformClick()
                 End Sub) _
            .Aspetta("salva .nme", Function() Aperto(FrmMenu.SaveFile)) _
            .Fai(Sub() Scegli(FrmMenu.SaveFile, esportati(0))) _
            .Aspetta("nme esportato", Function() File.Exists(esportati(0))) _
            .Fai(Sub() FrmMenu.Menu_PercorsoEXP_Impostazioni.PerformClick()) _
            .Aspetta("salva .ini", Function() Aperto(FrmMenu.SaveFile)) _
            .Fai(Sub() Scegli(FrmMenu.SaveFile, esportati(1))) _
            .Aspetta("ini esportato", Function() File.Exists(esportati(1))) _
            .Fai(Sub() FrmMenu.Menu_PercorsoEXP_SVM.PerformClick()) _
            .Aspetta("salva .svm", Function() Aperto(FrmMenu.SaveFile)) _
            .Fai(Sub() Scegli(FrmMenu.SaveFile, esportati(2))) _
            .Aspetta("svm esportato", Function() File.Exists(esportati(2)))
        copione.Esegui()
        ' Each export matches its source: GPRMC.nme, Localizzatore.ini, and Polyline.txt for the
        ' .svm.
        Assert.Equal(File.ReadAllText(File_Programma("GPRMC.nme")), File.ReadAllText(esportati(0)))
        Assert.Equal(File.ReadAllText(File_Programma("Localizzatore.ini")), File.ReadAllText(esportati(1)))
        Assert.Equal(File.ReadAllText(File_Programma("Polyline.txt")), File.ReadAllText(esportati(2)))
    End Sub

    <Fact>
    Public Sub Esempi_Dei_Formati_O_File_Mancante()
        Preparazione()
        Dim esempi As String = File_Programma("FormatoCoordinata.txt"), aperto As String = File_Programma("Aperto_Test.txt")
        ' xdg-open, with no desktop application registered, hands the file to $BROWSER: here a
        ' script that notes it.
        Dim apri As String = File_Programma("Apri_Test.sh")
        ' The script writes the path it receives into aperto, so the wait can compare that path
        ' with the examples file.
        File.WriteAllText(apri, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & aperto & """" & vbLf)
        ' chmod makes the script runnable through BROWSER.
        Diagnostics.Process.Start("chmod", "+x " & apri).WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", apri)
        For Each variabile As String In {"XDG_DATA_HOME", "XDG_DATA_DIRS", "XDG_CONFIG_HOME", "XDG_CONFIG_DIRS"}
            Environment.SetEnvironmentVariable(variabile, Cartella)
        Next
        File.Delete(aperto)
        Dim copione As New Copione
        ' Evento raises OnLinkClicked for the first link; the same action is reused for the second
        ' click.
        Dim clic As Action = Sub() Evento(FrmMenu.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(FrmMenu.LinkLabel1.Links(0)))
        Accedi(copione, "OSPITE", "") _
            .Fai(clic) _
            .Aspetta("file aperto", Function() File.Exists(aperto) AndAlso File.ReadAllText(aperto).Trim() = esempi) _
            .Fai(Sub()
                     ' The first click must not have shown any message box.
                     Assert.Null(Copione.Messaggio_Aperto())
                     ' With the examples file moved away, the second click must answer with the
                     ' missing-file message.
                     File.Move(esempi, esempi & ".tolto")
                     clic()
                 End Sub) _
            .Rispondi("Il file contenente le indicazione sui vari formati è stato cancellato.", DialogResult.OK)
        ' Finally puts the examples file back even when Esegui fails, so later runs find it; the
        ' last assertion checks that its text was restored.
        Try
            copione.Esegui()
        Finally
            If File.Exists(esempi & ".tolto") Then File.Move(esempi & ".tolto", esempi)
        End Try
        Assert.Contains("7 - ", File.ReadAllText(esempi))
    End Sub

End Class
