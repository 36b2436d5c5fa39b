' Part of the main form that sends single settings to the connected locator and handles the serial
' link. Every write button follows one pattern: it checks its input, then fills the shared fields
' FUNZIONE_STR_W_LOC (a numeric code), FUNZIONE_STR_W_NCHR and FUNZIONE_STR_W (the payload
' characters), then calls Completa_Stringa_W and Funzione_ON("W") in that order. MSComm1_OnComm
' collects incoming text in the shared field letto_concatena and passes it to Invio_Comando or
' Controllo_Comando. Scrivi_File_Coordinata turns a received position into decimal degrees and
' writes it to a file. The exit menu asks for confirmation before closing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True when the list has an item selected. Otherwise it asks for one and the write stops,
    ''' since Chr(-1) fails and the value sent would be empty or left over from another write.
    ''' </summary>
    Private Function Valore_Scelto(ByVal lista As System.Windows.Forms.ComboBox) As Boolean
        If lista.SelectedIndex >= 0 Then Return True
        MsgBox("Selezionare un valore dalla lista.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Errore")
        Return False
    End Function

    Private Sub BT_SensFermata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_SensFermata.Click
        If Not Valore_Scelto(CMB_SensFermata) Then Exit Sub

        FUNZIONE_STR_W_LOC = 707
        FUNZIONE_STR_W_NCHR = 1

        ' The selected item's text is read as a number and sent as the single character with that
        ' code, so an item "5" sends Chr(5), not the digit "5".
        FUNZIONE_STR_W = VB.Chr(CInt(CMB_SensFermata.Text))
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    Private Sub BT_DestinatariSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_DestinatariSMS.Click
        ' Each checkbox sets one bit, with box n adding 2^(n-1), so the eight boxes fit in one
        ' byte. For example, boxes 1, 3 and 8 give 1+4+128 = 133, which is sent as Chr(133). No
        ' selection is required, and with nothing checked Chr(0) is sent.
        Dim Maschera As Integer = 0
        If CHK_DestinatariSMS1.Checked Then Maschera += 1
        If CHK_DestinatariSMS2.Checked Then Maschera += 2
        If CHK_DestinatariSMS3.Checked Then Maschera += 4
        If CHK_DestinatariSMS4.Checked Then Maschera += 8
        If CHK_DestinatariSMS5.Checked Then Maschera += 16
        If CHK_DestinatariSMS6.Checked Then Maschera += 32
        If CHK_DestinatariSMS7.Checked Then Maschera += 64
        If CHK_DestinatariSMS8.Checked Then Maschera += 128

        FUNZIONE_STR_W_LOC = 1021
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = VB.Chr(Maschera)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    Private Sub BT_DestinatariMAIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_DestinatariMAIL.Click
        ' Uses the same bit layout as the SMS recipients, written under code 1022 instead of 1021.
        Dim Maschera As Integer = 0
        If CHK_DestinatariMAIL1.Checked Then Maschera += 1
        If CHK_DestinatariMAIL2.Checked Then Maschera += 2
        If CHK_DestinatariMAIL3.Checked Then Maschera += 4
        If CHK_DestinatariMAIL4.Checked Then Maschera += 8
        If CHK_DestinatariMAIL5.Checked Then Maschera += 16
        If CHK_DestinatariMAIL6.Checked Then Maschera += 32
        If CHK_DestinatariMAIL7.Checked Then Maschera += 64
        If CHK_DestinatariMAIL8.Checked Then Maschera += 128

        FUNZIONE_STR_W_LOC = 1022
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = VB.Chr(Maschera)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    Private Sub BT_DestinatariMOVFERM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_DestinatariMOVFERM.Click
        If Not Valore_Scelto(CMB_DestinatariMOVFERM) Then Exit Sub

        FUNZIONE_STR_W_LOC = 708
        FUNZIONE_STR_W_NCHR = 1
        ' There is no Case Else: with no selection (-1) Valore_Scelto has already stopped the
        ' write, so the previous value in FUNZIONE_STR_W is never sent.
        Select Case CMB_DestinatariMOVFERM.SelectedIndex
        ' The index maps to a character, not to its own number: indexes 0, 1 and 2 send "S", "E"
        ' and "U", indexes 3 to 5 send their own digit, and index 6 sends "9".
        Case 0
            FUNZIONE_STR_W = "S"
        Case 1
            FUNZIONE_STR_W = "E"
        Case 2
            FUNZIONE_STR_W = "U"
        Case 3
            FUNZIONE_STR_W = "3"
        Case 4
            FUNZIONE_STR_W = "4"
        Case 5
            FUNZIONE_STR_W = "5"
        Case 6
            FUNZIONE_STR_W = "9"
        End Select
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    Private Sub BT_DestinatariAutoreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_DestinatariAutoreport.Click
        If Not Valore_Scelto(CMB_DestinatariAutoreport) Then Exit Sub

        FUNZIONE_STR_W_LOC = 709
        FUNZIONE_STR_W_NCHR = 1
        ' Uses the same index-to-character table as the handler above, stored under code 709.
        Select Case CMB_DestinatariAutoreport.SelectedIndex
        Case 0
            FUNZIONE_STR_W = "S"
        Case 1
            FUNZIONE_STR_W = "E"
        Case 2
            FUNZIONE_STR_W = "U"
        Case 3
            FUNZIONE_STR_W = "3"
        Case 4
            FUNZIONE_STR_W = "4"
        Case 5
            FUNZIONE_STR_W = "5"
        Case 6
            FUNZIONE_STR_W = "9"
        End Select
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    Private Sub BT_DestinatariGeofence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_DestinatariGeofence.Click
        If Not Valore_Scelto(CMB_DestinatariGeofence) Then Exit Sub

        FUNZIONE_STR_W_LOC = 769
        FUNZIONE_STR_W_NCHR = 1
        ' Uses the same index-to-character table again, stored under code 769.
        Select Case CMB_DestinatariGeofence.SelectedIndex
        Case 0
            FUNZIONE_STR_W = "S"
        Case 1
            FUNZIONE_STR_W = "E"
        Case 2
            FUNZIONE_STR_W = "U"
        Case 3
            FUNZIONE_STR_W = "3"
        Case 4
            FUNZIONE_STR_W = "4"
        Case 5
            FUNZIONE_STR_W = "5"
        Case 6
            FUNZIONE_STR_W = "9"
        End Select
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    Private Sub BT_DestinatariSquillo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_DestinatariSquillo.Click
        If Not Valore_Scelto(CMB_DestinatariSquilli) Then Exit Sub

        FUNZIONE_STR_W_LOC = 710
        FUNZIONE_STR_W_NCHR = 1
        ' Uses the same index-to-character table, read from CMB_DestinatariSquilli and stored
        ' under code 710.
        Select Case CMB_DestinatariSquilli.SelectedIndex
        Case 0
            FUNZIONE_STR_W = "S"
        Case 1
            FUNZIONE_STR_W = "E"
        Case 2
            FUNZIONE_STR_W = "U"
        Case 3
            FUNZIONE_STR_W = "3"
        Case 4
            FUNZIONE_STR_W = "4"
        Case 5
            FUNZIONE_STR_W = "5"
        Case 6
            FUNZIONE_STR_W = "9"
        End Select
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub


    Private Sub BT_LOGMovON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_LOGMovON.Click
        If Not Valore_Scelto(CMB_LOGMov) Then Exit Sub
        FUNZIONE_STR_W_LOC = 715
        FUNZIONE_STR_W_NCHR = 1
        ' Unlike the recipient lists, the raw index itself is the character code: the first item
        ' sends Chr(0) and the second sends Chr(1). Reordering the list items therefore changes
        ' the value sent.
        FUNZIONE_STR_W = VB.Chr(CMB_LOGMov.SelectedIndex)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub


    Private Sub BT_LOGMovFrequenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_LOGMovFrequenza.Click
        FUNZIONE_STR_W_LOC = 717
        FUNZIONE_STR_W_NCHR = 1
        ' Input is accepted only if both boxes are numeric, each is exactly two characters long,
        ' and they are not both "00". Any failure shows a message and nothing is written.
        If IsNumeric(TXT_LogMOV_MIN.Text) And IsNumeric(TXT_LogMOV_SEC.Text) Then
            If TXT_LogMOV_MIN.Text.Length = 2 And TXT_LogMOV_SEC.Text.Length = 2 Then
                If TXT_LogMOV_MIN.Text = "00" And TXT_LogMOV_SEC.Text = "00" Then
                    MsgBox("Il tempo 00.00 impostato non è valido. Inserire un tempo pari o superiore a 00.01", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Errore")
                    Exit Sub
                Else
                    ' Minutes and seconds are sent as two raw character codes, so "02" and "30"
                    ' send Chr(2) & Chr(30). A pair such as "00" with "05" is allowed, since only
                    ' the all-zero pair is refused.
                    FUNZIONE_STR_W = VB.Chr(CInt(TXT_LogMOV_MIN.Text)) & VB.Chr(CInt(TXT_LogMOV_SEC.Text))
                End If
                ' Passes 2 so that both characters of the minutes-and-seconds payload are handled.
                Completa_Stringa_W(FUNZIONE_STR_W, 2)
                Funzione_ON("W")
            Else
                MsgBox("Il tempo di memorizzazione deve essere composto da 2 caratteri.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Errore")
            End If
        Else
            MsgBox("Il tempo impostato contiene caratteri non validi.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Errore")
        End If
    End Sub

    Private Sub BT_LOGContinuoON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_LOGContinuoON.Click
        If Not Valore_Scelto(CMB_LOGContinua) Then Exit Sub
        FUNZIONE_STR_W_LOC = 716
        FUNZIONE_STR_W_NCHR = 1
        ' Uses the same index-as-code scheme as the movement log switch, under code 716.
        FUNZIONE_STR_W = VB.Chr(CMB_LOGContinua.SelectedIndex)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    Private Sub BT_LOGContinuoFrequenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_LOGContinuoFrequenza.Click
        FUNZIONE_STR_W_LOC = 719
        FUNZIONE_STR_W_NCHR = 1
        ' Applies the same checks and two-character encoding as the movement log interval, written
        ' under code 719.
        If IsNumeric(TXT_LogCON_MIN.Text) And IsNumeric(TXT_LogCON_SEC.Text) Then
            If TXT_LogCON_MIN.Text.Length = 2 And TXT_LogCON_SEC.Text.Length = 2 Then
                If TXT_LogCON_MIN.Text = "00" And TXT_LogCON_SEC.Text = "00" Then
                    MsgBox("Il tempo 00.00 impostato non è valido. Inserire un tempo pari o superiore a 00.01", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Errore")
                    Exit Sub
                Else
                    FUNZIONE_STR_W = VB.Chr(CInt(TXT_LogCON_MIN.Text)) & VB.Chr(CInt(TXT_LogCON_SEC.Text))
                End If
                Completa_Stringa_W(FUNZIONE_STR_W, 2)
                Funzione_ON("W")
            Else
                MsgBox("Il tempo di memorizzazione deve essere composto da 2 caratteri.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Errore")
            End If
        Else
            MsgBox("Il tempo impostato contiene caratteri non validi.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Errore")
        End If
    End Sub

    Private Sub Menu_File_Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_File_Esci.Click
        ' Any status bar text other than exactly "Connessione PC: Disattiva" counts as an open
        ' connection and triggers the stronger warning. In both branches, only Yes closes the
        ' form.
        If StrComp(StatusBar_PC.Text, "Connessione PC: Disattiva") <> 0 Then
            If MsgBox("E' attualmente attiva una connessione tra Localizzatore e PC, si consiglia di terminare la connessione attiva prima di proseguire." & vbCr & "Scegliere 'Sì' se si desidera uscire, oppure scegliere 'No' se si desidera ritornare al software.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Connessione attiva...") = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            If MsgBox("Sicuro di volere chiudere il software?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Uscita") = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Menu_File_Disconetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TXT_LOG_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_LOG.TextChanged
        ' Clearing sets the length to zero, so the TextChanged event it raises again does nothing.
        ' A long log is dropped as a whole once it passes 32000 characters.
        If TXT_LOG.Text.Length > 32000 Then TXT_LOG.Text = ""
    End Sub

    Private Sub MSComm1_OnComm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSComm1.OnComm
        If MSComm1.InBufferCount > 0 Then
            ' Leggiamo i dati dalla porta
            Dim str As String = CStr(MSComm1.Input)
            ' All available input is read at once and appended to letto_concatena, which keeps
            ' text across events until a reply ends. The text is echoed to the log except while
            ' FUNZIONE is "D" or "I".
            letto_concatena += str

            If StrComp(FUNZIONE, "D") <> 0 And StrComp(FUNZIONE, "I") <> 0 Then
                TXT_LOG.AppendText(str)
            End If

            'Si è ricevuto un carattere "?" indicante la richiesta di informazioni
            If StrComp(str, "?") = 0 Then
                ' The checks compare the whole chunk just read, so they fire only when "?" or a
                ' carriage return arrives as a read of its own. A prompt calls Invio_Comando only
                ' when the buffer ends in "F?", and the buffer is not cleared in that case.
                If StrComp(VB.Right(letto_concatena, 2), "F?") = 0 Then
                    Invio_Comando()
                End If
            Else
                If StrComp(str, vbCr) = 0 Then
                    ' Controllo_Comando receives the whole buffer, including the trailing carriage
                    ' return, and the buffer is then emptied for the next reply.
                    Controllo_Comando(letto_concatena)
                    letto_concatena = ""
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Input is degrees and minutes run together, as ddmm.mmmm for latitude and dddmm.mmmm for
    ''' longitude. Output is decimal degrees, truncated to at most four decimals.
    ''' </summary>
    Private Sub Scrivi_File_Coordinata(ByVal lat As String, ByVal lng As String, ByVal data As String, ByVal ora As String, ByVal NS As String, ByVal EW As String)

        Dim coo_lat() As String

        'LATITUDINE
        coo_lat = Split(lat, ".")
        ' The first two digits are the degrees, and the rest is the minutes with the point
        ' removed, so "4530.1234" becomes "45.301234".
        Dim tmp_lat = Mid(coo_lat(0), 1, 2) & "." & Mid(coo_lat(0), 3) & coo_lat(1)
        coo_lat = Split(tmp_lat, ".")
        ' Writing the minutes as "0,301234" and multiplying by 1000 gives 301.234, and dividing by
        ' 60 gives 5.02057, which is minutes/60 times ten. Since minutes are under 60, the result
        ' is below 10, so only one digit comes before the comma. CDbl reads the comma as the
        ' decimal mark only under a culture that uses it.
        coo_lat(1) = "0," & coo_lat(1)
        Dim mm_lat As Double = CDbl(coo_lat(1))
        mm_lat = mm_lat * 1000
        mm_lat = mm_lat / 60
        coo_lat(1) = CStr(mm_lat)

        Dim contatore As Integer
        Dim tmp_num As String = coo_lat(1)

        tmp_lat = coo_lat(0) & "."

        ' Taking the first five characters of "5,02057..." and dropping the comma gives "5020", so
        ' the latitude becomes "45.5020". Likewise, 5 minutes gives "0,8333..." and "45.0833".
        ' Digits are cut rather than rounded, and a whole result such as 1 yields just one digit.
        For contatore = 1 To tmp_num.Length
            If contatore > 5 Then Exit For
            If StrComp(Mid(tmp_num, contatore, 1), ",") <> 0 Then
                tmp_lat = tmp_lat & Mid(tmp_num, contatore, 1)
            End If
        Next

        'LONGITUDINE
        coo_lat = Split(lng, ".")
        ' Longitude keeps three degree digits, so "00912.3456" becomes "009.123456" and ends as
        ' "009.2057".
        Dim tmp_lng = Mid(coo_lat(0), 1, 3) & "." & Mid(coo_lat(0), 4) & coo_lat(1)
        coo_lat = Split(tmp_lng, ".")
        coo_lat(1) = "0," & coo_lat(1)
        Dim mm_lng As Double = CDbl(coo_lat(1))
        mm_lng = mm_lng * 1000
        mm_lng = mm_lng / 60
        coo_lat(1) = CStr(mm_lng)

        tmp_num = coo_lat(1)

        tmp_lng = coo_lat(0) & "."

        For contatore = 1 To tmp_num.Length
            If contatore > 5 Then Exit For
            If StrComp(Mid(tmp_num, contatore, 1), ",") <> 0 Then
                tmp_lng = tmp_lng & Mid(tmp_num, contatore, 1)
            End If
        Next

        ' FileMode.Create replaces any earlier file, so only the latest position is kept. It is
        ' written as one pipe-separated line with no line break: latitude, NS, longitude, EW,
        ' date, time and the word Coordinata. Hemisphere letters are passed through as text, not
        ' applied as a sign.
        Dim f_coo As New System.IO.FileStream(PERCORSO_FILE_COORDINATA, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim writer As New System.IO.StreamWriter(f_coo)

        writer.Write(tmp_lat & "|" & NS & "|" & tmp_lng & "|" & EW & "|" & data & "|" & ora & "|" & "Coordinata")
        ' Closing the writer also closes the underlying FileStream.
        writer.Close()

    End Sub


End Class
