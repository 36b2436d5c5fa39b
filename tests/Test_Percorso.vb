Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Jobs 12, 13, 15 and 16: stored points, download, erase and real time from the tracker stand-in.
Public Class Test_Percorso

    <Fact>
    Public Sub Conteggio_Download_E_Salvataggio_Svm()
        ' Each test starts from Preparazione and runs its script inside a Using block, so the
        ' tracker on COM1 is gone once the script ends.
        Preparazione()
        Dim svm As String = File_Programma("Percorso_Test.svm")
        ' The .svm is deleted first so the wait for its existence shows this download saved it.
        File.Delete(svm)
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            Test_Collegamento.Collega_Amministratore(copione) _
                .Fai(Sub() Premi(FrmMenu.Tool_DownloadQuanti)) _
                .Aspetta("punti contati", Function() FrmMenu.StatusBar_PuntiMemoria.Text = "Punti: 5" AndAlso FUNZIONE_OK) _
                .Fai(Sub()
                         FrmMenu.StatusBar_PuntiMemoria.Text = "Punti: nd"
                         Premi(FrmMenu.Tool_Download)
                     End Sub) _
                .Rispondi("Download completato", DialogResult.OK) _
                .Aspetta("salva .svm", Function() Aperto(FrmMenu.SaveFile)) _
                .Fai(Sub() Scegli(FrmMenu.SaveFile, svm)) _
                .Aspetta("salvato", Function() File.Exists(svm))
            copione.Esegui()
        End Using
        Dim scaricati As String() = File.ReadAllLines(File_Programma("Download.txt"))
        Assert.Equal(5, scaricati.Length)
        Assert.Equal("163428" & vbTab & "45279120" & vbTab & "N" & vbTab & "009115500" & vbTab & "E" & vbTab & "62" & vbTab & "090627" & vbTab & "1F" & vbTab & "36" & vbTab & "8", scaricati(1))
        Dim nmea As String() = File.ReadAllLines(File_Programma("GPRMC.nme"))
        Assert.Equal(5, nmea.Length)
        Assert.StartsWith("$GPRMC,163428.000,A,4527.9120,N,00911.5500,E,19.43,62,270609,,,A*", nmea(1))
        For Each frase As String In nmea
            Dim somma As Integer = 0
            ' The NMEA checksum is the XOR of each character between the leading $ and the *;
            ' Substring(1, IndexOf("*") - 1) takes exactly that span.
            For Each c As Char In frase.Substring(1, frase.IndexOf("*"c) - 1)
                somma = somma Xor AscW(c)
            Next
            ' The text after the * must equal it as two uppercase hex digits, zero padded by "X2".
            Assert.Equal(somma.ToString("X2"), frase.Substring(frase.IndexOf("*"c) + 1))
        Next
        Dim polilinea As String() = File.ReadAllLines(File_Programma("Polyline.txt"))
        Assert.Equal("45.4652|N|009.1925|E|27/06/09|16.34.28|19.43|1F|Coordinata", polilinea(1))
        ' The saved .svm must match Polyline.txt line for line.
        Assert.Equal(polilinea, File.ReadAllLines(svm))
    End Sub

    <Fact>
    Public Sub Download_Di_Punti_Relativi()
        Preparazione()
        ' After the first point, relative records, the last with the state 0A.
        Dim tracciato As String = File_Programma("Tracciato_Relativi.txt")
        ' Three points feed the tracker through --tracciato; with --relativi 1 the later ones are
        ' sent as relative records.
        File.WriteAllLines(tracciato, {"163358,270609,45.46420,9.19010,0,0", "163428,270609,45.46520,9.19250,36,62,1F,11", "163458,270609,45.46710,9.19530,48,48,0A,9F"})
        Using New Localizzatore_Su_COM1(opzioni:="--tracciato " & tracciato & " --relativi 1")
            Dim copione As New Copione
            ' The script stops once the save dialog opens; Download.txt is already complete by
            ' then, as the assertion after the Using shows.
            Test_Collegamento.Collega_Amministratore(copione) _
                .Fai(Sub() Premi(FrmMenu.Tool_Download)) _
                .Rispondi("Download completato", DialogResult.OK) _
                .Aspetta("salva .svm", Function() Aperto(FrmMenu.SaveFile))
            copione.Esegui()
        End Using
        ' Each relative record must come back as an absolute line in the same layout as a normal
        ' download; the last, given state 0A, is expected with 10 in that column.
        Assert.Equal({"163358" & vbTab & "45278520" & vbTab & "N" & vbTab & "009114060" & vbTab & "E" & vbTab & "0" & vbTab & "090627" & vbTab & "1F" & vbTab & "0" & vbTab & "8",
                      "163428" & vbTab & "45279120" & vbTab & "N" & vbTab & "009115500" & vbTab & "E" & vbTab & "62" & vbTab & "090627" & vbTab & "1F" & vbTab & "36" & vbTab & "11",
                      "163458" & vbTab & "45280260" & vbTab & "N" & vbTab & "009117180" & vbTab & "E" & vbTab & "48" & vbTab & "090627" & vbTab & "10" & vbTab & "48" & vbTab & "9"},
                     File.ReadAllLines(File_Programma("Download.txt")))
    End Sub

    <Fact>
    Public Sub Cancellazione_Dei_Punti_Poi_Nessun_Punto()
        Preparazione()
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            ' Confirming the erase waits for the write at 0726,000; afterwards the count must read
            ' 0 and a download must stop with the no-points dialog.
            Test_Collegamento.Collega_Amministratore(copione) _
                .Fai(Sub() Premi(FrmMenu.Tool_DownloadRimuovi)) _
                .Rispondi("Sicuro di voler eliminare tutti i punti", DialogResult.Yes) _
                .Aspetta("sei byte scritti", Function() FrmMenu.TXT_LOG.Text.Contains("SCRIVO POS 0726,000") AndAlso FUNZIONE_OK) _
                .Fai(Sub() Premi(FrmMenu.Tool_DownloadQuanti)) _
                .Aspetta("nessun punto", Function() FrmMenu.StatusBar_PuntiMemoria.Text = "Punti: 0" AndAlso FUNZIONE_OK) _
                .Fai(Sub() Premi(FrmMenu.Tool_Download)) _
                .Rispondi("Nessun punto memorizzato.", DialogResult.OK)
            copione.Esegui()
        End Using
    End Sub

    <Fact>
    Public Sub Tempo_Reale_Con_Fuso_Orario()
        Preparazione()
        ' A longer line, as the player leaves it: each fix must replace it whole.
        File.WriteAllText(File_Programma("Coordinata.txt"), "45.4689|N|009.1987|E|27/06/09|10.00.30|8|1F|Coordinata")
        Using New Localizzatore_Su_COM1()
            Dim copione As New Copione
            ' The link is made as OSPITE with an empty password; the \z anchor in the
            ' Coordinata.txt patterns is what detects leftovers of the longer line, and after
            ' midnight the status date switches to the 28/6/2009 form.
            Test_Collegamento.Collega(copione, "OSPITE", "") _
                .Fai(Sub() Premi(FrmMenu.Tool_RealTime)) _
                .Aspetta("attivato", Function() FrmMenu.TXT_LOG.Text.Contains("REALT ATTIVATO") AndAlso FrmMenu.Tool_RealTime.Pushed) _
                .Aspetta("punto 2", Function() FrmMenu.StatusPanel_DataOra.Text = "Data/Ora: 27/06/09 - 18.34.28") _
                .Fai(Sub() Assert.Matches("^45\.46\d\d\|N\|009\.\d{4}\|E\|27/06/09\|18\.3\d\.\d\d\|Coordinata\z", File.ReadAllText(File_Programma("Coordinata.txt")))) _
                .Aspetta("dopo mezzanotte", Function() FrmMenu.StatusPanel_DataOra.Text = "Data/Ora: 28/6/2009 - 01.59.30") _
                .Fai(Sub() Assert.Matches("\|28/06/09\|01\.59\.30\|Coordinata\z", File.ReadAllText(File_Programma("Coordinata.txt")))) _
                .Fai(Sub() Premi(FrmMenu.Tool_RealTime)) _
                .Aspetta("disattivato", Function() FrmMenu.TXT_LOG.Text.Contains("REALT DISATTIVATO") AndAlso Not FrmMenu.Tool_RealTime.Pushed)
            ' Raised before Esegui because the waits here depend on successive fixes arriving from
            ' the tracker.
            copione.Attesa_Massima = 15
            copione.Esegui()
            ' Checked after Esegui but still inside the Using: the latitude panel shows 4528.2720
            ' in degrees and minutes with its hemisphere.
            Assert.StartsWith("Latitudine: 4528.2720/N", FrmMenu.StatusPanel_Latitudine.Text)
        End Using
    End Sub

End Class
