' Sends device settings chosen on the form: each handler checks its input, packs the value into a
' short character string and hands it to Funzione_ON with a command letter. Most writes fill the
' shared fields FUNZIONE_STR_W_LOC (location), FUNZIONE_STR_W_NCHR and FUNZIONE_STR_W (payload),
' pass the payload through Completa_Stringa_W and then call Funzione_ON("W"), so all three fields
' must be set before that call. The mail handlers instead build FUNZIONE_STR_p as a slot byte, a
' length byte and the text, for command "p" (write) or "P" (read). A timer streams STRINGA_SERIALE
' to MSComm1 one character per tick, and Aggiorna_Schede fills and selects the combo boxes after
' connection.
Imports System.IO

Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends STRINGA_SERIALE one character per tick, with INVIO_NUMCHR as a 1-based cursor that
    ''' survives between ticks; for a 3-character string, ticks send positions 1, 2 and 3, and the
    ''' fourth tick finds 4 &gt; 3, resets the cursor and stops the timer.
    ''' </summary>
    Private Sub Timer_InvioSeriale_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_InvioSeriale.Tick

        Dim sValore As String
        ' The cursor is 1-based because Mid counts from 1, hence the <= test; an empty string
        ' stops the timer on the first tick without sending anything.
        If INVIO_NUMCHR <= STRINGA_SERIALE.Length Then
            sValore = Mid(STRINGA_SERIALE, INVIO_NUMCHR, 1)
            ' If the port is closed the rest of the string is dropped, not retried, and the cursor
            ' goes back to 1 so the next start begins at the first character.
            If COM_Aperta() Then
                MSComm1.Output = sValore
                ' The cursor advances only after a character has been handed to the port.
                INVIO_NUMCHR = INVIO_NUMCHR + 1
            Else
                INVIO_NUMCHR = 1
                Timer_InvioSeriale.Enabled = False
            End If
        Else
            INVIO_NUMCHR = 1
            Timer_InvioSeriale.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Writes one character at location 370 holding the digit chosen in the combo: Asc of the first
    ''' character minus 48 turns a digit character into its value, e.g. text "2" gives 50 - 48 = 2
    ''' and sends Chr(2); only the first character of the text counts.
    ''' </summary>
    Private Sub BT_FormatoSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_FormatoSMS.Click
        ' Valore_Scelto gates every combo-based write in this form; when it returns False nothing
        ' is queued.
        If Not Valore_Scelto(CMB_FormatoSMS) Then Exit Sub
        ' Scrittura del Formato SMS
        FUNZIONE_STR_W_LOC = 370
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Chr(Asc(CMB_FormatoSMS.Text) - 48)
        ' The second argument matches the payload length, 1 here, 3 for the autoreport writes and
        ' 98 for the URL.
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    ''' <summary>
    ''' Same digit-to-value encoding as the SMS format, written to location 371 instead.
    ''' </summary>
    Private Sub BT_FormatoMAIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_FormatoMAIL.Click
        If Not Valore_Scelto(CMB_FormatoMAIL) Then Exit Sub
        ' Scrittura del Formato MAIL
        FUNZIONE_STR_W_LOC = 371
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Chr(Asc(CMB_FormatoMAIL.Text) - 48)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    ''' <summary>
    ''' Unlike the format buttons this sends the selected index, not the text, so the item order in
    ''' the combo defines the value; the third item sends Chr(2). Location is 1007.
    ''' </summary>
    Private Sub BT_FormatoReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_FormatoReverse.Click
        If Not Valore_Scelto(CMB_FormatoReverse) Then Exit Sub
        ' Scrittura del Formato Reverse
        FUNZIONE_STR_W_LOC = 1007
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Chr(CMB_FormatoReverse.SelectedIndex)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    ''' <summary>
    ''' Index-based like the reverse format: the selected position is sent as one character at
    ''' location 711.
    ''' </summary>
    Private Sub BT_GPSImposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_GPSImposta.Click
        If Not Valore_Scelto(CMB_GPS) Then Exit Sub
        ' Scrittura dei Parametri GPS
        FUNZIONE_STR_W_LOC = 711
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Chr(CMB_GPS.SelectedIndex)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    ''' <summary>
    ''' Fills the connection text boxes when an entry is chosen: each of the four indexes sets an
    ''' access-point name and the same server string, and index 3 leaves the access-point name
    ''' empty. Index 0 keeps whatever username and password are typed, while indexes 1 to 3 clear
    ''' them; any other index, such as -1 when the selection is cleared, changes nothing.
    ''' </summary>
    Private Sub CMB_GPRSGestore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMB_GPRSGestore.SelectedIndexChanged
        ' Inserimento automatico delle impostazioni standard del gestore Italiano
        Select Case CMB_GPRSGestore.SelectedIndex
            Case 0 ' Tim
                TXT_GPRSAPN.Text = "ibox.tim.it"
                TXT_GPRSSMTP.Text = "www.devicehost.example/FT710/decode.asp"
            Case 1 ' Vodafone
                TXT_GPRSAPN.Text = "web.omnitel.it"
                TXT_GPRSSMTP.Text = "www.devicehost.example/FT710/decode.asp"
                TXT_GPRSUsername.Text = ""
                TXT_GPRSPassword.Text = ""
            Case 2 ' Wind
                TXT_GPRSAPN.Text = "internet.wind"
                TXT_GPRSSMTP.Text = "www.devicehost.example/FT710/decode.asp"
                TXT_GPRSUsername.Text = ""
                TXT_GPRSPassword.Text = ""
            Case 3
                TXT_GPRSAPN.Text = ""
                TXT_GPRSSMTP.Text = "www.devicehost.example/FT710/decode.asp"
                TXT_GPRSUsername.Text = ""
                TXT_GPRSPassword.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Writes three characters at location 712: the combo index followed by two time bytes. The
    ''' minute and second fields must be numeric and exactly two characters long, so "05" passes and
    ''' "5" is refused; the firmware version decides which of two byte layouts is used.
    ''' </summary>
    Private Sub BT_AutoreportImpostaMOV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_AutoreportImpostaMOV.Click
        If Not Valore_Scelto(CMB_AutoreportMOV) Then Exit Sub
        ' Scrittura dell'Autoreport
        Dim byte1 As Integer
        Dim byte2 As Integer
        FUNZIONE_STR_W_LOC = 712
        FUNZIONE_STR_W_NCHR = 1
        ' VB And does not short-circuit, so both IsNumeric calls always run; that is harmless here
        ' because IsNumeric does not throw.
        If IsNumeric(TXT_AutoreportMOV_MIN.Text) = True And IsNumeric(TXT_AutoreportMOV_SEC.Text) = True Then
            If TXT_AutoreportMOV_MIN.Text.Length = 2 And TXT_AutoreportMOV_SEC.Text.Length = 2 Then
                ' FIRMWARE_VERSIONE is parsed with CDbl, so it must hold numeric text by now or
                ' the conversion throws; versions 6 to 254 get the combined value, others get the
                ' older layout.
                If CDbl(FIRMWARE_VERSIONE) >= 6 And CDbl(FIRMWARE_VERSIONE) <= 254 Then
                    ' Only this layout sends the third field, so it is checked here.
                    If Not IsNumeric(TXT_AutoreportMOV_DEC.Text) Then
                        MsgBox("Il tempo impostato contiene caratteri non validi.", MsgBoxStyle.Exclamation, "Errore")
                        Exit Sub
                    End If
                    Dim valore As Integer
                    ' The text fields convert to numbers implicitly: the first is weighted by
                    ' 3600, the second by 60 and the third added as is, e.g. "01", "30" and "05"
                    ' give 3600 + 1800 + 5 = 5405.
                    valore = TXT_AutoreportMOV_MIN.Text * 60 * 60
                    valore = valore + (TXT_AutoreportMOV_SEC.Text * 60)
                    ' The third field is only checked with IsNumeric, not for length, so any
                    ' numeric text is added as it stands.
                    valore = valore + TXT_AutoreportMOV_DEC.Text
                    ' The sum is split into a high and a low byte. For example, 5405 gives byte1 =
                    ' Int(5405 / 256) = 21 and byte2 = 5405 - 21 * 256 = 29. The two-byte form
                    ' holds values up to 65535 (18/12/15), so a longer time is refused.
                    If valore > 65535 Then
                        MsgBox("Il tempo impostato non può superare 18/12/15 (hh/mm/ss).", MsgBoxStyle.Exclamation, "Errore")
                        Exit Sub
                    End If
                    byte1 = Int(valore / 256)
                    byte2 = valore - byte1 * 256
                    FUNZIONE_STR_W = Chr(CMB_AutoreportMOV.SelectedIndex) & Chr(byte1) & Chr(byte2)
                Else
                    ' The older layout sends both fields unweighted, one character each, e.g. "12"
                    ' and "30" become Chr(12) and Chr(30); the third field is not read here.
                    FUNZIONE_STR_W = Chr(CMB_AutoreportMOV.SelectedIndex) & Chr(CInt(TXT_AutoreportMOV_MIN.Text)) & Chr(CInt(TXT_AutoreportMOV_SEC.Text))
                End If
                ' Both layouts produce exactly three characters, matching the length passed here.
                Completa_Stringa_W(FUNZIONE_STR_W, 3)
                Funzione_ON("W")
            Else
                MsgBox("Il tempo di memorizzazione deve essere composto da 2 caratteri.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("Il tempo impostato contiene caratteri non validi.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same validation and two layouts as the MOV report, but for the continuous report and written
    ''' to location 703.
    ''' </summary>
    Private Sub BT_AutoreportImpostaCONT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_AutoreportImpostaCONT.Click
        If Not Valore_Scelto(CMB_Autoreport_Continuo) Then Exit Sub
        ' Scrittura dell'Autoreport
        Dim byte1 As Integer
        Dim byte2 As Integer
        FUNZIONE_STR_W_LOC = 703
        FUNZIONE_STR_W_NCHR = 1
        If IsNumeric(TXT_AutoreportContinuo_MIN.Text) = True And IsNumeric(TXT_AutoreportContinuo_SEC.Text) = True Then
            If TXT_AutoreportContinuo_MIN.Text.Length = 2 And TXT_AutoreportContinuo_SEC.Text.Length = 2 Then
                If CDbl(FIRMWARE_VERSIONE) >= 6 And CDbl(FIRMWARE_VERSIONE) <= 254 Then
                    If Not IsNumeric(TXT_AutoreportContinuo_DEC.Text) Then
                        MsgBox("Il tempo impostato contiene caratteri non validi.", MsgBoxStyle.Exclamation, "Errore")
                        Exit Sub
                    End If
                    Dim valore As Integer
                    ' The weighting and the 65535 limit are the same as for the MOV report: 3600,
                    ' 60 and 1. For example, "00", "02" and "00" give 120, which is sent as bytes
                    ' 0 and 120.
                    valore = TXT_AutoreportContinuo_MIN.Text * 60 * 60
                    valore = valore + (TXT_AutoreportContinuo_SEC.Text * 60)
                    valore = valore + TXT_AutoreportContinuo_DEC.Text
                    If valore > 65535 Then
                        MsgBox("Il tempo impostato non può superare 18/12/15 (hh/mm/ss).", MsgBoxStyle.Exclamation, "Errore")
                        Exit Sub
                    End If
                    byte1 = Int(valore / 256)
                    byte2 = valore - byte1 * 256
                    ' Result layout: the combo index, then the high byte, then the low byte, e.g.
                    ' 120 gives index, Chr(0), Chr(120).
                    FUNZIONE_STR_W = Chr(CMB_Autoreport_Continuo.SelectedIndex) & Chr(byte1) & Chr(byte2)
                Else
                    ' Older layout, as for the MOV report: both fields sent unweighted as one
                    ' character each.
                    FUNZIONE_STR_W = Chr(CMB_Autoreport_Continuo.SelectedIndex) & Chr(CInt(TXT_AutoreportContinuo_MIN.Text)) & Chr(CInt(TXT_AutoreportContinuo_SEC.Text))
                End If
                Completa_Stringa_W(FUNZIONE_STR_W, 3)
                Funzione_ON("W")
            Else
                MsgBox("Il tempo di memorizzazione deve essere composto da 2 caratteri.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("Il tempo impostato contiene caratteri non validi.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Writes one character at location 635 taken from the combo text, not its index.
    ''' </summary>
    Private Sub BT_AutoreportImpostaSAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_AutoreportImpostaSAT.Click
        If Not Valore_Scelto(CMB_Autoreport_SAT) Then Exit Sub
        ' Scrittura dell'Autoreport
        FUNZIONE_STR_W_LOC = 635
        FUNZIONE_STR_W_NCHR = 1
        If TXT_AutoreportContinuo_MIN.Text.Length = 2 And TXT_AutoreportContinuo_SEC.Text.Length = 2 Then
            ' CInt needs numeric combo text, e.g. item "15" sends Chr(15); non-numeric text would
            ' throw.
            FUNZIONE_STR_W = Chr(CInt(CMB_Autoreport_SAT.Text))
            ' FUNZIONE_STR_W_NCHR, set to 1 above, supplies the length here instead of a literal.
            Completa_Stringa_W(FUNZIONE_STR_W, FUNZIONE_STR_W_NCHR)
            Funzione_ON("W")
        End If
    End Sub

    Private Sub BT_Mail1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail1.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail1.Text.Length >= 6 Then
            ' Once an "@" has been seen the flag stays set, so any later dot counts, even one
            ' after a second "@".
            For i = 1 To TXT_Mail1.Text.Length
                If Mid(TXT_Mail1.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail1.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                ' Payload layout: slot byte, then length minus one, then the text; a 10-character
                ' address in slot 1 gives Chr(1) & Chr(9) & the address.
                FUNZIONE_STR_p = Chr(1) & Chr(TXT_Mail1.Text.Length - 1) & TXT_Mail1.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same checks and payload layout as address 1, with slot byte 2.
    ''' </summary>
    Private Sub BT_Mail2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail2.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail2.Text.Length >= 6 Then
            For i = 1 To TXT_Mail2.Text.Length
                If Mid(TXT_Mail2.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail2.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                FUNZIONE_STR_p = Chr(2) & Chr(TXT_Mail2.Text.Length - 1) & TXT_Mail2.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same as address 1, with slot byte 3.
    ''' </summary>
    Private Sub BT_Mail3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail3.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail3.Text.Length >= 6 Then
            For i = 1 To TXT_Mail3.Text.Length
                If Mid(TXT_Mail3.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail3.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                FUNZIONE_STR_p = Chr(3) & Chr(TXT_Mail3.Text.Length - 1) & TXT_Mail3.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same as address 1, with slot byte 4.
    ''' </summary>
    Private Sub BT_Mail4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail4.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail4.Text.Length >= 6 Then
            For i = 1 To TXT_Mail4.Text.Length
                If Mid(TXT_Mail4.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail4.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                FUNZIONE_STR_p = Chr(4) & Chr(TXT_Mail4.Text.Length - 1) & TXT_Mail4.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same as address 1, with slot byte 5.
    ''' </summary>
    Private Sub BT_Mail5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail5.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail5.Text.Length >= 6 Then
            For i = 1 To TXT_Mail5.Text.Length
                If Mid(TXT_Mail5.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail5.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                FUNZIONE_STR_p = Chr(5) & Chr(TXT_Mail5.Text.Length - 1) & TXT_Mail5.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same as address 1, with slot byte 6.
    ''' </summary>
    Private Sub BT_Mail6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail6.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail6.Text.Length >= 6 Then
            For i = 1 To TXT_Mail6.Text.Length
                If Mid(TXT_Mail6.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail6.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                FUNZIONE_STR_p = Chr(6) & Chr(TXT_Mail6.Text.Length - 1) & TXT_Mail6.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same as address 1, with slot byte 7.
    ''' </summary>
    Private Sub BT_Mail7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail7.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail7.Text.Length >= 6 Then
            For i = 1 To TXT_Mail7.Text.Length
                If Mid(TXT_Mail7.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail7.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                FUNZIONE_STR_p = Chr(7) & Chr(TXT_Mail7.Text.Length - 1) & TXT_Mail7.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Same as address 1, with slot byte 8.
    ''' </summary>
    Private Sub BT_Mail8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Mail8.Click
        ' Scrittura dell'indirizzo mail
        Dim Chiocciola_Presente As Boolean = False
        Dim Punto_Presente As Boolean = False
        Dim i As Integer
        If TXT_Mail8.Text.Length >= 6 Then
            For i = 1 To TXT_Mail8.Text.Length
                If Mid(TXT_Mail8.Text, i, 1) = "@" Then Chiocciola_Presente = True
                If Chiocciola_Presente = True Then
                    If Mid(TXT_Mail8.Text, i, 1) = "." Then Punto_Presente = True
                End If
            Next i
            If Chiocciola_Presente = True And Punto_Presente = True Then
                Funzione_ON("p")
                FUNZIONE_STR_p = Chr(8) & Chr(TXT_Mail8.Text.Length - 1) & TXT_Mail8.Text
            Else
                MsgBox("L'indirizzo mail inserito non è valido.", MsgBoxStyle.Exclamation, "Errore")
            End If
        Else
            MsgBox("L'indirizzo mail del destinatario è troppo corta, pertanto correggerla inserendo da un minimo di 6 ad un massimo di 90 caratteri.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Queues the sender text in slot 9 using the address payload layout, without the "@" and "."
    ''' checks.
    ''' </summary>
    Private Sub BT_MailMittente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_MailMittente.Click
        ' Scrittura del Mittente della Mail
        Dim MittenteModificato As String
        MittenteModificato = Replace(TXT_MailMittente.Text, " ", "_")
        ' The box is rewritten with the underscore version, so the user sees what is sent and a
        ' second click sends the same text.
        TXT_MailMittente.Text = MittenteModificato
        ' The minimum of 4 is checked after replacement; e.g. "Auto 1" becomes "Auto_1" and is
        ' sent as Chr(9) & Chr(5) & "Auto_1".
        If TXT_MailMittente.Text.Length >= 4 Then
            Funzione_ON("p")
            FUNZIONE_STR_p = Chr(9) & Chr(TXT_MailMittente.Text.Length - 1) & MittenteModificato
        Else
            MsgBox("La lunghezza della stringa relativa al 'Mittente' è troppo corta. Modificare tale stringa inserendo un minimo di 4 caratteri e un massimo di 90.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the chosen slot with a fixed 20-character filler in the same slot/length/text
    ''' layout. Combo index 0 maps to slot 9, the sender slot written by BT_MailMittente, and
    ''' indexes 1 to 8 map straight to address slots 1 to 8.
    ''' </summary>
    Private Sub BT_MailCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_MailCancella.Click
        ' Cancellazione della Mail già memorizzata
        Dim STRINGA As String = "####################"
        Dim i As Integer
        i = CMB_Mail.SelectedIndex
        If i = 0 Then
            ' The length byte is 20 - 1 = 19 for the filler, in both branches.
            FUNZIONE_STR_p = Chr(i + 9) & Chr(STRINGA.Length - 1) & STRINGA
        Else
            FUNZIONE_STR_p = Chr(i) & Chr(STRINGA.Length - 1) & STRINGA
        End If
        Funzione_ON("p")
    End Sub

    ''' <summary>
    ''' Requests one stored slot with command "P", sending only the slot byte and using the same
    ''' index-to-slot mapping as the clear button, so index 0 reads slot 9.
    ''' </summary>
    Private Sub BT_MailLeggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_MailLeggi.Click
        Dim i As Integer
        i = CMB_Mail.SelectedIndex
        If i = 0 Then
            FUNZIONE_STR_p = Chr(i + 9)
        Else
            FUNZIONE_STR_p = Chr(i)
        End If
        Funzione_ON("P")
    End Sub

    ''' <summary>
    ''' Writes the server string at location 401 as the URL text, a "&gt;" separator and the port,
    ''' e.g. port "80" gives the URL followed by "&gt;80".
    ''' </summary>
    Private Sub BT_URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_URL.Click
        ' Scrittura della stringa dell'URL
        FUNZIONE_STR_W_LOC = 401
        FUNZIONE_STR_W_NCHR = 1
        ' An empty port is accepted and leaves the payload ending in ">"; any other port text must
        ' pass IsNumeric.
        If TXT_URLTCP.Text.Length = 0 Or IsNumeric(TXT_URLTCP.Text) = True Then
            FUNZIONE_STR_W = TXT_URL.Text & ">" & TXT_URLTCP.Text
            Completa_Stringa_W(FUNZIONE_STR_W, 98)
            Funzione_ON("W")
        Else
            MsgBox("Il valore della porta TCP deve essere un valore numerico.", MsgBoxStyle.Exclamation, "Errore")
        End If
    End Sub

    ''' <summary>
    ''' Fills the two sensor combos with the strings "01" to "80" and selects a default item in
    ''' every combo box after connection. Items are appended without clearing, so each further call
    ''' adds another 80 entries to both lists.
    ''' </summary>
    Private Sub Aggiorna_Schede()
        ' Caricamento delle informazioni nelle schede dopo la connessione
        Dim k As Integer
        Dim Stringa As String
        For k = 1 To 80
            If k < 10 Then
                ' Joining 0 with k yields a string, so 5 becomes "05"; from 10 on the number
                ' converts directly, e.g. "42".
                Stringa = 0 & k
            Else
                Stringa = k
            End If
            CMB_SensSensibilità.Items.Add(Stringa)
        Next k
        For k = 1 To 80
            If k < 10 Then
                Stringa = 0 & k
            Else
                Stringa = k
            End If
            CMB_SensFermata.Items.Add(Stringa)
        Next k
        ' Each combo must already hold items, since setting SelectedIndex 0 on an empty list
        ' throws.
        CMB_FormatoMAIL.SelectedIndex = 0
        CMB_FormatoSMS.SelectedIndex = 0
        ' When the index actually changes, this raises SelectedIndexChanged on CMB_GPRSGestore,
        ' which fills the connection boxes with the defaults for entry 1.
        CMB_GPRSGestore.SelectedIndex = 1
        CMB_GPS.SelectedIndex = 0
        CMB_Autoreport_Continuo.SelectedIndex = 0
        CMB_AutoreportMOV.SelectedIndex = 0
        CMB_Mail.SelectedIndex = 0
        CMB_SensAllarme.SelectedIndex = 0
        CMB_SensFermata.SelectedIndex = 0
        CMB_SensSensibilità.SelectedIndex = 0
        CMB_DestinatariAutoreport.SelectedIndex = 0
        CMB_DestinatariGeofence.SelectedIndex = 0
        CMB_DestinatariMOVFERM.SelectedIndex = 0
        CMB_DestinatariSquilli.SelectedIndex = 0
        CMB_LOGContinua.SelectedIndex = 0
        CMB_LOGMov.SelectedIndex = 0
        CMB_Geofence.SelectedIndex = 0
        CMB_GeofenceID.SelectedIndex = 0
        CMB_Numeri_POS.SelectedIndex = 0
        CMB_FormatoReverse.SelectedIndex = 0
        CMB_Autoreport_SAT.SelectedIndex = 0

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Apro il file contenente i formati vari per l'invio delle coordinate
        ' The folder path is joined to the file name directly, so PERCORSO_SFW must end with a
        ' path separator.
        If File.Exists(PERCORSO_SFW & "FormatoCoordinata.txt") Then
            ' Mono non passa un documento al programma che lo apre (Process.Start di un file non
            ' eseguibile fallisce): su Linux il file va a xdg-open, con un percorso senza "\".
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                ' The path is wrapped in double quotes so a folder name with spaces reaches
                ' xdg-open as one argument.
                System.Diagnostics.Process.Start("xdg-open", """" & Replace(PERCORSO_SFW, "\", "/") & "FormatoCoordinata.txt""")
            Else
                ' On Windows the document path is passed directly, so it opens in the program
                ' associated with .txt files.
                System.Diagnostics.Process.Start(PERCORSO_SFW & "FormatoCoordinata.txt")
            End If
        Else
            MsgBox("Il file contenente le indicazione sui vari formati è stato cancellato. Installare nuovamente il programma o ripristinare il file.", MsgBoxStyle.Exclamation, "File non trovato")
        End If
    End Sub

    ''' <summary>
    ''' Writes one character at location 706 holding the numeric value of the combo text, not its
    ''' index, so the padded "05" sends Chr(5); items from Aggiorna_Schede give values 1 to 80.
    ''' </summary>
    Private Sub BT_SensSensibilità_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_SensSensibilità.Click
        If Not Valore_Scelto(CMB_SensSensibilità) Then Exit Sub
        ' Scrittura della sensibilità
        FUNZIONE_STR_W_LOC = 706
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Chr(CInt(CMB_SensSensibilità.Text))
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

    ''' <summary>
    ''' Index-based write at location 700: the selected position in the combo is sent as one
    ''' character.
    ''' </summary>
    Private Sub BT_SensAllarme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_SensAllarme.Click
        If Not Valore_Scelto(CMB_SensAllarme) Then Exit Sub
        ' Scrittura della abilitazione al sensore
        FUNZIONE_STR_W_LOC = 700
        FUNZIONE_STR_W_NCHR = 1
        FUNZIONE_STR_W = Chr(CMB_SensAllarme.SelectedIndex)
        Completa_Stringa_W(FUNZIONE_STR_W, 1)
        Funzione_ON("W")
    End Sub

End Class
