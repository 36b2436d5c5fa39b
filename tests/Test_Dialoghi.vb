Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Job 6 (time zone), job 7 (about), the maker account's view and the serial parity.
Public Class Test_Dialoghi

    <Fact>
    Public Sub Fuso_Orario_Salvato_Riaperto_E_Applicato_Dopo_Mezzanotte()
        Preparazione()
        Dim svm As String = File_Programma("Fuso_Test.svm")
        ' The four points sit at 23.10 on 27/06, at 00.20 and 00.30 on 28/06 and at 23.40 on
        ' 28/06. Each zone change below is checked on the next point, and the shifts cross
        ' midnight in both directions.
        File.WriteAllLines(svm, {"45.4642|N|009.1901|E|27/06/09|23.10.00|0|1F|Coordinata", "45.4652|N|009.1925|E|28/06/09|00.20.00|10|1F|Coordinata",
                                 "45.4671|N|009.1953|E|28/06/09|00.30.00|10|1F|Coordinata", "45.4689|N|009.1987|E|28/06/09|23.40.00|8|1F|Coordinata"})
        Dim copione As New Copione
        Accedi(copione, "OSPITE", "") _
            .Fai(Sub() FrmMenu.Menu_Strumenti_Fuso.PerformClick()) _
            .Aspetta("Frm_Impostazioni_Fuso", Function() copione.Finestra(Of Frm_Impostazioni_Fuso)() IsNot Nothing) _
            .Fai(Sub()
                     Dim fuso As Frm_Impostazioni_Fuso = copione.Finestra(Of Frm_Impostazioni_Fuso)()
                     ' 13 is the index selected at the first opening; 15 is chosen and later
                     ' reopened.
                     Assert.Equal(13, fuso.Cmb_Fuso.SelectedIndex)
                     fuso.Cmb_Fuso.SelectedIndex = 15
                     Assert.NotNull(fuso.PictureBox.Image)
                     ' With daylight saving off, the shift is the zone alone: index 15 moves 23.10
                     ' on 27/06 three hours ahead, to 02.10 on 28/6/2009.
                     fuso.Chk_Solare.Checked = False
                     fuso.BT_OK.PerformClick()
                 End Sub) _
            .Fai(Sub() Premi(FrmMenu.Tool_FusoOrario)) _
            .Aspetta("riaperto", Function() copione.Finestra(Of Frm_Impostazioni_Fuso)() IsNot Nothing) _
            .Fai(Sub()
                     Dim fuso As Frm_Impostazioni_Fuso = copione.Finestra(Of Frm_Impostazioni_Fuso)()
                     ' Reopening shows the saved choices; BT_Annulla then closes the window
                     ' without saving.
                     Assert.Equal(15, fuso.Cmb_Fuso.SelectedIndex)
                     Assert.False(fuso.Chk_Solare.Checked)
                     Assert.True(fuso.Chk_Utilizza.Checked)
                     fuso.BT_Annulla.PerformClick()
                 End Sub) _
            .Fai(Sub() FrmMenu.Menu_PercorsoIMP_SVM.PerformClick()) _
            .Aspetta("apri .svm", Function() Aperto(FrmMenu.OpenFile)) _
            .Fai(Sub() Scegli(FrmMenu.OpenFile, svm)) _
            .Aspetta("caricato", Function() FrmMenu.LBL_Coordinate.Text = "Coordinata 1/4") _
            .Fai(Sub() Clicca(FrmMenu.BT_Next)) _
            .Aspetta("ora spostata di 3 ore al giorno dopo", Function() FrmMenu.StatusPanel_DataOra.Text = "Data/Ora: 28/6/2009 - 02.10.00")
        ' Reopens the time zone, changes it, saves it and shows the next point.
        Dim imposta As Func(Of Action(Of Frm_Impostazioni_Fuso), Copione) =
            Function(scelta)
                ' The helper queues the reopening, the caller's change, OK and then BT_Next. It
                ' returns copione so the caller can chain the wait for the next point's time.
                Return copione.Fai(Sub() Premi(FrmMenu.Tool_FusoOrario)) _
                    .Aspetta("riaperto", Function() copione.Finestra(Of Frm_Impostazioni_Fuso)() IsNot Nothing) _
                    .Fai(Sub()
                             scelta(copione.Finestra(Of Frm_Impostazioni_Fuso)())
                             copione.Finestra(Of Frm_Impostazioni_Fuso)().BT_OK.PerformClick()
                         End Sub) _
                    .Fai(Sub() Clicca(FrmMenu.BT_Next))
            End Function
        ' Index 7 moves 00.20 on 28/06 five hours back, to 19.20 on 27/6. With index 15 giving +3,
        ' the shift in hours is the index minus 12.
        imposta(Sub(fuso) fuso.Cmb_Fuso.SelectedIndex = 7) _
            .Aspetta("ora spostata di 5 ore indietro al giorno prima", Function() FrmMenu.StatusPanel_DataOra.Text = "Data/Ora: 27/6/2009 - 19.20.00")
        imposta(Sub(fuso)
                    ' Index 12 is a shift of 0, and daylight saving adds one hour: 00.30 becomes
                    ' 01.30. Here the date stays in the file's own form "28/06/09", not the form
                    ' "28/6/2009" used after a day change.
                    fuso.Cmb_Fuso.SelectedIndex = 12
                    fuso.Chk_Solare.Checked = True
                End Sub) _
            .Aspetta("GMT + 0 con ora solare: un'ora in più", Function() FrmMenu.StatusPanel_DataOra.Text = "Data/Ora: 28/06/09 - 01.30.00")
        ' With Chk_Utilizza off, the fourth point keeps its recorded 23.40 and its date as
        ' written.
        imposta(Sub(fuso) fuso.Chk_Utilizza.Checked = False) _
            .Aspetta("fuso non usato: ora com'è", Function() FrmMenu.StatusPanel_DataOra.Text = "Data/Ora: 28/06/09 - 23.40.00")
        copione.Esegui()
        ' Impostazioni.ini holds the last saved choices: zone index 12, daylight saving 1 and zone
        ' not used 0.
        Assert.Equal("12", Leggi_INI(File_Programma("Impostazioni.ini"), "Fuso", "Fuso"))
        Assert.Equal("1", Leggi_INI(File_Programma("Impostazioni.ini"), "Fuso", "SolareLegale"))
        Assert.Equal("0", Leggi_INI(File_Programma("Impostazioni.ini"), "Fuso", "FusoUsa"))
    End Sub

    <Fact>
    Public Sub Informazioni_Sul_Programma()
        Preparazione()
        Dim copione As New Copione
        Accedi(copione, "OSPITE", "") _
            .Fai(Sub() Premi(FrmMenu.Tool_Help)) _
            .Aspetta("Frm_About", Function() copione.Finestra(Of Frm_About)() IsNot Nothing) _
            .Fai(Sub()
                     Dim about As Frm_About = copione.Finestra(Of Frm_About)()
                     ' The About window's labels are checked before Bt_Esci closes it; the wait
                     ' then needs the window gone and the menu enabled.
                     Assert.Equal("3.8.1612", about.Lbl_versione.Text)
                     Assert.Equal("ElreZo Map", about.Lbl_Nome.Text)
                     Assert.Equal("Quabetra Elettronica", about.Lbl_Produttore.Text)
                     Assert.Equal("Italiano", about.Lbl_Lingua.Text)
                     Assert.Equal("Example Devices", about.LBL_Assistenza.Text)
                     about.Bt_Esci.PerformClick()
                 End Sub) _
            .Aspetta("chiuso", Function() copione.Finestra(Of Frm_About)() Is Nothing AndAlso FrmMenu.Enabled)
        copione.Esegui()
    End Sub

    <Fact>
    Public Sub Account_Del_Produttore_Digitato_Vede_Log_SMTP_PIN_E_Crea_Un_Amministratore()
        Preparazione()
        Dim copione As New Copione
        ' The typed maker account logs in with ACCESSO set to FUTURA, which shows the log, SMTP
        ' and PIN controls.
        Accedi(copione, "ADMIN_USER_PLACEHOLDER", "ADMIN_PASSWORD_PLACEHOLDER") _
            .Fai(Sub()
                     Assert.Equal("FUTURA", CStr(ACCESSO))
                     Assert.True(FrmMenu.TXT_LOG.Visible)
                     ' Each tab page is selected before its controls are checked, because in
                     ' Windows Forms a control inside a hidden tab page reports Visible as False.
                     FrmMenu.TabControl1.SelectedTab = FrmMenu.Tab_GPRS
                     Assert.True(FrmMenu.TXT_GPRSSMTP.Visible)
                     Assert.True(FrmMenu.BT_GPRSImposta_SMTP.Visible)
                     FrmMenu.TabControl1.SelectedTab = FrmMenu.Tab_Info
                     Assert.True(FrmMenu.TXT_INFO_PIN.Visible)
                     FrmMenu.Menu_Strumenti_Accesso.PerformClick()
                 End Sub) _
            .Aspetta("Frm_Accesso_SET", Function() copione.Finestra(Of Frm_Accesso_SET)() IsNot Nothing) _
            .Fai(Sub()
                     With copione.Finestra(Of Frm_Accesso_SET)()
                         .TXT_User.Text = "Mario"
                         .TXT_Password.Text = "segreto"
                         ' Index 0 saves the group AMMINISTRATORE, as the final query shows. The
                         ' list then holds one account, so the table had none before.
                         .CMB_User.SelectedIndex = 0
                         .BT_Salva.PerformClick()
                     End With
                 End Sub) _
            .Aspetta("primo amministratore in lista", Function() copione.Finestra(Of Frm_Accesso_SET)().List_Accesso.Items.Count = 1)
        copione.Esegui()
        Assert.Equal(1, Conta_Righe("SELECT * FROM accessi WHERE Username='Mario' AND admin_guest='AMMINISTRATORE'"))
    End Sub

    <Fact>
    Public Sub Parita_Scelta_E_Quella_Salvata_E_Mostrata()
        Preparazione()
        Dim copione As New Copione
        ' The settings window is looked up each time, because a new one is opened on each menu
        ' click.
        Dim finestra As Func(Of Frm_Impostazioni) = Function() copione.Finestra(Of Frm_Impostazioni)()
        Accedi(copione, "OSPITE", "") _
            .Fai(Sub() FrmMenu.Menu_Strumenti_PortaSeriale.PerformClick()) _
            .Aspetta("Frm_Impostazioni", Function() finestra() IsNot Nothing) _
            .Fai(Sub()
                     ' Index 0 reads Pari and is shown as E in the status bar; index 1 gives O.
                     finestra().CMB_Parità.SelectedIndex = 0
                     Assert.Equal("Pari", finestra().CMB_Parità.Text)
                     finestra().BT_OK.PerformClick()
                 End Sub) _
            .Aspetta("pari", Function() FrmMenu.StatusBar_COM.Text = "COM1 chiusa (38400,8,E,1)") _
            .Fai(Sub() FrmMenu.Menu_Strumenti_PortaSeriale.PerformClick()) _
            .Aspetta("riaperto", Function() finestra() IsNot Nothing AndAlso finestra().CMB_Parità.Text = "Pari") _
            .Fai(Sub()
                     finestra().CMB_Parità.SelectedIndex = 1
                     finestra().BT_OK.PerformClick()
                 End Sub) _
            .Aspetta("dispari", Function() FrmMenu.StatusBar_COM.Text = "COM1 chiusa (38400,8,O,1)")
        copione.Esegui()
        ' The INI keeps the parity as the letter shown in the status bar.
        Assert.Equal("O", Leggi_INI(File_Programma("Impostazioni.ini"), "Seriale", "Parità"))
    End Sub

End Class
