''' <summary>
''' Lists every name and number from the UTENTE table of the Access database and lets the user pick
''' one to call. Load fills the list through the shared RS recordset and connection, closing both
''' before it ends. OK stores the chosen number and the default flag in section Numero of the INI
''' file, then closes the form.
''' </summary>
Public Class Frm_Chiamata
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Frm_Chiamata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Inserisce nella lista tutti i nominativi della rubrica
        Dim Riga As ListViewItem
        List_Numeri.Items.Clear()
        Conn_CreaApri(PERCORSO_MDB)
        RS_Crea(RS)
        RS_Apri(RS, CONN, "SELECT * FROM UTENTE")
        ' An empty table skips the loop and leaves the list empty, so OK can then only show the
        ' warning.
        If RS_FineSN(RS) = False Then
            RS_Inizio(RS)
            Do Until RS_FineSN(RS)
                Riga = List_Numeri.Items.Add(RS.Fields("Nominativo").Value)
                ' The number goes in the second column, which BT_OK_Click reads back as
                ' SubItems(1).
                Riga.SubItems.Add(RS.Fields("Numero").Value)
                RS_Next(RS)
            Loop
        End If
        RS_Chiudi(RS)
        Conn_ChiudiDistruggi()
    End Sub

    Private Sub BT_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_OK.Click
        If List_Numeri.SelectedItems.Count = 0 Then
            MsgBox("Selezionare dalla lista il nominativo da chiamare.", MsgBoxStyle.Exclamation, "Numero da chiamare")
            Exit Sub
        End If
        ' Numero preso dalla rubrica: Aggiorna_Form ne verifica l'esistenza a ogni avvio.
        Numero_Chiamare = List_Numeri.SelectedItems.Item(0).SubItems(1).Text
        Numero_Predefinito = "1"
        Scrivi_INI(PERCORSO_INI, "Numero", "Numero", Numero_Chiamare)
        Scrivi_INI(PERCORSO_INI, "Numero", "Predefinito", Numero_Predefinito)
        Close()
    End Sub

    Private Sub BT_Annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Annulla.Click
        Close()
    End Sub

End Class
