Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Job 22 (route player) and job 23 (map area).
Public Class Test_Player

    <Fact>
    Public Sub Player_Di_Un_Percorso_Svm()
        Preparazione()
        ' File_Programma gives the path where the program keeps its own files; the same helper
        ' later locates Coordinata.txt, so the route file and the program's output live side by
        ' side.
        Dim svm As String = File_Programma("Player_Test.svm")
        ' Four points, one per line, with pipe-separated fields: latitude, hemisphere, longitude,
        ' hemisphere, date, time, a speed value, a code and a label; the times are ten seconds
        ' apart, so each step moves the clock by 10 s.
        File.WriteAllLines(svm, {"45.4642|N|009.1901|E|27/06/09|10.00.00|0|1F|Coordinata", "45.4652|N|009.0925|E|27/06/09|10.00.10|10.5|1F|Coordinata",
                                 "45.4671|N|009.1953|E|27/06/09|10.00.20|12|1F|Coordinata", "45.4689|N|009.1987|E|27/06/09|10.00.30|8|1F|Coordinata"})
        ' The = inside these lambdas is a comparison, not an assignment, so ora and etichetta only
        ' report whether the status-bar time and the point label currently show the given text.
        Dim ora As Func(Of String, Boolean) = Function(testo) FrmMenu.StatusPanel_DataOra.Text = "Data/Ora: 27/06/09 - " & testo
        Dim etichetta As Func(Of String, Boolean) = Function(testo) FrmMenu.LBL_Coordinate.Text = "Coordinata " & testo
        Dim copione As New Copione
        Accedi(copione, "OSPITE", "") _
            .Fai(Sub()
                     FrmMenu.TabControl1.SelectedTab = FrmMenu.Tab_Percorso
                     FrmMenu.BT_Sfoglia.PerformClick()
                 End Sub) _
            .Aspetta("apri .svm", Function() Aperto(FrmMenu.OpenFile)) _
            .Fai(Sub() Scegli(FrmMenu.OpenFile, svm)) _
            .Aspetta("caricato", Function() etichetta("1/4") AndAlso FrmMenu.TXT_Percorso.Text = svm AndAlso FrmMenu.BT_Chiudi.Enabled) _
            .Fai(Sub()
                     ' Setting Value does not raise Scroll in WinForms, so the protected OnScroll
                     ' is also invoked through Evento; a value of 1 is expected to give a 0.5 s
                     ' step, i.e. a timer interval of 500 ms.
                     FrmMenu.HScrollBar1.Value = 1
                     Evento(FrmMenu.HScrollBar1, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 1))
                     Assert.Equal("Intervallo: 0,5s", FrmMenu.LBL_Intervallo.Text)
                     Assert.Equal(500, FrmMenu.Timer_Play.Interval)
                     Evento(FrmMenu.BT_Play, "OnMouseEnter", EventArgs.Empty)
                     Assert.NotNull(FrmMenu.BT_Play.Image)
                     Evento(FrmMenu.BT_Play, "OnMouseLeave", EventArgs.Empty)
                     ' Playback is started only after the hover handlers run, and the test checks
                     ' only that the button still has an image.
                     Clicca(FrmMenu.BT_Play)
                 End Sub) _
            .Aspetta("ultimo punto, fuso applicato", Function() ora("12.00.30") AndAlso etichetta("4/4")) _
            .Aspetta("fine, di nuovo al primo", Function() etichetta("1/4") AndAlso Not FrmMenu.Timer_Play.Enabled) _
            .Fai(Sub()
                     ' The scrollbar value is a 1-based position: 2 shows point 2/4, so the
                     ' following Next lands on 3/4.
                     FrmMenu.HScrollBar_Coordinata.Value = 2
                     Evento(FrmMenu.HScrollBar_Coordinata, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 2))
                     Clicca(FrmMenu.BT_Next)
                     Assert.True(ora("12.00.20") AndAlso etichetta("3/4"))
                     Clicca(FrmMenu.BT_Play)
                     Clicca(FrmMenu.BT_Pausa)
                     Assert.False(FrmMenu.Timer_Play.Enabled)
                     ' Stop goes back to 1/4, and the first Next after Stop shows point 1 itself
                     ' rather than skipping to point 2.
                     Clicca(FrmMenu.BT_Stop)
                     Assert.True(etichetta("1/4"))
                     Clicca(FrmMenu.BT_Next)
                     Assert.True(ora("12.00.00") AndAlso etichetta("1/4"))
                     Clicca(FrmMenu.BT_Next)
                     Assert.True(ora("12.00.10") AndAlso etichetta("2/4"))
                     ' 19,44 matches the 10.5 of the second line times 1.852, which is 19.446, cut
                     ' to two decimals.
                     Assert.Equal("Velocità: 19,44 km/h", FrmMenu.StatusPanel_Velocità.Text)
                     Clicca(FrmMenu.BT_Prev)
                     Assert.True(ora("12.00.00") AndAlso etichetta("1/4"))
                     ' Starting from 1/4, four presses stop at 4/4, so Next does not wrap past the
                     ' last point.
                     For i As Integer = 1 To 4
                         Clicca(FrmMenu.BT_Next)
                     Next
                     Assert.True(ora("12.00.30") AndAlso etichetta("4/4"))
                     ' Each point shown is written verbatim to Coordinata.txt, so the file holds
                     ' the raw line of the last point displayed.
                     Assert.Equal("45.4689|N|009.1987|E|27/06/09|10.00.30|8|1F|Coordinata", File.ReadAllText(File_Programma("Coordinata.txt")).Trim())
                     FrmMenu.HScrollBar_Coordinata.Value = 2
                     Evento(FrmMenu.HScrollBar_Coordinata, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 2))
                     Assert.True(ora("12.00.10") AndAlso etichetta("2/4"))
                     ' The fractional part is multiplied by 0.6: 45.4652 becomes 45 + 0.4652 × 0.6
                     ' = 45.279120, and 009.0925 becomes 009.055500.
                     Assert.Equal("Latitudine: 45.279120/N", FrmMenu.StatusPanel_Latitudine.Text)
                     Assert.Equal("Longitudine: 009.055500/E", FrmMenu.StatusPanel_Longitudine.Text)
                     FrmMenu.BT_Chiudi.PerformClick()
                 End Sub) _
            .Rispondi("Si desidera chiudere il file percorso attualmente caricato?", DialogResult.Yes) _
            .Aspetta("chiuso", Function() etichetta("0/0") AndAlso FrmMenu.TXT_Percorso.Text = "" AndAlso Not FrmMenu.BT_Chiudi.Enabled AndAlso PERCORSO_FILE_PLAYER = "")
        ' Esegui runs the chained steps; until this call, the steps above have only been chained.
        copione.Esegui()
    End Sub

    <Fact>
    Public Sub Mappa_Carica_Punto_E_Punto_Click()
        Preparazione()
        Dim copione As New Copione
        Accedi(copione, "OSPITE", "") _
            .Fai(Sub()
                     Assert.EndsWith("Punto.htm", FrmMenu.WebBrowser.Text)
                     ' The start page loaded after login must refer to Coordinata.txt, the file
                     ' the player writes.
                     Assert.Contains("Coordinata.txt", File.ReadAllText(FrmMenu.WebBrowser.Text))
                     ' Clearing the page first shows that the real-time map button loads Punto.htm
                     ' again by itself.
                     FrmMenu.WebBrowser.Navigate("")
                     Premi(FrmMenu.Tool_RealTime_Mappa)
                     Assert.EndsWith("Punto.htm", FrmMenu.WebBrowser.Text)
                     FrmMenu.TabControl1.SelectedTab = FrmMenu.Tab_Geofence
                     FrmMenu.Button1.PerformClick()
                     Assert.EndsWith("Punto_Click.htm", FrmMenu.WebBrowser.Text)
                     ' The geofence button must create a Punto_Click.htm page on disk, not just
                     ' navigate to one.
                     Assert.True(File.Exists(FrmMenu.WebBrowser.Text))
                 End Sub)
        copione.Esegui()
    End Sub

End Class
