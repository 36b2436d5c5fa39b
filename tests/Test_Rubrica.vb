Imports System.Windows.Forms
Imports Xunit

' Job 3 (phone book), job 4 (serial port settings) and job 5 (number to call).
Public Class Test_Rubrica

    ' Logs in as guest, opens a dialog from Frm_Menu and runs the steps given.
    Private Shared Function Dialogo(Of T As Form)(ByVal apri As Action, ByVal passi As Action(Of Copione, Func(Of T))) As Copione
        ' The dialog is looked up again on every call of the getter passed to passi, so steps
        ' always see the current instance, and Nothing once it has closed.
        Dim copione As New Copione
        Accedi(copione, "OSPITE", "") _
            .Fai(apri) _
            .Aspetta(GetType(T).Name, Function() copione.Finestra(Of T)() IsNot Nothing)
        ' passi only adds its steps to copione; nothing runs until Esegui, so the opening wait
        ' comes first.
        passi(copione, Function() copione.Finestra(Of T)())
        copione.Esegui()
        Return copione
    End Function

    Private Shared Sub Componi(ByVal finestra As Frm_Impostazioni, ByVal numero As String)
        For Each cifra As Char In numero
            ' A plus sign maps to BT_p and a digit to the button named BT_ plus that digit on the
            ' Rubrica tab; any other character finds no button and the test fails.
            Dim tasto As Button = If(cifra = "+"c, finestra.BT_p, CType(finestra.Tab_Rubrica.Controls("BT_" & cifra), Button))
            ' The message names the key, so a disabled key reports which character could not be
            ' dialled.
            Assert.True(tasto.Enabled, "tasto " & cifra)
            tasto.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub Inserimento_Con_Tastierino_E_Controlli()
        Preparazione()
        ' Anna is stored before the dialog opens, so +39111 already exists for the later duplicate
        ' check.
        Aggiungi_Numero("Anna", "+39111")
        Dim copione As Copione = Dialogo(Of Frm_Impostazioni)(Sub() FrmMenu.Menu_RubricaModifica.PerformClick(),
            Sub(c, f)
                c.Aspetta("scheda Rubrica", Function() f().TabControl.SelectedTab Is f().Tab_Rubrica) _
                 .Fai(Sub()
                          ' No name has been entered yet, so the first save is refused with the
                          ' empty-fields message and nothing is written.
                          Componi(f(), "+39222")
                          f().BT_Salva.PerformClick()
                      End Sub) _
                 .Rispondi("I campi Nominativo oppure Numero di Telefono non devono essere vuoti", DialogResult.OK) _
                 .Fai(Sub()
                          ' BT_c is pressed before saving, and the later query expects +3922, one
                          ' digit fewer than the composed +39222.
                          f().BT_c.PerformClick()
                          f().TXT_Nome.Text = "Bruno"
                          f().BT_Salva.PerformClick()
                      End Sub) _
                 .Rispondi("Sicuro di voler inserire il nuovo nominativo in lista?", DialogResult.Yes) _
                 .Aspetta("Bruno in lista", Function() f().List_Numeri.Items.Count = 2) _
                 .Fai(Sub()
                          ' Re-dialling Anna's number under a new name is refused, because
                          ' duplicates are checked on the number alone.
                          Componi(f(), "+39111")
                          f().TXT_Nome.Text = "Doppio"
                          f().BT_Salva.PerformClick()
                      End Sub) _
                 .Rispondi("Il numero di telefono inserito è già presente in lista.", DialogResult.OK)
            End Sub)
        Assert.Equal(1, Conta_Righe("SELECT * FROM Utente WHERE Nominativo='Bruno' AND Numero='+3922'"))
        ' Only Anna and Bruno are stored: the refused duplicate added no row.
        Assert.Equal(2, Conta_Righe("SELECT * FROM Utente"))
    End Sub

    <Fact>
    Public Sub Modifica_Ed_Eliminazione_Dal_Menu_Del_Tasto_Destro()
        Preparazione()
        Aggiungi_Numero("Anna", "+39111")
        Aggiungi_Numero("Bruno", "+39222")
        Dialogo(Of Frm_Impostazioni)(Sub() FrmMenu.Menu_RubricaModifica.PerformClick(),
            Sub(c, f)
                c.Fai(Sub()
                          Seleziona(f().List_Numeri, "+39111")
                          f().Modifica.PerformClick()
                          ' Modifica loads the selected row into the text boxes, which is how the
                          ' name field comes to hold Anna.
                          Assert.Equal("Anna", f().TXT_Nome.Text)
                          f().TXT_Nome.Text = "Anna Rossi"
                          f().BT_Salva.PerformClick()
                      End Sub) _
                 .Rispondi("Modificare i dati relativi al nominativo selezionato", DialogResult.Yes) _
                 .Aspetta("lista aggiornata", Function() f().List_Numeri.Items.Cast(Of ListViewItem)().Any(Function(r) r.Text = "Anna Rossi")) _
                 .Fai(Sub()
                          Seleziona(f().List_Numeri, "+39111")
                          f().Modifica.PerformClick()
                          ' Changing Anna's number to Bruno's is refused as well, so the duplicate
                          ' check also covers edits.
                          f().TXT_Numero.Text = "+39222"
                          f().BT_Salva.PerformClick()
                      End Sub) _
                 .Rispondi("Il numero di telefono inserito è già presente in lista.", DialogResult.OK) _
                 .Fai(Sub()
                          Seleziona(f().List_Numeri, "+39222")
                          f().Elimina.PerformClick()
                      End Sub) _
                 .Rispondi("Procedere all'eliminazione del nominativo selezionato?", DialogResult.Yes) _
                 .Aspetta("Bruno tolto", Function() f().List_Numeri.Items.Count = 1)
            End Sub)
        ' The edited name is kept with its original number, because the rejected number change
        ' saved nothing.
        Assert.Equal(1, Conta_Righe("SELECT * FROM Utente WHERE Nominativo='Anna Rossi' AND Numero='+39111'"))
        Assert.Equal(1, Conta_Righe("SELECT * FROM Utente"))
    End Sub

    <Fact>
    Public Sub Porta_Seriale_Salvata_E_Riletta()
        Preparazione()
        Dialogo(Of Frm_Impostazioni)(Sub() FrmMenu.Menu_Strumenti_PortaSeriale.PerformClick(),
            Sub(c, f)
                ' Opening from the serial-port menu must select the COM tab directly.
                c.Aspetta("scheda COM", Function() f().TabControl.SelectedTab Is f().Tab_COM) _
                 .Fai(Sub()
                          f().CMB_COM.Text = "COM7"
                          f().CMB_Velocità.Text = "9600"
                          f().CMB_Dati.Text = "7"
                          f().CMB_Stop.Text = "2"
                          f().CHK_AperturaCOM.Checked = False
                          f().BT_OK.PerformClick()
                      End Sub) _
                 .Aspetta("barra di stato", Function() FrmMenu.StatusBar_COM.Text = "COM7 chiusa (9600,7,N,2)") _
                 .Fai(Sub() FrmMenu.Menu_Strumenti_Impostazioni.PerformClick()) _
                 .Aspetta("riaperto", Function() f() IsNot Nothing AndAlso f().CMB_COM.Text = "COM7" AndAlso f().CMB_Velocità.Text = "9600")
            End Sub)
        ' The com key is expected to hold only the port number, 7, not COM7.
        Assert.Equal("7", Leggi_INI(File_Programma("Impostazioni.ini"), "SERIALE", "com"))
        Assert.Equal("9600", Leggi_INI(File_Programma("Impostazioni.ini"), "Seriale", "Velocità"))
        ' The unchecked auto-open box is stored as 0.
        Assert.Equal("0", Leggi_INI(File_Programma("Impostazioni.ini"), "Seriale", "Avvio"))
    End Sub

    <Fact>
    Public Sub Numero_Da_Chiamare_Scelto_Dalla_Rubrica()
        Preparazione()
        Aggiungi_Numero("Anna", "+39111")
        Aggiungi_Numero("Bruno", "+39222")
        Dialogo(Of Frm_Chiamata)(Sub() FrmMenu.Menu_RubricaChiamare.PerformClick(),
            Sub(c, f)
                ' Pressing OK with nothing selected must give a warning and leave the dialog open.
                c.Fai(Sub() f().BT_OK.PerformClick()) _
                 .Rispondi("Selezionare dalla lista il nominativo da chiamare.", DialogResult.OK) _
                 .Fai(Sub()
                          Seleziona(f().List_Numeri, "+39111")
                          f().BT_OK.PerformClick()
                      End Sub) _
                 .Aspetta("barra di stato", Function() FrmMenu.StatusBar_Nominativo.Text = "Nominativo: +39111") _
                 .Fai(Sub() FrmMenu.Menu_RubricaChiamare.PerformClick()) _
                 .Aspetta("riaperto", Function() f() IsNot Nothing) _
                 .Fai(Sub()
                          Seleziona(f().List_Numeri, "+39222")
                          ' Annulla discards the new selection, so the status bar keeps +39111.
                          f().BT_Annulla.PerformClick()
                      End Sub) _
                 .Aspetta("chiuso", Function() f() Is Nothing AndAlso FrmMenu.StatusBar_Nominativo.Text = "Nominativo: +39111")
            End Sub)
        Assert.Equal("+39111", Leggi_INI(File_Programma("Impostazioni.ini"), "Numero", "Numero"))
        ' Choosing a number from the list also marks it as the default with 1.
        Assert.Equal("1", Leggi_INI(File_Programma("Impostazioni.ini"), "Numero", "Predefinito"))
    End Sub

End Class
